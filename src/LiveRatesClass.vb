' Polls the live-rate URL in an endless loop and copies each reported script's rates into
' scriptinfo, one upsert per row. Each pass reads rows from the response's "Data" header and looks
' up each row's short name in scriptmaster. It then updates the existing scriptinfo row or inserts
' a new one, all on the single connection tcon1, which stays open for the whole loop. After every
' pass, whether it succeeded or failed, it sleeps for gLDelay and stops once glive is True.
Imports ElveLin.MainModule
Imports System.Data.OleDb
Imports System.Net
Imports System.IO

Public Class LiveRatesClass
    Dim tcon1 As New OleDbConnection(constr)
    Dim tcom1, tcom2 As OleDbCommand
    Dim tdr1, tdr2 As OleDbDataReader
    Dim request As WebRequest
    Dim response As HttpWebResponse
    Dim d As StreamReader
    Dim str As String
    Dim s As String
    Dim headerdata, answer As String
    Dim lines(500), a(15) As String
    Dim sname As String

    Dim p, l, i As Integer
    Dim itemvalue As Single


    Public Sub ReadURL()

        tcon1.Open()
        While True
            Try
                request = WebRequest.Create(LiveRateUrl)
                response = CType(request.GetResponse, HttpWebResponse)
                headerdata = response.GetResponseHeader("Data")
                st = response.GetResponseStream()
                sr = New StreamReader(st)
                answer = sr.ReadLine
                answer = Trim(answer)
                sr.Close()
                ' Rows are separated by "<br />" or LF, and pieces 0 and 1 and the last piece are
                ' skipped. For example, "h1<br />h2<br />X,...<br />" splits into four pieces and
                ' only piece 2 is stored; three or fewer pieces store nothing.
                If headerdata <> "" Then
                    headerdata = headerdata.Replace("<br />", vbLf)
                    lines = headerdata.Split(vbLf)
                    l = UBound(lines)
                    If l > 1 Then
                        For i = 2 To UBound(lines) - 1
                            ' Fields by position: 0 script name, 1 last trade, 2 change, 3 open, 4
                            ' high, 5 low, 6 previous close, 7 volume, 8 last trade time. A row
                            ' with fewer than nine fields raises an error, which ends the pass in
                            ' the catch.
                            a = lines(i).Split(",")
                            sname = ""
                            tcom1 = New OleDbCommand("select * from scriptmaster where scriptname='" & a(0).Replace("'", "''") & "' ", tcon1)
                            tdr1 = tcom1.ExecuteReader
                            ' The short name stays blank when scriptmaster has no matching row.
                            If tdr1.Read = True Then
                                sname = tdr1.Item("shortname")
                            End If
                            tdr1.Close()
                            tcom1 = New OleDbCommand("select * from scriptinfo where scriptname='" & a(0).Replace("'", "''") & "' ", tcon1)
                            tdr1 = tcom1.ExecuteReader
                            If tdr1.Read = True Then
                                ' Val gives 0 for non-numeric text, and Str writes the number with
                                ' a '.' decimal point whatever the culture, which keeps the SQL
                                ' numeric literals valid.
                                tcom2 = New OleDbCommand("update scriptinfo set shortname='" & Replace(sname, "'", "''") & "',lasttrade=" & Conversion.Str(Val(a(1))) & ",change=" & Conversion.Str(Val(a(2))) & ",lasttradetime='" & a(8).Replace("'", "''") & "',openprice=" & Conversion.Str(Val(a(3))) & ",dayhigh=" & Conversion.Str(Val(a(4))) & ",daylow=" & Conversion.Str(Val(a(5))) & ",prevclose=" & Conversion.Str(Val(a(6))) & ",volume=" & Conversion.Str(Val(a(7))) & " where scriptname='" & a(0).Replace("'", "''") & "' ", tcon1)
                            Else
                                ' The insert relies on scriptinfo's column order matching this
                                ' value list.
                                tcom2 = New OleDbCommand("insert into scriptinfo values ('" & a(0).Replace("'", "''") & "','" & Replace(sname, "'", "''") & "'," & Conversion.Str(Val(a(1))) & "," & Conversion.Str(Val(a(2))) & ",'" & a(8).Replace("'", "''") & "'," & Conversion.Str(Val(a(3))) & "," & Conversion.Str(Val(a(4))) & "," & Conversion.Str(Val(a(5))) & "," & Conversion.Str(Val(a(6))) & "," & Conversion.Str(Val(a(7))) & ")", tcon1)
                            End If
                            ' The reader must be closed before ExecuteNonQuery, because both use
                            ' the same connection.
                            tdr1.Close()
                            tcom2.ExecuteNonQuery()

                        Next
                    End If
                End If
                globaltext = globaltext.Insert(0, "Extracted Rate from Brasatix Live Rates at " & Now & vbNewLine)
                ' gLDelay is in milliseconds, and glive is checked only after the sleep.
                System.Threading.Thread.Sleep(gLDelay)
                If glive = True Then Exit While
            Catch ex As Exception
                ' Any reader left open is closed so the shared connection can run commands on the
                ' next pass.
                If tdr1 IsNot Nothing AndAlso Not tdr1.IsClosed Then tdr1.Close()
                System.Threading.Thread.Sleep(gLDelay)
                If glive = True Then Exit While

            End Try
        End While
        tcon1.Close()
    End Sub
End Class
