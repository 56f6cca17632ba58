' Builds a text message for one group of clients and sends it through an HTTP URL template to the
' group's active mobile numbers. It repeats every few minutes while the clock lies between a start
' time and a stop time. The constructor picks the settings query that MakeSMS will run and loads
' the gateway URL, number format, batch size and expected reply. Generatesms loops: MakeSMS fills
' the shared message field, the client list is cut into batches, and only the batches assigned to
' this worker's number are charged credit and sent through MakeWebRequest1. CheckInternetExpire1
' may send a separate reminder to a client along the way, and every log line is prepended to
' globaltext.
Imports System.Data.OleDb
Imports System.threading
Imports System.IO
Imports System.Web
Imports System.Net


Public Class SameScriptThread
    ''' <summary>
    ''' Opened in the constructor and shared by the constructor and CheckInternetExpire1;
    ''' Generatesms closes it when gflag2 ends the worker.
    ''' </summary>
    Dim mcon1 As New OleDb.OleDbConnection(constr)
    Dim mcom1, mcom2 As OleDb.OleDbCommand
    Dim mdr1, mdr2 As OleDb.OleDbDataReader
    Dim group As String
    Dim newurl As String
    Dim answer As String
    Dim s As String


    Dim mobilestr As String
    Dim p As Integer
    Dim message, mobileno As String
    Dim sstr As String
    ''' <summary>
    ''' Set when any request went out in the current pass, so that a "Generated SMS" log line is
    ''' written for that pass.
    ''' </summary>
    Dim create As Boolean = False
    Dim mystart, mystop As String
    ''' <summary>
    ''' mydelay is the number of minutes between passes, mytotthread is how many workers share the
    ''' group, mynum is this worker's index among them, and count is the number of rows read since
    ''' the last batch boundary.
    ''' </summary>
    Dim mydelay, mytotthread, mynum, count As Integer

    Dim WebReq As WebRequest

    Dim Response As HttpWebResponse
    Dim st As Stream
    Dim sr As StreamReader
    Dim newsmstype As String
    Dim sformat As String
    ''' <summary>
    ''' Picks the message settings in order: the group's grouptextsetting row, then the Default
    ''' grouptextsetting row (both set newsmstype to Text), then the smssetting row for the group or
    ''' for Default. In the last case newsmstype stays Nothing, which VB's string comparison treats
    ''' as equal to "", so MakeSMS uses the field-by-field layout.
    ''' </summary>
    Sub New(ByVal gname As String, ByVal totthread As Integer, ByVal num As Integer, ByVal timediff As Integer, ByVal starttime As String, ByVal stoptime As String)

        ' Open throws on a connection that is already open, so it is closed first.
        If mcon1.State = ConnectionState.Open Then mcon1.Close()
        mcon1.Open()
        mytotthread = totthread
        mynum = num
        mydelay = timediff
        mystart = starttime
        mystop = stoptime
        group = gname
        mcom1 = New OleDb.OleDbCommand("select * from grouptextsetting where groupname=? ", mcon1)
        mcom1.Parameters.AddWithValue("@groupname", group)
        mdr1 = mcom1.ExecuteReader
        If mdr1.Read Then
            sstr = "select * from grouptextsetting where groupname=? "
            newsmstype = "Text"
        End If
        mdr1.Close()
        ' sstr starts as Nothing, which compares equal to "" here, so this runs only when the
        ' group has no grouptextsetting row.
        If sstr = "" Then
            mcom1 = New OleDb.OleDbCommand("select * from grouptextsetting where groupname='" + "Default" + "' ", mcon1)
            mdr1 = mcom1.ExecuteReader
            If mdr1.Read Then
                sstr = "select * from grouptextsetting where groupname='" + "Default" + "' "
                newsmstype = "Text"
            End If
            mdr1.Close()

        End If
        If sstr = "" Then
            mcom1 = New OleDb.OleDbCommand("select * from smssetting where groupname=? ", mcon1)
            mcom1.Parameters.AddWithValue("@groupname", group)
            mdr1 = mcom1.ExecuteReader

            ' The Default query is chosen without checking that a Default smssetting row exists;
            ' if it is missing, MakeSMS finds no row and leaves the message empty.
            If mdr1.Read = False Then
                sstr = "select * from smssetting where groupname='" + "Default" + "' "
            Else
                sstr = "select * from smssetting where groupname=? "
            End If
            mdr1.Close()
        End If
        ' The shared values are the defaults, and a gsettings row for the group overrides all
        ' four.
        MyURL = URL
        MyMobileFormat = MobileFormat
        MyMobileRequest = MobileRequest
        MyResponseAnswer = ResponseAnswer

        mcom1 = New OleDb.OleDbCommand("select * from gsettings where groupname=? ", mcon1)
        mcom1.Parameters.AddWithValue("@groupname", group)
        mdr1 = mcom1.ExecuteReader
        If mdr1.Read Then
            MyURL = mdr1("interneturl")
            MyMobileFormat = mdr1("mobileformat")
            MyMobileRequest = mdr1("mobperrequest")
            MyResponseAnswer = mdr1("response")
        End If
        mdr1.Close()
    End Sub

    ''' <summary>
    ''' Runs until gflag2 is set. Each pass inside the time window rebuilds the message, sends the
    ''' batches, then waits mydelay minutes; outside the window it waits one minute and checks
    ''' again.
    ''' </summary>
    Sub Generatesms()
        Dim con As New OleDbConnection(constr)
        Try
            If con.State = ConnectionState.Closed Then con.Open()

        Catch ex As Exception
            MsgBox(ex.Message + ex.StackTrace)
        End Try
      
        While True
            Dim sstart, sstop As Long

            ' Both times come from strings; a time-only string converts to today's date. sstart is
            ' positive once the start time has passed, and sstop stays positive until the stop
            ' time.
            sstart = DateDiff(DateInterval.Second, Convert.ToDateTime(mystart), Now)
            sstop = DateDiff(DateInterval.Second, Now, Convert.ToDateTime(mystop))
            If sstart > 0 And sstop > 0 Then
                Dim allowmobilecount As Integer
                Try

                    create = False
                    MakeSMS()
                    Dim cmd As New OleDb.OleDbCommand("Select * from groupclient where groupname=? and Active=True order by clientname ", con)
                    cmd.Parameters.AddWithValue("@groupname", group)
                    Dim dr As OleDb.OleDbDataReader = cmd.ExecuteReader
                    count = 0
                    mobilestr = ""
                    Dim pre As Boolean = False
                    Dim val As Boolean = False
                    Dim row As Integer = 0
                    ' count and row both start at 0, and count is reset at each batch boundary, so
                    ' count always equals row Mod MyMobileRequest.
                    While (dr.Read = True)
                        ' MyMobileRequest must be above zero. Dividing by zero gives infinity
                        ' here, and assigning that to an Integer throws. Batches of
                        ' MyMobileRequest rows go to the threads in turn; row numbers them, as
                        ' count restarts with each request below.
                        allowmobilecount = Math.Truncate(row / MyMobileRequest)
                        ' Example with MyMobileRequest = 10, mytotthread = 3 and mynum = 1: row 15
                        ' gives Truncate(1.5) = 1 and 1 Mod 3 = 1, so rows 10–19 belong to this
                        ' worker, and so do rows 40–49 (4 Mod 3 = 1).
                        If allowmobilecount Mod mytotthread = mynum Then
                            val = True

                            mobileno = dr("mobileno")
                            ' Only the number placed in the request gets the 91 prefix. The credit
                            ' updates and CheckInternetExpire1 use the stored number as it is.
                            If MyMobileFormat = "International" Then mobileno = "91" + mobileno
                            If mobilestr = "" Then

                                mobilestr = mobileno
                            Else
                                mobilestr = mobilestr + "," + mobileno
                            End If
                            ' Reminder checks run only when at least one reminder text is
                            ' configured.
                            If (expire1 <> "" Or expire2 <> "") Then CheckInternetExpire1(dr("mobileno"))
                            gSMSCounter = gSMSCounter + 1
                            ' Credit is charged as the number is queued, before the batch is sent.
                            ' The next update deactivates a credit client once the balance is zero
                            ' or less.
                            mcom1 = New OleDb.OleDbCommand("update clientmaster set smscredit=smscredit-1 where mobileno=? and clienttype='According To Credit' ", con)
                            mcom1.Parameters.AddWithValue("@mobileno", dr("mobileno"))
                            mcom1.ExecuteNonQuery()

                            mcom1 = New OleDb.OleDbCommand("update clientmaster set active=False where mobileno=? and clienttype='According To Credit' and smscredit<=0 ", con)
                            mcom1.Parameters.AddWithValue("@mobileno", dr("mobileno"))
                            mcom1.ExecuteNonQuery()
                        Else
                            val = False
                        End If


                        If val = pre Then
                            pre = val
                        ElseIf pre = True And val = False And mobilestr <> "" Then
                            MakeWebRequest1(mobilestr, message)
                            create = True
                            mobilestr = ""
                        End If
                        ' count counts every row, including rows of other workers' batches, so it
                        ' reaches MyMobileRequest exactly at batch boundaries.
                        count = count + 1
                        row = row + 1

                        ' With a batch size of 10, this fires after rows 9, 19, 29 and so on. For
                        ' a batch that belongs to another worker, mobilestr is empty and
                        ' MakeWebRequest1 returns without sending.
                        If (count >= MyMobileRequest) Then
                            MakeWebRequest1(mobilestr, message)
                            create = True
                            count = 0
                            mobilestr = ""
                        End If

                    End While
                    dr.Close()

                    ' Numbers left after the last row go out here.
                    If mobilestr <> "" Then
                        MakeWebRequest1(mobilestr, message)
                        create = True
                    End If

                    If create = True Then
                        globaltext = globaltext.Insert(0, "Generated SMS for Group " + group + " at " + Now + vbCrLf)
                    End If

                    ' The wait is taken in one-minute sleeps so that a set gflag2 is noticed
                    ' within a minute. A delay of zero starts the next pass at once.
                    For p = 1 To mydelay
                        Thread.Sleep(60000)
                        If gflag2 = True Then
                            con.Close() : mcon1.Close()
                            Exit Sub
                        End If
                    Next
                Catch ex As Exception
                    ' After an error, the pass waits the same delay and can be stopped the same
                    ' way as a successful pass.
                    globaltext = globaltext.Insert(0, "Error while Generating SMS for Group " + group + " at " + Now + vbCrLf)
                    For p = 1 To mydelay
                        Thread.Sleep(60000)
                        If gflag2 = True Then
                            con.Close() : mcon1.Close()
                            Exit Sub
                        End If
                    Next

                End Try


            Else


                Thread.Sleep(60000)
            If gflag2 = True Then
                    con.Close() : mcon1.Close()
                    Exit Sub

                End If


            End If

        End While


    End Sub
    ''' <summary>
    ''' arr holds the placeholders cut from the text template, and arrval holds their values at the
    ''' same index. Split replaces arr with an array sized to the template, but arrval keeps 31
    ''' slots and keeps its values between passes.
    ''' </summary>
    Dim arr(30) As String
    Dim arrval(30) As String
    Dim aper(5) As String
    Dim item As String
    Dim i As Integer
    ''' <summary>
    ''' Rebuilds the shared message field using sstr and newsmstype as set by the constructor. It
    ''' runs on its own connection because Generatesms keeps a reader open on the other one.
    ''' </summary>
    Sub MakeSMS()
        Dim seper As String = Nothing
        Dim con1 As New OleDbConnection(constr)
        If con1.State = ConnectionState.Open Then con1.Close()
        con1.Open()
        message = ""

        ' Field layout: optional header, optional time, then one block per active script of the
        ' group, with only the checked fields, each preceded by its label text, then an optional
        ' footer.
        If newsmstype = "" Then
            Dim cmd3 As New OleDb.OleDbCommand(sstr, con1)
            If sstr.Contains("?") Then cmd3.Parameters.AddWithValue("@groupname", group)
            Dim dr3 As OleDb.OleDbDataReader = cmd3.ExecuteReader

            If dr3.Read = True Then
                ' The stored word "Space" stands for a blank separator; any other value is used
                ' literally.
                If dr3("optseperator") = "Space" Then
                    seper = " "
                Else
                    seper = dr3("optseperator")

                End If
                If dr3("header").ToString <> "" Then
                    message = dr3("header") & seper
                Else
                    message = ""
                End If

                If dr3("chktime") = True Then message = message & dr3("txttime") & Now.ToShortTimeString & seper

                Dim cmd1 As New OleDb.OleDbCommand("Select * from groupscript where groupname=? and Active=True ", con1)
                cmd1.Parameters.AddWithValue("@groupname", group)
                Dim dr1 As OleDb.OleDbDataReader
                dr1 = cmd1.ExecuteReader
                ' This reads the inner scriptinfo query on the same connection while dr1 is still
                ' open.
                While dr1.Read
                    Dim cmd2 As New OleDb.OleDbCommand("select * from scriptinfo where scriptname=? ", con1)
                    cmd2.Parameters.AddWithValue("@scriptname", dr1("scriptname"))

                    Dim rs As OleDb.OleDbDataReader
                    rs = cmd2.ExecuteReader
                    If rs.Read Then


                        If dr3("chksymbol") = True Then message = message & dr3("txtsymbol") & rs("scriptname")
                        If dr3("chkshort") = True Then message = message & dr3("txtshort") & rs("shortname")
                        If dr3("chklasttrade") = True Then message = message & dr3("txtltrade") & rs("lasttrade")
                        If dr3("chkchange") = True Then message = message & dr3("txtchange") & rs("change")

                        If dr3("chklttime") = True Then message = message & dr3("txtlttime") & rs("lasttradetime")
                        If dr3("chkopen") = True Then message = message & dr3("txtopen") & rs("openprice")
                        If dr3("chkhigh") = True Then message = message & dr3("txthigh") & rs("dayhigh")
                        If dr3("chklow") = True Then message = message & dr3("txtlow") & rs("daylow")
                        If dr3("chkpclose") = True Then message = message & dr3("txtpclose") & rs("prevclose")
                        If dr3("chkvolume") = True Then message = message & dr3("txtvolume") & rs("volume")
                    End If
                    rs.Close()
                    ' The separator is added after every active script, even one with no
                    ' scriptinfo row. Trim first removes the blanks left at the end of the
                    ' previous block.
                    message = Trim(message) & seper

                End While
                dr1.Close()
                If dr3("footer").ToString <> "" Then
                    message = message & dr3("footer")
                End If



            End If
            dr3.Close()

        Else
            ' Text template mode: smstext holds free text with placeholders such as <SCRIPT,field>
            ' or <SCRIPT,field,decimals>.
            Dim cmd3 As New OleDb.OleDbCommand(sstr, con1)
            If sstr.Contains("?") Then cmd3.Parameters.AddWithValue("@groupname", group)
            Dim dr3 As OleDb.OleDbDataReader = cmd3.ExecuteReader
          
            If dr3.Read = True Then
                seper = dr3("optseperator")
                If dr3("smstext").ToString <> "" Then
                    message = dr3("smstext") & seper
                Else
                    message = ""

                End If

            End If
            dr3.Close()
            ' The text before the first "<" goes to arr(0), which the loops skip. Each later piece
            ' is cut at its ">", so "Rate <ABC,lasttrade,2> now" gives arr(1) = "ABC,lasttrade,2".
            ' Every "<" needs a later ">", or Substring gets -1 and throws.
            arr = message.Split("<")
            For i = 1 To UBound(arr)

                arr(i) = arr(i).Substring(0, arr(i).IndexOf(">"))

            Next i


            Dim cmd1 As New OleDb.OleDbCommand("select * from scriptinfo order by scriptname ", con1)
            Dim dr1 As OleDb.OleDbDataReader = cmd1.ExecuteReader
            While dr1.Read
                item = dr1("scriptname")

                For i = 1 To UBound(arr)
                    ' The first comma part is the script name, compared without case. The field
                    ' tests below all run, so when several field names appear in the placeholder,
                    ' the last matching one wins.
                    aper = arr(i).Split(",")
                    If LCase(aper(0)) = LCase(item) Then
                        If LCase(arr(i)).Contains("shortname") Then
                            arrval(i) = dr1("shortname")
                        End If
                        If LCase(arr(i)).Contains("lasttrade") Then
                            arrval(i) = dr1("lasttrade")
                        End If
                        If LCase(arr(i)).Contains("change") Then
                            arrval(i) = dr1("change")
                        End If

                        If LCase(arr(i)).Contains("openprice") Then
                            arrval(i) = dr1("openprice")
                        End If

                        If LCase(arr(i)).Contains("daylow") Then
                            arrval(i) = dr1("daylow")
                        End If
                        If LCase(arr(i)).Contains("dayhigh") Then
                            arrval(i) = dr1("dayhigh")
                        End If
                        If LCase(arr(i)).Contains("prevclose") Then
                            arrval(i) = dr1("prevclose")
                        End If
                        If LCase(arr(i)).Contains("volume") Then
                            arrval(i) = dr1("volume")
                        End If
                        aper = arr(i).Split(",")
                        ' Rounding applies only when the placeholder splits into three comma parts
                        ' (script, field, decimals). The third part then must convert with CInt or
                        ' this throws, and -1 leaves the value as read.
                        If UBound(aper) = 2 Then
                            If CInt(aper(2)) <> -1 Then
                                Select Case CInt(aper(2))

                                    Case 0, 1, 2, 3, 4, 5
                                        ' Example: 12345.678 with decimals 2 gives FormatNumber
                                        ' "12,345.68", and removing the group commas gives
                                        ' "12345.68".
                                        arrval(i) = FormatNumber(arrval(i), CInt(aper(2)))
                                        arrval(i) = arrval(i).Replace(",", "")
                                    Case Else
                                        arrval(i) = arrval(i)
                                        arrval(i) = arrval(i).Replace(",", "")
                                End Select

                            End If
                        End If
                        ' Group commas are removed from every value, rounded or not, so they
                        ' cannot be confused with list separators.
                        arrval(i) = arrval(i).Replace(",", "")
                    End If
                Next i

            End While
            dr1.Close()

            For i = 1 To UBound(arr)

                ' Only the text inside the brackets is replaced, so "<ABC,lasttrade,2>" becomes
                ' "<12345.68>", and the brackets are stripped below. A placeholder whose script
                ' was never found has a Nothing value, and Replace then removes its text.
                message = message.Replace(arr(i), arrval(i))
            Next i
            ' Line breaks in the template become the configured separator.
            If message.Contains(vbCrLf) Then message = message.Replace(vbCrLf, seper)
            ' #time# is replaced with the current short time when it is sent.
            If LCase(message.Contains("#time#")) Then message = message.Replace("#time#", Now.ToShortTimeString)
            message = message.Replace("<", "")
            message = message.Replace(">", "")
        End If
        con1.Close()
    End Sub
    ''' <summary>
    ''' Set by the constructor from the shared defaults or from the group's gsettings row, and read
    ''' by the send and reminder code.
    ''' </summary>
    Dim MyURL As String
    Dim MyResponseAnswer As String
    Dim MyMobileFormat As String
    Dim MyMobileRequest As Integer

    ''' <summary>
    ''' Takes a stored mobile number. Date clients get expire1 with &lt;enddate&gt; filled in.
    ''' Credit clients get expire2 with &lt;credit&gt; filled in.
    ''' </summary>
    Private Sub CheckInternetExpire1(ByVal filename As String)

        mcom1 = New OleDb.OleDbCommand("Select * from clientmaster where mobileno=? ", mcon1)
        mcom1.Parameters.AddWithValue("@mobileno", filename)
        mdr1 = mcom1.ExecuteReader
        If mdr1.Read Then
            Dim ccccc As String = mdr1("clienttype")
            If ccccc = "According To Date" Then
                Dim aa, CurrentMsg As String
                Dim k As Integer
                ' k is the number of days left, plus one, so the last day still counts.
                k = CInt(DateDiff(DateInterval.Day, Now, mdr1("enddate")) + 1)

                ' With remain1 = 10 and notime1 = 2, mod1 = 5, so reminders go out when k is 10 or
                ' 5. CInt rounds to even: remain1 = 10 with notime1 = 4 gives 2.5, which becomes
                ' 2.
                If k <= remain1 Then

                    Dim mod1 As Integer
                    mod1 = CInt(remain1 / notime1)
                    If k Mod mod1 = 0 Then
                        ' A ReminderEntry row for this phone and today's date limits date
                        ' reminders to one per client per day, since Generatesms may reach this
                        ' client on every pass.
                        mcom2 = New OleDb.OleDbCommand("select * from ReminderEntry where clientphone=? and todaydate=? and send='Yes' and messagetype='Reminder'", mcon1)
                        mcom2.Parameters.AddWithValue("@clientphone", filename)
                        mcom2.Parameters.AddWithValue("@todaydate", Now.Date)
                        mdr2 = mcom2.ExecuteReader
                        If mdr2.HasRows = False Then
                            mdr2.Close()
                            aa = expire1
                            aa = aa.Replace("<enddate>", mdr1("enddate"))
                            mcom2 = New OleDb.OleDbCommand("insert into ReminderEntry values (?,?,'Yes','Reminder') ", mcon1)
                            mcom2.Parameters.AddWithValue("@clientphone", filename)
                            mcom2.Parameters.AddWithValue("@todaydate", Now.Date)
                            mcom2.ExecuteNonQuery()
                            If MyMobileFormat = "International" Then
                                CurrentMsg = "91" + filename
                            Else
                                CurrentMsg = filename
                            End If
                            MakeWebRequest1(CurrentMsg, aa)
                            gSMSCounter = gSMSCounter + 1
                        Else
                            mdr2.Close()
                        End If
                    End If
                End If
            Else
                ' Credit reminders use remain2 as the threshold and the remain2/notime2 step. They
                ' have no daily guard and are skipped at exactly zero credit.
                If mdr1("smscredit") <= remain2 And mdr1("smscredit") <> 0 Then
                    Dim k, mod1 As Integer
                    Dim aa, CurrentMsg As String
                    k = mdr1("smscredit")
                    mod1 = CInt(remain2 / notime2)
                    ' With remain2 = 20 and notime2 = 4, mod1 = 5, so reminders go out at a credit
                    ' of 20, 15, 10 and 5.
                    If k Mod mod1 = 0 Then
                        aa = expire2
                        aa = aa.Replace("<credit>", mdr1("smscredit"))
                        If MyMobileFormat = "International" Then
                            CurrentMsg = "91" + filename
                        Else
                            CurrentMsg = filename
                        End If
                        MakeWebRequest1(CurrentMsg, aa)
                        gSMSCounter = gSMSCounter + 1

                        ' The reminder itself costs one credit and may deactivate the client in
                        ' the same way as a normal message.
                        mcom2 = New OleDb.OleDbCommand("update clientmaster set smscredit=smscredit-1 where mobileno=? and clienttype='According To Credit' ", mcon1)
                        mcom2.Parameters.AddWithValue("@mobileno", filename)
                        mcom2.ExecuteNonQuery()

                        mcom2 = New OleDb.OleDbCommand("update clientmaster set active=False where mobileno=? and clienttype='According To Credit' and smscredit<=0 ", mcon1)
                        mcom2.Parameters.AddWithValue("@mobileno", filename)
                        mcom2.ExecuteNonQuery()
                    End If
                End If
            End If
            mdr1.Close()
        End If
        mdr1.Close()
    End Sub


    ''' <summary>
    ''' Fills the URL template: &lt;mobileno&gt; gets the comma-joined list as it is, and
    ''' &lt;message&gt; gets the URL-encoded text. A reply that does not contain MyResponseAnswer,
    ''' or any exception, is logged with the full URL and whatever reply was read.
    ''' </summary>
    Private Sub MakeWebRequest1(ByVal mobstr As String, ByVal message As String)
        Dim tempstr As String = Nothing

        ' Returning on an empty list lets Generatesms call this at every batch boundary, including
        ' boundaries of batches that belong to other workers.
        If mobstr = "" Then Exit Sub
        ' Unregistered installations get fixed text appended to each message before it is encoded.
        If isRegisteredUser = False Then
            message = message + " Powered by www.smsgateway.example"
        End If
        Dim newurl As String
        newurl = MyURL
        newurl = newurl.Replace("<mobileno>", mobstr)
        newurl = newurl.Replace("<message>", HttpUtility.UrlEncode(message))
        Try
            WebReq = WebRequest.Create(newurl)

            Response = WebReq.GetResponse
            st = Response.GetResponseStream
            sr = New StreamReader(st)
            tempstr = sr.ReadToEnd
            sr.Close()
            tempstr = Trim(tempstr)
            If tempstr.Contains(MyResponseAnswer) = False Then
                globaltext = globaltext.Insert(0, "Error while Sending Request on URL : " + newurl + " Reply : " + tempstr + vbCrLf)
            End If
        Catch ex As Exception
            globaltext = globaltext.Insert(0, "Error while Sending Request on URL : " + newurl + " Reply : " + tempstr + vbCrLf)
        End Try

    End Sub

End Class
