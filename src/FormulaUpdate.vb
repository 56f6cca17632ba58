''' <summary>
''' Keeps script rates updated in a loop. Each pass reads the active formulas and swaps any
''' space-separated token that matches a scriptinfo scriptname for that script's lasttrade. It then
''' evaluates the expression and stores the result as the lasttrade of the formula row's scriptname.
''' A pass ends by logging, then waits gFDelay seconds while checking gflag5. Log lines are inserted
''' at the front of globaltext, so the newest comes first.
''' </summary>
Public Class FormulaUpdate
    ''' <summary>
    ''' Writes each active formula's result into its own script's lasttrade, looping until gflag5 is
    ''' set.
    ''' </summary>
    Public Sub Evaluate_Formula()
        Dim con As New OleDb.OleDbConnection(constr)
        Dim formula As String
        Dim arr(25) As String
        Dim str As String
        Dim strn As String
        Dim number As Object
        con.Open()
        While True
            Try
                Dim com As New OleDb.OleDbCommand("select * from formulamaster where active=True", con)
                Dim read As OleDb.OleDbDataReader = com.ExecuteReader
                Dim formulaformat As String
                While read.Read
                    formula = read("formula")
                    ' The formula splits on single spaces, so "A*B" stays one token and is never
                    ' replaced.
                    arr = formula.Split(" ")
                    For i = 0 To UBound(arr)
                        str = arr(i)
                        Dim com1 As New OleDb.OleDbCommand("select * from scriptinfo where scriptname=? ", con)
                        com1.Parameters.AddWithValue("?", str)
                        Dim read1 As OleDb.OleDbDataReader = com1.ExecuteReader
                        If read1.Read Then
                            ' Tokens with no matching script, such as operators and numbers, are
                            ' left unchanged in arr.
                            arr(i) = read1("lasttrade")
                         
                        End If
                        read1.Close()
                    Next
                    strn = Join(arr, " ")
                    Try
                        Dim dt As New DataTable
                        ' For example, "62.5 * 2" gives 125. Any token left unreplaced makes
                        ' Compute throw, which skips this formula and goes on to the next.
                        number = dt.Compute(strn, Nothing)
                        ' Format followed by Val rounds the result, so "0.00" turns 125.456 into
                        ' 125.46.
                        number = Format(number, read("valueformat"))
                        ' Only the script name is a parameter; the formatted value goes into the
                        ' SQL text through Val.
                        Dim com2 As New OleDb.OleDbCommand("update scriptinfo set lasttrade=" & Val(number) & " where scriptName=? ", con)
                        com2.Parameters.AddWithValue("?", read("scriptname"))
                        com2.ExecuteNonQuery()
                    Catch ex As Exception
                        globaltext = globaltext.Insert(0, "Error while Calculating Rate From Formula " & read("scriptname") & " " & Now & ex.Message & vbNewLine)
                    End Try
                End While
                read.Close()


                globaltext = globaltext.Insert(0, "Calculated Rate From Formula " & Now & vbNewLine)
                For i = 1 To gFDelay
                    System.Threading.Thread.Sleep(1000)
                    ' The flag is checked every second, so stopping takes about one second. A
                    ' gFDelay of zero or less skips the wait.
                    If gflag5 = True Then con.Close() : Exit Sub
                Next
            Catch ex As Exception
                ' This handler also waits and checks the stop flag, so a failed query is retried
                ' on the next pass.
                globaltext = globaltext.Insert(0, "Error while Calculating Rate From Formula " & Now & ex.Message & vbNewLine)
                For i = 1 To gFDelay
                    System.Threading.Thread.Sleep(1000)
                    If gflag5 = True Then con.Close() : Exit Sub
                Next
            End Try
        End While
    End Sub

End Class
