' Polls a table of pending price alerts, compares each one with the current quote row for its
' script, and sends a templated SMS when the threshold is met. CheckAlerts loops on its own
' connection and calls SendSMS for each hit. SendSMS resolves the recipients, either a single
' number or a contact or group list built by NameListCommand and SplitNameList, and sends through
' an HTTP gateway or GenerateSMS. It then charges credit and marks the alert 'Process'. Before
' each gateway send, CheckInternetExpire1 may send a renewal reminder. CheckAlerts must open mcon1
' before SendSMS uses it, and it passes the alert name through the alert field.
Imports System.Data.OleDb

Public Class AlertThread
    ''' <summary>
    ''' Used for all writes in SendSMS and for the recipient query, so they run on a separate
    ''' connection from the one holding the ldr1 and ldr2 readers in CheckAlerts.
    ''' </summary>
    Dim mcon1 As New OleDbConnection(constr)

    Dim mcom1, mcom2, mcom3 As OleDbCommand
    Dim mdr1, mdr2, mdr3 As OleDbDataReader
    Dim str, script, cond, checktype As String
    Dim ivalue As Single

    ''' <summary>
    ''' Runs until gflag3 is seen True. Each pass reads every pending alert, and a fired alert
    ''' becomes 'Process', so it drops out of later passes.
    ''' </summary>
    Public Sub CheckAlerts()
        Dim lcon1 As New OleDbConnection(constr)
        If lcon1.State = ConnectionState.Open Then lcon1.Close()
        lcon1.Open()

        If mcon1.State = ConnectionState.Open Then mcon1.Close()
        mcon1.Open()
        While (True)
            Dim ldr1, ldr2 As OleDbDataReader
            Try
                Dim lcommand1, lcommand2 As OleDbCommand
                lcommand1 = New OleDbCommand("Select * from alertmaster where Alertstatus='Pending' order by alertname ", lcon1)
                ldr1 = lcommand1.ExecuteReader()
                While (ldr1.Read())
                    ' Stored in a field because SendSMS reads it to mark the alert as processed.
                    alert = ldr1.Item("alertname")
                    script = ldr1.Item("scriptname")
                    checktype = ldr1.Item("checktype")
                    cond = ldr1.Item("condition")
                    ivalue = ldr1.Item("itemvalue")


                    lcommand2 = New OleDbCommand("select * from scriptinfo where scriptname=? ", lcon1)
                    lcommand2.Parameters.AddWithValue("?", script)
                    ldr2 = lcommand2.ExecuteReader
                    ' With no scriptinfo row for the script, the alert is skipped and stays
                    ' 'Pending' for the next pass.
                    If ldr2.Read Then
                        ' Any condition other than "GreaterEqual" is treated as less-or-equal, and
                        ' any checktype other than "LTP" compares the Change column. Example:
                        ' GreaterEqual, LTP, itemvalue 100 fires at LastTrade 101.5 but not at 99.
                        If cond = "GreaterEqual" Then
                            If checktype = "LTP" Then
                                If ldr2.Item("LastTrade") >= ivalue Then
                                    SendSMS(ldr1.Item("smsformat"), script, ivalue, ldr2.Item("LastTrade"), ldr1.Item("sendto"), ldr1.Item("sendtext"))
                                End If
                            Else
                                If ldr2.Item("Change") >= ivalue Then
                                    SendSMS(ldr1.Item("smsformat"), script, ivalue, ldr2.Item("Change"), ldr1.Item("sendto"), ldr1.Item("sendtext"))
                                End If
                            End If

                        Else
                            If checktype = "LTP" Then
                                If ldr2.Item("LastTrade") <= ivalue Then
                                    SendSMS(ldr1.Item("smsformat"), script, ivalue, ldr2.Item("LastTrade"), ldr1.Item("sendto"), ldr1.Item("sendtext"))
                                End If
                            Else
                                If ldr2.Item("Change") <= ivalue Then
                                    SendSMS(ldr1.Item("smsformat"), script, ivalue, ldr2.Item("Change"), ldr1.Item("sendto"), ldr1.Item("sendtext"))
                                End If
                            End If

                        End If
                    End If
                    ldr2.Close()
                End While
                ldr1.Close()
                ' Sleeping gDelay between passes sets the polling rate.
                Threading.Thread.Sleep(gDelay)
                ' The stop flag is checked only after a full pass and the sleep, so a stop can
                ' take one pass plus gDelay.
                If gflag3 = True Then lcon1.Close() : mcon1.Close() : Exit Sub
            Catch ex As Exception
                ' Closing the readers lets the next pass reuse lcon1. The error is logged at the
                ' front of globaltext and the loop carries on.
                If ldr2 IsNot Nothing AndAlso Not ldr2.IsClosed Then ldr2.Close()
                If ldr1 IsNot Nothing AndAlso Not ldr1.IsClosed Then ldr1.Close()
                globaltext = globaltext.Insert(0, "Alert Error" & ex.Message & ex.StackTrace & vbCrLf)
                Threading.Thread.Sleep(gDelay)
                If gflag3 = True Then lcon1.Close() : mcon1.Close() : Exit Sub
            End Try
        End While

    End Sub

    Dim alert As String
    ''' <summary>
    ''' Fills the template, sends to each recipient, adjusts credit, then marks the alert as
    ''' processed.
    ''' </summary>
    Private Sub SendSMS(ByVal smsformat As String, ByVal script As String, ByVal itemval As Single, ByVal curval As Single, ByVal sendto As String, ByVal sendtext As String)

        Dim lstr As String
        lstr = smsformat

        ' Both <LastTrade> and <Change> get curval, whichever column was compared. Example:
        ' "<Script> at <LastTrade>, target <Value>" with X, 100, 101.5 gives "X at 101.5, target
        ' 100".
        lstr = lstr.Replace("<Script>", script)
        lstr = lstr.Replace("<Value>", itemval)
        lstr = lstr.Replace("<LastTrade>", curval)
        lstr = lstr.Replace("<Change>", curval)
        Dim mobstr As String
        ' For "Mobile", sendtext is itself the phone number.
        If sendto = "Mobile" Then
            mobileno = sendtext

            If ThruInternet = True Then
                ' The reminder check runs only when at least one reminder template is non-empty.
                If expire1 <> "" Or expire2 <> "" Then
                    CheckInternetExpire1(mobileno)
                End If

                ' The "International" format prepends the fixed prefix 91 to the stored number.
                If MobileFormat = "International" Then
                    mobstr = "91" & mobileno
                Else
                    mobstr = mobileno
                End If
                MakeWebRequest1(mobstr, lstr)

                gSMSCounter = gSMSCounter + 1

                ' The decrement must come before the deactivate update, so a client with 1 credit
                ' drops to 0 and is deactivated by the same send. Only 'According To Credit'
                ' clients are touched.
                mcom2 = New OleDbCommand("update clientmaster set smscredit=smscredit-1 where mobileno=? and clienttype='According To Credit' ", mcon1)
                mcom2.Parameters.AddWithValue("?", mobileno)
                mcom2.ExecuteNonQuery()

                mcom2 = New OleDbCommand("update clientmaster set active=False where mobileno=? and clienttype='According To Credit' and smscredit<=0 ", mcon1)
                mcom2.Parameters.AddWithValue("?", mobileno)
                mcom2.ExecuteNonQuery()
            Else
                ' This path charges no credit here.
                GenerateSMS(mobileno, lstr)
            End If
        Else
            If sendto = "Contacts" Then
                ' sendtext is a comma-separated name list that becomes a parameterised IN clause,
                ' and only active rows match.
                mcom3 = NameListCommand("select mobileno from clientmaster where active=True and clientname in (", ") order by clientname", sendtext)
            ElseIf sendto = "Groups" Then
                mcom3 = NameListCommand("select distinct(mobileno) from Groupclient where active=True and groupname in (", ")", sendtext)
            End If

            mdr3 = mcom3.ExecuteReader
            While (mdr3.Read)
                mobileno = mdr3.Item(0)
                If ThruInternet = True Then
                    If expire1 <> "" Or expire2 <> "" Then
                        CheckInternetExpire1(mobileno)
                    End If

                    If MobileFormat = "International" Then
                        mobstr = "91" & mobileno
                    Else
                        mobstr = mobileno
                    End If

                    MakeWebRequest1(mobstr, lstr)

                    gSMSCounter = gSMSCounter + 1

                    mcom2 = New OleDbCommand("update clientmaster set smscredit=smscredit-1 where mobileno=? and clienttype='According To Credit' ", mcon1)
                    mcom2.Parameters.AddWithValue("?", mobileno)
                    mcom2.ExecuteNonQuery()

                    mcom2 = New OleDbCommand("update clientmaster set active=False where mobileno=? and clienttype='According To Credit' and smscredit<=0 ", mcon1)
                    mcom2.Parameters.AddWithValue("?", mobileno)
                    mcom2.ExecuteNonQuery()
                Else
                    GenerateSMS(mobileno, lstr)
                End If
            End While
            mdr3.Close()
        End If
        ' Runs after all recipients have been tried. MakeWebRequest1 only logs gateway failures,
        ' so the alert is marked processed either way.
        mcom2 = New OleDbCommand("update alertmaster set alertstatus='Process' where alertname=? ", mcon1)
        mcom2.Parameters.AddWithValue("?", alert)
        mcom2.ExecuteNonQuery()
        globaltext = globaltext.Insert(0, "Send Alerts of Alert Name " & alert & vbCrLf)
    End Sub

    ''' <summary>
    ''' Builds one ? per name because OleDb binds parameters by position, in the order they are
    ''' added. Example: "A, 'B,C'" gives two names and "in (?,?)". An empty list gives "in (NULL)",
    ''' which keeps the SQL valid and matches no rows.
    ''' </summary>
    Private Function NameListCommand(ByVal sqlHead As String, ByVal sqlTail As String, ByVal text As String) As OleDbCommand
        Dim names As System.Collections.Generic.List(Of String) = SplitNameList(text)
        Dim marks(names.Count - 1) As String
        For k As Integer = 0 To names.Count - 1
            marks(k) = "?"
        Next
        Dim inList As String = String.Join(",", marks)
        If names.Count = 0 Then inList = "NULL"
        Dim cmd As New OleDbCommand(sqlHead & inList & sqlTail, mcon1)
        For Each n As String In names
            cmd.Parameters.AddWithValue("?", n)
        Next
        Return cmd
    End Function

    ''' <summary>
    ''' Splits on commas and skips whitespace between items. Items quoted with ' or " may contain
    ''' commas, and a doubled quote inside yields one literal quote. Unquoted items run to the next
    ''' comma and are trimmed. Nothing returns an empty list.
    ''' </summary>
    Private Function SplitNameList(ByVal text As String) As System.Collections.Generic.List(Of String)
        Dim names As New System.Collections.Generic.List(Of String)
        If text Is Nothing Then Return names
        Dim i As Integer = 0
        While i < text.Length
            While i < text.Length AndAlso (Char.IsWhiteSpace(text(i)) OrElse text(i) = ","c)
                i += 1
            End While
            If i >= text.Length Then Exit While
            Dim q As Char = text(i)
            Dim sb As New System.Text.StringBuilder()
            If q = "'"c OrElse q = """"c Then
                i += 1
                While i < text.Length
                    If text(i) = q Then
                        If i + 1 < text.Length AndAlso text(i + 1) = q Then
                            sb.Append(q)
                            i += 2
                        Else
                            i += 1
                            Exit While
                        End If
                    Else
                        sb.Append(text(i))
                        i += 1
                    End If
                End While
                ' Text after a closing quote, up to the next comma, is dropped. Example: Ann Lee,
                ' 'O''Neil', "x,y"z gives "Ann Lee", "O'Neil" and "x,y".
                While i < text.Length AndAlso text(i) <> ","c
                    i += 1
                End While
                names.Add(sb.ToString())
            Else
                While i < text.Length AndAlso text(i) <> ","c
                    sb.Append(text(i))
                    i += 1
                End While
                names.Add(sb.ToString().Trim())
            End If
        End While
        Return names
    End Function

    ''' <summary>
    ''' filename holds the mobile number. The method opens its own connection so it can read
    ''' clientmaster while the caller's readers stay open.
    ''' </summary>
    Private Sub CheckInternetExpire1(ByVal filename As String)
        Dim lstr As String
        Dim incvalue, days As Integer

        Dim lcon1 As New OleDbConnection(constr)
        If lcon1.State = ConnectionState.Open Then lcon1.Close()
        lcon1.Open()

        Dim lcom1 As OleDbCommand
        Dim ldr1 As OleDbDataReader
        lcom1 = New OleDbCommand("Select * from clientmaster where mobileno=? ", lcon1)
        lcom1.Parameters.AddWithValue("?", filename)
        ldr1 = lcom1.ExecuteReader()
        If ldr1.Read Then
            Dim clienttype As String
            clienttype = ldr1.Item("clienttype")

            If clienttype = "According To Date" Then

                ' Counts days left inclusively: an end date of tomorrow gives DateDiff 1 + 1 = 2.
                days = DateDiff(DateInterval.Day, Now, ldr1.Item("enddate")) + 1

                ' Inside the last remain1 days, a reminder fires every remain1 / notime1 days,
                ' with the quotient rounded to Integer. Example: remain1 10 and notime1 5 give
                ' step 2, so reminders go out at 10, 8, 6, 4 and 2 days.
                If days <= remain1 Then
                    incvalue = remain1 / notime1
                    If days Mod incvalue = 0 Then
                        Dim lcom2 As OleDbCommand
                        Dim ldr2 As OleDbDataReader

                        ' A 'Yes' row for this number and today's date blocks resending, so at
                        ' most one date reminder goes out per number per day, however often alerts
                        ' call this.
                        lcom2 = New OleDbCommand("select * from ReminderEntry where clientphone=? and todaydate=? and send='Yes' and messagetype='Reminder'", lcon1)
                        lcom2.Parameters.AddWithValue("?", filename)
                        lcom2.Parameters.AddWithValue("?", Now.Date)
                        ldr2 = lcom2.ExecuteReader()

                        If ldr2.HasRows = False Then
                            ldr2.Close()
                            lstr = expire1
                            lstr = lstr.Replace("<enddate>", ldr1.Item("enddate"))
                            ' The row is recorded before the send, with values in table column
                            ' order.
                            lcom2 = New OleDbCommand("insert into ReminderEntry values (?,?,'Yes','Reminder') ", lcon1)
                            lcom2.Parameters.AddWithValue("?", filename)
                            lcom2.Parameters.AddWithValue("?", Now.Date)
                            lcom2.ExecuteNonQuery()
                            Dim mobstr As String

                            If MobileFormat = "International" Then
                                mobstr = "91" & filename
                            Else
                                mobstr = filename
                            End If

                            MakeWebRequest1(mobstr, lstr)

                            gSMSCounter = gSMSCounter + 1
                        End If
                        ldr2.Close()
                    End If
                End If
            Else
                ' A credit of 0 gets no reminder. The step is remain2 / notime2.
                If ldr1.Item("smscredit") <= remain2 And ldr1.Item("smscredit") <> 0 Then
                    ' Example: remain2 20 and notime2 4 give step 5, so credits of 20, 15, 10 and
                    ' 5 trigger a reminder.
                    days = ldr1.Item("smscredit")
                    incvalue = remain2 / notime2
                    If days Mod incvalue = 0 Then
                        lstr = expire2
                        lstr = lstr.Replace("<credit>", ldr1.Item("smscredit"))
                        Dim mobstr As String

                        If MobileFormat = "International" Then
                            mobstr = "91" & filename
                        Else
                            mobstr = filename
                        End If

                        MakeWebRequest1(mobstr, lstr)

                        gSMSCounter = gSMSCounter + 1

                        Dim lcom3 As OleDbCommand
                        ' The credit reminder itself costs one credit and can deactivate the
                        ' client, in the same order as in SendSMS.
                        lcom3 = New OleDbCommand("update clientmaster set smscredit=smscredit-1 where mobileno=? and clienttype='According To Credit' ", lcon1)
                        lcom3.Parameters.AddWithValue("?", filename)
                        lcom3.ExecuteNonQuery()

                        lcom3 = New OleDbCommand("update clientmaster set active=False where mobileno=? and clienttype='According To Credit' and smscredit<=0 ", lcon1)
                        lcom3.Parameters.AddWithValue("?", filename)
                        lcom3.ExecuteNonQuery()
                    End If
                End If

            End If
            ldr1.Close()
        End If
        ldr1.Close()
        ' The connection is opened per call and closed here.
        lcon1.Close()

    End Sub

    Dim WebReq As System.Net.WebRequest
    Dim Response As System.Net.HttpWebResponse
    Dim st As System.IO.Stream
    Dim sr As System.IO.StreamReader
    Dim mobileno, message As String

    ''' <summary>
    ''' An empty number sends nothing. Failures are only logged and never thrown, so callers go on
    ''' to charge credit.
    ''' </summary>
    Private Sub MakeWebRequest1(ByVal mobstr As String, ByVal message As String)

        Dim str31 As String
        If mobstr <> "" Then
            If isRegisteredUser = False Then
                ' Unregistered copies append a fixed footer to every message.
                message = message & " Powered by www.brasatix.example"
            End If
            Dim lstr As String
            ' URL is a template with <mobileno> and <message>. Only the message is URL-encoded,
            ' and the number is inserted as is.
            lstr = URL
            lstr = lstr.Replace("<mobileno>", mobstr)
            lstr = lstr.Replace("<message>", System.Web.HttpUtility.UrlEncode(message))

            Try


                WebReq = Net.WebRequest.Create(lstr)

                Response = WebReq.GetResponse()
                st = Response.GetResponseStream()
                sr = New System.IO.StreamReader(st)
                str31 = sr.ReadToEnd()
                sr.Close()
                str31 = Trim(str31)
                ' Success is judged by whether the trimmed reply body contains ResponseAnswer, not
                ' by the HTTP status.
                If str31.Contains(ResponseAnswer) = False Then
                    globaltext = globaltext.Insert(0, "Error while Sending Request on URL : " & lstr & " Reply : " & str31 & vbCrLf)
                End If

            Catch ex As Exception
                globaltext = globaltext.Insert(0, "Error while Sending Request on URL : " & lstr & " Reply : " & str31 & vbCrLf)
            End Try
        End If
    End Sub

End Class
