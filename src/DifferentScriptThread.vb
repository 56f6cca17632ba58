' Builds stock-quote SMS messages for the active clients of one group and sends them on a
' repeating timer, with several instances each serving a slice of the group. The constructor
' chooses which settings table and group row will format the messages, and loads the gateway URL,
' number format and expected reply, letting a gsettings row for the group override the module
' defaults. Generatesms then loops. Inside the start/stop window it takes this thread's share of
' clients and builds each message from the client's active scripts. It then either hands the
' message to MainModule.GenerateSMS or sends it over HTTP through MakeWebRequest1 and deducts a
' credit; CheckInternetExpire1 runs before each HTTP send. The loop exits once gflag2 is found
' true after a one-minute sleep, and both connections are then closed.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Threading


''' <summary>
''' Fields carry the settings chosen in the constructor, plus scratch values reused by Generatesms,
''' CheckInternetExpire1 and MakeWebRequest1.
''' </summary>
Public Class DifferentScriptThread

    ''' <summary>
    ''' mcon1 is opened by the constructor and used there and by CheckInternetExpire1; Generatesms
    ''' works on its own connection, and CloseConnections closes both.
    ''' </summary>
    Dim mcon1 As New System.Data.OleDb.OleDbConnection(MainModule.constr)
    Dim mcom1 As System.Data.OleDb.OleDbCommand
    Dim mcom2 As System.Data.OleDb.OleDbCommand
    Dim mdr1 As System.Data.OleDb.OleDbDataReader
    Dim mdr2 As System.Data.OleDb.OleDbDataReader

    ''' <summary>
    ''' sstr holds the settings query chosen by the constructor and sgroup the group name bound to
    ''' its single parameter. While sstr is still unset it compares equal to "", which is how the
    ''' constructor knows no settings source has been chosen yet. s is the field separator and
    ''' filename the current client's mobile number.
    ''' </summary>
    Dim group, s, filename, message, mobilestr, sstr As String
    Dim sgroup As String
    Dim create As Boolean
    Dim mystart, mystop As String
    ''' <summary>
    ''' A client at position count in the ordered list is handled only when count Mod mytotthread =
    ''' mynum. With 3 threads, thread 1 takes positions 1, 4, 7 and so on. mydelay is the number of
    ''' minutes slept between passes.
    ''' </summary>
    Dim mydelay, mytotthread, mynum, count, p As Integer
    Dim WebReq As Net.WebRequest
    Dim Response As Net.HttpWebResponse
    Dim st As Stream
    Dim sr As StreamReader

    ''' <summary>
    ''' newsmstype becomes "Script" only when a groupscriptsetting row was found. Otherwise it stays
    ''' unset, compares equal to "", and Generatesms uses the fixed-field layout instead of the
    ''' messageformat template.
    ''' </summary>
    Dim newsmstype As String
    Dim sformat As String
    ''' <summary>
    ''' arr receives the tag names parsed from the message template, and arrval the value chosen for
    ''' each tag at the same index. Index 0 holds the text before the first "&lt;" and is never used
    ''' as a tag. aper holds a tag split at its comma into name and decimal count.
    ''' </summary>
    Dim arr(30) As String
    Dim arrval(30) As String
    Dim aper(5) As String
    Dim item As String
    Dim i As Integer

    ''' <summary>
    ''' MyURL is a template holding &lt;mobileno&gt; and &lt;message&gt; placeholders.
    ''' MyResponseAnswer is the text that a gateway reply must contain to count as accepted.
    ''' </summary>
    Dim MyURL, MyResponseAnswer, MyMobileFormat As String
    Dim MyMobileRequest As Integer

    ''' <summary>
    ''' timediff is in minutes, and starttime/stoptime are strings that Generatesms parses again on
    ''' every pass. num must lie in 0 to totthread-1 for this instance to select any clients.
    ''' </summary>
    Public Sub New(ByVal gname As String, ByVal totthread As Integer, ByVal num As Integer, ByVal timediff As Integer, ByVal starttime As String, ByVal stoptime As String)

        If mcon1.State = ConnectionState.Open Then mcon1.Close()
        ' mcon1 stays open for the instance's lifetime until CloseConnections runs.
        mcon1.Open()
        mytotthread = totthread
        mynum = num
        mydelay = timediff
        mystart = starttime
        mystop = stoptime
        group = gname

        ' First choice is the group's own row in groupscriptsetting. Only the query text and its
        ' parameter value are kept here; the row is read again for each client in Generatesms.
        mcom1 = New System.Data.OleDb.OleDbCommand("select * from groupscriptsetting where groupname=? ", mcon1)
        mcom1.Parameters.AddWithValue("@groupname", If(group, ""))
        mdr1 = mcom1.ExecuteReader
        If mdr1.Read Then
            sstr = "select * from groupscriptsetting where groupname=? "
            sgroup = If(group, "")
            newsmstype = "Script"
        End If
        mdr1.Close()
        ' Second choice is the Default row of groupscriptsetting, again with the template layout.
        If sstr = "" Then

            mcom1 = New System.Data.OleDb.OleDbCommand("select * from groupscriptsetting where groupname='Default' ", mcon1)
            mdr1 = mcom1.ExecuteReader
            If mdr1.Read Then
                sstr = "select * from groupscriptsetting where groupname=? "
                sgroup = "Default"
                newsmstype = "Script"
            End If
            mdr1.Close()
        End If
        ' With no script settings row at all, smssetting is used: the group's own row if one
        ' exists, otherwise the Default group. newsmstype stays unset in this case, so the
        ' fixed-field layout applies.
        If sstr = "" Then

            mcom1 = New System.Data.OleDb.OleDbCommand("select * from smssetting where groupname=? ", mcon1)
            mcom1.Parameters.AddWithValue("@groupname", If(group, ""))
            mdr1 = mcom1.ExecuteReader
            If mdr1.Read = False Then
                sstr = "select * from smssetting where groupname=? "
                sgroup = "Default"
            Else
                sstr = "select * from smssetting where groupname=? "
                sgroup = If(group, "")
            End If
            mdr1.Close()
        End If

        ' Module-wide values are the defaults. A gsettings row keyed by the group's own name, not
        ' by the sgroup fallback, replaces all four of them.
        MyURL = MainModule.URL
        MyMobileFormat = MainModule.MobileFormat
        MyMobileRequest = MainModule.MobileRequest
        MyResponseAnswer = MainModule.ResponseAnswer
        'read and save global setting
        mcom1 = New System.Data.OleDb.OleDbCommand("select * from gsettings where groupname=? ", mcon1)
        mcom1.Parameters.AddWithValue("@groupname", If(group, ""))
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
    ''' Runs as the thread body. Locals named mcom1, mcom2, mdr1 and mdr2 shadow the same-named
    ''' fields, so the readers here stay separate from those CheckInternetExpire1 opens on mcon1.
    ''' Each pass produces at most one message per selected client and then sleeps mydelay minutes.
    ''' </summary>
    Sub Generatesms()

        Dim con1 As New System.Data.OleDb.OleDbConnection(MainModule.constr)
        Dim mcom1 As System.Data.OleDb.OleDbCommand
        Dim mcom2 As System.Data.OleDb.OleDbCommand
        Dim mcom3 As System.Data.OleDb.OleDbCommand
        Dim mcom6 As System.Data.OleDb.OleDbCommand
        Dim mdr1 As System.Data.OleDb.OleDbDataReader
        Dim mdr2 As System.Data.OleDb.OleDbDataReader
        Dim mdr3 As System.Data.OleDb.OleDbDataReader
        Dim mdr6 As System.Data.OleDb.OleDbDataReader
        If con1.State = ConnectionState.Open Then con1.Close()
        con1.Open()
        Do While 1 = 1
            ' difftime counts seconds since the start time and difftime1 seconds until the stop
            ' time, and both must be positive. Convert.ToDateTime on a time-only string yields
            ' today's date at that time. With start 09:00, stop 15:30 and now 10:00, the values
            ' are 3600 and 19800, so the pass runs.
            Dim difftime = DateDiff(DateInterval.Second, Convert.ToDateTime(mystart), Now())
            Dim difftime1 = DateDiff(DateInterval.Second, Now(), Convert.ToDateTime(mystop))
            If (difftime > 0) And (difftime1 > 0) Then
                Try
                    ' create stays False unless a message was handed off during this pass; it
                    ' decides whether the success line is logged.
                    create = False
                    ' Fixed-field layout: every checked field is appended as its label followed by
                    ' its value.
                    If newsmstype = "" Then

                        mcom1 = New System.Data.OleDb.OleDbCommand("Select * from groupclient" & " where groupname=? and Active=True order by clientname ", con1)
                        mcom1.Parameters.AddWithValue("@groupname", If(group, ""))
                        mdr1 = mcom1.ExecuteReader()
                        count = 0

                        ' count advances on every row, including skipped ones, and the list is
                        ' ordered by clientname. This makes each thread instance compute the same
                        ' positions and take a disjoint share.
                        Do While mdr1.Read
                            If count Mod mytotthread = mynum Then
                                message = ""
                                filename = mdr1("mobileno")
                                ' The settings row is fetched again for each client, so edits to
                                ' it take effect from the next client on.
                                mcom6 = New System.Data.OleDb.OleDbCommand(sstr, con1)
                                mcom6.Parameters.AddWithValue("@groupname", sgroup)
                                mdr6 = mcom6.ExecuteReader
                                If mdr6.Read Then
                                    ' The separator is stored as the word "Space" for a blank.
                                    If mdr6("optseperator") = "Space" Then
                                        s = " "
                                    Else
                                        s = mdr6("optseperator")
                                    End If
                                    ' The message starts with the header plus separator, then the
                                    ' optional time label, the current short time and another
                                    ' separator.
                                    If mdr6("header").ToString <> "" Then
                                        message = mdr6("header") & s
                                    Else
                                        message = ""
                                    End If
                                    If mdr6("chktime") = True Then
                                        message = message & mdr6("txttime") & Now.ToShortTimeString & s
                                    End If


                                    mcom2 = New System.Data.OleDb.OleDbCommand("Select * from clientscript" & " where mobileno=? and active=True ", con1)
                                    mcom2.Parameters.AddWithValue("@mobileno", filename)
                                    mdr2 = mcom2.ExecuteReader()

                                    Do While mdr2.Read()
                                        mcom3 = New System.Data.OleDb.OleDbCommand("select * from scriptinfo where scriptname=? ", con1)
                                        mcom3.Parameters.AddWithValue("@scriptname", mdr2("scriptname").ToString())
                                        mdr3 = mcom3.ExecuteReader
                                        If mdr3.Read Then
                                            If mdr6("chksymbol") = True Then
                                                message = message & mdr6("txtsymbol") & mdr3("scriptname")
                                            End If

                                            If mdr6("chkshort") = True Then
                                                message = message & mdr6("txtshort") & mdr3("shortname")
                                            End If
                                            If mdr6("chklasttrade") = True Then
                                                message = message & mdr6("txtltrade") & mdr3("lasttrade")
                                            End If
                                            If mdr6("chkchange") = True Then
                                                message = message & mdr6("txtchange") & mdr3("change")
                                            End If
                                            If mdr6("chklttime") = True Then
                                                message = message & mdr6("txtlttime") & mdr3("lasttradetime")
                                            End If
                                            If mdr6("chkopen") = True Then
                                                message = message & mdr6("txtopen") & mdr3("openprice")
                                            End If
                                            If mdr6("chkhigh") = True Then
                                                message = message & mdr6("txthigh") & mdr3("dayhigh")
                                            End If
                                            If mdr6("chklow") = True Then
                                                message = message & mdr6("txtlow") & mdr3("daylow")
                                            End If
                                            If mdr6("chkpclose") = True Then
                                                message = message & mdr6("txtpclose") & mdr3("prevclose")
                                            End If
                                            If mdr6("chkvolume") = True Then
                                                message = message & mdr6("txtvolume") & mdr3("volume")
                                            End If

                                        End If
                                        mdr3.Close()
                                        message = Trim(message) & s

                                    Loop
                                    mdr2.Close()
                                    ' The footer follows the last separator and is not trimmed.
                                    If mdr6("footer").ToString <> "" Then
                                        message = message & mdr6("footer")
                                    End If
                                End If
                                mdr6.Close()
                                If ThruInternet = False Then
                                    ' Through the SMS modem's queue folders, GenerateSMS checks the
                                    ' reminders, writes <number>.txt and takes the credit.
                                    SyncLock con
                                        ' con serves as the lock object, so calls from all thread
                                        ' instances into GenerateSMS run one at a time.
                                        MainModule.GenerateSMS(filename, message)
                                    End SyncLock
                                    create = True
                                Else
                                    ' Reminders are checked only when at least one reminder text
                                    ' is configured, and they may send and deduct credit before
                                    ' the main message goes out.
                                    If MainModule.expire1 <> "" Or MainModule.expire2 <> "" Then CheckInternetExpire1(filename)
                                    If MyMobileFormat = "International" Then
                                        ' "91" is prefixed only when the format is
                                        ' "International"; otherwise the stored number is sent
                                        ' unchanged.
                                        mobilestr = "91" & filename
                                    Else
                                        mobilestr = filename
                                    End If
                                    MakeWebRequest1(mobilestr, message)
                                    ' The counter rises for every request made, whatever the
                                    ' gateway replies.
                                    gSMSCounter = gSMSCounter + 1
                                    create = True

                                    ' The decrement must run before the deactivation check. A
                                    ' client at credit 1 drops to 0 and is then set inactive by
                                    ' the second update. Clients of any other type are untouched
                                    ' by both statements.
                                    mcom2 = New System.Data.OleDb.OleDbCommand("update clientmaster set smscredit=smscredit-1 where mobileno=? and clienttype='According To Credit' ", con1)
                                    mcom2.Parameters.AddWithValue("@mobileno", filename)
                                    mcom2.ExecuteNonQuery()

                                    mcom2 = New System.Data.OleDb.OleDbCommand("update clientmaster set active=False where mobileno=? and clienttype='According To Credit' and smscredit<=0 ", con1)
                                    mcom2.Parameters.AddWithValue("@mobileno", filename)
                                    mcom2.ExecuteNonQuery()
                                End If
                            End If
                            ' Incremented for every row, selected or not, to keep the modulo
                            ' partition aligned.
                            count = count + 1
                        Loop

                        mdr1.Close()

                    Else
                        ' Template layout: a messageformat string with <tag> or <tag,decimals>
                        ' markers is filled for each script.
                        mcom1 = New System.Data.OleDb.OleDbCommand("Select * from groupclient" & " where groupname=? and Active=True order by clientname ", con1)
                        mcom1.Parameters.AddWithValue("@groupname", If(group, ""))
                        mdr1 = mcom1.ExecuteReader()
                        count = 0
                        Do While mdr1.Read
                            If count Mod mytotthread = mynum Then
                                message = ""
                                filename = mdr1("mobileno")
                                mcom6 = New System.Data.OleDb.OleDbCommand(sstr, con1)
                                mcom6.Parameters.AddWithValue("@groupname", sgroup)
                                mdr6 = mcom6.ExecuteReader
                                If mdr6.Read Then
                                    If mdr6("optseperator") = "Space" Then
                                        s = " "
                                    Else
                                        s = mdr6("optseperator")
                                    End If
                                    If mdr6("header").ToString <> "" Then
                                        message = mdr6("header") & s
                                    Else
                                        message = ""
                                    End If
                                    If mdr6("chktime") = True Then
                                        message = message & mdr6("txttime") & Now.ToShortTimeString & s
                                    End If
                                    ' An empty messageformat leaves sformat as it was from an
                                    ' earlier client or pass.
                                    If mdr6("messageformat").ToString <> "" Then
                                        sformat = mdr6("messageformat")
                                    End If

                                    ' Parses the tag names from the template. "Price <lasttrade,2>
                                    ' Chg <change,-1>" splits to "Price ", "lasttrade,2> Chg ",
                                    ' "change,-1>", and cutting each part at ">" leaves
                                    ' arr(1)="lasttrade,2" and arr(2)="change,-1". A part with no
                                    ' ">" makes Substring throw, and the outer Catch then logs an
                                    ' error for the pass.
                                    arr = sformat.Split("<")
                                    For i = 1 To UBound(arr)
                                        arr(i) = arr(i).Substring(0, arr(i).IndexOf(">"))
                                    Next


                                    mcom2 = New System.Data.OleDb.OleDbCommand("Select * from clientscript" & " where mobileno=? and active=True ", con1)
                                    mcom2.Parameters.AddWithValue("@mobileno", filename)
                                    mdr2 = mcom2.ExecuteReader()

                                    Do While mdr2.Read()
                                        mcom3 = New System.Data.OleDb.OleDbCommand("select * from scriptinfo where scriptname=? ", con1)
                                        mcom3.Parameters.AddWithValue("@scriptname", mdr2("scriptname").ToString())
                                        mdr3 = mcom3.ExecuteReader
                                        If mdr3.Read Then

                                            ' The raw template is appended for each script and its
                                            ' tags are replaced after the loop below. A tag is
                                            ' matched by substring on its lower-cased name, so a
                                            ' tag containing several known names takes the last
                                            ' match in this list. A tag matching none keeps the
                                            ' arrval value left from earlier.
                                            message = message & sformat
                                            For i = 1 To UBound(arr)
                                                If LCase(arr(i)).Contains("shortname") Then arrval(i) = mdr3("shortname")
                                                If LCase(arr(i)).Contains("lasttrade") Then arrval(i) = mdr3("lasttrade")
                                                If LCase(arr(i)).Contains("change") Then arrval(i) = mdr3("change")
                                                If LCase(arr(i)).Contains("openprice") Then arrval(i) = mdr3("openprice")
                                                If LCase(arr(i)).Contains("daylow") Then arrval(i) = mdr3("daylow")
                                                If LCase(arr(i)).Contains("dayhigh") Then arrval(i) = mdr3("dayhigh")
                                                If LCase(arr(i)).Contains("prevclose") Then arrval(i) = mdr3("prevclose")
                                                If LCase(arr(i)).Contains("volume") Then arrval(i) = mdr3("volume")

                                                ' A decimal count from 0 to 5 formats the value with
                                                ' that many places, and grouping commas are then
                                                ' removed: 12345.678 with ",2" becomes "12,345.68",
                                                ' then "12345.68". -1 leaves the value as read. A
                                                ' non-numeric count makes CInt throw into the outer
                                                ' Catch.
                                                aper = arr(i).Split(",")
                                                If UBound(aper) = 1 Then
                                                    If CInt(aper(1)) <> -1 Then
                                                        Select Case (CInt(aper(1)))
                                                            Case 0, 1, 2, 3, 4, 5
                                                                arrval(i) = FormatNumber(arrval(i), CInt(aper(1)))
                                                                arrval(i) = arrval(i).Replace(",", "")
                                                            Case Else
                                                                arrval(i) = arrval(i)
                                                                arrval(i) = arrval(i).Replace(",", "")
                                                        End Select
                                                    End If
                                                End If
                                                ' Commas are stripped from every value, including
                                                ' tags with no decimal count.
                                                arrval(i) = arrval(i).Replace(",", "")

                                            Next
                                            message = message & s
                                            For i = 1 To UBound(arr)
                                                ' Only the tag text is replaced, so "<lasttrade,2>"
                                                ' first becomes "<12345.68>". The brackets are
                                                ' stripped after all scripts are processed. Because
                                                ' the replace covers the whole message, earlier
                                                ' script blocks are already filled and only this
                                                ' block still holds tag text.
                                                message = message.Replace(arr(i), arrval(i))
                                            Next
                                        End If
                                        mdr3.Close()

                                    Loop

                                    ' Removing every "<" and ">" also strips them from the header
                                    ' and time text, but not from the footer, which is appended
                                    ' afterwards.
                                    message = message.Replace("<", "")
                                    message = message.Replace(">", "")
                                    mdr2.Close()
                                    If mdr6("footer").ToString <> "" Then
                                        message = message & mdr6("footer")
                                    End If
                                End If
                                mdr6.Close()
                                If ThruInternet = False Then
                                    SyncLock con
                                        MainModule.GenerateSMS(filename, message)
                                    End SyncLock
                                    create = True
                                Else
                                    If MainModule.expire1 <> "" Or MainModule.expire2 <> "" Then CheckInternetExpire1(filename)
                                    If MyMobileFormat = "International" Then
                                        mobilestr = "91" & filename
                                    Else
                                        mobilestr = filename
                                    End If
                                    MakeWebRequest1(mobilestr, message)
                                    gSMSCounter = gSMSCounter + 1

                                    create = True

                                    mcom2 = New System.Data.OleDb.OleDbCommand("update clientmaster set smscredit=smscredit-1 where mobileno=? and clienttype='According To Credit' ", con1)
                                    mcom2.Parameters.AddWithValue("@mobileno", filename)
                                    mcom2.ExecuteNonQuery()

                                    mcom2 = New System.Data.OleDb.OleDbCommand("update clientmaster set active=False where mobileno=? and clienttype='According To Credit' and smscredit<=0 ", con1)
                                    mcom2.Parameters.AddWithValue("@mobileno", filename)
                                    mcom2.ExecuteNonQuery()
                                End If
                            End If
                            count = count + 1
                        Loop

                        mdr1.Close()

                    End If

                    ' Log lines are inserted at the front of globaltext, so the newest entry comes
                    ' first.
                    If create = True Then
                        globaltext = globaltext.Insert(0, "Generated SMS for Group " & group & " at " & Now & vbNewLine)
                    End If
                    ' Sleeps in one-minute steps so gflag2 is checked every minute. A mydelay of 0
                    ' skips the sleep and starts the next pass at once.
                    For p = 1 To mydelay
                        Thread.Sleep(60000)
                        If gflag2 = True Then CloseConnections(con1) : Exit Sub
                    Next
                Catch ex As Exception
                    ' Closes any reader the failed pass left open on con1, so the next pass can
                    ' use the connection again. Readers from earlier passes are already closed and
                    ' are skipped by the IsClosed test.
                    If mdr3 IsNot Nothing AndAlso Not mdr3.IsClosed Then mdr3.Close()
                    If mdr2 IsNot Nothing AndAlso Not mdr2.IsClosed Then mdr2.Close()
                    If mdr6 IsNot Nothing AndAlso Not mdr6.IsClosed Then mdr6.Close()
                    If mdr1 IsNot Nothing AndAlso Not mdr1.IsClosed Then mdr1.Close()
                    globaltext = globaltext.Insert(0, "Error while Generating SMS for Group " & group & " at " & Now & vbNewLine)
                    ' After an error the thread waits the same mydelay minutes before retrying the
                    ' whole group.
                    For p = 1 To mydelay
                        Thread.Sleep(60000)
                        If gflag2 = True Then CloseConnections(con1) : Exit Sub
                    Next
                End Try
            Else
                ' Outside the time window the thread polls once a minute.
                Thread.Sleep(60000)
                If gflag2 = True Then CloseConnections(con1) : Exit Sub
            End If
        Loop
    End Sub


    ''' <summary>
    ''' Closes this thread's connection and the instance's mcon1 just before Generatesms exits.
    ''' </summary>
    Private Sub CloseConnections(ByVal con1 As System.Data.OleDb.OleDbConnection)
        con1.Close()
        mcon1.Close()
    End Sub

    ''' <summary>
    ''' Sends an expiry or low-credit reminder for one client before its main message. It reads the
    ''' clientmaster row through the mcom1/mdr1 fields on mcon1. A client with no clientmaster row
    ''' gets no reminder.
    ''' </summary>
    Private Sub CheckInternetExpire1(ByVal filename As String)
        mcom1 = New System.Data.OleDb.OleDbCommand("Select * from clientmaster where mobileno=? ", mcon1)
        mcom1.Parameters.AddWithValue("@mobileno", filename)
        mdr1 = mcom1.ExecuteReader()
        If mdr1.Read Then
            Dim type As String = mdr1("clienttype")
            If type = "According To Date" Then
                ' Days left counts the end date inclusively, so a DateDiff of 4 gives 5.
                Dim TotalDayCount As Integer = DateDiff(DateInterval.Day, Now(), mdr1("enddate"))
                TotalDayCount = TotalDayCount + 1
                ' With remain1 = 10 and notime1 = 2 the interval is 5, so reminders fall on 10 and
                ' 5 days left. CInt rounds the interval, and an interval of zero makes Mod throw
                ' into the caller's Catch.
                If TotalDayCount <= remain1 Then
                    Dim getnovall = CInt(remain1 / notime1)
                    If TotalDayCount Mod getnovall = 0 Then
                        ' A ReminderEntry row for this phone and today's date limits date
                        ' reminders to one per day, since the main send repeats every pass. Date
                        ' reminders deduct no credit.
                        mcom2 = New System.Data.OleDb.OleDbCommand("select * from ReminderEntry where clientphone=? and todaydate=? and send='Yes' and messagetype='Reminder'", mcon1)
                        mcom2.Parameters.AddWithValue("@clientphone", filename)
                        mcom2.Parameters.AddWithValue("@todaydate", Now.Date)
                        mdr2 = mcom2.ExecuteReader
                        If mdr2.HasRows = False Then
                            mdr2.Close()
                            Dim message1 As String = MainModule.expire1
                            ' The <enddate> placeholder receives the client's end date as text.
                            message1 = message1.Replace("<enddate>", mdr1("enddate"))
                            ' The guard row is written before the send, so the day counts as
                            ' reminded whatever the gateway replies.
                            mcom2 = New System.Data.OleDb.OleDbCommand("insert into ReminderEntry values (?,?,'Yes','Reminder') ", mcon1)
                            mcom2.Parameters.AddWithValue("@clientphone", filename)
                            mcom2.Parameters.AddWithValue("@todaydate", Now.Date)
                            mcom2.ExecuteNonQuery()


                            Dim mobilestr As String
                            If MyMobileFormat = "International" Then
                                mobilestr = "91" & filename
                            Else
                                mobilestr = filename
                            End If
                            MakeWebRequest1(mobilestr, message1)

                            gSMSCounter = gSMSCounter + 1
                        Else
                            mdr2.Close()
                        End If
                    End If
                End If
            Else
                ' Credit reminders use the remain2 threshold and the remain2/notime2
                ' interval. Zero credit is excluded. Each reminder costs one credit and can
                ' deactivate the client, in the same order as the main send.
                If (mdr1("smscredit") <= remain2) And (mdr1("smscredit") <> 0) Then
                    ' With remain2 = 20 and notime2 = 4 the interval is 5, so reminders fire at
                    ' credit 20, 15, 10 and 5. There is no daily guard here; the deduction below
                    ' moves the credit off the multiple. For example, 15 sends a reminder and
                    ' drops to 14, and the main send then takes it to 13.
                    Dim TotalCount As Integer = CInt(mdr1("smscredit"))
                    Dim getnovall = CInt(remain2 / notime2)
                    If TotalCount Mod getnovall = 0 Then
                        Dim message1 As String = MainModule.expire2
                        ' The <credit> placeholder shows the credit as it was before this
                        ' reminder's deduction.
                        message1 = message1.Replace("<credit>", mdr1("smscredit"))

                        Dim mobilestr As String
                        If MyMobileFormat = "International" Then
                            mobilestr = "91" & filename
                        Else
                            mobilestr = filename
                        End If
                        MakeWebRequest1(mobilestr, message1)

                        gSMSCounter = gSMSCounter + 1

                        mcom2 = New System.Data.OleDb.OleDbCommand("update clientmaster set smscredit=smscredit-1 where mobileno=? and clienttype='According To Credit' ", mcon1)
                        mcom2.Parameters.AddWithValue("@mobileno", filename)
                        mcom2.ExecuteNonQuery()

                        mcom2 = New System.Data.OleDb.OleDbCommand("update clientmaster set active=False where mobileno=? and clienttype='According To Credit' and smscredit<=0 ", mcon1)
                        mcom2.Parameters.AddWithValue("@mobileno", filename)
                        mcom2.ExecuteNonQuery()
                    End If
                End If
            End If
            ' Closing an already closed reader has no effect, so the second Close is harmless on
            ' this path.
            mdr1.Close()
        End If
        mdr1.Close()
    End Sub
    ''' <summary>
    ''' Sends one message by HTTP GET to the configured URL. An empty number sends nothing. The
    ''' message is URL-encoded while the number is inserted as given, and a reply that does not
    ''' contain MyResponseAnswer is logged as an error.
    ''' </summary>
    Private Sub MakeWebRequest1(ByVal mobstr As String, ByVal message As String)
        Dim responseMsg As String
        If mobstr <> "" Then
            If isRegisteredUser = False Then
                ' The suffix is added before encoding, so it counts toward the message text sent.
                message = message & " Powered by www.smsvendor.example"
            End If
            Dim url1 As String = MyURL
            url1 = url1.Replace("<mobileno>", mobstr)
            url1 = url1.Replace("<message>", System.Web.HttpUtility.UrlEncode(message))
            Try
                WebReq = Net.WebRequest.Create(url1)
                Response = WebReq.GetResponse
                st = Response.GetResponseStream
                sr = New StreamReader(st)
                responseMsg = sr.ReadToEnd
                sr.Close()
                responseMsg = Trim(responseMsg)
                If responseMsg.Contains(MyResponseAnswer) = False Then
                    ' Only the part of the URL before "?" is logged, which keeps the number and
                    ' the message text out of globaltext.
                    globaltext = globaltext.Insert(0, "Error while Sending Request on URL : " & url1.Split("?"c)(0) & " Reply : " & responseMsg & vbNewLine)
                End If
            Catch ex As Exception
                ' When the request throws, responseMsg is still unset and concatenates as empty,
                ' so the log shows an empty reply.
                globaltext = globaltext.Insert(0, "Error while Sending Request on URL : " & url1.Split("?"c)(0) & " Reply : " & responseMsg & vbNewLine)
            End Try
        End If
    End Sub

End Class
