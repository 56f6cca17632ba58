' Polls the shared text in StrData in an endless loop and, whenever it changes, turns each
' tab-separated row into a script name plus quote fields and stores them in scriptinfo. For rows
' not marked "EQ", the name gets a month-slot digit, found through scriptmaster and datesetting,
' and an option suffix. Rows whose final name exists in scriptmaster update their scriptinfo row,
' or insert one carrying the short name. One connection stays open until gflag1 ends the loop.
Imports System.Data.OleDb
Public Class ScriptUpdate

    ''' <summary>
    ''' Returns only after gflag1 becomes True, so it blocks whichever thread calls it.
    ''' </summary>
    Sub extract_rate()
        Dim con As New OleDbConnection(constr)

        Dim cmd As OleDbCommand
        Dim cmd1 As OleDbCommand
        Dim rd As OleDbDataReader
        Dim rd1 As OleDbDataReader
        con.Open()

        Dim temp As String
        Dim str() As String
        Dim srno As String
        Dim sname As String
        Dim shortname As String
        Dim s1() As String

        Dim curr As Integer

        Dim j As Integer
        While True
            Try
                Dim stext As String
                ReDim str(2000)

                stext = StrData
                ' temp holds the last text processed, so an unchanged StrData skips parsing and
                ' only advances gCounter.
                If temp <> stext Then
                    temp = stext

                    str = stext.Split(vbLf)

                    curr = UBound(str)

                    ' Index 0 is skipped, so the first line of the feed is never stored.
                    For j = 1 To curr
                        ' Reset on every processed row, so gCounter counts polls since the feed
                        ' last changed.
                        gCounter = 0
                        ReDim s1(15)
                        ' Field order, going by the SQL below: 0 name, 1 series, 2 last trade, 3
                        ' change, 4 open, 5 high, 6 low, 7 previous close, 8 volume, 9 trade time,
                        ' 10 and 11 feed the suffix. A row with too few fields throws into the
                        ' Catch, and because temp already holds this text, the remaining rows wait
                        ' until StrData changes.
                        s1 = str(j).Split(vbTab)
                        If s1(1) <> "EQ" Then
                            ' Prefix match; sname keeps the previous row's value when nothing
                            ' matches.
                            cmd = New OleDbCommand("select scripttype from scriptmaster where scriptname like ? ", con)
                            cmd.Parameters.AddWithValue("?", s1(0) & "%")
                            rd = cmd.ExecuteReader

                            If rd.Read = True Then
                                sname = rd("scripttype")
                            End If
                            rd.Close()

                            ' Commodity rows look up datesetting by their own symbol, others by
                            ' their script type.
                            If sname = "Commodity" Then
                                sname = s1(0)
                            End If
                            cmd1 = New OleDbCommand("select * from datesetting where itemname=? ", con)
                            cmd1.Parameters.AddWithValue("?", sname & "")
                            rd1 = cmd1.ExecuteReader
                            If rd1.Read = True Then
                                ' Month columns lose hyphens and are uppercased before comparing,
                                ' so "AB-CD" matches "ABCD"; each matching column appends its
                                ' digit 1 to 6.
                                If s1(1) = rd1("currentmonth").ToString.Replace("-", "").ToUpper Then
                                    s1(0) = s1(0) + "1"
                                End If
                                If s1(1) = rd1("nearmonth").ToString.Replace("-", "").ToUpper Then
                                    s1(0) = s1(0) + "2"
                                End If
                                If s1(1) = rd1("farmonth").ToString.Replace("-", "").ToUpper Then
                                    s1(0) = s1(0) + "3"
                                End If
                                If s1(1) = rd1("farmonth1").ToString.Replace("-", "").ToUpper Then
                                    s1(0) = s1(0) + "4"
                                End If
                                If s1(1) = rd1("farmonth2").ToString.Replace("-", "").ToUpper Then
                                    s1(0) = s1(0) + "5"
                                End If
                                If s1(1) = rd1("farmonth3").ToString.Replace("-", "").ToUpper Then
                                    s1(0) = s1(0) + "6"
                                End If
                            End If
                            rd1.Close()


                            ' Example: name "X1", field 11 "CE", field 10 "100.50" gives
                            ' "X1C100.5", since Val drops the trailing zero.
                            If s1(11) <> "" Then
                                s1(0) = s1(0) + s1(11).Substring(0, 1) & Val(s1(10))
                            End If

                        End If
                        srno = s1(0)
                        ' Val stops at a second minus sign, so "--5" would read as 0; after the
                        ' replace it reads as -5.
                        s1(3) = s1(3).Replace("--", "-")
                        cmd1 = New OleDbCommand("select * from scriptmaster where scriptname=? ", con)
                        cmd1.Parameters.AddWithValue("?", srno)
                        rd1 = cmd1.ExecuteReader

                        ' Only names present in scriptmaster are written; other rows are skipped.
                        If rd1.Read = True Then
                            ' Closed before the next query runs on the same connection.
                            rd1.Close()
                            cmd = New OleDbCommand("select * from scriptinfo where scriptname=? ", con)
                            cmd.Parameters.AddWithValue("?", srno)
                            rd = cmd.ExecuteReader
                            ' An existing scriptinfo row is updated; otherwise a new one is
                            ' inserted.
                            If rd.Read = True Then

                                cmd1 = New OleDbCommand("update scriptinfo set lasttrade=?,change=?,lasttradetime=?,openprice=?,dayhigh=?,daylow=?,prevclose=?,volume=? where scriptname=? ", con)
                                cmd1.Parameters.AddWithValue("?", Val(s1(2)))
                                cmd1.Parameters.AddWithValue("?", Val(s1(3)))
                                cmd1.Parameters.AddWithValue("?", s1(9))
                                cmd1.Parameters.AddWithValue("?", Val(s1(4)))
                                cmd1.Parameters.AddWithValue("?", Val(s1(5)))
                                cmd1.Parameters.AddWithValue("?", Val(s1(6)))
                                cmd1.Parameters.AddWithValue("?", Val(s1(7)))
                                cmd1.Parameters.AddWithValue("?", Val(s1(8)))
                                cmd1.Parameters.AddWithValue("?", srno)

                            Else
                                rd.Close()
                                cmd = New OleDbCommand("select * from scriptmaster where scriptname=? ", con)
                                cmd.Parameters.AddWithValue("?", srno)
                                rd = cmd.ExecuteReader
                                If rd.Read = True Then
                                    ' If no row is found, shortname keeps the value from an
                                    ' earlier row.
                                    shortname = rd("shortname")

                                End If
                                rd.Close()

                                ' Values are positional: name, short name, last trade, change,
                                ' time, open, high, low, previous close, volume.
                                cmd1 = New OleDbCommand("insert into scriptinfo values (?,?,?,?,?,?,?,?,?,?)", con)
                                cmd1.Parameters.AddWithValue("?", srno)
                                cmd1.Parameters.AddWithValue("?", shortname & "")
                                cmd1.Parameters.AddWithValue("?", Val(s1(2)))
                                cmd1.Parameters.AddWithValue("?", Val(s1(3)))
                                cmd1.Parameters.AddWithValue("?", s1(9))
                                cmd1.Parameters.AddWithValue("?", Val(s1(4)))
                                cmd1.Parameters.AddWithValue("?", Val(s1(5)))
                                cmd1.Parameters.AddWithValue("?", Val(s1(6)))
                                cmd1.Parameters.AddWithValue("?", Val(s1(7)))
                                cmd1.Parameters.AddWithValue("?", Val(s1(8)))

                            End If

                            rd.Close()

                            ' Runs whichever of the update or insert was built above.
                            cmd1.ExecuteNonQuery()

                        End If
                        rd1.Close()
                    Next
                    ' Prepended, so the newest log line comes first.
                    globaltext = globaltext.Insert(0, "Extracted Rate at " & Now & vbCrLf)
                Else
                    gCounter += 1
                End If
                Threading.Thread.Sleep(gDelay)
                If gflag1 = True Then Exit While
            Catch ex As Exception
                ' Errors are swallowed; the loop still waits and checks the stop flag.
                Threading.Thread.Sleep(gDelay)
                If gflag1 = True Then Exit While
            End Try
        End While
        con.Close()
    End Sub


End Class
