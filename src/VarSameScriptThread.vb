' Sends scheduled SMS messages for one client group, with the group's recipients split among
' several workers that each run an instance of this class. The constructor opens the class
' connection, picks the settings query and group name later used to build the message, and loads
' the gateway settings for the group. Generatesms then checks once a minute. When one of the
' configured times of day has passed since the group's LastTime, it calls MakeSMS to build the
' text and walks this worker's share of active clients. For each client it charges credits and
' lets CheckInternetExpire1 send expiry reminders, and it hands batches of numbers to
' MakeWebRequest1. Progress and errors are prepended to the shared globaltext log.
Imports System.Data
Imports System.Data.OleDb
Imports System.Threading
Public Class VarSameScriptThread
    ''' <summary>
    ''' Class-level connection, opened in New and used for the constructor's lookups and by
    ''' CheckInternetExpire1; Generatesms closes it when gflag2 stops the loop.
    ''' </summary>
    Dim mcon1 As New OleDb.OleDbConnection(constr)
    Dim mcom1, mcom2 As OleDb.OleDbCommand
    Dim mdr1, mdr2 As OleDb.OleDbDataReader
    Dim group, s, mobilestr As String
    Dim p As Integer
    Dim message, mobileno As String
    Dim sstr As String
    Dim sstrgroup As String
    Dim create As Boolean
    ''' <summary>
    ''' mytotthread is the number of workers sharing the group and mynum is this worker's index
    ''' among them, from 0 to mytotthread - 1. count counts rows toward the next request flush.
    ''' </summary>
    Dim mytotthread, mynum, count As Integer
    Dim mydelay As String
    ''' <summary>
    ''' Replaced in New by the split of timediff, so its size follows the number of comma-separated
    ''' send times, not 40.
    ''' </summary>
    Dim t(40) As String
    ''' <summary>
    ''' Must run before Generatesms or MakeSMS, since it fills sstr, sstrgroup, newsmstype and the
    ''' gateway fields they read.
    ''' </summary>
    Sub New(ByVal gname As String, ByVal totthread As Integer, ByVal num As Integer, ByVal timediff As String)
        If mcon1.State = ConnectionState.Open Then mcon1.Close()
        mcon1.Open()
        mytotthread = totthread
        mynum = num
        mydelay = timediff
        ' Each entry is a time string later parsed with Convert.ToDateTime; an entry that doesn't
        ' parse makes each pass of Generatesms throw, log an error and retry a minute later.
        t = mydelay.Split(",")
        group = gname
        mcom1 = New OleDb.OleDbCommand("select * from grouptextsetting where groupname=? ", mcon1)
        mcom1.Parameters.AddWithValue("?", If(group, ""))
        mdr1 = mcom1.ExecuteReader()
        ' The message source is chosen in this order: the group's own text template, then the
        ' 'Default' text template, then the smssetting field layout. sstr keeps the query and
        ' sstrgroup the parameter that MakeSMS reruns.
        If mdr1.Read = True Then
            sstr = "select * from grouptextsetting where groupname=? "
            sstrgroup = group
            newsmstype = "Text"
        End If
        mdr1.Close()
        ' sstr is still Nothing when no group template was found, and VB string equality treats
        ' Nothing as equal to an empty string.
        If sstr = "" Then
            mcom1 = New OleDb.OleDbCommand("select * from grouptextsetting where groupname='Default' ", mcon1)
            mdr1 = mcom1.ExecuteReader()
            If mdr1.Read = True Then
                sstr = "select * from grouptextsetting where groupname=? "
                sstrgroup = "Default"
                newsmstype = "Text"
            End If
            mdr1.Close()
        End If
        ' newsmstype stays unset on this path, so MakeSMS builds the field-by-field message; if
        ' the group has no smssetting row, the 'Default' row is used instead.
        If sstr = "" Then
            mcom1 = New OleDb.OleDbCommand("select * from smssetting where groupname=? ", mcon1)
            mcom1.Parameters.AddWithValue("?", If(group, ""))
            mdr1 = mcom1.ExecuteReader()
            If mdr1.Read = False Then
                sstr = "select * from smssetting where groupname=? "
                sstrgroup = "Default"
            Else
                sstr = "select * from smssetting where groupname=? "
                sstrgroup = group
            End If
            mdr1.Close()
        End If
        ' The global gateway settings are defaults, and a gsettings row for the group overrides
        ' all four.
        MyURL = URL
        MyMobileFormat = MobileFormat
        MyMobileRequest = MobileRequest
        MyResponseAnswer = ResponseAnswer
        mcom1 = New OleDb.OleDbCommand("select * from gsettings where groupname=? ", mcon1)
        mcom1.Parameters.AddWithValue("?", If(group, ""))
        mdr1 = mcom1.ExecuteReader()
        If mdr1.Read = True Then
            MyURL = mdr1("interneturl")
            MyMobileFormat = mdr1("mobileformat")
            ' MyMobileRequest is the count of numbers sent per gateway request and also the batch
            ' size Generatesms uses to divide rows among workers, so it needs to be positive.
            MyMobileRequest = CInt(mdr1("mobperrequest"))
            MyResponseAnswer = mdr1("response")
        End If
        mdr1.Close()
    End Sub
    ''' <summary>
    ''' Runs until gflag2 is set, using its own connection myexcon for the schedule, client and
    ''' credit queries. Each pass tries the send times in order, sends at most once, then sleeps a
    ''' minute.
    ''' </summary>
    Sub Generatesms()
        Dim myexcon As New OleDb.OleDbConnection(constr)
        Dim mycom, mycom1 As OleDb.OleDbCommand
        Dim mydr As OleDb.OleDbDataReader
        Dim del, diff As Integer
        Dim nowdate As String
        Try
            If myexcon.State = ConnectionState.Closed Then myexcon.Open()
        Catch ex As Exception
            MsgBox(ex.ToString + ex.StackTrace)
        End Try
        Do While True
            Try
                ' Example: t holds '09:30' and '15:00', LastTime is 09:31 today and it is now
                ' 15:02. The first entry gives del = 60, so it is skipped. The second gives del <
                ' 0 and diff = 120, so the group is sent.
                For a As Integer = 0 To UBound(t)
                    mycom = New OleDb.OleDbCommand("Select LastTime from Variablegroup where groupname=?", myexcon)
                    mycom.Parameters.AddWithValue("?", If(group, ""))
                    mydr = mycom.ExecuteReader
                    mydr.Read()
                    nowdate = mydr.GetDateTime(0).ToString
                    ' A time-only entry parses as that time today. del < 0 means LastTime is
                    ' before this send time, so it hasn't been served yet, and diff > 0 means the
                    ' send time has already arrived.
                    del = DateDiff(DateInterval.Second, Convert.ToDateTime(t(a)), Convert.ToDateTime(nowdate))
                    If del < 0 Then
                        diff = DateDiff(DateInterval.Second, Convert.ToDateTime(t(a)), Now)
                        If diff > 0 Then
                            create = False
                            ' Builds the message field once per send, before any batch goes out.
                            MakeSMS()

                            mycom = New OleDb.OleDbCommand("Select * from groupclient where groupname=? and Active=True order by clientname ", myexcon)
                            mycom.Parameters.AddWithValue("?", If(group, ""))
                            mydr = mycom.ExecuteReader()
                            count = 0
                            Dim mobcount As Integer
                            mobilestr = ""
                            Dim prevcheck As Boolean = False
                            Dim mythread As Boolean = False
                            Dim row As Integer = 0
                            Do While mydr.Read
                                ' Batches of MyMobileRequest rows go to the threads in turn; row
                                ' numbers them, as count restarts with each request below.
                                mobcount = Math.Truncate(row / MyMobileRequest)
                                ' Example: with MyMobileRequest 2 and three workers, rows 0–1 go
                                ' to worker 0, rows 2–3 to worker 1, rows 4–5 to worker 2 and rows
                                ' 6–7 back to worker 0.
                                If mobcount Mod mytotthread = mynum Then
                                    mythread = True
                                    mobileno = mydr("mobileno")
                                    ' The prefix '91' is added only in 'International' format; the
                                    ' credit and reminder statements below still use the stored
                                    ' number.
                                    If MyMobileFormat = "International" Then mobileno = "91" & mobileno
                                    If mobilestr = "" Then
                                        mobilestr = mobileno
                                    Else
                                        mobilestr = mobilestr & "," & mobileno
                                    End If
                                    ' Runs before this row's credit decrement, so a credit
                                    ' reminder sees the balance from before this message. It
                                    ' queries on mcon1, leaving mydr open on myexcon.
                                    If expire1 <> "" Or expire2 <> "" Then CheckInternetExpire1(CStr(mydr("mobileno")))
                                    gSMSCounter = gSMSCounter + 1
                                    ' Credit clients pay one credit per message and are
                                    ' deactivated once the balance is zero or below; other client
                                    ' types match neither statement.
                                    mcom1 = New OleDb.OleDbCommand("update clientmaster set smscredit=smscredit-1 where mobileno=? and clienttype='According To Credit' ", myexcon)
                                    mcom1.Parameters.AddWithValue("?", mydr("mobileno"))
                                    mcom1.ExecuteNonQuery()
                                    mcom1 = New OleDb.OleDbCommand("update clientmaster set active=False where mobileno=? and clienttype='According To Credit' and smscredit<=0 ", myexcon)
                                    mcom1.Parameters.AddWithValue("?", mydr("mobileno"))
                                    mcom1.ExecuteNonQuery()
                                Else
                                    mythread = False
                                End If

                                If mythread = prevcheck Then
                                    prevcheck = mythread
                                Else
                                    If prevcheck = True And mythread = False And mobilestr <> "" Then
                                        MakeWebRequest1(mobilestr, message)
                                        create = True
                                        mobilestr = ""
                                    End If
                                End If
                                ' count advances on every row, this worker's or not, so flushes
                                ' fall on batch boundaries. For another worker's batch mobilestr
                                ' is empty and MakeWebRequest1 sends nothing. Example: with
                                ' MyMobileRequest 2, worker 1 appends rows 2 and 3 and sends both
                                ' numbers when count reaches 2 after row 3.
                                count = count + 1
                                row = row + 1
                                If count >= MyMobileRequest Then
                                    MakeWebRequest1(mobilestr, message)
                                    create = True
                                    count = 0
                                    mobilestr = ""
                                End If
                            Loop
                            mydr.Close()
                            ' Sends the partial last batch when the row total isn't a multiple of
                            ' MyMobileRequest.
                            If mobilestr <> "" Then
                                MakeWebRequest1(mobilestr, message)
                                create = True
                            End If
                            If create = True Then
                                globaltext = globaltext.Insert(0, "Generated SMS for Group " & group & " at " & Now & vbNewLine)
                            End If
                            ' Setting LastTime to now makes del non-negative for this send time on
                            ' later passes, so each time fires once per day. Exit For leaves the
                            ' remaining times for the next minute.
                            mycom1 = New OleDb.OleDbCommand("update Variablegroup set LastTime='" & Now & "' where Groupname=? ", myexcon)
                            mycom1.Parameters.AddWithValue("?", If(group, ""))
                            mycom1.ExecuteNonQuery()
                            Exit For
                        End If
                    End If
                    mydr.Close()
                Next
                ' gflag2 is checked only after the sleep, so stopping can take up to a minute.
                Thread.Sleep(60000)
                If gflag2 = True Then
                    myexcon.Close() : mcon1.Close()
                    Exit Sub
                End If
            Catch ex As Exception
                ' Any failure in a pass is logged here, such as an unparsable time or a group with
                ' no Variablegroup row. The loop then retries after a minute unless gflag2 is set.
                globaltext = globaltext.Insert(0, "Error while Generating SMS for Group " & group & " at " & Now & vbNewLine)
                Thread.Sleep(60000)
                If gflag2 = True Then
                    myexcon.Close() : mcon1.Close()
                    Exit Sub
                Else
                    Continue Do
                End If
            End Try
        Loop
    End Sub
    Dim sformat As String
    ''' <summary>
    ''' Used only by the template branch of MakeSMS: arr holds placeholder texts and arrval their
    ''' values at the same indexes. arrval is fixed at indexes 0 to 30, so a template with more than
    ''' 30 placeholders throws.
    ''' </summary>
    Dim arr(30), arrval(30) As String
    Dim aper(5) As String
    Dim item As String
    Dim i As Integer

    ''' <summary>
    ''' Rebuilds the message field from current scriptinfo values on a fresh connection. It reruns
    ''' the query chosen in New with sstrgroup as its parameter.
    ''' </summary>
    Sub MakeSMS()
        Dim myexcon As New OleDb.OleDbConnection(constr)
        Dim mycom, mycom1, mycom2 As OleDb.OleDbCommand
        Dim mydr, mydr1, mydr2 As OleDb.OleDbDataReader
        Dim symbol As String
        If myexcon.State = ConnectionState.Open Then myexcon.Close()
        myexcon.Open()
        message = ""
        ' An unset newsmstype means New found no text template, so the message is assembled from
        ' the smssetting flags and labels.
        If newsmstype = "" Then
            mycom = New OleDb.OleDbCommand(sstr, myexcon)
            mycom.Parameters.AddWithValue("?", If(sstrgroup, ""))
            mydr = mycom.ExecuteReader()
            If mydr.Read() = True Then
                ' 'Space' is stored as a word and mapped to a blank; any other value is used
                ' literally as the separator.
                If mydr("optseperator") = "Space" Then
                    symbol = " "
                Else
                    symbol = mydr("optseperator")
                End If
                If mydr("header").ToString <> "" Then
                    message = mydr("header") & symbol
                Else
                    message = ""
                End If
                If mydr("chktime") = True Then message = message & mydr("txttime") & Now.ToShortTimeString & symbol
                mycom1 = New OleDb.OleDbCommand("Select * from groupscript where groupname=? and Active=True ", myexcon)
                mycom1.Parameters.AddWithValue("?", If(group, ""))
                mydr1 = mycom1.ExecuteReader
                ' For each active script of the group, each enabled field adds its label and the
                ' script's value, then the text is trimmed and ends with one separator. Example:
                ' separator ',' with only last trade enabled, label 'LT:' and two scripts gives
                ' 'LT:100,LT:200,'.
                Do While mydr1.Read
                    mycom2 = New OleDb.OleDbCommand("select * from scriptinfo where scriptname=? ", myexcon)
                    mycom2.Parameters.AddWithValue("?", mydr1("scriptname"))
                    mydr2 = mycom2.ExecuteReader()
                    If mydr2.Read = True Then
                        If mydr("chksymbol") = True Then message = message & mydr("txtsymbol") & mydr2("scriptname")
                        If mydr("chkshort") = True Then message = message & mydr("txtshort") & mydr2("shortname")
                        If mydr("chklasttrade") = True Then message = message & mydr("txtltrade") & mydr2("lasttrade")
                        If mydr("chkchange") = True Then message = message & mydr("txtchange") & mydr2("change")
                        If mydr("chklttime") = True Then message = message & mydr("txtlttime") & mydr2("lasttradetime")
                        If mydr("chkopen") = True Then message = message & mydr("txtopen") & mydr2("openprice")
                        If mydr("chkhigh") = True Then message = message & mydr("txthigh") & mydr2("dayhigh")
                        If mydr("chklow") = True Then message = message & mydr("txtlow") & mydr2("daylow")
                        If mydr("chkpclose") = True Then message = message & mydr("txtpclose") & mydr2("prevclose")
                        If mydr("chkvolume") = True Then message = message & mydr("txtvolume") & mydr2("volume")
                    End If
                    mydr2.Close()
                    message = Trim(message) & symbol
                Loop
                mydr1.Close()
                If mydr("footer").ToString <> "" Then
                    message = message & mydr("footer")
                End If
            End If
            mydr.Close()
        Else
            mycom = New OleDb.OleDbCommand(sstr, myexcon)
            mycom.Parameters.AddWithValue("?", If(sstrgroup, ""))
            mydr = mycom.ExecuteReader()
            If mydr.Read() = True Then
                symbol = mydr("optseperator")
                If mydr("smstext").ToString <> "" Then
                    message = mydr("smstext") & symbol
                Else
                    message = ""
                End If
            End If
            mydr.Close()
            ' Example: 'Nifty <NIFTY,lasttrade,2> at #time#' gives arr(1) 'NIFTY,lasttrade,2> at
            ' #time#', which is cut at '>' to 'NIFTY,lasttrade,2'. arr(0) is the text before the
            ' first '<' and is never a placeholder. A '<' without a later '>' makes Substring
            ' throw.
            arr = message.Split("<")
            For i = 1 To UBound(arr)
                arr(i) = arr(i).Substring(0, arr(i).IndexOf(">"))
            Next
            mycom1 = New OleDb.OleDbCommand("select * from scriptinfo order by scriptname ", myexcon)
            mydr1 = (mycom1.ExecuteReader)
            Do While mydr1.Read
                item = mydr1("scriptname")
                ' A placeholder matches when its first comma part equals the script name, ignoring
                ' case. The field is chosen by substring match, and when several field names
                ' appear the last check wins.
                For i = 1 To UBound(arr)
                    aper = arr(i).Split(",")
                    If LCase(aper(0)) = LCase(item) Then

                        If LCase(arr(i)).Contains("shortname") Then arrval(i) = mydr1("shortname")
                        If LCase(arr(i)).Contains("lasttrade") Then arrval(i) = mydr1("lasttrade")
                        If LCase(arr(i)).Contains("change") Then arrval(i) = mydr1("change")
                        If LCase(arr(i)).Contains("openprice") Then arrval(i) = mydr1("openprice")
                        If LCase(arr(i)).Contains("daylow") Then arrval(i) = mydr1("daylow")
                        If LCase(arr(i)).Contains("dayhigh") Then arrval(i) = mydr1("dayhigh")
                        If LCase(arr(i)).Contains("prevclose") Then arrval(i) = mydr1("prevclose")
                        If LCase(arr(i)).Contains("volume") Then arrval(i) = mydr1("volume")

                        aper = arr(i).Split(",")
                        ' With three comma parts (script, field, decimals), the third goes through CInt and
                        ' throws if it is not a number.
                        If UBound(aper) = 2 Then
                            If CInt(aper(2)) <> -1 Then
                                Select Case CInt(aper(2))
                                    Case 0, 1, 2, 3, 4, 5
                                        ' FormatNumber rounds to the given decimals and adds group
                                        ' separators, which are then removed. Under a
                                        ' comma-grouping culture, 12345.678 with 2 becomes
                                        ' '12,345.68', then '12345.68'.
                                        arrval(i) = FormatNumber((arrval(i)), CInt(aper(2)))
                                        arrval(i) = arrval(i).Replace(",", "")
                                    Case Else
                                        arrval(i) = arrval(i)
                                        arrval(i) = arrval(i).Replace(",", "")
                                End Select
                            End If
                        End If
                        arrval(i) = arrval(i).Replace(",", "")
                    End If
                Next
            Loop
            mydr1.Close()
            For i = 1 To UBound(arr)
                ' Each placeholder's inner text is replaced by its value, and '<' and '>' are
                ' stripped afterwards, so the example becomes 'Nifty 12345.68 at' followed by the
                ' time.
                message = message.Replace(arr(i), arrval(i))
            Next
            ' Line breaks in the template become the separator, keeping the SMS on one line.
            If message.Contains(vbNewLine) Then message = message.Replace(vbNewLine, symbol)
            If LCase(message.Contains("#time#")) Then
                message = message.Replace("#time#", Now.ToShortTimeString)
            End If
            message = message.Replace("<", "")
            message = message.Replace(">", "")
        End If
        myexcon.Close()
    End Sub

    Dim newsmstype As String

    ''' <summary>
    ''' filename holds a mobile number as stored in clientmaster. The method sends at most one
    ''' reminder to that client, through mcon1 and the class fields mcom1, mdr1, mcom2 and mdr2.
    ''' </summary>
    Sub CheckInternetExpire1(ByVal filename As String)
        mcom1 = New OleDb.OleDbCommand("Select * from clientmaster where mobileno=? ", mcon1)
        mcom1.Parameters.AddWithValue("?", If(filename, ""))
        mdr1 = mcom1.ExecuteReader
        If mdr1.Read = True Then
            Dim clienttype As String = mdr1("clienttype")
            If clienttype = "According To Date" Then
                ' diffdate counts the days left including today.
                Dim diffdate As Integer = DateDiff(DateInterval.Day, Now, mdr1("enddate")) + 1
                If diffdate <= remain1 Then
                    ' notime is the reminder interval, remain1 / notime1 rounded to an integer,
                    ' and reminders go out where diffdate is a multiple of it. Example: remain1 10
                    ' and notime1 5 give 2, so reminders fall at 10, 8, 6, 4 and 2 days left. A
                    ' notime of 0 makes Mod throw.
                    Dim notime As Integer = remain1 / notime1
                    If diffdate Mod notime = 0 Then
                        mcom2 = New OleDb.OleDbCommand("select * from ReminderEntry where clientphone=? and todaydate=? and send='Yes' and messagetype='Reminder'", mcon1)
                        mcom2.Parameters.AddWithValue("?", If(filename, ""))
                        mcom2.Parameters.AddWithValue("?", Now.Date)
                        mdr2 = mcom2.ExecuteReader
                        ' The ReminderEntry row inserted below marks today as sent, so later sends
                        ' on the same day skip this client.
                        If mdr2.HasRows = False Then
                            mdr2.Close()
                            Dim msg1 As String
                            msg1 = expire1
                            msg1 = msg1.Replace("<enddate>", mdr1("enddate"))
                            mcom2 = New OleDb.OleDbCommand("insert into ReminderEntry values (?,?,'Yes','Reminder') ", mcon1)
                            mcom2.Parameters.AddWithValue("?", If(filename, ""))
                            mcom2.Parameters.AddWithValue("?", Now.Date)
                            mcom2.ExecuteNonQuery()
                            Dim phone As String
                            If MyMobileFormat = "International" Then
                                phone = "91" & filename
                            Else
                                phone = filename
                            End If
                            MakeWebRequest1(phone, msg1)
                            gSMSCounter = gSMSCounter + 1
                        Else
                            mdr2.Close()
                        End If
                    End If
                End If
            Else
                ' Credit reminders have no daily limit. They use remain2/notime2 for the interval
                ' and cost the client one extra credit each.
                If mdr1("smscredit") <= remain2 And mdr1("smscredit") <> 0 Then
                    ' The credit balance stands in for days left. Example: remain2 20 and notime2
                    ' 4 give notime 5, so reminders fall at credits 20, 15, 10 and 5.
                    Dim diffdate As Integer = mdr1("smscredit")
                    Dim notime As Integer = remain2 / notime2
                    If diffdate Mod notime = 0 Then
                        Dim msg1 As String
                        msg1 = expire2
                        msg1 = msg1.Replace("<credit>", mdr1("smscredit"))
                        Dim phone As String
                        If MyMobileFormat = "International" Then
                            phone = "91" & filename
                        Else
                            phone = filename
                        End If
                        MakeWebRequest1(phone, msg1)
                        gSMSCounter = gSMSCounter + 1
                        mcom2 = New OleDb.OleDbCommand("update clientmaster set smscredit=smscredit-1 where mobileno=? and clienttype='According To Credit' ", mcon1)
                        mcom2.Parameters.AddWithValue("?", If(filename, ""))
                        mcom2.ExecuteNonQuery()
                        mcom2 = New OleDb.OleDbCommand("update clientmaster set active=False where mobileno=? and clienttype='According To Credit' and smscredit<=0 ", mcon1)
                        mcom2.Parameters.AddWithValue("?", If(filename, ""))
                        mcom2.ExecuteNonQuery()
                    End If
                End If
            End If
            mdr1.Close()
        End If
        mdr1.Close()
    End Sub
    Dim WebReq As System.Net.WebRequest
    Dim Response As System.Net.HttpWebResponse
    Dim st As IO.Stream
    Dim sr As IO.StreamReader
    Dim MyURL, MyResponseAnswer, MyMobileFormat As String
    Dim MyMobileRequest As Integer

    ''' <summary>
    ''' The message parameter hides the class field, so reminder texts pass through without touching
    ''' the group message. mobstr may hold several comma-joined numbers; an empty one sends nothing.
    ''' </summary>
    Private Sub MakeWebRequest1(ByVal mobstr As String, ByVal message As String)
        Dim a As String
        If mobstr <> "" Then
            ' The suffix is appended before URL encoding, so it becomes part of the sent text.
            If isRegisteredUser = False Then message = message + " Powered by www.smsvendor.example"
            Dim mystr As String = MyURL
            mystr = mystr.Replace("<mobileno>", mobstr)
            ' MyURL is a template: '<mobileno>' takes the raw number list and '<message>' the
            ' URL-encoded text, and WebRequest.Create then issues a GET to the result.
            mystr = mystr.Replace("<message>", System.Web.HttpUtility.UrlEncode(message))
            Try
                WebReq = System.Net.WebRequest.Create(mystr)
                Response = WebReq.GetResponse
                st = Response.GetResponseStream
                sr = New System.IO.StreamReader(st)
                a = sr.ReadToEnd()
                sr.Close()
                a = Trim(a)
                ' Success is judged only by the reply containing MyResponseAnswer. Otherwise the
                ' URL and reply are logged and the request is not retried.
                If a.Contains(MyResponseAnswer) = False Then
                    globaltext = globaltext.Insert(0, "Error while Sending Request on URL : " & mystr & " Reply : " & a & vbNewLine)
                End If
            Catch ex As Exception
                globaltext = globaltext.Insert(0, "Error while Sending Request on URL : " & mystr & " Reply : " & a & vbNewLine)
            End Try
        End If
    End Sub

End Class
