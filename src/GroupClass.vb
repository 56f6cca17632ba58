' Builds a group's SMS text from stored settings and live script rates, and hands it out on a
' timed loop. The constructor reads the group's schedule and picks the settings query that MakeSMS
' will run, recording that choice in sstr and newsmstype. Generatesms loops inside the start–stop
' window. On each pass it gives SendToMembers a function that calls MakeSMS and returns the
' message field. MakeSMS has two modes: a field-flag layout from smssetting when newsmstype is
' empty, and a placeholder template otherwise. The arrays and the counter i are fields, so every
' call on the instance shares them.
Imports ElveLin.MainModule
Imports System.Data.OleDb

Public Class GroupClass
    Dim group As String
    ''' <summary>
    ''' Minutes to wait after each send, read from the group's fixedgroup row.
    ''' </summary>
    Dim timediff As Integer
    Dim thcount As Integer
    Dim samegroupthcount As Single
    ''' <summary>
    ''' Read from fixedgroup column 5; True selects grouptextsetting and False selects
    ''' groupscriptsetting.
    ''' </summary>
    Dim samescript As Boolean
    Dim create As Boolean
    Dim filename As String
    ''' <summary>
    ''' Text built by the latest MakeSMS call; it is cleared at the start of each build and returned
    ''' by the function passed to SendToMembers.
    ''' </summary>
    Dim message As String

    ''' <summary>
    ''' Holds the query text, not data, so MakeSMS re-runs it on every build and picks up edits to
    ''' the settings row.
    ''' </summary>
    Dim sstr As String
    Dim starttime As String
    Dim stoptime As String
    ''' <summary>
    ''' "Text" or "Script" selects MakeSMS's template branch, and an empty value selects the
    ''' smssetting flag branch.
    ''' </summary>
    Dim newsmstype As String
    Dim sformat As String

    ''' <summary>
    ''' Placeholder contents taken from the template; Split reassigns this array, so its length
    ''' follows the template.
    ''' </summary>
    Dim arr(30) As String
    ''' <summary>
    ''' Value for each placeholder at the same index, sized for indexes 0 to 30. It is never cleared
    ''' between calls, so a placeholder left unmatched keeps its earlier value.
    ''' </summary>
    Dim arrval(30) As String
    ''' <summary>
    ''' Parts of one placeholder: script name, field name and optional decimals.
    ''' </summary>
    Dim aper(5) As String
    Dim item As String
    Dim i As Integer

    ''' <summary>
    ''' Chooses the settings source in a fixed order: the group's own text or script row, then the
    ''' Default row of that kind, then the group's smssetting row, then smssetting Default. For
    ''' example, with samescript False, no groupscriptsetting row for the group and a Default one
    ''' present, sstr becomes the Default groupscriptsetting query and newsmstype becomes "Script".
    ''' </summary>
    Public Sub New(ByVal group As String)
        Me.group = group
        Dim tcon As New OleDbConnection(constr)
        tcon.Open()
        ' Single quotes are doubled so the group name stays inside the SQL string literal.
        Dim tcom As New OleDbCommand("select * from fixedgroup where Groupname='" & Replace(group, "'", "''") & "' ", tcon)
        Dim tdr As OleDbDataReader = tcom.ExecuteReader
        ' The group row must exist, because the result of Read is not checked before the columns
        ' are read.
        tdr.Read()
        ' Columns are read by position: 1 is timediff, 2 is the start time, 3 is the stop time and
        ' 5 is samescript.
        timediff = tdr.Item(1)
        starttime = tdr.Item(2)
        stoptime = tdr.Item(3)
        samescript = tdr.Item(5)
        tdr.Close()
        newsmstype = ""
        sstr = ""
        If samescript = True Then
            tcom = New OleDbCommand("select * from grouptextsetting where groupname='" & Replace(group, "'", "''") & "' ", tcon)
            tdr = tcom.ExecuteReader
            If tdr.Read = True Then
                sstr = "select * from grouptextsetting where groupname='" & Replace(group, "'", "''") & "' "
                newsmstype = "Text"
            End If
            tdr.Close()
            If sstr = "" Then
                tcom = New OleDbCommand("select * from grouptextsetting where groupname='Default' ", tcon)
                tdr = tcom.ExecuteReader
                If tdr.Read = True Then
                    sstr = "select * from grouptextsetting where groupname='Default' "
                    newsmstype = "Text"
                End If
                tdr.Close()
            End If
        Else
            tcom = New OleDbCommand("select * from groupscriptsetting where groupname='" & Replace(group, "'", "''") & "' ", tcon)
            tdr = tcom.ExecuteReader
            If tdr.Read = True Then
                sstr = "select * from groupscriptsetting where groupname='" & Replace(group, "'", "''") & "' "
                newsmstype = "Script"
            End If
            tdr.Close()
            If sstr = "" Then
                tcom = New OleDbCommand("select * from groupscriptsetting where groupname='Default' ", tcon)
                tdr = tcom.ExecuteReader
                If tdr.Read = True Then
                    sstr = "select * from groupscriptsetting where groupname='Default' "
                    newsmstype = "Script"
                End If
                tdr.Close()
            End If
        End If
        ' Reached only when no text or script row was found. The final fallback sets the
        ' smssetting Default query without checking that such a row exists, and newsmstype stays
        ' empty.
        If sstr = "" Then
            tcom = New OleDbCommand("select * from smssetting where groupname='" & Replace(group, "'", "''") & "' ", tcon)
            tdr = tcom.ExecuteReader
            If tdr.Read = False Then
                sstr = "select * from smssetting where groupname='Default' "
            Else
                sstr = "select * from smssetting where groupname='" & Replace(group, "'", "''") & "' "
            End If
            tdr.Close()
        End If
        tcon.Close()
    End Sub

    ''' <summary>
    ''' The thread body, as in SameScriptThread: strictly between the start and stop times the
    ''' group's message goes to each active member's queue file, then it waits timediff minutes;
    ''' outside the window it polls each minute. gflag2 ends it within a minute.
    ''' </summary>
    Public Sub Generatesms()
        ' One connection serves the whole loop and is passed to SendToMembers; it is closed on
        ' each exit path.
        Dim tcon As New OleDbConnection(constr)
        tcon.Open()
        While True
            ' Convert.ToDateTime on a time-only string gives that time on today's date, so the
            ' window repeats daily; both second differences must be positive.
            If DateDiff(DateInterval.Second, Convert.ToDateTime(starttime), Now) > 0 And DateDiff(DateInterval.Second, Now, Convert.ToDateTime(stoptime)) > 0 Then
                Try
                    ' The lambda rebuilds message each time it runs, so every send carries the
                    ' rates current at that moment.
                    SendToMembers(tcon, group, Function()
                                                          MakeSMS()
                                                          Return message
                                                      End Function)
                Catch ex As Exception
                    ' A failure is logged by prepending it to globaltext, newest first. The wait
                    ' below still runs, so one failure costs one interval and does not stop the
                    ' loop.
                    globaltext = globaltext.Insert(0, "Error while Generating SMS for Group " & group & " at " & Now & vbNewLine)
                End Try
                ' With timediff 0 or less this loop body never runs, so the next pass re-checks
                ' the window and sends again at once. Otherwise gflag2 is checked after each
                ' minute.
                For i = 1 To timediff
                    Threading.Thread.Sleep(60000)
                    If gflag2 = True Then tcon.Close() : Exit Sub
                Next
            Else
                Threading.Thread.Sleep(60000)
                If gflag2 = True Then tcon.Close() : Exit Sub
            End If
        End While
    End Sub

    Private Sub MakeSMS()
        Dim tcon As New OleDbConnection(constr)
        tcon.Open()
        Dim sep As String
        message = ""
        If newsmstype = "" Then
            Dim tcom, tcom1 As OleDbCommand
            Dim tdr, tdr1 As OleDbDataReader
            tcom = New OleDbCommand(sstr, con)
            tdr = tcom.ExecuteReader
            If tdr.Read = True Then
                ' In this branch the stored word "Space" stands for a single space; any other
                ' value is used literally.
                If tdr.Item("optseperator") = "Space" Then
                    sep = " "
                Else
                    sep = tdr.Item("optseperator")
                End If
                If tdr.Item("header").ToString <> "" Then
                    message = tdr.Item("header") & sep
                Else
                    message = ""
                End If

                If tdr.Item("chktime") = True Then
                    message = message & tdr.Item("txttime") & Now.ToShortTimeString & sep
                End If

                ' Each active script of the group adds its enabled fields, each written as label
                ' then value. No separator goes between fields; the separator only falls between
                ' scripts.
                tcom = New OleDbCommand("Select * from groupscript where groupname='" & Replace(group, "'", "''") & "' and Active=True ", tcon)
                tdr1 = tcom.ExecuteReader
                While tdr1.Read
                    tcom1 = New OleDbCommand("select * from scriptinfo where scriptname='" & tdr1.Item("scriptname").ToString.Replace("'", "''") & "' ", tcon)
                    Dim tdr2 As OleDbDataReader = tcom1.ExecuteReader
                    If tdr2.Read = True Then
                        If tdr.Item("chksymbol") = True Then
                            message = message & tdr.Item("txtsymbol") & tdr2.Item("scriptname")
                        End If
                        If tdr.Item("chkshort") = True Then
                            message = message & tdr.Item("txtshort") & tdr2.Item("shortname")
                        End If
                        If tdr.Item("chklasttrade") = True Then
                            message = message & tdr.Item("txtltrade") & tdr2.Item("lasttrade")
                        End If
                        If tdr.Item("chkchange") = True Then
                            message = message & tdr.Item("txtchange") & tdr2.Item("change")
                        End If
                        If tdr.Item("chklttime") = True Then
                            message = message & tdr.Item("txtlttime") & tdr2.Item("lasttradetime")
                        End If
                        If tdr.Item("chkopen") = True Then
                            message = message & tdr.Item("txtopen") & tdr2.Item("openprice")
                        End If
                        If tdr.Item("chkhigh") = True Then
                            message = message & tdr.Item("txthigh") & tdr2.Item("dayhigh")
                        End If
                        If tdr.Item("chklow") = True Then
                            message = message & tdr.Item("txtlow") & tdr2.Item("daylow")
                        End If
                        If tdr.Item("chkpclose") = True Then
                            message = message & tdr.Item("txtpclose") & tdr2.Item("prevclose")
                        End If
                        If tdr.Item("chkvolume") = True Then
                            message = message & tdr.Item("txtvolume") & tdr2.Item("volume")
                        End If
                    End If
                    tdr2.Close()
                    ' Trim drops surrounding spaces before the separator is added, and the
                    ' separator is added even when scriptinfo has no row for the script. Example:
                    ' header "Rates", separator "|", one script with only chklasttrade set, label
                    ' "LT:", last trade 10 and footer "End" give "Rates|LT:10|End".
                    message = Trim(message) & sep
                End While
                tdr1.Close()
                If tdr.Item("footer").ToString <> "" Then
                    message = message & tdr.Item("footer")
                End If
            End If
            tdr.Close()
        Else
            Dim tcom As OleDbCommand
            Dim tdr As OleDbDataReader
            tcom = New OleDbCommand(sstr, con)
            tdr = tcom.ExecuteReader()
            If tdr.Read = True Then
                ' The separator is used exactly as stored here, because the "Space" mapping
                ' belongs only to the other branch.
                sep = tdr.Item("optseperator")
                If tdr.Item("smstext").ToString <> "" Then
                    message = tdr.Item("smstext") & sep
                Else
                    message = ""
                End If
            End If
            tdr.Close()
            ' Piece 0 is the text before the first '<' and is not a placeholder. Each later piece
            ' is cut at its first '>', so every '<' needs a following '>', and at most 30
            ' placeholders fit arrval.
            arr = message.Split("<")
            For i = 1 To UBound(Me.arr)
                arr(i) = arr(i).Substring(0, arr(i).IndexOf(">"))
            Next
            ' Every scriptinfo row is compared with every placeholder, and the first comma part is
            ' matched to the script name ignoring case.
            tcom = New OleDbCommand("select * from scriptinfo order by scriptname ", tcon)
            tdr = tcom.ExecuteReader
            While tdr.Read
                item = tdr.Item("scriptname")
                For i = 1 To UBound(Me.arr)
                    aper = arr(i).Split(",")
                    If LCase(aper(0)) = LCase(item) Then
                        ' The field tests search the whole placeholder, script name included, and
                        ' a later match overwrites an earlier one. So the last field name in this
                        ' order that appears anywhere in the placeholder wins.
                        If LCase(arr(i)).Contains("shortname") = True Then
                            arrval(i) = tdr.Item("shortname")
                        End If
                        If LCase(arr(i)).Contains("lasttrade") = True Then
                            arrval(i) = tdr.Item("lasttrade")
                        End If
                        If LCase(arr(i)).Contains("change") = True Then
                            arrval(i) = tdr.Item("change")
                        End If
                        If LCase(arr(i)).Contains("openprice") = True Then
                            arrval(i) = tdr.Item("openprice")
                        End If
                        If LCase(arr(i)).Contains("daylow") = True Then
                            arrval(i) = tdr.Item("daylow")
                        End If
                        If LCase(arr(i)).Contains("dayhigh") = True Then
                            arrval(i) = tdr.Item("dayhigh")
                        End If
                        If LCase(arr(i)).Contains("prevclose") = True Then
                            arrval(i) = tdr.Item("prevclose")
                        End If
                        If LCase(arr(i)).Contains("volume") = True Then
                            arrval(i) = tdr.Item("volume")
                        End If
                        aper = arr(i).Split(",")
                        ' Decimals are applied only when the placeholder has three
                        ' comma-separated parts (script, field, decimals). A value of -1 leaves the number unchanged.
                        ' For 0 to 5, FormatNumber rounds and the group separators are then
                        ' removed, e.g. 1234.567 with 2 gives "1,234.57" and then "1234.57".
                        If UBound(Me.aper) = 2 Then
                            If CInt(aper(2)) <> -1 Then
                                Select Case CInt(aper(2))
                                    Case 0, 1, 2, 3, 4, 5
                                        arrval(i) = FormatNumber(arrval(i), CInt(aper(2)))
                                        arrval(i) = arrval(i).Replace(",", "")
                                    Case Else
                                        arrval(i) = arrval(i)
                                        arrval(i) = arrval(i).Replace(",", "")
                                End Select
                            End If
                        End If
                        ' Commas are stripped in every case, so values never carry group
                        ' separators.
                        arrval(i) = arrval(i).Replace(",", "")
                    End If

                Next
            End While
            tdr.Close()
            ' Only the placeholder text is replaced, leaving its brackets for removal at the end,
            ' and Replace changes every occurrence of that text in the message. Example: "Nifty
            ' <NIFTY,lasttrade,2>" with a last trade of 1234.567 becomes "Nifty <1234.57>" and
            ' then "Nifty 1234.57".
            For i = 1 To UBound(Me.arr)
                message = message.Replace(arr(i), arrval(i))
            Next
            ' New lines become the separator, so a multi-line template is sent as one line.
            If message.Contains(vbNewLine) Then
                message = message.Replace(vbNewLine, sep)
            End If
            ' Only the lower-case #time# token is replaced with the current short time.
            If LCase(message.Contains("#time#")) Then
                message = message.Replace("#time#", Now.ToShortTimeString)
            End If
            ' Every remaining angle bracket is removed, including any that appear inside values.
            message = message.Replace("<", "")
            message = message.Replace(">", "")
        End If
        tcon.Close()
    End Sub
End Class
