' Polls web pages in an endless loop to refresh last-trade rates. Each active itemmaster row
' supplies a URL, plus a line number, start position and length that locate the rate text; the
' cleaned value is written to scriptinfo by script name. After each pass it prepends a status line
' to globaltext, then waits gWebDelay seconds, checking gflag4 once per second; when that flag is
' set, it closes the connection and returns. A failing item is skipped silently, while a failed
' pass is logged and followed by the same wait.
Imports System.Data.OleDb
Imports System.Net

Public Class WebScriptUpdate

    Public Sub extract_webrate()
        Dim webconn As OleDb.OleDbConnection
        webconn = New OleDb.OleDbConnection(constr)
        Dim sqlstr, ScriptName As String
        Dim webrate As Double
        Dim newstr, webcontent As String
        Dim dr_item As OleDbDataReader
        webconn.Open()

        While True
            Try

                dr_item = (New OleDbCommand("select * from itemmaster where active=True", webconn)).ExecuteReader
                While dr_item.Read
                    Try
                        Dim req As WebRequest = WebRequest.Create(dr_item("weburl"))
                        Using webresponse As HttpWebResponse = req.GetResponse
                            Using readstream As New System.IO.StreamReader(webresponse.GetResponseStream())
                                webcontent = readstream.ReadToEnd()
                            End Using
                        End Using
                        Dim lines As String() = webcontent.Split(Chr(10))
                        Dim i As Integer = 0
                        ' Stops at lineno, or at UBound when lineno is past the end: with 5 lines
                        ' and lineno 9, i ends at 4, the last line.
                        While i < UBound(lines)
                            If i = dr_item("lineno") Then
                                Exit While
                            End If
                            i += 1
                        End While

                        ' Mid counts startpos from 1, not 0.
                        newstr = Mid(lines(i), dr_item("startpos"), dr_item("wordlength"))
                        newstr = newstr.Replace(",", "")
                        ' Val reads the leading number, so "1,234.50" becomes 1234.5, while text
                        ' with no digits gives 0.
                        webrate = Val(newstr)
                        sqlstr = "update scriptinfo set lasttrade=? where scriptName=?"
                        ' OleDb binds ? placeholders by position, so the order of the two
                        ' AddWithValue calls must match the SQL.
                        Dim updcmd As New OleDbCommand(sqlstr, webconn)
                        updcmd.Parameters.AddWithValue("@lasttrade", webrate)
                        updcmd.Parameters.AddWithValue("@scriptname", dr_item("scriptname"))
                        updcmd.ExecuteNonQuery()
                    Catch ex As Exception
                    End Try
                End While
                dr_item.Close()
                globaltext = globaltext.Insert(0, "Extracted Rate at From Website " & Now & vbCrLf)
                For i As Integer = 1 To gWebDelay
                    System.Threading.Thread.Sleep(1000)
                    If gflag4 = True Then
                        webconn.Close()
                        Exit Sub
                    End If
                Next
            Catch ex As Exception
                globaltext = globaltext.Insert(0, "Error while Extracting Web Rate at " & Now & ex.Message & vbCrLf)
                For i As Integer = 1 To gWebDelay
                    System.Threading.Thread.Sleep(1000)
                    If gflag4 = True Then
                        webconn.Close()
                        Exit Sub
                    End If
                Next
            End Try
        End While
    End Sub
End Class
