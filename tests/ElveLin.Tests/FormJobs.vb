''' <summary>
''' What the client, group and script form tests share: open a form as the menu does, click its
''' controls as a user would, and seed or read the database (through TestSupport's DbTable).
''' </summary>
Public Module FormJobs

    ''' <summary>Shows a new form of type T (its Load runs) and fails if Load reported anything.</summary>
    Public Function Open(Of T As {Form, New})() As T
        Dim f As New T
        Dim seen = AnsweringDialogs(Sub() f.Show())
        Assert.Empty(seen)
        Return f
    End Function

    ''' <summary>
    ''' Clicks c (a button through PerformClick, any other control through its Click event) while
    ''' message boxes are answered; returns the texts of the boxes seen.
    ''' </summary>
    Public Function Click(ByVal c As Control, Optional ByVal answer As DialogResult = DialogResult.OK) As List(Of String)
        Return AnsweringDialogs(Sub()
                                    If TypeOf c Is Button Then
                                        DirectCast(c, Button).PerformClick()
                                    Else
                                        Raise(c, "Click")
                                    End If
                                End Sub, answer)
    End Function

    ''' <summary>Raises a control's event (Click, CloseUp, Validated...) through its On... method.</summary>
    Public Sub Raise(ByVal c As Control, ByVal eventName As String)
        Dim m = c.GetType().GetMethod("On" & eventName, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {GetType(EventArgs)}, Nothing)
        m.Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>A form's control by name, late bound (the designer keeps some controls Private).</summary>
    <Runtime.CompilerServices.Extension>
    Public Function Ctl(ByVal f As Form, ByVal name As String) As Object
        Return f.Controls.Find(name, True).Single()
    End Function

    ''' <summary>Makes row of a DataGrid current and clicks it, as picking a record does.</summary>
    Public Sub PickRow(ByVal grid As DataGrid, ByVal row As Integer)
        grid.CurrentRowIndex = row
        Raise(grid, "Click")
    End Sub

    ''' <summary>The values of the first column of a query, as strings, in the order read.</summary>
    Public Function Column(ByVal sql As String, ParamArray values() As Object) As List(Of String)
        Return DbTable(sql, values).Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString()).ToList()
    End Function

    ''' <summary>
    ''' Sends SMS to a fresh, empty queue folder (the modem's pending folder) rather than through
    ''' a gateway, with no expiry reminders; returns the folder.
    ''' </summary>
    Public Function FreshQueue() As String
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "elvelin-queue-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        MainModule.Filepath = dir & "/"
        MainModule.ThruInternet = False
        MainModule.expire1 = ""
        MainModule.expire2 = ""
        Return dir
    End Function

    ''' <summary>The texts of the queued files for one mobile, in the order they were written.</summary>
    Public Function Queued(ByVal dir As String, ByVal mobile As String) As List(Of String)
        Return IO.Directory.GetFiles(dir, mobile & "*.txt").OrderBy(Function(p) p.Length).ThenBy(Function(p) p) _
            .Select(Function(p) IO.File.ReadAllText(p)).ToList()
    End Function

    ''' <summary>Adds a client row (columns: name, city, mobile, account, type, start, end, credit, active).</summary>
    Public Sub AddClient(ByVal name As String, ByVal mobile As String, Optional ByVal city As String = "Pune",
                         Optional ByVal type As String = "According To Date", Optional ByVal credit As Integer = 0, Optional ByVal active As Boolean = True)
        DbTable("insert into clientmaster values (?,?,?,'',?,'','',?,?)", name, city, mobile, type, credit, active)
    End Sub
End Module
