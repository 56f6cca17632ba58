' Runs a polling loop that builds one text message from database settings and quote rows, then
' posts it to a configured URL. ReadGroupSMS loads the group list, target URL and interval once,
' then repeatedly calls MakeSMS, which fills the shared message field, and MakeWebRequest, which
' sends that field. Errors are prepended to globaltext, so the loop keeps running. The loop ends
' only when gpost is found True after a sleep.
#Region " Imports "

Imports System.Data
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Net
Imports System.Text
Imports System.IO
Imports System.Web

#End Region

Public Class PostSMSOnServer
    Dim tcon1 As New OleDbConnection(constr)
    Dim tcom1, tcom2 As OleDbCommand
    Dim tdr1, tdr2 As OleDbDataReader

    Private request As WebRequest
    Private response As HttpWebResponse

    Private d As StreamReader
    Private str, sstr As String


    Dim s As String
    Dim purl As String
    Dim group As String
    Dim a(10) As String
    Dim message As String
    Dim interval, i As Integer

    Public Sub ReadGroupSMS()


        tcon1.Open()
        tcom1 = New OleDbCommand("select * from postsetting ", tcon1)
        tdr1 = tcom1.ExecuteReader()
        ' Only the first postsetting row is used. Columns are read by position: group list, URL,
        ' interval.
        tdr1.Read()
        group = tdr1(0)
        purl = tdr1(1)
        interval = tdr1(2)
        tdr1.Close()
        tcon1.Close()
        ' The stored interval is in seconds and is turned into milliseconds for Thread.Sleep, e.g.
        ' 30 becomes 30000.
        interval = (interval * 1000)
        ' Quotes are stripped so a stored list such as 'A','B' splits into A and B in MakeSMS.
        group = group.Replace("'", "")

        Do While True
            Try
                MakeSMS(group)
                MakeWebRequest(message)
                Thread.Sleep(interval)
                ' gpost is checked only after the sleep, so a stop request can take up to one full
                ' interval to be honoured.
                If gpost = True Then
                    Exit Sub
                End If
            Catch ex As Exception
                ' Inserting at position 0 keeps the newest error at the top of globaltext.
                globaltext = globaltext.Insert(0, "Error in MakeSMS " & ex.ToString & " " & ex.StackTrace & Now() & vbCrLf)
                Thread.Sleep(interval)
                If gpost = True Then
                    Exit Sub
                End If
            End Try
        Loop
    End Sub

    ''' <summary>
    ''' Sends the message as the single form field PostSMS. Failures are logged here and not
    ''' rethrown, so the caller's loop goes on.
    ''' </summary>
    Private Sub MakeWebRequest(ByVal message As String)

        Dim target As String = purl
        Dim d As String
        Dim postData As String = "PostSMS=" & HttpUtility.UrlEncode(message)
        Dim encoding As New ASCIIEncoding()
        ' URL encoding leaves only ASCII characters, so ASCII bytes carry the whole message, and
        ' ContentLength matches their count.
        Dim byteData As Byte() = encoding.GetBytes(postData)
        Try
            Dim postReq As WebRequest = WebRequest.Create(target)
            postReq.Method = "POST"
            postReq.ContentType = "application/x-www-form-urlencoded"
            postReq.ContentLength = byteData.Length

            Using postreqstream As Stream = postReq.GetRequestStream()
                postreqstream.Write(byteData, 0, byteData.Length)
                postreqstream.Close()
            End Using

            Using myHttpWebResponse As HttpWebResponse = CType(postReq.GetResponse(), HttpWebResponse)
                Dim postreqreaderstream As Stream = myHttpWebResponse.GetResponseStream()
                Dim objReader As New StreamReader(postreqreaderstream)
                d = objReader.ReadToEnd()
                objReader.Close()
            End Using


            d = Trim(d)
        Catch ex As Exception
            globaltext = globaltext.Insert(0, "Error in Post " & ex.ToString & " " & ex.StackTrace & Now() & vbCrLf)
            Exit Sub
        End Try


    End Sub

    ''' <summary>
    ''' Builds message as one section per comma-separated group, each ending in "#". For "A,B" the
    ''' result is "A|...#B|...#".
    ''' </summary>
    Private Sub MakeSMS(ByVal group As String)
        Dim con As New OleDbConnection(constr)
        Dim cmd, cmd2, cmd3, cmd4 As OleDbCommand
        Dim dr, dr2, dr3, dr4 As OleDbDataReader
        Dim sms As String
        Try
        con.Open()
        message = ""
        a = group.Split(",")
        For i = 0 To UBound(a)
            group = a(i)
            cmd = New OleDbCommand("select * from smssetting where groupname=? ", con)
            cmd.Parameters.AddWithValue("@groupname", group)
            dr = cmd.ExecuteReader()
            ' If the group has no smssetting row, its formatting comes from the "Default" row
            ' instead. a(i) still holds the real name, which is used for the label and the script
            ' lookup.
            If dr.Read = False Then
                sstr = "select * from smssetting where groupname=? "
                group = "Default"
            Else
                sstr = "select * from smssetting where groupname=? "
            End If
            dr.Close()
            ' This lookup runs on ElveLin.con, not on the local connection opened above.
            cmd4 = New OleDbCommand(sstr, ElveLin.con)
            cmd4.Parameters.AddWithValue("@groupname", group)
            dr4 = cmd4.ExecuteReader()
            If dr4.Read = True Then
                ' The section label uses a(i), so a group that falls back to Default keeps its own
                ' name.
                message &= a(i) & "|"
                If dr4("optseperator") = "Space" Then
                    sms = " "
                Else
                    sms = dr4("optseperator")
                End If
                If dr4("header").ToString <> "" Then
                    message &= dr4("header") & sms
                End If
                If dr4("chktime") = True Then
                    ' Appends the time label followed by the current time as 24-hour HH:mm, e.g.
                    ' 14:05.
                    message &= dr4("txttime") & Now.ToString("HH:mm") & sms
                End If
                ' Scripts are chosen by the group's own name, and only rows marked Active are
                ' included.
                cmd2 = New OleDbCommand("Select * from groupscript where groupname=? and Active=True ", con)
                cmd2.Parameters.AddWithValue("@groupname", a(i))
                dr2 = cmd2.ExecuteReader
                While dr2.Read
                    cmd3 = New OleDbCommand("select * from scriptinfo where scriptname=? ", con)
                    cmd3.Parameters.AddWithValue("@scriptname", dr2("scriptname"))
                    dr3 = cmd3.ExecuteReader
                    If dr3.Read = True Then
                        ' Each enabled flag appends its label text, the quote value and a space.
                        ' The order of the checks fixes the order of fields in the text.
                        If dr4("chksymbol") = True Then
                            message &= dr4("txtsymbol") & dr3("scriptname") & " "
                        End If
                        If dr4("chkshort") = True Then
                            message &= dr4("txtshort") & dr3("shortname") & " "
                        End If
                        If dr4("chklasttrade") = True Then
                            message &= dr4("txtltrade") & dr3("lasttrade") & " "
                        End If
                        If dr4("chkchange") = True Then
                            message &= dr4("txtchange") & dr3("change") & " "
                        End If
                        If dr4("chklttime") = True Then
                            message &= dr4("txtlttime") & dr3("lasttradetime") & " "
                        End If
                        If dr4("chkopen") = True Then
                            message &= dr4("txtopen") & dr3("openprice") & " "
                        End If
                        If dr4("chkhigh") = True Then
                            message &= dr4("txthigh") & dr3("dayhigh") & " "
                        End If
                        If dr4("chklow") = True Then
                            message &= dr4("txtlow") & dr3("daylow") & " "
                        End If
                        If dr4("chkpclose") = True Then
                            message &= dr4("txtpclose") & dr3("prevclose") & " "
                        End If
                        If dr4("chkvolume") = True Then
                            message &= dr4("txtvolume") & dr3("volume") & " "
                        End If

                    End If
                    dr3.Close()
                    ' Trim removes the trailing space, and the separator marks the end of each
                    ' script. This happens for every groupscript row, even one with no scriptinfo
                    ' match.
                    message = Trim(message) & sms
                End While
                dr2.Close()

                If dr4("footer").ToString <> "" Then
                    message &= dr4("footer")
                End If

            End If
            dr4.Close()
            ' The "#" is added even when no settings row was found, so that group adds only "#".
            message &= "#"
        Next
        Finally
            ' The readers and connection are closed here when an exception escapes the loop, and
            ' the exception then reaches the Catch in ReadGroupSMS.
            If dr3 IsNot Nothing AndAlso Not dr3.IsClosed Then dr3.Close()
            If dr2 IsNot Nothing AndAlso Not dr2.IsClosed Then dr2.Close()
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
            If dr4 IsNot Nothing AndAlso Not dr4.IsClosed Then dr4.Close()
            con.Close()
        End Try
    End Sub
End Class
