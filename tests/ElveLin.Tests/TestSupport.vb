<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Shared by the tests: runs a form's handler while a timer answers the message boxes and modal
''' dialogs that it opens, as a user's click would.
''' </summary>
Public Module TestSupport

    ''' <summary>
    ''' Runs action; every 100 ms a timer on this thread closes any open modal form (a MsgBox, a
    ''' ShowDialog) with the given result and records its text. Returns the texts seen, in order.
    ''' Given a file, it types that path into an open or save file dialog and clicks Open or Save.
    ''' </summary>
    Public Function AnsweringDialogs(ByVal action As Action, Optional ByVal answer As DialogResult = DialogResult.OK, Optional ByVal file As String = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        Dim typedInto As New List(Of Form)
        ' Mono's file dialog falls back to the Desktop folder, which a desktop session has.
        If file IsNot Nothing Then IO.Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   Dim all = If(file Is Nothing OrElse Not f.Modal, New List(Of Control), ControlsOf(f))
                                   Dim name = all.OfType(Of ComboBox).FirstOrDefault(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
                                   If name IsNot Nothing Then
                                       If typedInto.Contains(f) Then Continue For
                                       typedInto.Add(f)
                                       name.Text = file
                                       ' Clicked after this tick, so that a box the click opens is answered by the next.
                                       Dim ok = all.OfType(Of Button).First(Function(b) b.Text = "Open" OrElse b.Text = "Save")
                                       f.BeginInvoke(New Action(AddressOf ok.PerformClick))
                                   ElseIf f.Modal Then
                                       Dim message = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                       seen.Add(If(message Is Nothing, f.Text, CStr(message.GetValue(f))))
                                       f.DialogResult = answer
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Return seen
    End Function

    Private Function ControlsOf(ByVal c As Control) As List(Of Control)
        Dim all As New List(Of Control)
        For Each child As Control In c.Controls
            all.Add(child)
            all.AddRange(ControlsOf(child))
        Next
        Return all
    End Function

    ''' <summary>
    ''' Starts a test on a fresh database where the program itself looks for it: under dotnet test
    ''' Application.StartupPath, from which MainModule.Connect (and so frmMain_Load) finds
    ''' data\ODINData.mdb, is the SDK's TestHostNetFramework folder. The schema that the build
    ''' copied beside the tests goes there, the old database file is deleted, and Connect creates
    ''' it anew.
    ''' </summary>
    Public Sub FreshDatabase()
        ElveLin.MainModule.con.Close()
        ElveLin.MainModule.con1.Close()
        Dim data = IO.Path.Combine(Application.StartupPath, "data")
        IO.Directory.CreateDirectory(data)
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", "ODINData.sql"), IO.Path.Combine(data, "ODINData.sql"), True)
        For Each f In {"ODINData.mdb", "ODINData.mdb-wal", "ODINData.mdb-shm"}
            IO.File.Delete(IO.Path.Combine(data, f))
        Next
        ElveLin.MainModule.Connect()
        PrepareQueueFolders()
    End Sub

    ''' <summary>
    ''' The README's start command: the SMS modem's queue folders under C: in the working folder,
    ''' one folder a name and the other spellings linked. (C: is also where the file dialogs open.)
    ''' </summary>
    Private Sub PrepareQueueFolders()
        If queuesPrepared Then Return
        For Each folder In {"PendingMessages", "receivedMessages", "PendingUrgentMessages"}
            IO.Directory.CreateDirectory(IO.Path.Combine(Environment.CurrentDirectory, "C:", "Brasatix", "Sms", "Queue", folder))
        Next
        For Each link In {"Brasatix C:/brasatix", "Sms C:/Brasatix/SMS"}
            Process.Start(New ProcessStartInfo("ln", "-sfn " & link) With {.UseShellExecute = False}).WaitForExit()
        Next
        queuesPrepared = True
    End Sub
    Private queuesPrepared As Boolean

    ''' <summary>
    ''' Runs sql on MainModule.con through the program's database stand-in, the ? marks taking
    ''' values in order, and returns the rows (none for a write). The stand-in's OleDb types share
    ''' their names with System.Data's, which makes them ambiguous here, so they are reached by
    ''' late binding.
    ''' </summary>
    Public Function DbTable(ByVal sql As String, ParamArray values() As Object) As DataTable
        Dim adapterType = GetType(ElveLin.MainModule).Assembly.GetType("System.Data.OleDb.OleDbDataAdapter")
        Dim da As Object = Activator.CreateInstance(adapterType, sql, ElveLin.MainModule.con)
        For Each v In values
            da.SelectCommand.Parameters.AddWithValue("?", v)
        Next
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function

    ''' <summary>Lets queued window messages and timers run, for about ms milliseconds.</summary>
    Public Sub Pump(Optional ByVal ms As Integer = 200)
        Dim sw = Stopwatch.StartNew()
        While sw.ElapsedMilliseconds < ms
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>
    ''' Starts the HTTP stand-in (gateway, live rates, post server, web pages) on a free port of
    ''' 127.0.0.1, serving and logging in a folder of its own; root is its http://127.0.0.1:port.
    ''' </summary>
    Public Function StartStandIn(ByRef root As String, ByRef folder As String) As HttpStandIn.StandIn
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim port = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        folder = IO.Path.Combine(IO.Path.GetTempPath(), "standin-" & port)
        root = "http://127.0.0.1:" & port
        Dim s As New HttpStandIn.StandIn(port, folder, "Message Sent")
        s.Start()
        Return s
    End Function

    ''' <summary>Disposes every open form, as a test ends.</summary>
    Public Sub CloseForms()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
    End Sub
End Module
