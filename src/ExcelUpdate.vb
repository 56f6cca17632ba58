' Polls an Excel worksheet range in a loop and copies its rows into the scriptinfo table. The
' constructor reads the workbook path, sheet, range and a column map from excelsetting. ReadExcel
' then opens the workbook once. On every pass it reads the whole range and picks eight values per
' row using that map. It then looks the first value up in excelitems and updates or inserts the
' matching scriptinfo row. Passes are gEDelay seconds apart, and gflag6 ends the loop and releases
' Excel and the connection.
Imports Microsoft.Office.Interop

Public Class ExcelUpdate
    Dim excelApp As Excel.Application
    Dim wbook As Excel.Workbook
    Dim wsheet As Excel.Worksheet
    Dim excelpath As String
    Dim sheet As String
    Dim startcell As String
    Dim endcell As String
    ''' <summary>
    ''' a(0) holds the item name matched against excelitems.excelname, and a(1) to a(7) feed the
    ''' seven price and volume columns of scriptinfo.
    ''' </summary>
    Dim a(7) As String
    ''' <summary>
    ''' b(k) holds the 1-based position within the range that a(k) is taken from, or an empty string
    ''' when that value is not mapped.
    ''' </summary>
    Dim b(7) As String
    Dim script As String
    Dim shortname As String
    Dim colstr As String
    Dim item1 As String
    Dim item2 As String
    Dim item3 As String
    Dim item4 As String
    Dim item5 As String
    Dim item6 As String
    Dim item7 As String
    Sub New()
        Dim con1 As New OleDb.OleDbConnection(constr)
        con1.Open()
        Dim com As New OleDb.OleDbCommand("select * from excelsetting ", con1)

        Dim read As OleDb.OleDbDataReader = com.ExecuteReader
        ' Only the first excelsetting row is read; its first four fields give the workbook path,
        ' sheet name, and the start and end cells of the range.
        read.Read()
        excelpath = read.Item(0)
        sheet = read.Item(1)
        startcell = read.Item(2)
        endcell = read.Item(3)
        Dim i As Integer = 0
        colstr = ""
        ' colstr always gets eight comma-separated slots, item1 to item8, and empty fields stay as
        ' empty slots, so each slot index matches the index into a.
        If read.Item("item1").ToString <> Nothing Then
            colstr = read.Item("item1")
        End If
        If read.Item("item2").ToString <> Nothing Then
            colstr = colstr & "," & read.Item("item2")
        Else
            colstr = colstr & ","
        End If
        If read.Item("item3").ToString <> Nothing Then
            colstr = colstr & "," & read.Item("item3")
        Else
            colstr = colstr & ","
        End If
        If read.Item("item4").ToString <> Nothing Then
            colstr = colstr & "," & read.Item("item4")
        Else
            colstr = colstr & ","
        End If
        If read.Item("item5").ToString <> Nothing Then
            colstr = colstr & "," & read.Item("item5")
        Else
            colstr = colstr & ","
        End If
        If read.Item("item6").ToString <> Nothing Then
            colstr = colstr & "," & read.Item("item6")
        Else
            colstr = colstr & ","
        End If
        If read.Item("item7").ToString <> Nothing Then
            colstr = colstr & "," & read.Item("item7")
        Else
            colstr = colstr & ","
        End If
        If read.Item("item8").ToString <> Nothing Then
            colstr = colstr & "," & read.Item("item8")
        Else
            colstr = colstr & ","
        End If
      
        read.Close()
        con1.Close()
        ' Stripping Column turns entries such as Column4 into 4; item1 Column1, item2 Column4 and
        ' item3 empty give 1,4,,,,,, so b(1) is 4 and b(2) is empty.
        colstr = colstr.Replace("Column", "")
        b = colstr.Split(",")
    End Sub
   
    Public Sub ReadExcel()
        Dim con As New OleDb.OleDbConnection(constr)
        If con.State = ConnectionState.Closed Then
            con.Open()
        End If

        ' If Excel, the workbook or the sheet cannot be opened, Excel and the connection are
        ' released before the error is rethrown to the caller.
        Try
            excelApp = New Excel.ApplicationClass
            wbook = excelApp.Workbooks.Open(excelpath)
            wsheet = wbook.Worksheets(sheet)
            excelApp.Application.DisplayAlerts = False
        Catch
            If excelApp IsNot Nothing Then excelApp.Quit()
            excelApp = Nothing
            con.Close()
            Throw
        End Try

        While True
            Try
                Dim object1(,) As Object
                Dim col As Integer
                Dim columncount As Integer
                Dim columnstring As String
                Dim startrow As String
                Dim endstring As String
                Dim endrow As String
                Dim rowcount As Integer
                Dim rowstart As Integer

                ' A cell reference is split into one column letter plus a row number, so both
                ' cells need single-letter columns; B2 to H10 gives 9 rows and 7 columns.
                columnstring = startcell.Substring(0, 1)
                startrow = startcell.Substring(1)

                endstring = endcell.Substring(0, 1)
                endrow = endcell.Substring(1)

                rowcount = endrow - startrow + 1
                columncount = Asc(endstring) - Asc(columnstring) + 1


                object1 = New Object(25, 25) {}
                ' Range.Value returns a 1-based two-dimensional array, which is why rows and
                ' columns below are indexed from 1.
                object1 = wsheet.Range(startcell, endcell).Value

                Dim j As Integer = 0
                For rowstart = 1 To rowcount
                    For col = 0 To 7
                        ' Each row starts from 0 in every slot, so an empty or unmapped cell
                        ' writes 0 rather than the previous row's value.
                        a(col) = 0
                    Next
                    For j = 1 To columncount
                        For col = 0 To 7
                            ' a(k) gets the cell whose column position in the range equals the
                            ' number in b(k).
                            If (b(col) <> "") AndAlso (j = Val(b(col))) Then
                                If object1(rowstart, j) IsNot Nothing Then a(col) = object1(rowstart, j)
                            End If
                        Next
                    Next
                    ' A row whose first value has no excelitems entry is skipped without any
                    ' write.
                    Dim com As New OleDb.OleDbCommand("select * from excelitems where excelname=? ", con)
                    com.Parameters.AddWithValue("?", a(0))
                    Dim read1 As OleDb.OleDbDataReader = com.ExecuteReader
                    If read1.Read Then
                        script = read1.Item("scriptname")
                        shortname = read1.Item("shortname")
                        Dim com1 As New OleDb.OleDbCommand("select * from scriptinfo where scriptname=? ", con)
                        com1.Parameters.AddWithValue("?", script)
                        Dim read2 As OleDb.OleDbDataReader = com1.ExecuteReader
                        ' An existing scriptinfo row is updated, and otherwise a row is inserted;
                        ' the readers are closed before ExecuteNonQuery runs on the shared
                        ' connection.
                        If read2.Read Then
                            read1.Close()
                            com = New OleDb.OleDbCommand("update scriptinfo set lasttrade=?,change=?,openprice=?,dayhigh=?,daylow=?,prevclose=?,volume=? where scriptname=? ", con)
                            com.Parameters.AddWithValue("?", a(1))
                            com.Parameters.AddWithValue("?", a(2))
                            com.Parameters.AddWithValue("?", a(3))
                            com.Parameters.AddWithValue("?", a(4))
                            com.Parameters.AddWithValue("?", a(5))
                            com.Parameters.AddWithValue("?", a(6))
                            com.Parameters.AddWithValue("?", a(7))
                            com.Parameters.AddWithValue("?", script)
                        Else
                            read1.Close()
                            ' The insert follows the table's column order: script name, short
                            ' name, a(1), a(2), an empty fifth column, then a(3) to a(7).
                            com = New OleDb.OleDbCommand("insert into scriptinfo values (?,?,?,?,'',?,?,?,?,? )", con)
                            com.Parameters.AddWithValue("?", script)
                            com.Parameters.AddWithValue("?", shortname)
                            com.Parameters.AddWithValue("?", a(1))
                            com.Parameters.AddWithValue("?", a(2))
                            com.Parameters.AddWithValue("?", a(3))
                            com.Parameters.AddWithValue("?", a(4))
                            com.Parameters.AddWithValue("?", a(5))
                            com.Parameters.AddWithValue("?", a(6))
                            com.Parameters.AddWithValue("?", a(7))
                        End If
                        read2.Close()
                        com.ExecuteNonQuery()
                    End If
                    read1.Close()
                Next

                globaltext = globaltext.Insert(0, "Excel Read " & Now & vbNewLine)


                ' The wait checks gflag6 once per second, so a stop request is handled within
                ' about a second instead of after the full delay.
                For j = 1 To gEDelay
                    System.Threading.Thread.Sleep(1000)
                    If gflag6 = True Then
                        wbook.Close()
                        wsheet = Nothing
                        wbook = Nothing

                        excelApp.Quit()
                        excelApp = Nothing
                        con.Close()
                        Exit Sub
                    End If
                Next
            Catch ex As Exception
                ' A failed pass is logged at the top of globaltext and followed by the same wait,
                ' so errors never end polling; only gflag6 does.
                globaltext = globaltext.Insert(0, "Error while Reading Excel File " & Now & ex.Message & vbNewLine)
                For j As Integer = 1 To gEDelay
                    System.Threading.Thread.Sleep(1000)
                    If gflag6 = True Then
                        wbook.Close()
                        wsheet = Nothing
                        wbook = Nothing

                        excelApp.Quit()
                        excelApp = Nothing
                        con.Close()

                        Exit Sub
                    End If
                Next

            End Try

        End While
    End Sub
   
End Class
