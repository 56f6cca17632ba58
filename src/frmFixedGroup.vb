''' <summary>
''' Maintains the fixedgroup table through a grid, a set of input fields and
''' Add/Edit/Save/Delete/Cancel buttons. Load builds the ordered select adapter, and ShowGrid
''' refills the grid from it after every save, delete or cancel. Add or Edit sets context, which
''' decides whether Save inserts or updates. The enabled state of cmdsave doubles as the mode: grid
''' clicks load a row into the fields only while no edit is open. Deleting a group clears its rows
''' from five related tables before removing the fixedgroup row.
''' </summary>
Public Class frmFixedGroup
    ''' <summary>
    ''' Reset to False by Save and set True by checkAlready when the group name already exists; Save
    ''' inserts only if it stays False.
    ''' </summary>
    Private flag As Boolean
    ''' <summary>
    ''' Row index from the last grid click; a negative value means no row was hit.
    ''' </summary>
    Private pos As Integer
    ''' <summary>
    ''' "Add" or "Edit"; any other value, including Nothing before the first click, sends Save down
    ''' the update branch.
    ''' </summary>
    Private context As String

    ''' <summary>
    ''' Edit disables txtgroup again after this, because the group name is the key in the update's
    ''' where clause.
    ''' </summary>
    Public Sub EnableText(ByVal enable As Boolean)
        txtgroup.Enabled = enable
        txtinterval.Enabled = enable
        txtstart.Enabled = enable
        txtstop.Enabled = enable
        chkactive.Enabled = enable
        chkSame.Enabled = enable
    End Sub

    ''' <summary>
    ''' Save and Cancel are always the opposite of the other buttons, so the form is either browsing
    ''' or editing, never both.
    ''' </summary>
    Public Sub EnableButton(ByVal enable As Boolean)
        cmdadd.Enabled = enable
        cmdedit.Enabled = enable
        cmdsave.Enabled = Not enable
        cmddelete.Enabled = enable
        cmdcancel.Enabled = Not enable
    End Sub

    Public Sub ClearText()
        txtgroup.Text = ""
        txtinterval.Clear()
        txtstart.Clear()
        txtstop.Clear()
        chkactive.Checked = False
        chkSame.Checked = False
    End Sub

    Private Sub frmFixedGroup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Every later ShowGrid call reuses this query, so the grid stays sorted by group name.
            da = New OleDb.OleDbDataAdapter("select * from fixedgroup order by groupname", con)
            Call ShowGrid()
            Call EnableText(False)
            Call EnableButton(True)
        Catch ex As Exception
            MsgBox(ex.Message + ex.StackTrace, , "Error")
        End Try
    End Sub

    Private Sub ShowGrid()
        Try
            ' Filling a new table each time replaces the grid contents instead of appending to the
            ' previous rows.
            Dim dt As New DataTable
            da.Fill(dt)
            lblcount.Text = dt.Rows.Count & " Records"
            dggroup.DataSource = dt
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub cmdadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdadd.Click
        context = "Add"
        Call EnableText(True)
        Call EnableButton(False)
        Call ClearText()
        txtgroup.Focus()
    End Sub

    Private Sub cmdedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdedit.Click
        ' A group must first be loaded by a grid click; with an empty name nothing changes.
        If txtgroup.Text <> "" Then
            context = "Edit"
            Call EnableText(True)
            Call EnableButton(False)
            txtgroup.Enabled = False
            txtinterval.Focus()
        End If
    End Sub

    Private Sub dggroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dggroup.Click
        ' Only while browsing, so an open edit is not overwritten by clicking another row.
        If cmdsave.Enabled = False Then
            pos = ClickedRow(dggroup)
            If pos < 0 Then Exit Sub
            ' Columns 0 to 5 are read in the same order the insert writes them: name, interval,
            ' start, stop, active, same-scripts flag.
            txtgroup.Text = CStr(dggroup(pos, 0))
            txtinterval.Text = CStr(dggroup(pos, 1))
            txtstart.Text = CStr(dggroup(pos, 2))
            txtstop.Text = CStr(dggroup(pos, 3))
            chkactive.Checked = CBool(dggroup(pos, 4))
            chkSame.Checked = CBool(dggroup(pos, 5))
        End If
    End Sub

    Private Sub cmddelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddelete.Click
        If txtgroup.Text = "" Then Exit Sub
        Try
            ' Related rows go first and fixedgroup last; any failure lands in the Catch, and
            ' statements already executed are not undone.
            com1 = New OleDb.OleDbCommand("delete from groupscript where groupname=? ", con)
            com1.Parameters.AddWithValue("?", txtgroup.Text)
            com1.ExecuteNonQuery()

            com = New OleDb.OleDbCommand("delete from groupclient where groupname=? ", con)
            com.Parameters.AddWithValue("?", txtgroup.Text)
            com.ExecuteNonQuery()
            com = New OleDb.OleDbCommand("delete from missedcallgroupclient where groupname=? ", con)
            com.Parameters.AddWithValue("?", txtgroup.Text)
            com.ExecuteNonQuery()

            com1 = New OleDb.OleDbCommand("delete from smssetting where groupname=? ", con)
            com1.Parameters.AddWithValue("?", txtgroup.Text)
            com1.ExecuteNonQuery()

            com1 = New OleDb.OleDbCommand("delete from gsettings where groupname=? ", con)
            com1.Parameters.AddWithValue("?", txtgroup.Text)
            com1.ExecuteNonQuery()

            com = New OleDb.OleDbCommand("delete from fixedgroup where groupname=? ", con)
            com.Parameters.AddWithValue("?", txtgroup.Text)
            com.ExecuteNonQuery()

            MsgBox("Record Deleted", , "Delete Record")
            Call ClearText()
            Call ShowGrid()
        Catch ex As Exception
            MsgBox("Child Table have Records Related to this.First remove records from child table." & vbNewLine & ex.Message, , "First Remove Data from Child Table")
        End Try
    End Sub

    Public Sub checkAlready()
        com = New OleDb.OleDbCommand("select * from fixedgroup where groupname=? ", con)
        com.Parameters.AddWithValue("?", txtgroup.Text)
        dr = com.ExecuteReader()
        If dr.Read Then
            flag = True
            MsgBox("Record Already Exist.", , "Exist")
        End If
        dr.Close()
    End Sub
    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        Try
            If txtgroup.Text <> "" Then
                If context = "Add" Then
                    flag = False
                    Call checkAlready()
                    If Not flag Then
                        ' Val reads the leading number, so "15 min" gives 15 and "abc" gives 0;
                        ' the invariant culture keeps 1.5 as "1.5". CStr turns each checkbox into
                        ' True or False.
                        com = New OleDb.OleDbCommand("insert into fixedgroup values (?," + Val(txtinterval.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) + ",?,?," + CStr(chkactive.Checked) + "," + CStr(chkSame.Checked) + ") ", con)
                        com.Parameters.AddWithValue("?", txtgroup.Text)
                        com.Parameters.AddWithValue("?", txtstart.Text)
                        com.Parameters.AddWithValue("?", txtstop.Text)
                        com.ExecuteNonQuery()
                        MsgBox("Record Saved", , "Insert Record")
                    End If
                Else
                    ' The same value handling as the insert; txtgroup is disabled during Edit, so
                    ' the where clause matches the row that was loaded.
                    com = New OleDb.OleDbCommand("update fixedgroup set TimeInterval=" + Val(txtinterval.Text).ToString(System.Globalization.CultureInfo.InvariantCulture) + ",starttime=?,endtime=?,active=" + CStr(chkactive.Checked) + ",samescripts=" + CStr(chkSame.Checked) + " where groupname=? ", con)
                    com.Parameters.AddWithValue("?", txtstart.Text)
                    com.Parameters.AddWithValue("?", txtstop.Text)
                    com.Parameters.AddWithValue("?", txtgroup.Text)
                    com.ExecuteNonQuery()
                    MsgBox("Record Updated", , "Update Record")
                End If
            End If
            ' Runs even when the name is empty or already exists, so the input is discarded and
            ' the form returns to browsing.
            Call ClearText()
            Call EnableText(False)
            Call EnableButton(True)
            Call ShowGrid()
        Catch ex As Exception
            MsgBox(ex.Message + ex.StackTrace, , "Error")
        End Try
    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        Call ClearText()
        Call EnableText(False)
        Call EnableButton(True)
        Call ShowGrid()
        ' Moves focus off the input fields, which have just been disabled.
        label1.Focus()
    End Sub

End Class
