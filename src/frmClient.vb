''' <summary>
''' Maintains client records in the clientmaster table: browsing them in a grid, adding, editing,
''' deleting, live searching, and bulk import and export through Excel workbooks. EnableText and
''' EnableButton switch the form between a browse state and an edit state, while context ("Add" or
''' "Edit") tells cmdsave_Click whether to insert or update, and sflag turns field edits into search
''' filters through CreateQuery. The grid is always refilled by ShowGrid from the query string and
''' the ordered queryparams list, so anything that changes the filter must set both before calling
''' it. Saving or importing a client can send creation and activation SMS messages built from
''' notificationsetting templates, either through MakeWebRequest with per-message credit bookkeeping
''' or through GenerateSMS. Each reader is closed before the next command on the same connection
''' runs.
''' </summary>
Public Class frmClient
    ''' <summary>
    ''' flag is set to True by checkAlready when the mobile number already exists; oldstatus holds
    ''' the active checkbox as it was when editing began, so a save sends an activation SMS only on
    ''' an inactive-to-active change.
    ''' </summary>
    Dim flag As Boolean, oldstatus As Boolean
    ''' <summary>
    ''' True only in search mode; every change handler rebuilds the grid query only while it is set.
    ''' Row clicks and cancel clear it.
    ''' </summary>
    Dim sflag As Boolean
    ''' <summary>
    ''' Row index returned by ClickedRow; a negative value means no row was hit.
    ''' </summary>
    Dim pos As Integer
    Dim context As String
    ''' <summary>
    ''' Mobile number captured when editing starts; the update's WHERE clause uses it, so the mobile
    ''' number itself can be changed in an edit.
    ''' </summary>
    Dim oldmobile As String
    Dim str As String
    Dim filename As String
    Dim mobileno As String, mobilestr As String
    Dim answer As String
    ''' <summary>
    ''' SQL text that ShowGrid runs to fill the grid.
    ''' </summary>
    Private query As String
    ''' <summary>
    ''' Values bound, in list order, to the ? placeholders in query; the count must match the
    ''' placeholders or the fill fails.
    ''' </summary>
    Private queryparams As New List(Of String)
    Dim i As Integer, j As Integer, k As Integer, l As Integer
    ''' <summary>
    ''' Enables or disables all entry controls together; cmdedit_Click then locks the client name
    ''' again.
    ''' </summary>
    Public Sub EnableText(ByVal enable As Boolean)
        txtcliname.Enabled = enable
        cmbcity.Enabled = enable
        txtmobileno.Enabled = enable
        txtaccountid.Enabled = enable
        cmbclitype.Enabled = enable
        Panel1.Enabled = enable
        Panel2.Enabled = enable
    End Sub
    ''' <summary>
    ''' Save and cancel always get the opposite state, so either the browse buttons or the
    ''' save/cancel pair is usable, never both.
    ''' </summary>
    Public Sub EnableButton(ByVal enable As Boolean)
        cmdadd.Enabled = enable
        cmdedit.Enabled = enable
        cmdsave.Enabled = Not enable
        cmddelete.Enabled = enable
        cmdcancel.Enabled = Not enable
        cmdsearch.Enabled = enable
    End Sub
    Public Sub ClearText()
        txtcliname.Clear()
        cmbcity.Text = ""
        txtmobileno.Clear()
        txtaccountid.Clear()
        ' Needs at least one item in the type combo, otherwise Items(0) throws.
        cmbclitype.Text = cmbclitype.Items(0)
        dtpstart.Text = Now.Date
        dtpend.Text = Now.Date
        txtstart.Clear()
        txtend.Clear()
        txtsmscredit.Clear()
        ' Reloading the city list here makes a city saved moments ago appear in the dropdown.
        FillCity()
        chkactive.Checked = False

    End Sub
    Public Sub FillCity()
        cmbcity.Items.Clear()
        com = New OleDb.OleDbCommand("select distinct(city) from clientmaster", con)
        dr = com.ExecuteReader
        Do While dr.Read
            cmbcity.Items.Add(dr(0))
        Loop
        dr.Close()
    End Sub
    ''' <summary>
    ''' Starts in browse mode with the full list; the parameter list is cleared so no stale values
    ''' are bound to the placeholder-free default query.
    ''' </summary>
    Private Sub frmClient_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            query = "select * from clientmaster order by clientname"
            queryparams.Clear()
            ShowGrid()
            EnableText(False)
            EnableButton(True)
            ClearText()
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, , "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Both panels sit at the same spot and only one is shown: "According To Date" shows the date
    ''' panel, and any other text, including empty, shows the credit panel.
    ''' </summary>
    Private Sub cmbclitype_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbclitype.TextChanged
        If cmbclitype.Text = "According To Date" Then
            Panel1.Location = New Point(132, 128)
            Panel1.Show()
            Panel2.Hide()
            dtpstart.Focus()
        Else
            Panel2.Location = New Point(132, 128)
            Panel2.Show()
            Panel1.Hide()
            txtsmscredit.Focus()
        End If
    End Sub
    ''' <summary>
    ''' OleDb placeholders are positional, so parameters are added in list order. Errors are shown
    ''' in a message box instead of being rethrown.
    ''' </summary>
    Private Sub ShowGrid()
        Try
            Dim dt As New DataTable
            da = New OleDb.OleDbDataAdapter(query, con)
            For Each p As String In queryparams
                da.SelectCommand.Parameters.AddWithValue("?", p)
            Next
            da.Fill(dt)
            lblcount.Text = dt.Rows.Count & " Records"
            dgclient.DataSource = dt
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, , "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Starts a new record as active by default; ActiveInactive may still change that on save.
    ''' </summary>
    Private Sub cmdadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdadd.Click
        context = "Add"
        EnableText(True)
        EnableButton(False)
        ClearText()
        chkactive.Checked = True
        txtcliname.Focus()
    End Sub
    ''' <summary>
    ''' Needs a loaded record. The name is locked because it is part of the update key, and the
    ''' mobile number and active state are saved before the user can change them.
    ''' </summary>
    Private Sub cmdedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdedit.Click
        If txtcliname.Text = "" Then
            Exit Sub
        End If
        context = "Edit"
        EnableText(True)
        EnableButton(False)
        txtcliname.Enabled = False
        oldmobile = txtmobileno.Text
        oldstatus = chkactive.Checked
        cmbcity.Focus()
    End Sub
    Private Sub txtcliname_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcliname.Validated
        ' Normalizes capitalization, e.g. "john smith" becomes "John Smith".
        txtcliname.Text = StrConv(txtcliname.Text, VbStrConv.ProperCase)
    End Sub
    Private Sub cmbcity_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbcity.Validated
        cmbcity.Text = StrConv(cmbcity.Text, VbStrConv.ProperCase)
    End Sub
    ''' <summary>
    ''' Loads the clicked row only outside editing, when save is disabled. sflag is cleared first so
    ''' filling the controls does not fire CreateQuery and refilter the grid under the click.
    ''' </summary>
    Private Sub dgclient_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgclient.Click
        If Not cmdsave.Enabled Then
            sflag = False
            pos = ClickedRow(dgclient)
            If pos < 0 Then Exit Sub
            ' Column indexes follow the clientmaster insert order: name, city, mobile, account id,
            ' type, start, end, credit, active.
            txtcliname.Text = dgclient.Item(pos, 0)
            ' A null cell's ToString gives an empty string, which equals vbNullString, so empty
            ' database fields clear the control.
            If dgclient.Item(pos, 1).ToString <> vbNullString Then
                cmbcity.Text = dgclient.Item(pos, 1)
            Else
                cmbcity.Text = ""
            End If
            txtmobileno.Text = dgclient.Item(pos, 2)
            If dgclient.Item(pos, 3).ToString <> vbNullString Then
                txtaccountid.Text = dgclient.Item(pos, 3)
            Else
                txtaccountid.Text = ""
            End If
            cmbclitype.Text = dgclient.Item(pos, 4)
            If dgclient.Item(pos, 5).ToString <> vbNullString Then
                txtstart.Text = dgclient.Item(pos, 5)
            Else
                txtstart.Text = ""
            End If
            If dgclient.Item(pos, 6).ToString <> vbNullString Then
                txtend.Text = dgclient.Item(pos, 6)
            Else
                txtend.Text = ""
            End If

            If dgclient.Item(pos, 7).ToString <> vbNullString Then
                txtsmscredit.Text = dgclient.Item(pos, 7)
            Else
                txtsmscredit.Text = ""
            End If
            ' The active column is assigned straight to Checked, so it must hold a value
            ' convertible to Boolean.
            chkactive.Checked = dgclient.Item(pos, 8)

        End If
    End Sub
    Private Sub cmddelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddelete.Click
        Try

            ' The delete is keyed on both name and mobile number, matching the pair shown in the
            ' fields.
            com = New OleDb.OleDbCommand("delete from clientmaster where clientname=? and mobileno=?  ", con)
            com.Parameters.AddWithValue("?", txtcliname.Text)
            com.Parameters.AddWithValue("?", txtmobileno.Text)
            com.ExecuteNonQuery()
            MsgBox("Record Deleted", , "Delete Record")
            ClearText()
            ShowGrid()
        Catch ex As Exception
            ' Every failure is reported as a child-table conflict, with the underlying message
            ' appended.
            MsgBox("Child Table have Records Related to this.First remove records from child table." & vbNewLine & ex.Message, , "First Remove Data from Child Table")
        End Try
    End Sub

    ''' <summary>
    ''' Only ever sets flag to True; callers must reset it to False first, as cmdsave_Click does.
    ''' </summary>
    Public Sub checkAlready()
        com = New OleDb.OleDbCommand("select * from clientmaster where mobileno=? ", con)
        com.Parameters.AddWithValue("?", txtmobileno.Text)
        dr = com.ExecuteReader
        If dr.Read Then
            flag = True
            MsgBox("Record Already Exist.", , "Exist")
        End If
        dr.Close()
    End Sub
    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        Try
            If txtcliname.Text = "" Then
                MsgBox("Client Name Cannot be Null.", , "Can't Empty")
                txtcliname.Focus()
                Exit Sub
            End If
            If txtmobileno.Text = "" Then
                MsgBox("MobileNo Cannot be Null.", , "Can't Empty")
                txtmobileno.Focus()
                Exit Sub
            End If
            ' Date-based clients need both dates. Their credit is forced to 0 so the stored credit
            ' and the later ActiveInactive check treat them as having no credit.
            If cmbclitype.Text = "According To Date" Then
                If txtstart.Text = "" Or txtend.Text = "" Then
                    MsgBox("Enter Start and End Date.", , "Can't Empty")
                    dtpstart.Focus()
                    Exit Sub
                Else
                    txtsmscredit.Text = 0
                End If
            End If
            ' Credit-based clients need a credit value, and their dates are cleared so no date
            ' range is stored.
            If cmbclitype.Text = "According To Credit" Then
                If txtsmscredit.Text = "" Then
                    MsgBox("Enter SMS Credit.", , "Can't Empty")
                    txtsmscredit.Focus()
                    Exit Sub
                Else
                    txtstart.Text = ""
                    txtend.Text = ""
                End If
            End If
            ' Recomputes the active flag from credit and dates before saving, so the stored value
            ' follows those rules rather than only the checkbox.
            ActiveInactive()
            If context = "Add" Then
                flag = False
                ' Duplicate check is on mobile number alone; if a match exists nothing is inserted
                ' and the form stays in edit mode.
                checkAlready()
                If Not flag Then
                    ' Credit and active are spliced into the SQL: Val("25") gives 25 and Str gives
                    ' " 25", an empty credit gives " 0", and Checked becomes True or False.
                    com = New OleDb.OleDbCommand("insert into clientmaster values (?,?,?,?,?,?,?," & Conversion.Str(Val(txtsmscredit.Text)) & "," & chkactive.Checked & " ) ", con)
                    com.Parameters.AddWithValue("?", txtcliname.Text)
                    com.Parameters.AddWithValue("?", cmbcity.Text)
                    com.Parameters.AddWithValue("?", txtmobileno.Text)
                    com.Parameters.AddWithValue("?", txtaccountid.Text)
                    com.Parameters.AddWithValue("?", cmbclitype.Text)
                    com.Parameters.AddWithValue("?", txtstart.Text)
                    com.Parameters.AddWithValue("?", txtend.Text)
                    com.ExecuteNonQuery()
                    MsgBox("Record Saved", , "Insert Record")
                    ' A creation message follows every insert, and an activation message follows
                    ' only when the new client is active.
                    SendCreateSMS(chkactive.Checked, cmbclitype.Text, txtmobileno.Text, txtstart.Text, txtend.Text, txtsmscredit.Text)
                    If chkactive.Checked Then
                        SendActivationSMS(chkactive.Checked, cmbclitype.Text, txtmobileno.Text, txtstart.Text, txtend.Text, txtsmscredit.Text)
                    End If
                End If
            Else
                ' Matches on name plus the mobile number captured at edit start, so a changed
                ' mobile number still finds the row; an unset oldmobile binds "".
                com = New OleDb.OleDbCommand("update clientmaster set city=?,mobileno=?,accountid=?,clienttype=?,startdate=?,enddate=?,smscredit=" & Conversion.Str(Val(txtsmscredit.Text)) & ",active=" & chkactive.Checked & " where clientname=? and mobileno=? ", con)
                com.Parameters.AddWithValue("?", cmbcity.Text)
                com.Parameters.AddWithValue("?", txtmobileno.Text)
                com.Parameters.AddWithValue("?", txtaccountid.Text)
                com.Parameters.AddWithValue("?", cmbclitype.Text)
                com.Parameters.AddWithValue("?", txtstart.Text)
                com.Parameters.AddWithValue("?", txtend.Text)
                com.Parameters.AddWithValue("?", txtcliname.Text)
                com.Parameters.AddWithValue("?", If(oldmobile, ""))
                com.ExecuteNonQuery()
                MsgBox("Record Updated", , "Update Record")
                ' Activation SMS only when the record moved from inactive to active; saving an
                ' already active client sends nothing.
                If Not oldstatus And chkactive.Checked Then
                    SendActivationSMS(chkactive.Checked, cmbclitype.Text, txtmobileno.Text, txtstart.Text, txtend.Text, txtsmscredit.Text)
                End If

            End If
            ' Back to browse mode with a refreshed grid.
            ClearText()
            EnableButton(True)
            EnableText(False)
            ShowGrid()
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, , "Error")
        End Try
    End Sub
    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The text boxes, not the pickers, are what save and ActiveInactive read, so a date counts as
    ''' entered only once a picker's dropdown closes.
    ''' </summary>
    Private Sub dtpstart_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpstart.CloseUp
        txtstart.Text = dtpstart.Text
    End Sub
    Private Sub dtpend_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpend.CloseUp
        txtend.Text = dtpend.Text
    End Sub
    Private Sub cmbgroup_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbgroup.GotFocus
        ActiveInactive()
    End Sub
    ''' <summary>
    ''' Credit rule first: "5" checks active, "0" unchecks it, and non-numeric text throws on the
    ''' comparison. For date clients the date rule runs last and wins: start 10 days ago and end 5
    ''' days ahead give day differences 10 and 5, both at least 0, so active; an end of yesterday
    ''' gives -1, so inactive.
    ''' </summary>
    Private Sub ActiveInactive()
        If txtsmscredit.Text <> "" Then
            If txtsmscredit.Text > 0 Then
                chkactive.Checked = True
            Else
                chkactive.Checked = False
            End If
        End If
        If txtstart.Text <> "" And txtend.Text <> "" Then
            Dim sdate, edate As Date
            sdate = txtstart.Text
            edate = txtend.Text
            If cmbclitype.Text = "According To Date" Then
                If DateDiff(DateInterval.Day, sdate, Now) >= 0 And DateDiff(DateInterval.Day, Now, edate) >= 0 Then
                    chkactive.Checked = True
                Else
                    chkactive.Checked = False
                End If
            End If
        End If
    End Sub
    Private Sub cmbgroup_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbgroup.TextChanged
        AutoCompleteCombo(sender)
    End Sub
    ''' <summary>
    ''' Leaves search mode and restores the full, unfiltered list. ClearText runs while sflag is
    ''' still set, so it can rebuild the filter once before the full query replaces it.
    ''' </summary>
    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        ClearText()
        EnableButton(True)
        EnableText(False)
        sflag = False
        chkactive.Enabled = False
        query = "select * from clientmaster order by clientname"
        queryparams.Clear()
        ShowGrid()
        ' Moves focus off the entry controls.
        label1.Focus()
    End Sub
    ''' <summary>
    ''' Sends the account type's createmessage template. A blank template means nothing is sent;
    ''' otherwise the placeholders are filled: start and end dates for date clients, credit for the
    ''' rest.
    ''' </summary>
    Private Sub SendCreateSMS(ByVal act As Boolean, ByVal clitype As String, ByVal mobileno As String, ByVal stdate As String, ByVal enddate As String, ByVal credit As String)

        Dim smsmsg As String

        If clitype = "According To Date" Then
            com = New OleDb.OleDbCommand("select * from notificationsetting where accounttype='AccordingToDate' ", con)
            dr = com.ExecuteReader
            If dr.Read Then
                smsmsg = dr.Item("createmessage")
            End If
            dr.Close()
            If Trim(smsmsg) = "" Then
                Exit Sub
            End If
            smsmsg = smsmsg.Replace("<startdate>", stdate)
            smsmsg = smsmsg.Replace("<enddate>", enddate)
        Else
            com = New OleDb.OleDbCommand("select * from notificationsetting where accounttype='AccordingToCredit' ", con)
            dr = com.ExecuteReader
            If dr.Read Then
                smsmsg = dr.Item("createmessage")
            End If
            dr.Close()
            If Trim(smsmsg) = "" Then
                Exit Sub
            End If
            smsmsg = smsmsg.Replace("<credit>", credit)
        End If
        ' Over the internet route, the expiry check runs only when an expiry value is set, and
        ' "International" format prefixes "91", e.g. "12345" becomes "9112345".
        If ThruInternet Then

            If expire1 <> "" Or expire2 <> "" Then
                CheckInternetExpire(mobileno)
            End If


            If MobileFormat = "International" Then
                mobilestr = "91" & mobileno
            Else
                mobilestr = mobileno
            End If


            MakeWebRequest(mobilestr, smsmsg)
            ' Each message sent costs one credit for credit-type clients with this mobile; the
            ' next update deactivates them once credit reaches zero or below, e.g. 1 drops to 0
            ' and active becomes False.
            gSMSCounter = gSMSCounter + 1
            com2 = New OleDb.OleDbCommand("update clientmaster set smscredit=smscredit-1 where mobileno=? and clienttype='According To Credit' ", con)
            com2.Parameters.AddWithValue("?", If(mobileno, ""))
            com2.ExecuteNonQuery()
            com2 = New OleDb.OleDbCommand("update clientmaster set active=False where mobileno=? and clienttype='According To Credit' and smscredit<=0 ", con)
            com2.Parameters.AddWithValue("?", If(mobileno, ""))
            com2.ExecuteNonQuery()
        Else
            ' The other route passes the unprefixed number and changes no credit.
            GenerateSMS(mobileno, smsmsg)
        End If
    End Sub
    ''' <summary>
    ''' Same flow as SendCreateSMS but with the welcomemessage template, and only when act is True.
    ''' </summary>
    Private Sub SendActivationSMS(ByVal act As Boolean, ByVal clitype As String, ByVal mobileno As String, ByVal stdate As String, ByVal enddate As String, ByVal credit As String)
        Dim smsmsg As String
        If act Then
            If clitype = "According To Date" Then
                com = New OleDb.OleDbCommand("select * from notificationsetting where accounttype='AccordingToDate' ", con)
                dr = com.ExecuteReader
                If dr.Read Then
                    smsmsg = dr.Item("welcomemessage")
                End If
                dr.Close()
                If Trim(smsmsg) = "" Then
                    Exit Sub
                End If
                smsmsg = smsmsg.Replace("<startdate>", stdate)
                smsmsg = smsmsg.Replace("<enddate>", enddate)
            Else
                com = New OleDb.OleDbCommand("select * from notificationsetting where accounttype='AccordingToCredit' ", con)
                dr = com.ExecuteReader
                If dr.Read Then
                    smsmsg = dr.Item("welcomemessage")
                End If
                dr.Close()
                If Trim(smsmsg) = "" Then
                    Exit Sub
                End If
                smsmsg = smsmsg.Replace("<credit>", credit)
            End If
            If ThruInternet Then

                If expire1 <> "" Or expire2 <> "" Then
                    CheckInternetExpire(mobileno)
                End If


                If MobileFormat = "International" Then
                    mobilestr = "91" & mobileno
                Else
                    mobilestr = mobileno
                End If

                MakeWebRequest(mobilestr, smsmsg)
                gSMSCounter = gSMSCounter + 1
                ' Logs the activation with today's date in ReminderEntry; only the internet route
                ' writes this row.
                com = New OleDb.OleDbCommand("insert into ReminderEntry values (?,?,'Yes','Activation') ", con)
                com.Parameters.AddWithValue("?", If(mobileno, ""))
                com.Parameters.AddWithValue("?", Now.Date)
                com.ExecuteNonQuery()
                com2 = New OleDb.OleDbCommand("update clientmaster set smscredit=smscredit-1 where mobileno=? and clienttype='According To Credit' ", con)
                com2.Parameters.AddWithValue("?", If(mobileno, ""))
                com2.ExecuteNonQuery()
                com2 = New OleDb.OleDbCommand("update clientmaster set active=False where mobileno=? and clienttype='According To Credit' and smscredit<=0 ", con)
                com2.Parameters.AddWithValue("?", If(mobileno, ""))
                com2.ExecuteNonQuery()
            Else
                GenerateSMS(mobileno, smsmsg)
            End If
        End If
    End Sub

    Private Sub cmdimport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdimport.Click
        OpenFileDialog1.InitialDirectory = "C:\"
        OpenFileDialog1.Filter = "*.xls|*.*"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        str = OpenFileDialog1.FileName
        filename = str
        If str <> "" Then
            Dim xlapp As Microsoft.Office.Interop.Excel.ApplicationClass = Nothing
            Dim xlwb As Microsoft.Office.Interop.Excel.Workbook = Nothing
            Try
                xlapp = New Microsoft.Office.Interop.Excel.ApplicationClass
                Dim xlst As Microsoft.Office.Interop.Excel.Worksheet
                xlwb = xlapp.Workbooks.Open(filename)
                xlst = xlwb.Worksheets("Sheet1")
                k = 2
                ' A blank cell in column A ends the import, even if rows follow it.
                Do While xlst.Range("A" & k).Value <> Nothing
                    Dim ch As Byte
                    ch = 65
                    Dim ar(10) As String
                    For i = 1 To 9
                        ar(i) = xlst.Range(Chr(ch) & k).Value
                        ch = ch + 1
                    Next

                    ' Rows whose mobile number already exists update that client, keyed by the
                    ' sheet's name and the stored mobile number; other rows are inserted.
                    com = New OleDb.OleDbCommand("select * from clientmaster where mobileno=? ", con)
                    com.Parameters.AddWithValue("?", If(ar(3), ""))
                    dr = com.ExecuteReader
                    If dr.Read Then
                        com1 = New OleDb.OleDbCommand("update clientmaster set city=?,mobileno=?,accountid=?,clienttype=?,startdate=?,enddate=?,smscredit=" & Conversion.Str(Val(ar(8))) & ",active=? where clientname=? and mobileno=? ", con)
                        com1.Parameters.AddWithValue("?", If(ar(2), ""))
                        com1.Parameters.AddWithValue("?", If(ar(3), ""))
                        com1.Parameters.AddWithValue("?", If(ar(4), ""))
                        com1.Parameters.AddWithValue("?", If(ar(5), ""))
                        com1.Parameters.AddWithValue("?", If(ar(6), ""))
                        com1.Parameters.AddWithValue("?", If(ar(7), ""))
                        ' The active column must convert with CBool, e.g. "True" or "False";
                        ' otherwise the exception stops the loop, and rows already written stay
                        ' saved.
                        com1.Parameters.AddWithValue("?", CBool(ar(9)))
                        com1.Parameters.AddWithValue("?", If(ar(1), ""))
                        com1.Parameters.AddWithValue("?", dr.Item("mobileno"))
                        com1.ExecuteNonQuery()
                        ' Activation SMS only when an existing inactive client becomes active
                        ' through the sheet.
                        If dr.Item("active") = False And ar(9) = True Then
                            SendActivationSMS(ar(9), ar(5), ar(3), ar(6), ar(7), ar(8))
                        End If
                    Else
                        com1 = New OleDb.OleDbCommand("insert into clientmaster values (?,?,?,?,?,?,?," & Conversion.Str(Val(ar(8))) & ",? )", con)
                        com1.Parameters.AddWithValue("?", If(ar(1), ""))
                        com1.Parameters.AddWithValue("?", If(ar(2), ""))
                        com1.Parameters.AddWithValue("?", If(ar(3), ""))
                        com1.Parameters.AddWithValue("?", If(ar(4), ""))
                        com1.Parameters.AddWithValue("?", If(ar(5), ""))
                        com1.Parameters.AddWithValue("?", If(ar(6), ""))
                        com1.Parameters.AddWithValue("?", If(ar(7), ""))
                        com1.Parameters.AddWithValue("?", CBool(ar(9)))
                        com1.ExecuteNonQuery()
                        ' New rows always get a creation message, plus an activation message when
                        ' marked active.
                        SendCreateSMS(ar(9), ar(5), ar(3), ar(6), ar(7), ar(8))
                        If ar(9) = True Then
                            SendActivationSMS(ar(9), ar(5), ar(3), ar(6), ar(7), ar(8))
                        End If
                    End If
                    dr.Close()
                    k = k + 1
                Loop
                ' On success the workbook and Excel are released here; the Finally block closes
                ' them only if an error left them set.
                xlwb.Close()
                xlapp.Quit()
                xlst = Nothing
                xlwb = Nothing
                xlapp = Nothing
                ShowGrid()
            Catch ex As Exception
                MsgBox(ex.ToString & vbNewLine & ex.Message)
            Finally
                If xlwb IsNot Nothing Then xlwb.Close()
                If xlapp IsNot Nothing Then xlapp.Quit()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Enters search mode with empty fields. sflag is set after ClearText so clearing does not
    ''' trigger queries; each later edit refilters the grid.
    ''' </summary>
    Private Sub cmdsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsearch.Click
        ClearText()
        EnableText(True)
        chkactive.Enabled = True
        cmdcancel.Enabled = True
        sflag = True
        txtcliname.Focus()
    End Sub
    ''' <summary>
    ''' Active state and client type are spliced into the SQL, and an empty type gives like '%%',
    ''' which matches every type. Each non-empty text filter adds a LIKE placeholder and its value
    ''' in the same order, e.g. name "ra" binds "%ra%".
    ''' </summary>
    Sub CreateQuery()
        query = "select * from clientmaster where active=" & chkactive.Checked & " and clienttype like '%" & cmbclitype.Text & "%' "
        queryparams.Clear()

        If txtcliname.Text <> "" Then
            query = query & " and clientName like ?"
            queryparams.Add("%" & txtcliname.Text & "%")
        End If
        If cmbcity.Text <> "" Then
            query = query & " and city like ? "
            queryparams.Add("%" & cmbcity.Text & "%")
        End If
        If txtmobileno.Text <> "" Then
            query = query & " and mobileno like ?"
            queryparams.Add("%" & txtmobileno.Text & "%")
        End If
        If txtaccountid.Text <> "" Then
            query = query & " and accountid like ?"
            queryparams.Add("%" & txtaccountid.Text & "%")
        End If
        query = query & " order by clientname"
        ShowGrid()
    End Sub
    ''' <summary>
    ''' This and the following change handlers filter the grid live only in search mode.
    ''' </summary>
    Private Sub txtcliname_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcliname.TextChanged
        If sflag Then
            CreateQuery()
        End If
    End Sub

    Private Sub cmbcity_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbcity.TextChanged
        If sflag Then
            CreateQuery()
        End If
    End Sub
    Private Sub cmbcity_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbcity.SelectedIndexChanged
        If sflag Then
            CreateQuery()
        End If
    End Sub
    Private Sub txtmobileno_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtmobileno.TextChanged
        If sflag Then
            CreateQuery()
        End If
    End Sub
    Private Sub txtaccountid_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtaccountid.TextChanged
        If sflag Then
            CreateQuery()
        End If
    End Sub
    Private Sub cmbclitype_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbclitype.SelectedIndexChanged
        If sflag Then
            CreateQuery()
        End If
    End Sub
    Private Sub chkactive_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkactive.CheckedChanged
        If sflag Then
            CreateQuery()
        End If
    End Sub

    ''' <summary>
    ''' Opens the sample import workbook in a visible Excel window and leaves it open for the user.
    ''' </summary>
    Private Sub cmdsample_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsample.Click
        Dim xlapp As New Microsoft.Office.Interop.Excel.ApplicationClass
        Dim xlwb As Microsoft.Office.Interop.Excel.Workbook
        Dim xlst As Microsoft.Office.Interop.Excel.Worksheet
        xlapp.Visible = True
        xlwb = xlapp.Workbooks.Open(AppPath & "\SampleClient.xls")
        xlst = xlwb.Worksheets("Sheet1")
        xlst.Activate()

    End Sub

    ''' <summary>
    ''' Copies the DummyClient.xls template over the chosen path, writes every client in name order
    ''' from row 2, then reopens the result in visible Excel. A name without the extension gets it
    ''' appended: "clients" becomes "clients.xls".
    ''' </summary>
    Private Sub cmdexport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdexport.Click
        Dim xlapp As New Microsoft.Office.Interop.Excel.ApplicationClass
        SaveFileDialog1.InitialDirectory = "C:\"
        SaveFileDialog1.Filter = "*.xls|*.*"
        SaveFileDialog1.FileName = ""
        SaveFileDialog1.ShowDialog()
        Dim s As String
        s = SaveFileDialog1.FileName
        If s <> "" AndAlso Not s.EndsWith(".xls") Then
            s = s & ".xls"
        End If
        filename = s

        If s <> "" Then
            Dim filestr As String
            filestr = AppPath & "\DummyClient.xls"
            Dim info As System.IO.FileInfo = New System.IO.FileInfo(filestr)
            info.CopyTo(filename, True)
            Dim xlwb As Microsoft.Office.Interop.Excel.Workbook
            Dim xlst As Microsoft.Office.Interop.Excel.Worksheet
            xlwb = xlapp.Workbooks.Open(filename)
            xlst = xlwb.ActiveSheet

            com = New OleDb.OleDbCommand("select * from clientmaster order by clientname", con)
            dr = com.ExecuteReader
            l = 2
            Do While dr.Read
                Dim ch As Byte
                ch = 65
                Dim i As Int32
                For i = 0 To 8
                    ' Fields 0 to 8 go to columns A to I, the same layout the import reads back.
                    xlst.Range(Chr(ch) & l).Value = dr.Item(i)
                    ch = ch + 1
                Next
                l = l + 1
            Loop
            dr.Close()
            xlwb.Save()
            xlwb.Close()
            xlapp.Quit()
            xlst = Nothing
            xlwb = Nothing
            xlapp = Nothing
            xlapp = New Microsoft.Office.Interop.Excel.ApplicationClass
            xlapp.Visible = True
            xlwb = xlapp.Workbooks.Open(filename)
            xlst = xlwb.Worksheets("Sheet1")
            xlst.Activate()
        Else
            ' If the dialog was cancelled, only the Excel instance created at the start is shut
            ' down.
            xlapp.Quit()
        End If
    End Sub
End Class
