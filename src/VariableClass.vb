' Builds and schedules the periodic SMS text for one variable group. The constructor reads the
' group's comma-separated send times and chooses which settings row later drives message building:
' the group's own text or script setting, the Default one, or else a row from smssetting. It
' records that choice as a query in sstr and a kind in newsmstype. Generatesms loops on its own
' connection, checks the times each minute and, when one falls due, has MakeSMS rebuild the
' message field from current scriptinfo values before it goes to members. The constructor must run
' first, since both later methods depend on t, sstr and newsmstype.
Imports System.Data.OleDb

Public Class VariableClass
    Dim group As String
    ''' <summary>
    ''' Select statement for the settings row that MakeSMS reads; it is set only by the constructor.
    ''' </summary>
    Dim sstr As String
    Dim thcount As Integer
    Dim samegroupthcount As Single
    Dim samescript As Boolean
    Dim create As Boolean
    Dim filename As String
    ''' <summary>
    ''' Output of MakeSMS, read by the lambda in Generatesms right after each build; it is instance
    ''' state, so it holds the last message built.
    ''' </summary>
    Dim message As String
    ''' <summary>
    ''' Send times of day, taken from the comma-separated second column of the group's variablegroup
    ''' row; Split replaces this array, so its size follows the stored list.
    ''' </summary>
    Dim t(40) As String
    Dim timediff As String
    ''' <summary>
    ''' "Text" or "Script" when a grouptextsetting or groupscriptsetting row was found, and empty
    ''' when settings fell back to smssetting; MakeSMS uses the smssetting layout only when this is
    ''' empty.
    ''' </summary>
    Dim newsmstype As String
    Dim sformat As String
    ''' <summary>
    ''' arr holds the text inside each &lt;...&gt; placeholder of a template and arrval holds the
    ''' value for the same index; index 0 is the text before the first placeholder and is never
    ''' substituted.
    ''' </summary>
    Dim arr(30) As String
    Dim arrval(30) As String
    Dim aper(5) As String
    Dim item As String
    Dim i As Integer

    Sub New(ByVal group As String)
        Dim cmd As OleDbCommand
        Dim con As New OleDbConnection(constr)
        ' Doubling single quotes keeps the group name a valid SQL literal in the concatenated
        ' queries below.
        Dim sqlgroup As String = Replace(group, "'", "''")
        Me.group = group
        con.Open()
        cmd = New OleDbCommand("select * from variablegroup where Groupname='" & sqlgroup & "' ", con)
        Dim dr As OleDbDataReader
        dr = cmd.ExecuteReader
        dr.Read()
        timediff = dr.Item(1)
        t = timediff.Split(",")
        samescript = dr.Item(3)
        dr.Close()
        newsmstype = ""
        sstr = ""
        ' Each lookup tries the group's own row, then the row named Default; sstr staying empty is
        ' the signal to try the next fallback.
        If samescript = True Then
            cmd = New OleDbCommand("select * from grouptextsetting where groupname='" & sqlgroup & "' ", con)
            dr = cmd.ExecuteReader
            If dr.Read Then
                sstr = "select * from grouptextsetting where groupname='" & sqlgroup & "' "
                newsmstype = "Text"
            End If
            dr.Close()
            If sstr = "" Then
                cmd = New OleDbCommand("select * from grouptextsetting where groupname='Default' ", con)
                dr = cmd.ExecuteReader
                If dr.Read Then
                    sstr = "select * from grouptextsetting where groupname='Default' "
                    newsmstype = "Text"
                End If
                dr.Close()
            End If
        Else
            cmd = New OleDbCommand("select * from groupscriptsetting where groupname='" & sqlgroup & "' ", con)
            dr = cmd.ExecuteReader
            If dr.Read Then
                sstr = "select * from groupscriptsetting where groupname='" & sqlgroup & "' "
                newsmstype = "Script"
            End If
            dr.Close()
            If sstr = "" Then
                cmd = New OleDbCommand("select * from groupscriptsetting where groupname='Default' ", con)
                dr = cmd.ExecuteReader
                If dr.Read Then
                    sstr = "select * from groupscriptsetting where groupname='Default' "
                    newsmstype = "Script"
                End If
                dr.Close()
            End If
        End If
        ' Reached only when neither the text nor the script lookup found a row; newsmstype stays
        ' empty here, so MakeSMS will use the smssetting layout, and the Default row is chosen
        ' without checking that it exists.
        If sstr = "" Then
            cmd = New OleDbCommand("select * from smssetting where groupname='" & sqlgroup & "' ", con)
            dr = cmd.ExecuteReader
            If dr.Read = False Then
                sstr = "select * from smssetting where groupname='Default' "
            Else
                sstr = "select * from smssetting where groupname='" & sqlgroup & "' "
            End If
            dr.Close()
        End If
        con.Close()
    End Sub
    ''' <summary>
    ''' The thread body, as in VarSameScriptThread: each minute, the first time of day in t that
    ''' has passed since the group's LastTime sends the group's message to each active member's
    ''' queue file and moves LastTime to now. gflag2 ends it within a minute.
    ''' </summary>
    Public Sub Generatesms()
        Dim tcon As New OleDbConnection(constr)
        tcon.Open()
        Do While True
            Try
                For a As Integer = 0 To UBound(t)
                    Dim cmd As New OleDbCommand("Select LastTime from Variablegroup where groupname=?", tcon)
                    cmd.Parameters.AddWithValue("?", group)
                    Dim dr As OleDbDataReader = cmd.ExecuteReader
                    dr.Read()
                    Dim last As DateTime = dr.GetDateTime(0)
                    dr.Close()
                    ' Convert.ToDateTime of a time-only string gives that time on today's date, so
                    ' a slot is due when it lies after LastTime and before now. Example: LastTime
                    ' 09:00, slot "09:30" and now 09:31 sends; at 09:32 LastTime is 09:31, so the
                    ' same slot no longer qualifies.
                    If DateDiff(DateInterval.Second, Convert.ToDateTime(t(a)), last) < 0 And DateDiff(DateInterval.Second, Convert.ToDateTime(t(a)), Now) > 0 Then
                        ' The lambda runs MakeSMS and then returns the message field, so the text
                        ' reflects scriptinfo at the moment it is built.
                        SendToMembers(tcon, group, Function()
                                                              MakeSMS()
                                                              Return message
                                                          End Function)
                        ' Moving LastTime to now is what stops the same slot firing again each
                        ' minute; Exit For limits a pass to one send even if several slots were
                        ' missed.
                        cmd = New OleDbCommand("update Variablegroup set LastTime=? where Groupname=? ", tcon)
                        cmd.Parameters.AddWithValue("?", Now.ToString("yyyy-MM-dd HH:mm:ss"))
                        cmd.Parameters.AddWithValue("?", group)
                        cmd.ExecuteNonQuery()
                        Exit For
                    End If
                Next
            Catch ex As Exception
                ' Any failure in the pass is prepended to globaltext and the loop keeps running;
                ' if it happens before the update, LastTime is unchanged and the slot is tried
                ' again next minute.
                globaltext = globaltext.Insert(0, "Error while Generating SMS for Group " & group & " at " & Now & vbNewLine)
            End Try
            Threading.Thread.Sleep(60000)
            If gflag2 = True Then tcon.Close() : Exit Sub
        Loop
    End Sub

    Private Sub MakeSMS()
        Dim con As New OleDbConnection(constr)
        Dim seperator As String
        con.Open()
        message = ""
        Dim cmd As OleDbCommand
        Dim dr As OleDbDataReader
        If newsmstype = "" Then
            cmd = New OleDbCommand(sstr, con)
            dr = cmd.ExecuteReader
            If dr.Read Then
                ' The stored word "Space" stands for a single space; any other value is used
                ' literally as the separator.
                If dr.Item("optseperator") = "Space" Then

                    seperator = " "
                Else
                    seperator = dr.Item("optseperator")
                End If
                If dr.Item("header").ToString <> "" Then
                    message = dr.Item("header") & seperator

                Else
                    message = ""
                End If
                If dr.Item("chktime") = True Then '''ADDING TIME IN SMS
                    message = message & dr.Item("txttime") & Now.ToShortTimeString & seperator
                End If
                ' One block is added per active script of the group; a script missing from
                ' scriptinfo adds only a separator.
                cmd = New OleDbCommand("Select * from groupscript where groupname='" & Replace(group, "'", "''") & "' and Active=True ", con)
                Dim dr1 As OleDbDataReader
                dr1 = cmd.ExecuteReader
                Dim dr2 As OleDbDataReader
                Dim cmd1 As OleDbCommand
                While dr1.Read()
                    cmd1 = New OleDbCommand("select * from scriptinfo where scriptname='" & Replace(dr1.Item("scriptname").ToString, "'", "''") & "' ", con)
                    dr2 = cmd1.ExecuteReader
                    If dr2.Read Then
                        ' Each enabled field adds its label text from the settings row followed by
                        ' the script's current value, with nothing placed between fields.
                        If dr.Item("chksymbol") = True Then
                            message = message & dr.Item("txtsymbol") & dr2.Item("scriptname")
                        End If
                        If dr.Item("chkshort") = True Then
                            message = message & dr.Item("txtshort") & dr2.Item("shortname")
                        End If
                        If dr.Item("chklasttrade") = True Then
                            message = message & dr.Item("txtltrade") & dr2.Item("lasttrade")
                        End If
                        If dr.Item("chkchange") = True Then
                            message = message & dr.Item("txtchange") & dr2.Item("change")
                        End If
                        If dr.Item("chklttime") = True Then
                            message = message & dr.Item("txtlttime") & dr2.Item("lasttradetime")
                        End If
                        If dr.Item("chkopen") = True Then
                            message = message & dr.Item("txtopen") & dr2.Item("openprice")
                        End If
                        If dr.Item("chkhigh") = True Then
                            message = message & dr.Item("txthigh") & dr2.Item("dayhigh")
                        End If
                        If dr.Item("chklow") = True Then
                            message = message & dr.Item("txtlow") & dr2.Item("daylow")
                        End If
                        If dr.Item("chkpclose") = True Then
                            message = message & dr.Item("txtpclose") & dr2.Item("prevclose")
                        End If
                        If dr.Item("chkvolume") = True Then
                            message = message & dr.Item("txtvolume") & dr2.Item("volume")
                        End If
                    End If
                    dr2.Close()
                    ' Trimming before adding the separator drops surrounding spaces, so each
                    ' script block ends with exactly one separator. Example: label "LT:",
                    ' lasttrade 100 and separator "," give "LT:100,".
                    message = Trim(message) & seperator
                End While
                dr1.Close()
                ' The footer follows the last script's separator directly.
                If dr.Item("footer").ToString <> "" Then
                    message = message & dr.Item("footer")

                End If
            End If
            dr.Close()
        Else ''text
            ' The settings row is read through the shared MainModule.con, which must already be
            ' open; scriptinfo below uses the local connection.
            cmd = New OleDbCommand(sstr, MainModule.con)
            dr = cmd.ExecuteReader
            If dr.Read Then
                seperator = dr.Item("optseperator")
                If dr.Item("smstext").ToString <> "" Then
                    message = dr.Item("smstext") & seperator
                Else
                    message = ""
                End If
            End If
            dr.Close()
            ' Placeholders are written as <script,field,decimals>; each piece after a "<" is cut
            ' at its ">", leaving for example "ABC,lasttrade,2".
            arr = message.Split("<")
            For i = 1 To UBound(arr)
                arr(i) = arr(i).Substring(0, arr(i).IndexOf(">"))
            Next
            cmd = New OleDbCommand("select * from scriptinfo order by scriptname ", con)
            dr = cmd.ExecuteReader
            While dr.Read
                item = dr.Item("scriptname")
                ' A placeholder matches when its first comma part equals the script name, ignoring
                ' case; the field is chosen by which keyword the whole placeholder contains, and
                ' the checks run in order, so a later match overwrites an earlier one.
                For i = 1 To UBound(arr)
                    aper = arr(i).Split(",")
                    If LCase(aper(0)) = LCase(item) Then
                        If LCase(arr(i)).Contains("shortname") Then
                            arrval(i) = dr.Item("shortname")
                        End If
                        If LCase(arr(i)).Contains("lasttrade") Then
                            arrval(i) = dr.Item("lasttrade")
                        End If
                        If LCase(arr(i)).Contains("change") Then
                            arrval(i) = dr.Item("change")
                        End If
                        If LCase(arr(i)).Contains("openprice") Then
                            arrval(i) = dr.Item("openprice")
                        End If
                        If LCase(arr(i)).Contains("daylow") Then
                            arrval(i) = dr.Item("daylow")
                        End If
                        If LCase(arr(i)).Contains("dayhigh") Then
                            arrval(i) = dr.Item("dayhigh")
                        End If
                        If LCase(arr(i)).Contains("prevclose") Then
                            arrval(i) = dr.Item("prevclose")
                        End If
                        If LCase(arr(i)).Contains("volume") Then
                            arrval(i) = dr.Item("volume")
                        End If
                        aper = arr(i).Split(",")
                        ' The third comma part is a decimal count. -1 skips formatting, 0 to 5
                        ' rounds, and anything else keeps the raw value. For example, 1234.5 with
                        ' 2 gives "1,234.50", then "1234.50" once the commas are stripped.
                        If UBound(aper) = 2 Then
                            If CInt(aper(2)) <> -1 Then
                                Select Case CInt(aper(2))
                                    Case 0, 1, 2, 3, 4, 5
                                        arrval(i) = FormatNumber(arrval(i), aper(2), , , )
                                        arrval(i) = arrval(i).Replace(",", "")
                                    Case Else
                                        arrval(i) = arrval(i)
                                        arrval(i) = arrval(i).Replace(",", "")
                                End Select
                            End If
                        End If
                        ' Commas are stripped from every matched value, whether it was formatted
                        ' or not.
                        arrval(i) = arrval(i).Replace(",", "")
                    End If
                Next
            End While
            dr.Close()
            ' Line breaks in the template become the separator.
            If message.Contains(vbNewLine) Then
                message = message.Replace(vbNewLine, seperator)
            End If
            ' Substituting the placeholder text in place leaves the angle brackets, which are
            ' removed afterwards. Example: "Price <ABC,lasttrade,2>" with lasttrade 1234.5 and
            ' separator " " becomes "Price <1234.50> " and then "Price 1234.50 ".
            For i = 1 To UBound(arr)
                message = message.Replace(arr(i), arrval(i))
            Next
            ' The #time# token becomes the current short time.
            If LCase(message.Contains("#time#")) Then
                message = message.Replace("#time#", Now.ToShortTimeString)
            End If
            message = message.Replace("<", "")
            message = message.Replace(">", "")
        End If
        con.Close()
    End Sub

End Class
