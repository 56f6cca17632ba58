Imports System.Data.OleDb
Imports System.IO
Imports System.Net
''' <summary>
''' Polls a folder of received message files, matches each sender's text to a group, and answers
''' either by a web request or by writing a reply file. All working state lives in the shared fields
''' below, and the methods read values set by earlier calls rather than taking parameters.
''' </summary>
Public Class AutoReplyClass
    ''' <summary>
    ''' Main connection, opened by CheckFolder and used by most queries. Generate and the
    ''' client-registration inserts go through the separate `con` connection instead.
    ''' </summary>
    Dim tcon1 As New OleDbConnection(constr)
    Dim tcom1, tcom2, tcom3, tcom4 As OleDbCommand
    Dim tdr1, tdr2, tdr3, tdr4 As OleDbDataReader
    ''' <summary>
    ''' Incoming folder. Only its *.txt files are read, so every processed name contains a dot.
    ''' </summary>
    Dim d As New DirectoryInfo("C:\brasatix\Sms\Queue\receivedMessages\")
    Dim f As FileInfo
    Dim sr As StreamReader
    ''' <summary>
    ''' filename is the received file's name and filename1 the number extracted from it. message is
    ''' the lowercased first line, and groupstr is a quoted, comma-joined list of all group names.
    ''' answer holds the text built by CreateGroupMessage, s is its separator, and newgr is the
    ''' group name written to the log.
    ''' </summary>
    Dim filename, message, inmessage, mobileno, fullname, filename1, groupstr, answer, s, c, newgr As String
    ''' <summary>
    ''' flag is set by CheckMobile when the file name yields no usable number. repsend marks that a
    ''' known client was answered, which stops the number from being registered as new.
    ''' </summary>
    Dim flag, repsend As Boolean
    Dim l, l1, i, actdays As Integer
    ''' <summary>
    ''' actmes and expmes come from autoreplysetting. sdate and edate hold a new client's start and
    ''' end dates as strings.
    ''' </summary>
    Dim actmes, expmes, sdate, edate As String
    Private request As WebRequest
    Private response As HttpWebResponse
    Private st As Stream
    ''' <summary>
    ''' Opens tcon1, builds the group list, loads the reply settings, then polls the incoming folder
    ''' until gauto becomes True.
    ''' </summary>
    Public Sub CheckFolder()
        ' Closing first lets the same connection object be reopened when this method is called
        ' again.
        If tcon1.State = ConnectionState.Open Then tcon1.Close()
        tcon1.Open()

        groupstr = ""
        tcom2 = New OleDbCommand("select * from FixedGroup order by groupname", tcon1)
        tdr2 = tcom2.ExecuteReader
        While tdr2.Read
            If groupstr = "" Then
                groupstr = "'" & tdr2("groupname") & "'"
            Else

                groupstr = groupstr & ",'" & tdr2("groupname") & "'"
            End If

        End While
        tdr2.Close()
        tcom1 = New OleDbCommand("select * from VariableGroup order by groupname", tcon1)
        tdr1 = tcom1.ExecuteReader

        While tdr1.Read
            ' A comma is added only when the list already has an entry, so the first name needs no
            ' special case here.
            If groupstr <> "" Then groupstr = groupstr & ","
            groupstr = groupstr & "'" & tdr1("groupname") & "'"
        End While

        tdr1.Close()
        ' With no group at all the list holds one empty name, which no message matches.
        If groupstr = "" Then groupstr = "''"
        ' Lowercased so that the list compares against the incoming text, which is lowercased too.
        groupstr = LCase(groupstr)

        ' If the table has several rows, the last row's values win. If it has none, actdays stays
        ' 0 and the two messages stay Nothing, which VB compares as equal to "", so no activation
        ' or expiry text is sent.
        tcom2 = New OleDbCommand("select * from autoreplysetting", tcon1)
        tdr2 = tcom2.ExecuteReader

        While tdr2.Read
            actdays = tdr2("activationdays")
            ' ToString turns a database null into "", so a null column counts as no message.
            If tdr2("activationmessage").ToString <> "" Then
                actmes = tdr2("activationmessage")
            Else
                actmes = ""
            End If

            If tdr2("expiremessage").ToString <> "" Then
                expmes = tdr2("expiremessage")
            Else
                expmes = ""
            End If
        End While
        tdr2.Close()


        ' Each pass handles every file present at that moment, then sleeps one second. An
        ' exception ends only the current pass.
        While True
            Try


                ' Generate writes reply files into this folder.
                Path = "C:\Brasatix\SMS\Queue\PendingUrgentMessages\"
                If d.GetFiles("*.txt").Length > 0 Then

                    ' The file list is taken once per pass; files arriving meanwhile wait for the
                    ' next pass.
                    Dim fis() As FileInfo = d.GetFiles("*.txt")

                    Dim ff As Int32
                    For ff = 0 To fis.Length - 1

                        f = fis(ff)
                        fullname = f.FullName
                        filename = f.Name
                        sr = New StreamReader(fullname)

                        message = sr.ReadLine
                        message = Trim(message)
                        message = LCase(message)
                        inmessage = message
                        sr.Close()
                        ' mystock is handled exactly like missedcall from here on.
                        If message = "mystock" Then message = "missedcall"
                        If message = "" Then
                            f.Delete()


                        Else

                            ' CheckMobile sets filename1 and flag from filename. Names that fail
                            ' the check are deleted without a reply.
                            CheckMobile()
                            If flag = True Then
                                f.Delete()

                            Else
                                ' This number drives every later lookup, the reply file name and
                                ' the credit updates.
                                mobileno = filename1
                                'check in client master first
                                tcom2 = New OleDbCommand("select * from clientmaster where mobileno='" & mobileno & "' ", tcon1)

                                tdr2 = tcom2.ExecuteReader

                                ' There are three routes. An active client whose text is a known
                                ' group goes to CreateMes. An inactive client gets the expiry
                                ' text. An unknown number goes to CreateMessageMissedCall.
                                If tdr2.Read Then
                                    If tdr2("active") = True Then
                                        ' The row matches only when the text is one of the listed
                                        ' group names and groupscript has a row for that group.
                                        ' The value is bound twice because OleDb placeholders are
                                        ' positional. For example, "gold" with groupstr
                                        ' 'gold','nifty' passes the IN test and then selects
                                        ' gold's rows.
                                        tcom1 = New OleDbCommand("select * from groupscript where  ? in (" & groupstr & ") and groupname=? ", tcon1)
                                        tcom1.Parameters.AddWithValue("@message1", message)
                                        tcom1.Parameters.AddWithValue("@message2", message)
                                        tdr1 = tcom1.ExecuteReader
                                        If tdr1.HasRows Then
                                            tdr1.Close()

                                            CreateMes()
                                        Else
                                            ' Text that is not a known group gets no reply, and
                                            ' the file is dropped.
                                            f.Delete()
                                        End If
                                        tdr1.Close()

                                        ' FileInfo.Delete does nothing if the file is already
                                        ' gone, so the repeated deletes on this route are
                                        ' harmless.
                                        f.Delete()
                                    Else
                                        ' newgr is set only so the log can name the group; the
                                        ' reply goes out only if an expiry text is configured.
                                        newgr = message
                                        If expmes <> "" Then
                                            GenerateReply(expmes)
                                        End If


                                    End If

                                Else
                                    'not in client master
                                    CreateMessageMissedCall()
                                End If

                                tdr2.Close()

                                f.Delete()
                            End If
                        End If
                    Next

                End If
                Threading.Thread.Sleep(1000)
                ' gauto is checked after each full pass, so stopping waits for the current batch
                ' to finish.
                If gauto = True Then Exit While

            Catch ex As Exception

                ' Errors go to the front of globaltext, newest first. A file whose handling threw
                ' was not deleted, so the next pass tries it again.
                globaltext = globaltext.Insert(0, ex.Message & vbCrLf)
                If gauto = True Then Exit While
            End Try
        End While
        tcon1.Close()
    End Sub
    ''' <summary>
    ''' Builds answer for group gr in this order: header, optional time, one block per script of the
    ''' group, then footer. Each call overwrites the previous answer, and callers send it afterwards
    ''' through GenerateReply.
    ''' </summary>
    Private Sub CreateGroupMessage(ByVal gr As String)
        answer = ""

        tcom4 = New OleDbCommand("select * from smssetting where groupname=? ", tcon1)
        tcom4.Parameters.AddWithValue("@groupname", gr)

        tdr4 = tcom4.ExecuteReader
        ' Falls back to the Default settings row. If that row is also missing, Read returns False
        ' and the field reads below throw, which CheckFolder's handler logs.
        If tdr4.HasRows = False Then
            tdr4.Close()
            tcom4 = New OleDbCommand("select * from smssetting where groupname='Default' ", tcon1)

            tdr4 = tcom4.ExecuteReader
        End If

        tdr4.Read()

        ' The word Space stands for a real space; any other value is used literally as the
        ' separator.
        If tdr4("optseperator") = "Space" Then
            s = " "
        Else
            s = tdr4("optseperator")
        End If
        If tdr4("header").ToString <> "" Then


            answer = tdr4("header") & s
        Else
            answer = ""
        End If
        ' For example, header Rates, separator " " and txttime T: give "Rates T:" followed by the
        ' short time and a space.
        If tdr4("chktime") = True Then
            answer = answer & tdr4("txttime") & Now.ToShortTimeString & s
        End If
        ' The same IN test as in CheckFolder, so a group missing from groupstr yields no script
        ' blocks.
        tcom2 = New OleDbCommand("select * from groupscript where  ? in (" & groupstr & ") and groupname=? ", tcon1)
        tcom2.Parameters.AddWithValue("@gr1", gr)
        tcom2.Parameters.AddWithValue("@gr2", gr)

        tdr2 = tcom2.ExecuteReader

        While tdr2.Read = True
            ' One scriptinfo lookup per script of the group. A script with no scriptinfo row
            ' contributes only the separator.
            tcom3 = New OleDbCommand("select * from scriptinfo where scriptname='" & tdr2("scriptname") & "' ", tcon1)

            tdr3 = tcom3.ExecuteReader
            If tdr3.Read Then


                ' Each enabled field adds its label, its value and a space. For example, chksymbol
                ' with txtsymbol Sym: and script ABC adds "Sym:ABC ".
                If tdr4("chksymbol") = True Then

                    answer = answer & tdr4("txtsymbol") & tdr3("scriptname") & " "
                End If
                If tdr4("chkshort") = True Then

                    answer = answer & tdr4("txtshort") & tdr3("shortname") & " "
                End If
                If tdr4("chklasttrade") = True Then
                    answer = answer & tdr4("txtltrade") & tdr3("lasttrade") & " "
                End If
                If tdr4("chkchange") = True Then
                    answer = answer & tdr4("txtchange") & tdr3("change") & " "
                End If
                If tdr4("chklttime") = True Then
                    answer = answer & tdr4("txtlttime") & tdr3("lasttradetime") & " "
                End If
                If tdr4("chkopen") = True Then
                    answer = answer & tdr4("txtopen") & tdr3("openprice") & " "
                End If
                If tdr4("chkhigh") = True Then
                    answer = answer & tdr4("txthigh") & tdr3("dayhigh") & " "
                End If
                If tdr4("chklow") = True Then
                    answer = answer & tdr4("txtlow") & tdr3("daylow") & " "
                End If
                If tdr4("chkpclose") = True Then
                    answer = answer & tdr4("txtpclose") & tdr3("prevclose") & " "
                End If
                If tdr4("chkvolume") = True Then
                    answer = answer & tdr4("txtvolume") & tdr3("volume") & " "
                End If
            End If
            tdr3.Close()
            ' The separator follows every script block, even after the last script.
            answer = answer & s
        End While

        tdr2.Close()
        ' The footer is appended straight after the last separator, with nothing added in between.
        If tdr4("footer").ToString <> "" Then
            answer = answer & tdr4("footer")
        End If
        tdr4.Close()
    End Sub
    ''' <summary>
    ''' Runs for an active client whose text names a group, and builds that group's answer first.
    ''' The missedcall and ncdexmissedcall branches are identical apart from the keyword. Any other
    ''' group simply gets its own answer.
    ''' </summary>
    Private Sub CreateMes()
        CreateGroupMessage(message)

        If message.ToLower = "missedcall" Then

            repsend = False

            tcom1 = New OleDbCommand("select * from clientmaster where mobileno='" & mobileno & "' ", tcon1)
            tdr1 = tcom1.ExecuteReader
            If tdr1.Read() Then

                If tdr1("active") = True Then
                    ' missedcallgroupclient links a number to a group. If a link is found, the
                    ' answer is rebuilt for that group and replaces the keyword's own answer;
                    ' otherwise the keyword group's answer is sent.
                    tcom2 = New OleDbCommand("select * from missedcallgroupclient where mobileno='" & mobileno & "' ", tcon1)
                    tdr2 = tcom2.ExecuteReader
                    If tdr2.Read Then
                        newgr = tdr2("groupname")
                        CreateGroupMessage(newgr)
                        repsend = True
                        GenerateReply(answer)

                    Else
                        newgr = message
                        repsend = True
                        GenerateReply(answer)


                    End If

                    tdr2.Close()

                Else

                    ' A client row exists but is inactive, so it gets the expiry text and is not
                    ' registered again.
                    repsend = True
                    newgr = message
                    If expmes <> "" Then
                        GenerateReply(expmes)
                    End If

                End If

            End If
            tdr1.Close()


            ' Runs only when no clientmaster row was found. The number is registered as a
            ' date-based client that is active from today, linked to the keyword group, and sent
            ' the activation text.
            If repsend = False Then
                sdate = Now.Date
                ' With actdays 30, the end date is today plus 30 days. Both dates are stored as
                ' strings in the local date format.
                edate = DateAdd(DateInterval.Day, actdays, CDate(sdate))
                ' Values are positional, in this order: number, blank, number, blank, client type,
                ' start date, end date, zero credit, active True.
                com = New OleDbCommand("insert into clientmaster values ('" & mobileno & "',' ','" & mobileno & "',' ','According To Date','" & sdate & "','" & edate & "',0,True ) ", con)
                com.ExecuteNonQuery()
                com = New OleDbCommand("insert into missedcallgroupclient values('" & mobileno & "','" & mobileno & "','" & message & "',True) ", con)
                com.ExecuteNonQuery()
                newgr = message
                If actmes <> "" Then
                    GenerateReply(actmes)
                End If


            End If
        ElseIf message.ToLower = "ncdexmissedcall" Then

            ' Same logic as the missedcall branch above, for the second keyword.
            repsend = False
            tcom1 = New OleDbCommand("select * from clientmaster where mobileno='" & mobileno & "' ", tcon1)
            tdr1 = tcom1.ExecuteReader
            If tdr1.Read() Then

                If tdr1("active") = True Then
                    tcom2 = New OleDbCommand("select * from missedcallgroupclient where mobileno='" & mobileno & "' ", tcon1)
                    tdr2 = tcom2.ExecuteReader
                    If tdr2.Read Then
                        newgr = tdr2("groupname")
                        CreateGroupMessage(newgr)
                        repsend = True
                        GenerateReply(answer)

                    Else
                        newgr = message
                        repsend = True
                        GenerateReply(answer)


                    End If

                    tdr2.Close()

                Else

                    repsend = True
                    newgr = message
                    If expmes <> "" Then
                        GenerateReply(expmes)
                    End If

                End If

            End If
            tdr1.Close()
            If repsend = False Then
                sdate = Now.Date
                edate = DateAdd(DateInterval.Day, actdays, CDate(sdate))
                com = New OleDbCommand("insert into clientmaster values ('" & mobileno & "',' ','" & mobileno & "',' ','According To Date','" & sdate & "','" & edate & "',0,True ) ", con)
                com.ExecuteNonQuery()
                com = New OleDbCommand("insert into missedcallgroupclient values('" & mobileno & "','" & mobileno & "','" & message & "',True) ", con)
                com.ExecuteNonQuery()
                newgr = message
                If actmes <> "" Then
                    GenerateReply(actmes)
                End If

            End If
        Else
            newgr = message
            GenerateReply(answer)

        End If


    End Sub
    ''' <summary>
    ''' Handles numbers that have no clientmaster row. For the two keywords the client lookup
    ''' normally finds nothing, so the number is registered and sent the activation text.
    ''' </summary>
    Private Sub CreateMessageMissedCall()

        If message.ToLower = "missedcall" Then

            repsend = False

            tcom1 = New OleDbCommand("select * from clientmaster where mobileno='" & mobileno & "' ", tcon1)
            tdr1 = tcom1.ExecuteReader
            If tdr1.Read() Then

                If tdr1("active") = True Then
                    tcom2 = New OleDbCommand("select * from missedcallgroupclient where mobileno='" & mobileno & "' ", tcon1)
                    tdr2 = tcom2.ExecuteReader
                    If tdr2.Read Then
                        newgr = tdr2("groupname")
                        CreateGroupMessage(newgr)
                        repsend = True
                        GenerateReply(answer)

                    Else
                        newgr = message
                        repsend = True
                        GenerateReply(answer)


                    End If

                    tdr2.Close()

                Else

                    repsend = True
                    newgr = message
                    If expmes <> "" Then
                        GenerateReply(expmes)
                    End If

                End If

            End If
            tdr1.Close()


            If repsend = False Then
                sdate = Now.Date
                edate = DateAdd(DateInterval.Day, actdays, CDate(sdate))
                com = New OleDbCommand("insert into clientmaster values ('" & mobileno & "',' ','" & mobileno & "',' ','According To Date','" & sdate & "','" & edate & "',0,True ) ", con)
                com.ExecuteNonQuery()
                com = New OleDbCommand("insert into missedcallgroupclient values('" & mobileno & "','" & mobileno & "','" & message & "',True) ", con)
                com.ExecuteNonQuery()
                newgr = message
                If actmes <> "" Then
                    GenerateReply(actmes)
                End If


            End If


        ElseIf message.ToLower = "ncdexmissedcall" Then

            repsend = False
            tcom1 = New OleDbCommand("select * from clientmaster where mobileno='" & mobileno & "' ", tcon1)
            tdr1 = tcom1.ExecuteReader
            If tdr1.Read() Then

                If tdr1("active") = True Then
                    tcom2 = New OleDbCommand("select * from missedcallgroupclient where mobileno='" & mobileno & "' ", tcon1)
                    tdr2 = tcom2.ExecuteReader
                    If tdr2.Read Then
                        newgr = tdr2("groupname")
                        CreateGroupMessage(newgr)
                        repsend = True
                        GenerateReply(answer)

                    Else
                        newgr = message
                        repsend = True
                        GenerateReply(answer)


                    End If

                    tdr2.Close()

                Else

                    repsend = True
                    newgr = message
                    If expmes <> "" Then
                        GenerateReply(expmes)
                    End If

                End If

            End If
            tdr1.Close()
            If repsend = False Then
                sdate = Now.Date
                edate = DateAdd(DateInterval.Day, actdays, CDate(sdate))
                com = New OleDbCommand("insert into clientmaster values ('" & mobileno & "',' ','" & mobileno & "',' ','According To Date','" & sdate & "','" & edate & "',0,True ) ", con)
                com.ExecuteNonQuery()
                com = New OleDbCommand("insert into missedcallgroupclient values('" & mobileno & "','" & mobileno & "','" & message & "',True) ", con)
                com.ExecuteNonQuery()
                newgr = message
                If actmes <> "" Then
                    GenerateReply(actmes)
                End If

            End If
        Else

            newgr = message
            ' No group message is built for a number that is no client, so it gets no reply.

        End If

    End Sub
    ''' <summary>
    ''' With ThruInternet, the reply goes out as a web request, and credit is charged here on tcon1.
    ''' Otherwise Generate writes a reply file and does its own charging.
    ''' </summary>
    Public Sub GenerateReply(ByVal answer As String)
        If ThruInternet Then
            ' Any due reminder or credit warning is sent before the reply itself.
            If expire1 <> "" Or expire2 <> "" Then
                CheckInternetExpire1(mobileno)
            End If
            Dim str As String
            ' International format prefixes the digits 91 to the stored number.
            If MobileFormat = "International" Then
                str = "91" & mobileno
            Else
                str = mobileno
            End If
            MakeWebRequest1(str, answer)
            gSMSCounter += 1
            ' Only credit-based clients are charged; date-based rows are untouched. For example,
            ' credit 1 drops to 0, and the next update then sets active to False.
            tcom2 = New OleDbCommand("update clientmaster set smscredit=smscredit-1 where mobileno='" & mobileno & "' and clienttype='According To Credit' ", tcon1)
            tcom2.ExecuteNonQuery()
            tcom2 = New OleDbCommand("update clientmaster set active=False where mobileno='" & mobileno & "' and clienttype='According To Credit' and smscredit<=0 ", tcon1)
            tcom2.ExecuteNonQuery()
        Else
            Generate(mobileno, answer)
        End If

    End Sub
    ''' <summary>
    ''' The filename parameter is the mobile number; the reply is written as that number's .txt file
    ''' in the Path folder.
    ''' </summary>
    Public Sub Generate(ByVal filename As String, ByVal message As String)

        If isRegisteredUser = False Then
            ' For unregistered use, a fixed suffix is added. For example, a 200-character text
            ' keeps its first 134 characters before the suffix, while a text of exactly 135
            ' characters is kept whole.
            If message.Length > 135 Then
                message = message.Remove(134)
                message = message.Insert(134, " Powered by www.brasatix.net")
            Else
                message = message & " Powered by www.brasatix.net"
            End If

        End If
        Dim num As Integer = 0
        ' Existing reply files are never overwritten. For example, if N.txt and N_1.txt exist, the
        ' reply goes to N_2.txt.
        If fileexist(Path & filename & ".txt") Then
            num += 1
            Dim flag As Boolean = False
            While flag = False
                If fileexist(Path & filename & "_" & num & ".txt") = False Then
                    Dim sw As New StreamWriter(Path & filename & "_" & num & ".txt")
                    sw.Write(message)
                    flag = True
                    sw.Close()

                Else
                    num += 1
                End If

            End While
        Else
            Dim sw As New StreamWriter(Path & filename & ".txt")
            sw.Write(message)
            sw.Close()

        End If

        gSMSCounter += 1
        ' Charging here goes through `con` and com3, not tcon1. The rules are the same as on the
        ' web route.
        com3 = New OleDbCommand("update clientmaster set smscredit=smscredit-1 where mobileno='" & filename & "' and clienttype='According To Credit' ", con)
        com3.ExecuteNonQuery()
        com3 = New OleDbCommand("update clientmaster set active=False where mobileno='" & filename & "' and clienttype='According To Credit' and smscredit<=0 ", con)
        com3.ExecuteNonQuery()
        ' On the web route, MakeWebRequest1 writes this log line instead.
        globaltext = globaltext.Insert(0, "Sent Autoreply on " & filename & " for " & newgr & " " & Now & vbCrLf)
    End Sub

    ''' <summary>
    ''' Sets filename1 to the sender number and flag to True when it is unusable. A base name under
    ''' 10 characters is rejected. A longer one is cut at its first underscore, or else reduced to
    ''' its last 10 characters. The rest must be all digits.
    ''' </summary>
    Public Sub CheckMobile()
        ' The base name is the text before the first dot of the file name.
        filename1 = Trim(Mid(filename, 1, InStr(1, filename, ".") - 1))
        l = Len(filename1)

        If l < 10 Then
            flag = True
            Exit Sub
        ElseIf l > 10 Then
            If InStr(1, filename1, "_") > 0 Then
                ' For example, 1234567890_3 becomes 1234567890. After this cut, only the digit
                ' test below applies, not the length test.
                filename1 = Trim(Mid(filename1, 1, InStr(1, filename1, "_") - 1))
                l = Len(filename1)
            Else
                ' Drops the leading extra characters from the whole file name and keeps its last
                ' 10 base characters plus the extension. For example, a 12-digit base keeps its
                ' last 10 digits. The shared filename field is changed too, and the later log
                ' lines show this changed value.
                filename1 = filename
                If l > 10 Then
                    l1 = l - 10
                    filename = Mid(filename1, l1 + 1)
                End If
                filename1 = Trim(Mid(filename, 1, InStr(1, filename, ".") - 1))
                l = Len(filename1)
            End If
        End If

        flag = False
        For i = 1 To l

            c = Mid(filename1, i, 1)
            ' Character codes 48 to 57 are the digits 0 to 9; any other character marks the name
            ' unusable.
            If Asc(c) < 48 Or Asc(c) > 57 Then
                flag = True
            End If

        Next

    End Sub
    ''' <summary>
    ''' Opens its own connection to the client's row and sends at most one warning. Date-based
    ''' clients get expire1 on spaced days near the end date. Other clients get expire2 on spaced
    ''' credit values, and that warning costs one credit.
    ''' </summary>
    Private Sub CheckInternetExpire1(ByVal filename As String)
        Dim clienttype As String
        Dim ll, dd, nn As Integer
        Dim str1, str2, str3 As String
        Dim tcon As New OleDbConnection(constr)
        Dim tcom As OleDbCommand
        Dim tdr As OleDbDataReader
        If tcon.State = ConnectionState.Open Then tcon.Close()
        tcon.Open()
        tcom = New OleDbCommand("Select * from clientmaster where mobileno='" & filename & "' ", tcon)

        tdr = tcom.ExecuteReader
        If tdr.Read Then

            clienttype = tdr("clienttype")
            If clienttype = "According To Date" Then
                ' nn is the day difference up to the end date plus one.
                nn = DateDiff(DateInterval.Day, Now(), CDate(tdr("enddate"))) + 1

                If nn <= remain1 Then
                    ' Reminders are spread evenly. For example, remain1 10 and notime1 2 give dd
                    ' 5, so reminders go out when nn is 10 or 5.
                    dd = CInt(remain1 / notime1)
                    If (nn Mod dd) = 0 Then
                        Dim tdr1 As OleDbDataReader
                        ' The ReminderEntry row for today is written before sending, which limits
                        ' this reminder to once per number per day.
                        Dim tcom1 As New OleDbCommand("select * from ReminderEntry where clientphone=? and todaydate=? and send='Yes' and messagetype='Reminder'", tcon)
                        tcom1.Parameters.AddWithValue("@clientphone", filename)
                        tcom1.Parameters.AddWithValue("@todaydate", Now.Date)
                        tdr1 = tcom1.ExecuteReader
                        If tdr1.HasRows = False Then

                            tdr1.Close()
                            str2 = expire1
                            str2 = str2.Replace("<enddate>", tdr("enddate"))
                            tcom1 = New OleDbCommand("insert into ReminderEntry values (?,?,'Yes','Reminder') ", tcon)
                            tcom1.Parameters.AddWithValue("@clientphone", filename)
                            tcom1.Parameters.AddWithValue("@todaydate", Now.Date)
                            tcom1.ExecuteNonQuery()
                            If MobileFormat = "International" Then
                                str3 = "91" & filename
                            Else
                                str3 = filename
                            End If
                            MakeWebRequest1(str3, str2)

                            gSMSCounter += 1
                        Else
                            tdr1.Close()
                        End If

                    End If
                End If
            Else
                ' Credit 0 never triggers a warning. For example, remain2 20 and notime2 4 give dd
                ' 5, so warnings go out at credits 20, 15, 10 and 5.
                If tdr("smscredit") <= remain2 And tdr("smscredit") <> 0 Then

                    ll = tdr("smscredit")
                    dd = CInt(remain2 / notime2)

                    If (ll Mod dd) = 0 Then

                        str1 = expire2
                        str1 = str1.Replace("<credit>", tdr("smscredit"))
                        If MobileFormat = "International" Then
                            str3 = "91" & filename
                        Else
                            str3 = filename
                        End If

                        MakeWebRequest1(str3, str1)
                        gSMSCounter += 1

                        tcom = New OleDbCommand("update clientmaster set smscredit=smscredit-1 where mobileno='" & filename & "' and clienttype='According To Credit' ", tcon)
                        tcom.ExecuteNonQuery()
                        tcom = New OleDbCommand("update clientmaster set active=False where mobileno='" & filename & "' and clienttype='According To Credit' and smscredit<=0 ", tcon)
                        tcom.ExecuteNonQuery()
                    End If
                End If
            End If

            tdr.Close()
        End If
        tdr.Close()
        tcon.Close()

    End Sub
    ''' <summary>
    ''' A blank number sends nothing. The URL template's number and message placeholders are filled,
    ''' with the message URL-encoded. The reply counts as success when it contains ResponseAnswer,
    ''' and network errors are logged here so the caller's charging still runs.
    ''' </summary>
    Private Sub MakeWebRequest1(ByVal mobstr As String, ByVal message As String)
        Dim answer As String
        If mobstr <> "" Then
            If isRegisteredUser = False Then
                ' Unlike Generate, this route adds the suffix without trimming the text first.
                message = message & " Powered by www.brasatix.net"
            End If
            Dim str As String = URL
            str = str.Replace("<mobileno>", mobstr)
            str = str.Replace("<message>", System.Web.HttpUtility.UrlEncode(message))
            Try
                WebReq = WebRequest.Create(str)
                'Get a response from the Internet resource.
                response = CType(WebReq.GetResponse(), HttpWebResponse)
                'Get the response stream.
                st = response.GetResponseStream()
                sr = New StreamReader(st)
                answer = sr.ReadToEnd()

                sr.Close()
                answer = Trim(answer)
                If answer.Contains(ResponseAnswer) = False Then
                    globaltext = globaltext.Insert(0, "Error while Sending Request on URL : " & str & " Reply : " & answer & vbCrLf)
                Else
                    ' The log names the filename field set by CheckFolder and CheckMobile, not
                    ' mobstr, so reminders sent during the same reply are logged under the
                    ' received file's name.
                    globaltext = globaltext.Insert(0, "Sent Autoreply on " & filename & " for " & newgr & " " & Now & vbCrLf)

                End If
            Catch ex As Exception
                globaltext = globaltext.Insert(0, "Error while Sending Request on URL : " & str & " Reply : " & answer & vbCrLf)
            End Try

        End If

    End Sub
End Class
