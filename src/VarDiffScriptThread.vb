' Runs a polling loop for one group that builds quote text messages for the group's active clients
' and sends each one through MainModule.GenerateSMS or an HTTP gateway URL. The constructor
' chooses the settings query, the group value bound to it and the gateway settings. Generatesms
' then wakes once a minute and checks the trigger times against the group's LastTime in
' Variablegroup. When a trigger is due it builds and sends the messages. Several instances can
' share one group, because each instance handles only the client rows whose position modulo the
' total thread count equals its own number. CheckInternetExpire1 and MakeWebRequest1 run on the
' constructor's connection mcon1 and send reminders and gateway requests.
Imports System.Data.OleDb
Imports System.Web
Imports System.Threading
Public Class VarDiffScriptThread

    ''' <summary>
    ''' Opened by the constructor and used there and by CheckInternetExpire1. Generatesms opens its
    ''' own connection and closes both when it stops.
    ''' </summary>
    Dim mcon1 As OleDbConnection = New OleDbConnection(constr)
    Dim mcom1, mcom2 As OleDbCommand
    Dim mdr1, mdr2 As OleDbDataReader
    ''' <summary>
    ''' s holds the separator taken from the current settings row. It is reused between every field
    ''' and script in a message.
    ''' </summary>
    Dim group, s As String
    ''' <summary>
    ''' Zero-based position of the current row in the ordered groupclient results, used to decide
    ''' which instance handles that client.
    ''' </summary>
    Dim p, count As Integer
    Dim filename, message As String
    ''' <summary>
    ''' mytotthread is the number of instances that share the group, and mynum is this instance's
    ''' index among them.
    ''' </summary>
    Dim mytotthread, mynum As Integer
    Dim mydelay As String
    ''' <summary>
    ''' Replaced by the Split result in the constructor, so its length equals the number of trigger
    ''' times.
    ''' </summary>
    Dim t(40) As String
    ''' <summary>
    ''' sstr is the settings query chosen by the constructor, and sstrgroup is the value bound to
    ''' its parameter. sstrgroup can be "Default" instead of the group name.
    ''' </summary>
    Dim sstr As String
    Dim sstrgroup As String
    ''' <summary>
    ''' Set when at least one message was handed off in the current pass, so that the pass is
    ''' logged.
    ''' </summary>
    Dim create As Boolean
    Dim WebReq As Net.WebRequest
    Dim Response As Net.HttpWebResponse
    Dim st As IO.Stream
    Dim sr As IO.StreamReader
    ''' <summary>
    ''' "Script" when the settings come from groupscriptsetting, which selects the template branch
    ''' of Generatesms. Empty selects the fixed-field branch.
    ''' </summary>
    Dim newsmstype As String
    ''' <summary>
    ''' The template with &lt;field&gt; or &lt;field,decimals&gt; placeholders. It is only
    ''' overwritten by a non-empty messageformat, so an empty one reuses the previous template.
    ''' </summary>
    Dim sformat As String
    ''' <summary>
    ''' arr holds the placeholder names, arrval the values for them, and aper a placeholder split
    ''' into name and decimal count. All three are replaced by Split results at run time.
    ''' </summary>
    Dim arr(30), arrval(30), aper(5) As String
    Dim item As String
    Dim i As Integer
    ''' <summary>
    ''' These start from the global values and are overridden per group by a gsettings row.
    ''' </summary>
    Dim MyURL, MyResponseAnswer, MyMobileFormat As String
    Dim MyMobileRequest As Integer


    ''' <summary>
    ''' num is expected to be between 0 and totthread-1. Any other value matches no client row,
    ''' because count Mod totthread never equals it.
    ''' </summary>
    Public Sub New(ByVal gname As String, ByVal totthread As Integer, ByVal num As Integer, ByVal timediff As String)

        ' Closes the connection if it is already open, so that Open does not fail on an open
        ' connection.
        If mcon1.State = ConnectionState.Open Then mcon1.Close()
        mcon1.Open()
        mytotthread = totthread
        mynum = num
        mydelay = timediff
        ' For example, "09:30,15:45" gives two trigger times. Each one must be parseable by
        ' Convert.ToDateTime later.
        t = mydelay.Split(",")
        group = gname

        ' The settings are chosen in this order: the group's own groupscriptsetting row, then the
        ' Default groupscriptsetting row, then smssetting. Only the first two set newsmstype to
        ' "Script".
        mcom1 = New OleDbCommand("select * from groupscriptsetting where groupname=? ", mcon1)
        mcom1.Parameters.AddWithValue("?", group)
        mdr1 = mcom1.ExecuteReader
        If mdr1.Read() Then
            sstr = "select * from groupscriptsetting where groupname=? "
            sstrgroup = group
            newsmstype = "Script"
        End If
        mdr1.Close()

        ' sstr is still Nothing here when no row was found. In Visual Basic, Nothing compares
        ' equal to "", so the fallback runs.
        If sstr = "" Then
            mcom1 = New OleDbCommand("select * from groupscriptsetting where groupname='Default' ", mcon1)
            mdr1 = mcom1.ExecuteReader
            If mdr1.Read() Then
                sstr = "select * from groupscriptsetting where groupname=? "
                sstrgroup = "Default"
                newsmstype = "Script"
            End If
            mdr1.Close()
        End If

        ' The smssetting query is used even when the group has no row. In that case its parameter
        ' is bound to "Default".
        If sstr = "" Then
            mcom1 = New OleDbCommand("select * from smssetting where groupname=? ", mcon1)
            mcom1.Parameters.AddWithValue("?", group)
            mdr1 = mcom1.ExecuteReader
            If Not mdr1.Read() Then
                sstr = "select * from smssetting where groupname=? "
                sstrgroup = "Default"
            Else
                sstr = "select * from smssetting where groupname=? "
                sstrgroup = group
            End If
            mdr1.Close()
        End If

        ' If gsettings has no row for the group, the global URL, number format, per-request count
        ' and expected reply stay in effect.
        MyURL = URL
        MyMobileFormat = MobileFormat
        MyMobileRequest = MobileRequest
        MyResponseAnswer = ResponseAnswer
        mcom1 = New OleDbCommand("select * from gsettings where groupname=? ", mcon1)
        mcom1.Parameters.AddWithValue("?", group)
        mdr1 = mcom1.ExecuteReader
        If mdr1.Read() Then
            MyURL = mdr1("interneturl")
            MyMobileFormat = mdr1("mobileformat")
            MyMobileRequest = mdr1("mobperrequest")
            MyResponseAnswer = mdr1("response")
        End If
        mdr1.Close()
    End Sub

    ''' <summary>
    ''' Loops until gflag2 is found set after a sleep. It uses its own connection mcon for all
    ''' queries in the pass.
    ''' </summary>
    Sub Generatesms()
        Dim mcon As OleDbConnection = New OleDbConnection(constr)
        Dim mcom, mcom2, mcom10, mcom20 As OleDbCommand
        Dim msdr11, msdr, msdr2, msdr4 As OleDbDataReader
        Dim pp As Integer
        Dim newmessage As String

        If mcon.State = ConnectionState.Open Then mcon.Close()
        mcon.Open()
        While True

            Try
                ' A pass starts when a trigger time is later than LastTime (p1 < 0) and already
                ' past now (q1 > 0). For example, with LastTime 09:00, trigger 09:30 and now
                ' 09:31, p1 = -1800 and q1 = 60, so the pass runs. Afterwards LastTime becomes
                ' 09:31, p1 turns positive and the trigger does not fire again. A time-only string
                ' parses to today's date.
                For pp = 0 To UBound(t)
                    mcom10 = New OleDbCommand("Select LastTime from Variablegroup where groupname=?", mcon)
                    mcom10.Parameters.AddWithValue("?", group)
                    msdr11 = mcom10.ExecuteReader
                    msdr11.Read()
                    Dim a As DateTime
                    ' Throws if the group has no Variablegroup row or LastTime is null. The Catch
                    ' then logs an error and waits a minute.
                    a = msdr11.GetDateTime(0)
                    newmessage = a.ToString
                    msdr11.Close()
                    Dim p1, q1 As Integer
                    ' DateDiff returns the second date minus the first, in seconds.
                    p1 = DateDiff(DateInterval.Second, Convert.ToDateTime(t(pp)), Convert.ToDateTime(newmessage))
                    If p1 < 0 Then
                        q1 = DateDiff(DateInterval.Second, Convert.ToDateTime(t(pp)), Now)
                        If q1 > 0 Then GoTo StartGenerate
                    End If
                Next
                ' No trigger is due, so no messages are built and LastTime is left unchanged.
                GoTo WaitNextMinute

StartGenerate:
                ' Reset on each pass, so the log line reflects only this pass.
                create = False
                If newsmstype = "" Then

                    '----------------------- Generater SMS when No Script Name Specified----------------------



                    mcom = New OleDbCommand("Select * from groupclient where groupname=? and Active=True order by clientname ", mcon)
                    mcom.Parameters.AddWithValue("?", group)
                    msdr = mcom.ExecuteReader
                    count = 0


                    While msdr.Read()

                        ' With 3 instances, the instance numbered 1 handles rows 1, 4, 7 and so
                        ' on. count still advances for every row.
                        If (count Mod mytotthread = mynum) Then
                            message = ""
                            filename = msdr("mobileno")

                            ' The settings row is read again for each client. If it is missing,
                            ' the message stays empty but is still sent.
                            mcom10 = New OleDbCommand(sstr, mcon)
                            mcom10.Parameters.AddWithValue("?", sstrgroup)
                            msdr11 = mcom10.ExecuteReader()
                            If msdr11.Read() Then
                                ' The word "Space" stands for a single space. Any other stored
                                ' value is used as the separator as it is.
                                If msdr11("optseperator") = "Space" Then s = " " Else s = msdr11("optseperator")
                                If msdr11("header").ToString <> "" Then
                                    message = msdr11("header") & s
                                Else
                                    message = ""
                                End If

                                If msdr11("chktime") = True Then message = message & msdr11("txttime") & Now.ToShortTimeString & s

                                mcom2 = New OleDbCommand("Select * from clientscript where mobileno=? and active=True ", mcon)
                                mcom2.Parameters.AddWithValue("?", filename)
                                msdr2 = mcom2.ExecuteReader
                                ' Appends each active script of the client in turn, using the
                                ' enabled fields and their labels.
                                While msdr2.Read

                                    mcom20 = New OleDbCommand("select * from scriptinfo where scriptname=? ", mcon)
                                    mcom20.Parameters.AddWithValue("?", msdr2("scriptname"))
                                    msdr4 = mcom20.ExecuteReader
                                    If msdr4.Read() Then
                                        If msdr11("chksymbol") = True Then message = message & msdr11("txtsymbol") & msdr4("scriptname")
                                        If msdr11("chkshort") = True Then message = message & msdr11("txtshort") & msdr4("shortname")
                                        If msdr11("chklasttrade") = True Then message = message & msdr11("txtltrade") & msdr4("lasttrade")
                                        If msdr11("chkchange") = True Then message = message & msdr11("txtchange") & msdr4("change")
                                        If msdr11("chklttime") = True Then message = message & msdr11("txtlttime") & msdr4("lasttradetime")
                                        If msdr11("chkopen") = True Then message = message & msdr11("txtopen") & msdr4("openprice")
                                        If msdr11("chkhigh") = True Then message = message & msdr11("txthigh") & msdr4("dayhigh")
                                        If msdr11("chklow") = True Then message = message & msdr11("txtlow") & msdr4("daylow")
                                        If msdr11("chkpclose") = True Then message = message & msdr11("txtpclose") & msdr4("prevclose")
                                        If msdr11("chkvolume") = True Then message = message & msdr11("txtvolume") & msdr4("volume")
                                    End If
                                    msdr4.Close()
                                    ' Runs even when scriptinfo has no row for the script, so an
                                    ' extra separator is appended in that case.
                                    message = Trim(message) & s
                                End While
                                msdr2.Close()
                                If msdr11("footer").ToString <> "" Then
                                    message = message & msdr11("footer")
                                End If
                            End If
                            msdr11.Close()

                            If ThruInternet = False Then
                                ' Through the SMS modem's queue folders, GenerateSMS checks the
                                ' reminders, writes <number>.txt and takes the credit.
                                SyncLock con
                                    ' The SyncLock on con makes the instances call GenerateSMS one
                                    ' at a time.
                                    MainModule.GenerateSMS(filename, message)
                                End SyncLock
                                create = True
                            Else
                                ' The reminder check runs before the client's message, so a
                                ' reminder reaches the gateway first.
                                If expire1 <> "" Or expire2 <> "" Then CheckInternetExpire1(filename)

                                Dim temp1 As String
                                ' The "International" format prefixes 91 to the stored number. Any
                                ' other format sends the number unchanged.
                                If MyMobileFormat = "International" Then
                                    temp1 = "91" & filename
                                Else
                                    temp1 = filename
                                End If
                                MakeWebRequest1(temp1, message)

                                gSMSCounter = gSMSCounter + 1
                                create = True

                                ' The decrement runs before the deactivation, so the check sees
                                ' the new balance. For example, a credit of 1 becomes 0 and the
                                ' client is set inactive. Both statements only affect clients of
                                ' the type 'According To Credit'.
                                mcom10 = New OleDbCommand("update clientmaster set smscredit=smscredit-1 where mobileno=? and clienttype='According To Credit' ", mcon)
                                mcom10.Parameters.AddWithValue("?", filename)
                                mcom10.ExecuteNonQuery()

                                mcom10 = New OleDbCommand("update clientmaster set active=False where mobileno=? and clienttype='According To Credit' and smscredit<=0 ", mcon)
                                mcom10.Parameters.AddWithValue("?", filename)
                                mcom10.ExecuteNonQuery()
                            End If


                        End If
                        count = count + 1
                    End While
                    msdr.Close()


                    '---------------------------------end of No script Name Specified-------------------------------


                Else

                    '--------------------Generate SMS when Specified Script Name-------------------
                    mcom = New OleDbCommand("Select * from groupclient where groupname=? and Active=True order by clientname ", mcon)
                    mcom.Parameters.AddWithValue("?", group)
                    msdr = mcom.ExecuteReader
                    count = 0

                    While msdr.Read()

                        ' The same modulo split as in the plain branch, so instances never handle
                        ' the same client twice.
                        If (count Mod mytotthread = mynum) Then
                            message = ""
                            filename = msdr("mobileno")


                            mcom10 = New OleDbCommand(sstr, mcon)
                            mcom10.Parameters.AddWithValue("?", sstrgroup)
                            msdr11 = mcom10.ExecuteReader()
                            If msdr11.Read() Then
                                If msdr11("optseperator") = "Space" Then s = " " Else s = msdr11("optseperator")
                                If msdr11("header").ToString <> "" Then
                                    message = msdr11("header") & s
                                Else
                                    message = ""
                                End If

                                If msdr11("chktime") = True Then
                                    message = message & msdr11("txttime") & Now.ToShortTimeString & s
                                End If

                                ' When messageformat is empty, sformat keeps its previous value.
                                ' If it was never set, the Split below throws and the Catch
                                ' handles the failure.
                                If msdr11("messageformat").ToString <> "" Then
                                    sformat = msdr11("messageformat")
                                End If

                                ' For example, "<shortname> <lasttrade,2>" splits into "",
                                ' "shortname> " and "lasttrade,2>", and trimming at ">" gives
                                ' arr(1)="shortname" and arr(2)="lasttrade,2". arr(0) is the text
                                ' before the first "<" and is skipped. A piece without ">" makes
                                ' Substring throw.
                                arr = sformat.Split("<")
                                For pp = 1 To UBound(arr)
                                    arr(pp) = arr(pp).Substring(0, arr(pp).IndexOf(">"))
                                Next


                                mcom2 = New OleDbCommand("Select * from clientscript where mobileno=? and active=True ", mcon)
                                mcom2.Parameters.AddWithValue("?", filename)
                                msdr2 = mcom2.ExecuteReader
                                While msdr2.Read

                                    mcom20 = New OleDbCommand("select * from scriptinfo where scriptname=? ", mcon)
                                    mcom20.Parameters.AddWithValue("?", msdr2("scriptname"))
                                    msdr4 = mcom20.ExecuteReader
                                    If msdr4.Read() Then
                                        ' The raw template is appended for each script. Its
                                        ' placeholders are filled in after all values for that
                                        ' script are computed.
                                        message = message & sformat
                                        For pp = 1 To UBound(arr)
                                            ' Matching uses substrings, so a placeholder
                                            ' containing several field names gets the value of the
                                            ' last test that matches.
                                            If LCase(arr(pp)).Contains("shortname") = True Then arrval(pp) = msdr4("shortname")
                                            If LCase(arr(pp)).Contains("lasttrade") = True Then arrval(pp) = msdr4("lasttrade")
                                            If LCase(arr(pp)).Contains("change") = True Then arrval(pp) = msdr4("change")
                                            If LCase(arr(pp)).Contains("openprice") = True Then arrval(pp) = msdr4("openprice")
                                            If LCase(arr(pp)).Contains("daylow") = True Then arrval(pp) = msdr4("daylow")
                                            If LCase(arr(pp)).Contains("dayhigh") = True Then arrval(pp) = msdr4("dayhigh")
                                            If LCase(arr(pp)).Contains("prevclose") = True Then arrval(pp) = msdr4("prevclose")
                                            If LCase(arr(pp)).Contains("volume") = True Then arrval(pp) = msdr4("volume")
                                            ' "lasttrade,2" becomes "lasttrade" and "2". Only a
                                            ' placeholder with exactly one comma gets decimal
                                            ' handling.
                                            aper = arr(pp).Split(",")

                                            If UBound(aper) = 1 Then
                                                ' A value of -1 leaves the text as it is. Values 0
                                                ' to 5 format to that many decimals, so 1234.5 with
                                                ' 2 becomes "1,234.50" and then "1234.50". A decimal
                                                ' part that is not numeric makes CInt throw.
                                                If CInt(aper(1)) <> -1 Then
                                                    Select Case CInt(aper(1))
                                                        Case 0, 1, 2, 3, 4, 5
                                                            arrval(pp) = FormatNumber(arrval(pp), aper(1))
                                                            arrval(pp) = arrval(pp).Replace(",", "")
                                                        Case Else
                                                            arrval(pp) = arrval(pp)
                                                            arrval(pp) = arrval(pp).Replace(",", "")
                                                    End Select
                                                End If
                                            End If
                                            ' Removes any thousands separators from every value,
                                            ' whether or not it was formatted.
                                            arrval(pp) = arrval(pp).Replace(",", "")

                                        Next
                                        message = message & s
                                        ' Replaces the placeholder text inside the whole message
                                        ' built so far, for example "<lasttrade,2>" becomes
                                        ' "<1234.50>". The brackets are removed after the loop.
                                        For pp = 1 To UBound(arr)
                                            message = message.Replace(arr(pp), arrval(pp))
                                        Next
                                    End If
                                    msdr4.Close()
                                End While
                                ' Removes every angle bracket, including any that appear in header
                                ' or separator text.
                                message = message.Replace("<", "")
                                message = message.Replace(">", "")
                                msdr2.Close()
                                If msdr11("footer").ToString <> "" Then
                                    message = message & msdr11("footer")
                                End If

                            End If
                            msdr11.Close()

                            ' Hands the message off the same way as the plain branch.
                            If ThruInternet = False Then
                                SyncLock con
                                    MainModule.GenerateSMS(filename, message)
                                End SyncLock
                                create = True
                            Else
                                If expire1 <> "" Or expire2 <> "" Then CheckInternetExpire1(filename)

                                Dim temp1 As String
                                If MyMobileFormat = "International" Then
                                    temp1 = "91" & filename
                                Else
                                    temp1 = filename
                                End If
                                MakeWebRequest1(temp1, message)
                                gSMSCounter = gSMSCounter + 1
                                create = True

                                mcom10 = New OleDbCommand("update clientmaster set smscredit=smscredit-1 where mobileno=? and clienttype='According To Credit' ", mcon)
                                mcom10.Parameters.AddWithValue("?", filename)
                                mcom10.ExecuteNonQuery()

                                mcom10 = New OleDbCommand("update clientmaster set active=False where mobileno=? and clienttype='According To Credit' and smscredit<=0 ", mcon)
                                mcom10.Parameters.AddWithValue("?", filename)
                                mcom10.ExecuteNonQuery()
                            End If


                        End If
                        count = count + 1
                    End While
                    msdr.Close()




                    '--------------end of Generate SMS when Specified Script Name-----------------
                End If
                ' New log lines go at the start of globaltext, so the newest entry is read first.
                If create = True Then
                    globaltext = globaltext.Insert(0, "Generated SMS for Group " & group & " at " & Now & vbNewLine)
                End If

                ' LastTime is set even when no client was handled, so the trigger that fired does
                ' not fire again. The time is written as a literal in the SQL text rather than as
                ' a parameter.
                mcom10 = New OleDbCommand("update Variablegroup set LastTime='" & Now & "' where Groupname=? ", mcon)
                mcom10.Parameters.AddWithValue("?", group)
                mcom10.ExecuteNonQuery()
WaitNextMinute:
                ' gflag2 is only checked after the minute's sleep, so stopping can take up to a
                ' minute.
                Thread.Sleep(60000)
                If gflag2 = True Then
                    mcon.Close() : mcon1.Close()
                    Return
                End If
            Catch ex As Exception
                ' If the failure happens before LastTime is updated, the same trigger is still
                ' due. The pass is then retried after the sleep.
                globaltext = globaltext.Insert(0, "Error while Generating SMS for Group " & group & " at " & Now & vbNewLine)
                Thread.Sleep(60000)
                If gflag2 = True Then
                    mcon.Close() : mcon1.Close()
                    Return
                End If
            End Try
        End While

    End Sub

    ''' <summary>
    ''' Uses mcon1 and the shared fields mcom1, mdr1, mcom2 and mdr2. It runs for one client before
    ''' that client's gateway message.
    ''' </summary>
    Private Sub CheckInternetExpire1(ByVal filename As String)

        mcom1 = New OleDbCommand("Select * from clientmaster where mobileno=? ", mcon1)
        mcom1.Parameters.AddWithValue("?", filename)
        mdr1 = mcom1.ExecuteReader

        If mdr1.Read Then
            Dim temp As String
            temp = mdr1("clienttype")
            If temp = "According To Date" Then
                Dim remaining, multiple As Integer

                ' remaining is the number of days until enddate plus one, so an enddate five days
                ' away gives 6.
                remaining = DateDiff(DateInterval.Day, Now, mdr1("enddate")) + 1
                ' Reminders go out inside the last remain1 days, on days divisible by
                ' remain1/notime1. That quotient is rounded to an Integer. With remain1 10 and
                ' notime1 5 the divisor is 2, so reminders go out at 10, 8, 6, 4 and 2 days left.
                If remaining <= remain1 Then
                    multiple = remain1 / notime1
                    If (remaining Mod multiple) = 0 Then
                        ' A matching ReminderEntry row for today means a reminder was already
                        ' sent. The insert below records the reminder, which limits each client to
                        ' one reminder per day.
                        mcom2 = New OleDbCommand("select * from ReminderEntry where clientphone=? and todaydate=? and send='Yes' and messagetype='Reminder'", mcon1)
                        mcom2.Parameters.AddWithValue("?", filename)
                        mcom2.Parameters.AddWithValue("?", Now.Date)
                        mdr2 = mcom2.ExecuteReader
                        If Not mdr2.HasRows Then
                            mdr2.Close()

                            Dim message As String
                            message = expire1
                            ' Fills the <enddate> placeholder of the reminder template with the
                            ' client's end date.
                            message = message.Replace("<enddate>", mdr1("enddate"))

                            ' The insert lists no columns, so ReminderEntry must have exactly
                            ' these four values in this order.
                            mcom2 = New OleDbCommand("insert into ReminderEntry values (?,?,'Yes','Reminder') ", mcon1)
                            mcom2.Parameters.AddWithValue("?", filename)
                            mcom2.Parameters.AddWithValue("?", Now.Date)
                            mcom2.ExecuteNonQuery()

                            Dim temp1 As String
                            If MyMobileFormat = "International" Then
                                temp1 = "91" & filename
                            Else
                                temp1 = filename
                            End If
                            MakeWebRequest1(temp1, message)

                            gSMSCounter = gSMSCounter + 1
                        Else
                            mdr2.Close()
                        End If


                    End If
                End If
            Else
                ' Credit reminders use remain2 as the threshold and the interval from remain2 and
                ' notime2. A client with zero credit gets none.
                If mdr1("smscredit") <= remain2 And mdr1("smscredit") <> 0 Then
                    Dim remaining, multiple As Integer
                    remaining = mdr1("smscredit")
                    ' With remain2 20 and notime2 4 the divisor is 5, so reminders go at credits
                    ' 20, 15, 10 and 5. No daily guard applies, so each pass at such a credit
                    ' sends one.
                    multiple = remain2 / notime2
                    If (remaining Mod multiple) = 0 Then
                        Dim message As String
                        message = expire2
                        message = message.Replace("<credit>", mdr1("smscredit"))

                        Dim temp1 As String
                        If MyMobileFormat = "International" Then
                            temp1 = "91" & filename
                        Else
                            temp1 = filename
                        End If
                        MakeWebRequest1(temp1, message)

                        gSMSCounter = gSMSCounter + 1
                        ' The reminder itself costs one credit, using the same
                        ' decrement-then-deactivate order as regular messages.
                        mcom2 = New OleDbCommand("update clientmaster set smscredit=smscredit-1 where mobileno=? and clienttype='According To Credit' ", mcon1)
                        mcom2.Parameters.AddWithValue("?", filename)
                        mcom2.ExecuteNonQuery()
                        mcom2 = New OleDbCommand("update clientmaster set active=False where mobileno=? and clienttype='According To Credit' and smscredit<=0 ", mcon1)
                        mcom2.Parameters.AddWithValue("?", filename)
                        mcom2.ExecuteNonQuery()
                    End If
                End If
            End If
            mdr1.Close()

        End If
        mdr1.Close()

    End Sub

    ''' <summary>
    ''' Builds the request from the MyURL template by putting mobstr in place of &lt;mobileno&gt;
    ''' and the URL-encoded message in place of &lt;message&gt;. An empty number sends nothing.
    ''' </summary>
    Private Sub MakeWebRequest1(ByVal mobstr As String, ByVal message As String)

        If mobstr = "" Then
            Exit Sub
        End If

        If isRegisteredUser = False Then
            ' Unregistered installations get a fixed suffix appended, before encoding.
            message = message & " Powered by www.smsgateway.example"
        End If

        Dim buildurl As String
        buildurl = MyURL
        buildurl = buildurl.Replace("<mobileno>", mobstr)
        buildurl = buildurl.Replace("<message>", HttpUtility.UrlEncode(message))
        Dim rstr As String
        Try
            WebReq = Net.WebRequest.Create(buildurl)
            Response = WebReq.GetResponse()
            st = Response.GetResponseStream
            sr = New IO.StreamReader(st)
            rstr = sr.ReadToEnd
            sr.Close()
            rstr = Trim(rstr)
            ' The request counts as successful when the trimmed reply contains MyResponseAnswer
            ' anywhere. Otherwise the URL and the reply are logged.
            If rstr.Contains(MyResponseAnswer) = False Then
                globaltext = globaltext.Insert(0, "Error while Sending Request on URL : " & buildurl & " Reply : " & rstr & vbNewLine)
            End If
        Catch ex As Exception
            ' Network or HTTP errors are logged and not rethrown, so the calling pass continues.
            ' The reply part is empty if nothing was read.
            globaltext = globaltext.Insert(0, "Error while Sending Request on URL : " & buildurl & " Reply : " & rstr & vbNewLine)
        End Try


    End Sub


End Class
