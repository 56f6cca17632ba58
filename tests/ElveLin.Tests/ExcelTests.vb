''' <summary>The jobs that read and write workbooks, through the forms' and ExcelUpdate's own code.</summary>
Public Class ExcelTests
    ''' <summary>
    ''' A fixed folder in the temp directory. The constructor empties it, so each test starts with
    ''' no workbooks and no message files.
    ''' </summary>
    Private ReadOnly dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "exceltests")

    Public Sub New()
        FreshDatabase()
        If IO.Directory.Exists(dir) Then IO.Directory.Delete(dir, True)
        IO.Directory.CreateDirectory(dir)
    End Sub

    ''' <summary>Writes an .xls in dir with one sheet of rows (Nothing leaves a cell empty) and returns its path.</summary>
    Private Function WriteSheet(ByVal name As String, ByVal sheet As String, ByVal ParamArray rows As Object()()) As String
        Dim wb As New NPOI.HSSF.UserModel.HSSFWorkbook()
        Dim sh = wb.CreateSheet(sheet)
        ' The style marks date cells with a built-in date format, so readers take them as dates
        ' rather than plain numbers.
        Dim dates = wb.CreateCellStyle()
        dates.DataFormat = 14
        For r = 0 To rows.Length - 1
            For c = 0 To rows(r).Length - 1
                Dim v = rows(r)(c)
                ' The binary If calls CreateRow only when the row does not exist yet, so only the
                ' first cell of a row creates the row.
                Dim cell = If(sh.GetRow(r), sh.CreateRow(r)).CreateCell(c)
                If TypeOf v Is Date Then
                    cell.SetCellValue(CDate(v))
                    cell.CellStyle = dates
                ElseIf TypeOf v Is Boolean Then
                    cell.SetCellValue(CBool(v))
                ElseIf IsNumeric(v) AndAlso Not TypeOf v Is String Then
                    cell.SetCellValue(CDbl(v))
                ElseIf v IsNot Nothing Then
                    cell.SetCellValue(CStr(v))
                End If
            Next
        Next
        Dim path = IO.Path.Combine(dir, name)
        ' FileMode.Create overwrites an existing file, which the ExcelUpdate test uses to change
        ' the sheet while it is being read.
        Using s As New IO.FileStream(path, IO.FileMode.Create)
            wb.Write(s)
        End Using
        Return path
    End Function

    Private Shared Function Row(ByVal t As DataTable, ByVal i As Integer) As String
        ' DBNull becomes an empty field. Other values go through CStr, so dates come out in the
        ' current culture, as do the #date# & expectations built from them.
        Return String.Join("|", t.Rows(i).ItemArray.Select(Function(v) CStr(If(TypeOf v Is DBNull, "", v))))
    End Function

    <Fact>
    Public Sub ClientsImportedFromASheetThenExported()
        Dim path = WriteSheet("clients.xls", "Sheet1",
            New Object() {"Client Name", "City", "Mobile No", "Account ID", "Client Type", "Start Date", "End Date", "SMS Credit", "Active"},
            New Object() {"Bina", "Pune", 9800000002.0, "AC2", "According To Credit", Nothing, Nothing, 50, True},
            New Object() {"Anil", "Mumbai", "9800000001", "AC1", "According To Date", #1/1/2010#, #12/31/2030#, 0, False})
        Dim f As New frmClient
        f.Show()
        ' The file dialog is answered with the workbook's path. An empty result means no message
        ' box was shown.
        Assert.Empty(AnsweringDialogs(AddressOf f.cmdimport.PerformClick, file:=path))
        Dim t = DbTable("select * from clientmaster order by clientname")
        Assert.Equal(2, t.Rows.Count)
        Assert.Equal("Anil|Mumbai|9800000001|AC1|According To Date|" & #1/1/2010# & "|" & #12/31/2030# & "|0|False", Row(t, 0))
        ' Bina's empty date cells are stored empty.
        Assert.Equal("Bina|Pune|9800000002|AC2|According To Credit|||50|True", Row(t, 1))

        ' The export starts from DummyClient.xls beside the program.
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DummyClient.xls"), IO.Path.Combine(AppPath, "DummyClient.xls"), True)
        Dim out = IO.Path.Combine(dir, "export")
        ' The export is saved under this name, and the test then opens it with ".xls" added.
        Assert.Empty(AnsweringDialogs(AddressOf f.cmdexport.PerformClick, file:=out))
        f.Close()
        Using s = IO.File.OpenRead(out & ".xls")
            Dim sh = New NPOI.HSSF.UserModel.HSSFWorkbook(s).GetSheet("Sheet1")
            Dim cells = Function(r As Integer) String.Join("|", sh.GetRow(r).Cells.Select(Function(c) c.ToString()))
            Assert.Equal("Client Name|City|Mobile No|Account ID|Client Type|Start Date|End Date|SMS Credit|Active", cells(0))
            Assert.Equal("Anil|Mumbai|9800000001|AC1|According To Date|1/1/10|12/31/30|0|FALSE", cells(1))
            ' Bina's empty date cells add no field to the joined text, so 50 follows the client
            ' type directly.
            Assert.Equal("Bina|Pune|9800000002|AC2|According To Credit|50|TRUE", cells(2))
        End Using
    End Sub

    <Fact>
    Public Sub ClientReimportUpdatesTheMobilesClientAndWelcomesItOnActivation()
        ' An existing inactive client with 50 credits and the same mobile as the sheet's row.
        DbTable("insert into clientmaster values ('Bina','Pune','9800000002','AC2','According To Credit',Null,Null,50,False)")
        DbTable("update notificationsetting set welcomemessage='Welcome, <credit> SMS'")
        Filepath = dir & "/"
        ThruInternet = False
        Dim path = WriteSheet("clients.xls", "Sheet1",
            New Object() {"Client Name", "City", "Mobile No", "Account ID", "Client Type", "Start Date", "End Date", "SMS Credit", "Active"},
            New Object() {"Bina", "Goa", 9800000002.0, "AC9", "According To Credit", Nothing, Nothing, 40, True})
        Dim f As New frmClient
        f.Show()
        Assert.Empty(AnsweringDialogs(AddressOf f.cmdimport.PerformClick, file:=path))
        f.Close()
        Dim t = DbTable("select * from clientmaster")
        Assert.Equal(1, t.Rows.Count)
        ' The row is updated in place, not duplicated: new city, new account, and credit 40 minus
        ' the one welcome message = 39.
        Assert.Equal("Bina|Goa|9800000002|AC9|According To Credit|||39|True", Row(t, 0))
        ' The welcome shows 40, the credit before the message was charged.
        Assert.StartsWith("Welcome, 40 SMS", IO.File.ReadAllText(Filepath & "9800000002.txt"))
    End Sub

    <Fact>
    Public Sub ScriptsImported()
        ' An existing GOLD row whose values all differ from the sheet's.
        DbTable("insert into scriptmaster values ('GOLD','G','Stock',False)")
        Dim path = WriteSheet("scripts.xls", "Sheet1",
            New Object() {"Script Name", "Short Name", "Script Type", "Active"},
            New Object() {"GOLD", "GOLDM", "Commodity", True},
            New Object() {"RELIANCE", "RELI", "Stock", False})
        Dim f As New frmScript
        f.Show()
        Assert.Empty(AnsweringDialogs(AddressOf f.cmdimport.PerformClick, file:=path))
        f.Close()
        Dim t = DbTable("select * from scriptmaster order by scriptname")
        Assert.Equal(2, t.Rows.Count)
        ' GOLD is replaced by the sheet's values, and RELIANCE is added inactive.
        Assert.Equal("GOLD|GOLDM|Commodity|True", Row(t, 0))
        Assert.Equal("RELIANCE|RELI|Stock|False", Row(t, 1))
    End Sub

    <Fact>
    Public Sub ExpiryDatesImportedFromNewMcxMargin()
        ' An existing GOLD row filled with placeholders, which the import must replace.
        DbTable("insert into datesetting values ('GOLD','x','x','x','x','x','x')")
        Dim path = WriteSheet("margin.xls", "newmcxmargin",
            New Object() {"Item", "Expiry"},
            New Object() {"GOLD", #2/5/2026#},
            New Object() {"GOLD", #4/3/2026#},
            New Object() {"SILVER", #3/5/2026#})
        Dim f As New frmDateSetting
        f.Show()
        Assert.Empty(AnsweringDialogs(AddressOf f.cmdimport.PerformClick, file:=path))
        f.Close()
        Dim t = DbTable("select * from datesetting order by itemname")
        Assert.Equal(2, t.Rows.Count)
        ' Six date columns follow the item name: GOLD fills two and leaves four empty, while
        ' SILVER fills one and leaves five empty.
        Assert.Equal("GOLD|" & #2/5/2026# & "|" & #4/3/2026# & "||||", Row(t, 0))
        Assert.Equal("SILVER|" & #3/5/2026# & "|||||", Row(t, 1))
    End Sub

    ''' <summary>An item with more than six expiry rows keeps its first six, and the next item is imported.</summary>
    <Fact>
    Public Sub ExpiryDatesBeyondSixAreLeftOut()
        ' Eight expiry dates, the 5th of months 1 to 8.
        Dim dates = Enumerable.Range(1, 8).Select(Function(m) New Date(2026, m, 5)).ToList()
        Dim rows = {New Object() {"Item", "Expiry"}}.Concat(dates.Select(Function(d) New Object() {"GOLD", d})).Concat({New Object() {"SILVER", #3/5/2026#}})
        Dim path = WriteSheet("margin.xls", "newmcxmargin", rows.ToArray())
        Dim f As New frmDateSetting
        f.Show()
        Assert.Empty(AnsweringDialogs(AddressOf f.cmdimport.PerformClick, file:=path))
        f.Close()
        Dim t = DbTable("select * from datesetting order by itemname")
        Assert.Equal(2, t.Rows.Count)
        ' Only the first six of GOLD's dates are kept.
        Assert.Equal("GOLD|" & String.Join("|", dates.Take(6).Select(Function(d) CStr(d))), Row(t, 0))
        Assert.Equal("SILVER|" & #3/5/2026# & "|||||", Row(t, 1))
    End Sub

    <Fact>
    Public Sub ExpiryDatesNeedTheNewMcxMarginSheet()
        Dim path = WriteSheet("margin.xls", "Sheet1", New Object() {"Item", "Expiry"}, New Object() {"GOLD", #2/5/2026#})
        Dim f As New frmDateSetting
        f.Show()
        Dim seen = AnsweringDialogs(AddressOf f.cmdimport.PerformClick, file:=path)
        f.Close()
        ' The sheet is not named newmcxmargin, so exactly one message appears and nothing is
        ' stored.
        Assert.Contains("Invalid index.", Assert.Single(seen))
        Assert.Equal(0, DbTable("select * from datesetting").Rows.Count)
    End Sub

    <Fact>
    Public Sub OneSmsPerRowOfAWorkbook()
        Filepath = dir & "/"
        ThruInternet = False
        Dim path = WriteSheet("tosms.xls", "Sheet1",
            New Object() {"Name", "Mobile", "Due"},
            New Object() {"Anil", 9800000001.0, 1500.5},
            New Object() {"Bina", "9800000002", 20})
        Dim f As New frmExcelToSMS
        f.Show()
        Assert.Empty(AnsweringDialogs(AddressOf f.cmdpath.PerformClick, file:=path))
        ' Column B holds the mobiles. The message's <a> and <C> name columns A and C, in either
        ' case.
        f.cmbto.Text = "B"
        f.txtmessage.Text = "Dear <a>, <C> due"
        Assert.Equal({"Messages are Generated."}, AnsweringDialogs(AddressOf f.cmdsend.PerformClick))
        f.Close()
        ' One message file for each data row, named after the mobile.
        Assert.Equal(2, IO.Directory.GetFiles(dir, "*.txt").Length)
        Assert.StartsWith("Dear Anil, 1500.5 due", IO.File.ReadAllText(Filepath & "9800000001.txt"))
        Assert.StartsWith("Dear Bina, 20 due", IO.File.ReadAllText(Filepath & "9800000002.txt"))
    End Sub

    ''' <summary>A path typed into the box is sent too, and a row too short for the To column is skipped.</summary>
    <Fact>
    Public Sub TypedCsvPathIsSentSkippingShortRows()
        Filepath = dir & "/"
        ThruInternet = False
        Dim path = IO.Path.Combine(dir, "tosms.csv")
        ' The "Nobody" line has only one field, so it has no column B and is skipped.
        IO.File.WriteAllText(path, "Name,Mobile" & vbCrLf & "Anil,9800000001" & vbCrLf & "Nobody" & vbCrLf & "Bina,9800000002" & vbCrLf)
        Dim f As New frmExcelToSMS
        f.Show()
        f.txtpath.Text = path
        f.cmbto.Text = "B"
        f.txtmessage.Text = "Hello <a>"
        ' The path is only typed into the box here, with no dialog.
        Assert.Equal({"Messages are Generated."}, AnsweringDialogs(AddressOf f.cmdsend.PerformClick))
        f.Close()
        Assert.Equal(2, IO.Directory.GetFiles(dir, "*.txt").Length)
        Assert.StartsWith("Hello Anil", IO.File.ReadAllText(Filepath & "9800000001.txt"))
        Assert.StartsWith("Hello Bina", IO.File.ReadAllText(Filepath & "9800000002.txt"))
    End Sub

    <Fact>
    Public Sub ExcelUpdateReadsTheSheetEveryPass()
        Dim rows = {New Object() {"Name", "LTP", "Chg", "Vol"},
                    New Object() {"GOLD-F", 100, 1.5, 2000},
                    New Object() {"SILVER-F", 50, -0.5, 10}}
        Dim path = WriteSheet("quotes.xls", "Quotes", rows)
        ' The workbook path, written with backslashes, the sheet name, and the cell range A2 to
        ' D3.
        DbTable("insert into excelsetting values (?,'Quotes','A2','D3','Column1','Column2','Column3','','','','','Column4')", path.Replace("/", "\"))
        ' Only GOLD is mapped, so the SILVER-F row yields no quote.
        DbTable("insert into excelitems values ('GOLD','GLD','GOLD-F',True)")
        gEDelay = 1
        globaltext = ""
        ' gflag6 is False while the worker should keep reading. Setting it True in Finally lets
        ' Join return.
        gflag6 = False
        Dim u As New ExcelUpdate
        Dim worker As New Threading.Thread(AddressOf u.ReadExcel)
        worker.Start()
        Try
            Dim quote = Function() String.Join("|", DbTable("select * from scriptinfo").Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
            Dim sw = Stopwatch.StartNew()
            ' Polls until the first quote appears, for up to 10 seconds.
            While quote() = "" AndAlso sw.ElapsedMilliseconds < 10000
                Threading.Thread.Sleep(100)
            End While
            Assert.Equal("GOLD|GLD|100|1.5||0|0|0|0|2000", quote())
            rows(1)(1) = 101
            ' The sheet is rewritten with LTP 101 while the worker runs.
            WriteSheet("quotes.xls", "Quotes", rows)
            ' The same stopwatch keeps running, so this wait ends at most 20 seconds after the
            ' first poll began.
            While quote().Contains("|100|") AndAlso sw.ElapsedMilliseconds < 20000
                Threading.Thread.Sleep(100)
            End While
            ' Only the LTP changed, and a later pass picked it up from the file.
            Assert.Equal("GOLD|GLD|101|1.5||0|0|0|0|2000", quote())
        Finally
            gflag6 = True
            worker.Join()
        End Try
    End Sub

    ''' <summary>An empty cell in a mapped column stores that column's 0, and the next row is read too.</summary>
    <Fact>
    Public Sub ExcelUpdateTakesAnEmptyCellAsZero()
        Dim path = WriteSheet("quotes.xls", "Quotes",
            New Object() {"Name", "LTP", "Chg", "Vol"},
            New Object() {"GOLD-F", 100, Nothing, 2000},
            New Object() {"SILVER-F", 50, -0.5, 10})
        DbTable("insert into excelsetting values (?,'Quotes','A2','D3','Column1','Column2','Column3','','','','','Column4')", path.Replace("/", "\"))
        DbTable("insert into excelitems values ('GOLD','GLD','GOLD-F',True)")
        DbTable("insert into excelitems values ('SILVER','SLV','SILVER-F',True)")
        gEDelay = 1
        gflag6 = False
        Dim u As New ExcelUpdate
        Dim worker As New Threading.Thread(AddressOf u.ReadExcel)
        worker.Start()
        Try
            Dim quotes = Function() DbTable("select * from scriptinfo order by scriptname").Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToList()
            Dim sw = Stopwatch.StartNew()
            ' Waits until both items have a quote, up to 10 seconds.
            While quotes().Count < 2 AndAlso sw.ElapsedMilliseconds < 10000
                Threading.Thread.Sleep(100)
            End While
            ' GOLD's empty change is stored as 0, and SILVER, on the next row, is still read.
            Assert.Equal({"GOLD|GLD|100|0||0|0|0|0|2000", "SILVER|SLV|50|-0.5||0|0|0|0|10"}, quotes())
        Finally
            gflag6 = True
            worker.Join()
        End Try
    End Sub
End Class
