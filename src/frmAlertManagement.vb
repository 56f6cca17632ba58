''' <summary>
''' Maintains alert records in the alertmaster table. Each record holds an alert name, a script, a
''' check type, a condition and value, a recipient kind with its recipient text, a message format
''' and a status. The form has three modes, held in shared fields: browsing, where fields are
''' disabled and grid clicks load a row; entry, where context is "Add" or "Edit", entered through
''' cmdadd or cmdedit and left through cmdsave or cmdcancel; and search, where sflag is True and
''' each field change rebuilds query and queryparams through CreateQuery, then refreshes the grid
''' through ShowGrid. The shared com, dr and da objects are reused by every database method, so each
''' reader is closed before the next command is created.
''' </summary>
Public Class frmAlertManagement
    ''' <summary>
    ''' Set True by checkAlready when the typed alert name already exists; nothing here sets it back
    ''' except cmdsave, just before each check.
    ''' </summary>
    Dim flag As Boolean
    Dim oldstatus As Boolean
    ''' <summary>
    ''' True only in search mode; every change handler at the end of the class runs CreateQuery only
    ''' while it is set, and cmdcancel and grid clicks turn it off.
    ''' </summary>
    Dim sflag As Boolean
    ''' <summary>
    ''' pos is the grid row picked by a click; i is a loop counter shared by ClearText and
    ''' dgalert_Click.
    ''' </summary>
    Dim pos, i As Integer
    ''' <summary>
    ''' context is "Add" or "Edit"; cmdsave inserts only for "Add" and updates for anything else.
    ''' </summary>
    Dim context, oldmobile As String
    ''' <summary>
    ''' SQL text run by ShowGrid; its ? marks are filled by position from queryparams, so the two
    ''' must always be changed together.
    ''' </summary>
    Dim query As String
    Dim queryparams As New List(Of String)
    Dim o As Object
    Dim contacts As String
    Dim groups As String
    ''' <summary>
    ''' Recipient text built for saving or searching: the typed mobile number, or a comma-separated
    ''' list of quoted checked names.
    ''' </summary>
    Dim str As String
    ''' <summary>
    ''' Recipient kind: "Mobile", "Groups" or "Contacts", stored beside the recipient text.
    ''' </summary>
    Dim sendto As String
    ''' <summary>
    ''' Turns all entry controls on or off together: off for browsing, on for entry and search.
    ''' </summary>
    Public Sub EnableText(ByVal enable As Boolean)
        txtalert.Enabled = enable
        cmbscript.Enabled = enable
        cmbchecktype.Enabled = enable
        cmbcondition.Enabled = enable
        txtvalue.Enabled = enable
        GroupBox3.Enabled = enable
        txtmobile.Enabled = enable
        chkcontact.Enabled = enable
        chkgroup.Enabled = enable
        txtmessage.Enabled = enable
        cmbstatus.Enabled = enable
    End Sub
    ''' <summary>
    ''' Save and Cancel always take the opposite state of the other buttons. Passing False enters
    ''' entry mode with only Save and Cancel live; passing True returns to browse mode.
    ''' </summary>
    Private Sub EnableButton(ByVal enable As Boolean)
        cmdadd.Enabled = enable
        cmdedit.Enabled = enable
        cmdsave.Enabled = Not enable
        cmddelete.Enabled = enable
        cmdcancel.Enabled = Not enable
        cmdsearch.Enabled = enable
    End Sub
    ''' <summary>
    ''' Resets fields to the defaults "LTP", "GreaterEqual", "Pending" and the mobile recipient.
    ''' Because the change handlers search while sflag is True, cmdsearch calls this before setting
    ''' sflag, so clearing does not start a query.
    ''' </summary>
    Public Sub ClearText()
        txtalert.Clear()
        cmbscript.Text = ""
        cmbchecktype.Text = "LTP"
        cmbcondition.Text = "GreaterEqual"
        txtvalue.Clear()
        txtmobile.Clear()
        ' ClearSelected only removes highlighting; the check marks are removed by the loops below.
        chkgroup.ClearSelected()
        chkcontact.ClearSelected()
        txtmessage.Clear()
        cmbstatus.Text = "Pending"
        For i = 0 To chkgroup.Items.Count - 1 Step 1
            chkgroup.SetItemChecked(i, False)
        Next
        For i = 0 To chkcontact.Items.Count - 1 Step 1
            chkcontact.SetItemChecked(i, False)
        Next
        ' Checking rdomobile raises CheckedChanged, which shows the mobile panel through
        ' CheckSendTo.
        rdomobile.Checked = True
    End Sub
    ''' <summary>
    ''' Lists fixed groups first and variable groups after, each sorted by name. A name found in
    ''' both tables appears twice.
    ''' </summary>
    Public Sub FillGroup()
        chkgroup.Items.Clear()
        com = New OleDb.OleDbCommand("select * from FixedGroup order by groupname", con)
        dr = com.ExecuteReader
        While dr.Read
            chkgroup.Items.Add(dr("groupname"))
        End While
        ' The reader must be closed before the shared command runs the next query on the same
        ' connection.
        dr.Close()
        com = New OleDb.OleDbCommand("select * from VariableGroup order by groupname", con)
        dr = com.ExecuteReader
        While dr.Read
            chkgroup.Items.Add(dr("groupname"))
        End While
        dr.Close()
    End Sub
    ''' <summary>
    ''' Gathers names from four tables into one list in table order. Each table is sorted on its
    ''' own, so the combined list is not sorted overall.
    ''' </summary>
    Public Sub FillScript()
        cmbscript.Items.Clear()
        com = New OleDb.OleDbCommand("select * from scriptmaster order by scriptname", con)
        dr = com.ExecuteReader
        While dr.Read
            cmbscript.Items.Add(dr("scriptname"))
        End While
        dr.Close()
        com = New OleDb.OleDbCommand("select * from itemmaster order by scriptname", con)
        dr = com.ExecuteReader
        While dr.Read
            cmbscript.Items.Add(dr("scriptname"))
        End While
        dr.Close()
        com = New OleDb.OleDbCommand("select * from formulamaster order by scriptname", con)
        dr = com.ExecuteReader
        While dr.Read
            cmbscript.Items.Add(dr("scriptname"))
        End While
        dr.Close()
        com = New OleDb.OleDbCommand("select * from excelitems order by scriptname", con)
        dr = com.ExecuteReader
        While dr.Read
            cmbscript.Items.Add(dr("scriptname"))
        End While
        dr.Close()
    End Sub
    Public Sub FillContact()
        chkcontact.Items.Clear()
        ' Only clients flagged active are offered as contacts.
        com = New OleDb.OleDbCommand("select * from clientmaster where active=True order by clientname", con)
        dr = com.ExecuteReader
        While dr.Read
            chkcontact.Items.Add(dr("clientname"))
        End While
        dr.Close()
    End Sub
    ''' <summary>
    ''' The grid loads first, then the pickers. ClearText runs last because it unchecks items in the
    ''' lists that have just been filled.
    ''' </summary>
    Private Sub frmAlertManagement_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The default browse query has no ? marks, which matches the empty queryparams list at
            ' start.
            query = "select * from alertmaster order by alertname"
            ShowGrid()
            FillScript()
            FillGroup()
            FillContact()
            EnableText(False)
            EnableButton(True)
            ClearText()
        Catch ex As Exception
            MsgBox(ex.Message + ex.StackTrace, , "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Binds each queryparams entry as a positional parameter in list order, since OleDb matches ?
    ''' marks by position, not by name, and shows the row count beside the grid.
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
            dgalert.DataSource = dt
        Catch ex As Exception
            MsgBox(ex.Message + ex.StackTrace, , "Error")
        End Try
    End Sub
    Private Sub cmdadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdadd.Click
        context = "Add"
        EnableText(True)
        EnableButton(False)
        ClearText()
        txtalert.Focus()
        ' Prefills the message with the last format saved to the registry, which cmdsave writes on
        ' every save.
        txtmessage.Text = Application.CommonAppDataRegistry.GetValue("SMSFormat")
    End Sub
    ''' <summary>
    ''' Needs a row loaded by a grid click, so the name is non-empty. The name is locked because it
    ''' is the key in the update's where clause.
    ''' </summary>
    Private Sub cmdedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdedit.Click
        If txtalert.Text <> "" Then
            context = "Edit"
            EnableText(True)
            EnableButton(False)
            txtalert.Enabled = False
            cmbscript.Focus()
        End If
    End Sub
    Private Sub txtalert_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtalert.Validated
        ' For example, "nifty high" becomes "Nifty High" when the box loses focus.
        txtalert.Text = StrConv(txtalert.Text, VbStrConv.ProperCase)
    End Sub
    Private Sub dgalert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgalert.Click
        ' Acts only when Save is disabled, so a click during add or edit cannot overwrite what is
        ' being typed. Columns 0 to 8 follow the insert order used in cmdsave.
        If cmdsave.Enabled = False Then
            sflag = False
            EnableText(False)
            ClearText()
            pos = ClickedRow(dgalert)
            ' A negative position means no data row was clicked, so the fields are left cleared.
            If pos < 0 Then Exit Sub
            txtalert.Text = dgalert.Item(pos, 0)
            cmbscript.Text = dgalert.Item(pos, 1)
            cmbchecktype.Text = dgalert.Item(pos, 2)
            cmbcondition.Text = dgalert.Item(pos, 3)
            txtvalue.Text = dgalert.Item(pos, 4)
            ' Column 5 holds the recipient kind and column 6 its text; only the matching panel's
            ' control is filled.
            str = dgalert.Item(pos, 5)
            If str = "Mobile" Then
                rdomobile.Checked = True
                txtmobile.Text = dgalert.Item(pos, 6)
            End If
            ' Groups and contacts are stored as a quoted list, e.g. 'North','South'. An item is
            ' checked if its quoted name appears in that text.
            If str = "Groups" Then
                rdogroups.Checked = True
                groups = dgalert.Item(pos, 6)
                For i = 0 To chkgroup.Items.Count - 1 Step 1
                    ' For example, with stored text 'North','South', the item North is checked
                    ' because 'North' is a substring; the quotes keep North from also matching a
                    ' name such as Northeast.
                    If groups.Contains("'" & chkgroup.Items(i) & "'") Then
                        chkgroup.SetItemChecked(i, True)
                    End If
                Next
            End If
            If str = "Contacts" Then
                rdocontacts.Checked = True
                contacts = dgalert.Item(pos, 6)
                For i = 0 To chkcontact.Items.Count - 1 Step 1
                    If contacts.Contains("'" & chkcontact.Items(i) & "'") Then
                        chkcontact.SetItemChecked(i, True)
                    End If
                Next
            End If
            txtmessage.Text = dgalert.Item(pos, 7)
            cmbstatus.Text = dgalert.Item(pos, 8)
        End If
    End Sub
    ''' <summary>
    ''' Deletes the row whose name is in txtalert. Any failure, for whatever reason, shows the
    ''' child-table message.
    ''' </summary>
    Private Sub cmddelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddelete.Click
        Try
            com = New OleDb.OleDbCommand("delete from alertmaster where alertname=? ", con)
            com.Parameters.AddWithValue("?", txtalert.Text)
            com.ExecuteNonQuery()
            MsgBox("Record Deleted", , "Delete Record")
            ClearText()
            ShowGrid()
        Catch ex As Exception
            MsgBox("Child Table have Records Related to this.First remove records from child table." & vbCrLf & ex.Message, , "First Remove Data from Child Table")
        End Try
    End Sub
    ''' <summary>
    ''' Only ever sets flag to True, so the caller must reset it before calling.
    ''' </summary>
    Public Sub checkAlready()
        com = New OleDb.OleDbCommand("select * from alertmaster where alertname=? ", con)
        com.Parameters.AddWithValue("?", txtalert.Text)
        dr = com.ExecuteReader()
        If dr.Read Then
            flag = True
            MsgBox("Record Already Exist.", , "Exist")
        End If
        dr.Close()
    End Sub
    ''' <summary>
    ''' Checks the name and script, builds sendto and str from the checked recipient button, stores
    ''' the message format, then inserts or updates. On success it returns to browse mode and
    ''' reloads the grid.
    ''' </summary>
    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        Try
            If txtalert.Text = "" Then
                MsgBox("Alert Name Cannot be Null.", , "Can't Empty")
                txtalert.Focus()
                Exit Sub
            End If
            If cmbscript.Text = "" Then
                MsgBox("Select Script.", , "Can't Null")
                cmbscript.Focus()
                Exit Sub
            End If
            str = ""
            If rdomobile.Checked Then
                sendto = "Mobile"
                str = txtmobile.Text
            ElseIf rdogroups.Checked Then
                sendto = "Groups"
                If chkgroup.CheckedItems.Count >= 1 Then
                    ' Walks the checked indices in list order. For example, checking North at
                    ' index 0 and East at index 2 gives 'North','East'.
                    For Each o In chkgroup.CheckedIndices
                        If str = "" Then
                            str = "'" & chkgroup.Items(o) & "'"
                        Else
                            str += ",'" & chkgroup.Items(o) & "'"
                        End If
                    Next
                End If
            ElseIf rdocontacts.Checked Then
                sendto = "Contacts"
                If chkcontact.CheckedItems.Count >= 1 Then
                    For Each o In chkcontact.CheckedIndices
                        If str = "" Then
                            str = "'" & chkcontact.Items(o) & "'"
                        Else
                            str += ",'" & chkcontact.Items(o) & "'"
                        End If
                    Next
                End If
            End If
            ' Written before the insert or update, so the format is kept even when a duplicate
            ' name stops the insert.
            Application.CommonAppDataRegistry.SetValue("SMSFormat", txtmessage.Text)
            If context = "Add" Then
                flag = False
                checkAlready()
                If flag = False Then
                    ' Values go in table column order, the same order dgalert_Click reads back
                    ' from grid columns 0 to 8.
                    com = New OleDb.OleDbCommand("insert into alertmaster values (?,?,?,?,?,?,?,?,? ) ", con)
                    com.Parameters.AddWithValue("?", txtalert.Text)
                    com.Parameters.AddWithValue("?", cmbscript.Text)
                    com.Parameters.AddWithValue("?", cmbchecktype.Text)
                    com.Parameters.AddWithValue("?", cmbcondition.Text)
                    com.Parameters.AddWithValue("?", txtvalue.Text)
                    com.Parameters.AddWithValue("?", sendto)
                    com.Parameters.AddWithValue("?", str)
                    com.Parameters.AddWithValue("?", txtmessage.Text)
                    com.Parameters.AddWithValue("?", cmbstatus.Text)
                    com.ExecuteNonQuery()
                    MsgBox("Record Saved", , "Insert Record")
                Else
                    ' The name is taken: the entry stays in add mode, so only the name need change.
                    txtalert.Focus()
                    Exit Sub
                End If
            Else
                ' The alert name is added last because it fills the where clause's ? mark, the
                ' ninth by position.
                com = New OleDb.OleDbCommand("update alertmaster set scriptname=?,CheckType=?,condition=?,Itemvalue=?,sendto=?,sendtext=?,smsformat=?,alertstatus=? where alertname=? ", con)
                com.Parameters.AddWithValue("?", cmbscript.Text)
                com.Parameters.AddWithValue("?", cmbchecktype.Text)
                com.Parameters.AddWithValue("?", cmbcondition.Text)
                com.Parameters.AddWithValue("?", txtvalue.Text)
                com.Parameters.AddWithValue("?", sendto)
                com.Parameters.AddWithValue("?", str)
                com.Parameters.AddWithValue("?", txtmessage.Text)
                com.Parameters.AddWithValue("?", cmbstatus.Text)
                com.Parameters.AddWithValue("?", txtalert.Text)
                com.ExecuteNonQuery()
                MsgBox("Record Updated", , "Update Record")
            End If
            ClearText()
            EnableButton(True)
            EnableText(False)
            ShowGrid()
        Catch ex As Exception
            MsgBox(ex.Message + ex.StackTrace, , "Error")
        End Try
    End Sub
    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub
    Private Sub cmbscript_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbscript.TextChanged
        AutoCompleteCombo(sender)
    End Sub
    ''' <summary>
    ''' Leaves any mode and restores the full list. queryparams is cleared together with query, so
    ''' ShowGrid does not bind leftover search values to a query without ? marks.
    ''' </summary>
    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        ClearText()
        EnableButton(True)
        EnableText(False)
        queryparams.Clear()
        query = "select * from alertmaster order by alertname"
        ShowGrid()
        sflag = False
        label1.Focus()
    End Sub
    ''' <summary>
    ''' Shows only the panel for the checked recipient button. All three panels sit at the same
    ''' point, so they overlay one another.
    ''' </summary>
    Private Sub CheckSendTo()
        Panelgroup.Visible = False
        Panelcontact.Visible = False
        Panelmobile.Visible = False
        If rdomobile.Checked Then
            Panelmobile.Visible = True
            Panelmobile.Location = New System.Drawing.Point(295, 52)
        ElseIf rdogroups.Checked Then
            Panelgroup.Visible = True
            Panelgroup.Location = New System.Drawing.Point(295, 52)
        ElseIf rdocontacts.Checked Then
            Panelcontact.Visible = True
            Panelcontact.Location = New System.Drawing.Point(295, 52)
        End If
    End Sub
    ''' <summary>
    ''' A radio switch raises this on both the unchecked and the checked button; CheckSendTo reads
    ''' only the final state, so either order gives the same result.
    ''' </summary>
    Private Sub rdomobile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdomobile.CheckedChanged
        CheckSendTo()
    End Sub
    Private Sub rdogroups_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdogroups.CheckedChanged
        CheckSendTo()
    End Sub
    Private Sub rdocontacts_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdocontacts.CheckedChanged
        CheckSendTo()
    End Sub
    ''' <summary>
    ''' Enables the fields without calling EnableButton(False), so the other buttons keep their
    ''' browse state and Cancel is turned on to leave search mode. sflag is set after ClearText so
    ''' the reset itself runs no query.
    ''' </summary>
    Private Sub cmdsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsearch.Click
        ClearText()
        EnableText(True)
        cmdcancel.Enabled = True
        sflag = True
        txtalert.Focus()
    End Sub
    ''' <summary>
    ''' Always filters on status, check type and condition, then adds a LIKE filter for each
    ''' non-empty name, message, script or recipient text. For example, the name "Nif" with the
    ''' defaults gives the parameters Pending, LTP, GreaterEqual and %Nif%.
    ''' </summary>
    Public Sub CreateQuery()
        If rdomobile.Checked Then
            sendto = "Mobile"
            ' In mobile mode, str keeps whatever number is typed, and an empty box adds no
            ' recipient filter.
            str = txtmobile.Text
        End If
        If rdocontacts.Checked Then
            sendto = "Contacts"
            ' The search list is quoted as cmdsave stores it, e.g. 'North','South'.
            str = ""
            If chkcontact.CheckedItems.Count >= 1 Then
                For Each o In chkcontact.CheckedIndices
                    If str = "" Then
                        str = "'" & chkcontact.Items(o) & "'"
                    Else
                        str += ",'" & chkcontact.Items(o) & "'"
                    End If
                Next
            End If
        End If
        If rdogroups.Checked Then
            sendto = "Groups"
            str = ""
            If chkgroup.CheckedItems.Count >= 1 Then
                For Each o In chkgroup.CheckedIndices
                    If str = "" Then
                        str = "'" & chkgroup.Items(o) & "'"
                    Else
                        str += ",'" & chkgroup.Items(o) & "'"
                    End If
                Next
            End If
        End If
        ' Each parameter is added right after its ? mark is placed, which keeps the two in the
        ' same order.
        queryparams.Clear()
        query = "select * from alertmaster where alertstatus=? and checktype=? and condition=? "
        queryparams.Add(cmbstatus.Text)
        queryparams.Add(cmbchecktype.Text)
        queryparams.Add(cmbcondition.Text)
        If txtalert.Text <> "" Then
            query += " and alertName like ?"
            queryparams.Add("%" & txtalert.Text & "%")
        End If
        If txtmessage.Text <> "" Then
            query += " and smsformat like ?"
            queryparams.Add("%" & txtmessage.Text & "%")
        End If
        If cmbscript.Text <> "" Then
            query += " and scriptname like ? "
            queryparams.Add("%" & cmbscript.Text & "%")
        End If
        If str <> "" Then
            query += " and sendtext like ?"
            ' The whole quoted list is matched as one substring. For example, 'North','South'
            ' matches only stored text that holds those two names next to each other in that
            ' order.
            queryparams.Add("%" & str & "%")
        End If
        query += " order by alertname"
        ShowGrid()
    End Sub
    Private Sub txtalert_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtalert.TextChanged
        ' Each field's change handler reruns the search, but only while sflag marks search mode.
        If sflag = True Then CreateQuery()
    End Sub
    Private Sub txtmessage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtmessage.TextChanged
        If sflag = True Then CreateQuery()
    End Sub
    Private Sub txtmobile_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtmobile.TextChanged
        If sflag = True Then CreateQuery()
    End Sub
    Private Sub cmbchecktype_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbchecktype.SelectedIndexChanged
        If sflag = True Then CreateQuery()
    End Sub
    Private Sub cmbcondition_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbcondition.SelectedIndexChanged
        If sflag = True Then CreateQuery()
    End Sub
    Private Sub cmbstatus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbstatus.SelectedIndexChanged
        If sflag = True Then CreateQuery()
    End Sub
    Private Sub txtvalue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtvalue.TextChanged
        If sflag = True Then CreateQuery()
    End Sub
    Private Sub chkgroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkgroup.SelectedIndexChanged
        ' SelectedIndexChanged follows item selection in the checked lists, so the search is
        ' rebuilt after a click on a group or contact.
        If sflag = True Then CreateQuery()
    End Sub
    Private Sub chkcontact_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkcontact.SelectedIndexChanged
        If sflag = True Then CreateQuery()
    End Sub
End Class
