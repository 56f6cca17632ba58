' A Windows form maintains the excelitems table. It lists every row in a grid, copies a clicked
' row into the edit fields, and inserts, updates or deletes a row keyed by script name. Button and
' field states switch between a browse mode and an edit mode. The shared context field, set by Add
' or Edit, decides whether Save inserts or updates. The adapter is created once on load and reused
' by every grid refresh, and deleting a script name clears three related tables inside one
' transaction.
Imports System
Imports System.Data
Imports System.Data.OleDb
Public Class frmExcelItem
    ''' <summary>
    ''' flag is set by checkAlready and read by Save to skip a duplicate insert; pos holds the grid
    ''' row last clicked.
    ''' </summary>
    Dim flag As Boolean, ok As Boolean, pos As Integer
    Dim context, s, str, filename As String, i, j, k As Integer, result As Object

    Sub EnableText(ByVal enable As Boolean)
        txtscript.Enabled = enable
        txtshort.Enabled = enable
        txtexcelname.Enabled = enable
        chkactive.Enabled = enable
    End Sub

    ''' <summary>
    ''' Save and Cancel always take the opposite state of the other buttons, so False enters edit
    ''' mode and True returns to browse mode.
    ''' </summary>
    Sub EnableButton(ByVal enable As Boolean)
        cmdadd.Enabled = enable
        cmdedit.Enabled = enable
        cmdsave.Enabled = Not (enable)
        cmddelete.Enabled = enable
        cmdcancel.Enabled = Not (enable)
    End Sub

    Sub ClearText()
        txtscript.Clear()
        txtshort.Clear()
        txtexcelname.Clear()
        chkactive.Checked = False
    End Sub

    Private Sub frmExcelItem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The adapter keeps this select, so each later ShowGrid call re-runs it to reload the
            ' grid.
            da = New OleDbDataAdapter("select * from excelitems", con)
            ShowGrid()
            EnableText(False)
            EnableButton(True)
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Private Sub ShowGrid()
        Try
            ' A fresh table on each call replaces the grid's data source instead of appending rows
            ' to the previous table.
            Dim dt As New DataTable
            da.Fill(dt)

            lblcount.Text = dt.Rows.Count & " Records"

            dgexcel.DataSource = dt

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub cmdadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdadd.Click
        context = "Add"
        EnableText(True)
        EnableButton(False)
        ClearText()
        ' New rows default to active.
        chkactive.Checked = True
        txtscript.Focus()
    End Sub

    Private Sub cmdedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdedit.Click
        ' Edit needs a row already loaded into the fields; the script name stays disabled because
        ' it is the key in the update's where clause.
        If Not txtscript.Text = "" Then
            context = "Edit"
            EnableText(True)
            EnableButton(False)
            txtscript.Enabled = False
            txtshort.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Upper-casing on validation means the key is stored and looked up in upper case, whatever
    ''' case was typed.
    ''' </summary>
    Private Sub txtscript_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtscript.Validated
        txtscript.Text = StrConv(txtscript.Text, VbStrConv.Uppercase)
    End Sub

    Private Sub dgexcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgexcel.Click
        ' Row clicks load fields only in browse mode, so an edit in progress is not overwritten.
        If Not cmdsave.Enabled = True Then
            pos = ClickedRow(dgexcel)
            ' A negative value means the click did not land on a row.
            If pos < 0 Then Exit Sub
            ' Columns 0 to 3 follow the insert's column order: script name, short name, excel
            ' name, active.
            txtscript.Text = dgexcel(pos, 0)
            txtshort.Text = dgexcel(pos, 1)
            txtexcelname.Text = dgexcel(pos, 2)
            chkactive.Checked = dgexcel(pos, 3)
        End If
    End Sub

    Private Sub cmddelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddelete.Click
        ' Declared before Try so the Catch block can roll back.
        Dim tx As OleDbTransaction = Nothing
        Try
            tx = con.BeginTransaction()
            ' Rows in the other tables that reference the script name are removed before the
            ' excelitems row, and all four commands share tx, so either every delete commits or
            ' none does.
            com = New OleDbCommand("delete from clientscript where scriptname=? ", con, tx)
            com.Parameters.AddWithValue("@scriptname", txtscript.Text)
            com.ExecuteNonQuery()
            com = New OleDbCommand("delete from groupscript where scriptname=? ", con, tx)
            com.Parameters.AddWithValue("@scriptname", txtscript.Text)
            com.ExecuteNonQuery()

            com1 = New OleDbCommand("delete from scriptinfo where scriptname=? ", con, tx)
            com1.Parameters.AddWithValue("@scriptname", txtscript.Text)
            com1.ExecuteNonQuery()
            com = New OleDbCommand("delete from excelitems where scriptname=? ", con, tx)
            com.Parameters.AddWithValue("@scriptname", txtscript.Text)
            com.ExecuteNonQuery()
            tx.Commit()
            ' Cleared after commit so a later failure in ClearText or ShowGrid does not try to
            ' roll back a committed transaction.
            tx = Nothing
            MsgBox("Record Deleted", MsgBoxStyle.OkOnly, "Delete Record")
            ClearText()
            ShowGrid()
        Catch ex As Exception
            If tx IsNot Nothing Then
                Try
                    ' Any error from the rollback itself is ignored so the original exception's
                    ' message is still shown.
                    tx.Rollback()
                Catch
                End Try
            End If
            MsgBox("Child Table have Records Related to this.First remove records from child table." & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, "First Remove Data from Child Table")

        End Try
    End Sub

    ''' <summary>
    ''' Sets flag to True and warns when a row with the current script name exists; it never resets
    ''' flag, so callers must clear it first, as Save does.
    ''' </summary>
    Sub checkAlready()
        com = New OleDbCommand("select * from excelitems where scriptname=? ", con)
        com.Parameters.AddWithValue("@scriptname", txtscript.Text)
        dr = com.ExecuteReader
        If dr.Read Then
            flag = True
            MsgBox("Record Already Exist.", MsgBoxStyle.OkOnly, "Exist")
        End If
        ' The reader is closed before returning so the same connection can run the following
        ' insert.
        dr.Close()
    End Sub

    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        Try
            ' An empty script name skips both insert and update but still falls through to reset
            ' the form.
            If Not txtscript.Text = "" Then
                If (context = "Add") Then
                    flag = False
                    checkAlready()
                    If flag = False Then
                        ' OleDb binds the question marks by position, so the parameters must be
                        ' added in column order and their names do not matter.
                        com = New OleDbCommand("insert into excelitems values (?,?,?,? ) ", con)
                        com.Parameters.AddWithValue("@scriptname", txtscript.Text)
                        com.Parameters.AddWithValue("@shortname", txtshort.Text)
                        com.Parameters.AddWithValue("@excelname", txtexcelname.Text)
                        com.Parameters.AddWithValue("@active", chkactive.Checked)
                        com.ExecuteNonQuery()
                        MsgBox("Record Saved", MsgBoxStyle.OkOnly, "Insert Record")
                    End If
                Else
                    ' The script name is added last to match the final placeholder in the where
                    ' clause.
                    com = New OleDbCommand("update excelitems set shortname=?,excelname=?,active=? where scriptname=? ", con)
                    com.Parameters.AddWithValue("@shortname", txtshort.Text)
                    com.Parameters.AddWithValue("@excelname", txtexcelname.Text)
                    com.Parameters.AddWithValue("@active", chkactive.Checked)
                    com.Parameters.AddWithValue("@scriptname", txtscript.Text)
                    com.ExecuteNonQuery()

                    ' The new short name is also copied to scriptinfo rows for the same script.
                    com1 = New OleDbCommand("update scriptinfo set shortname=? where scriptname=? ", con)
                    com1.Parameters.AddWithValue("@shortname", txtshort.Text)
                    com1.Parameters.AddWithValue("@scriptname", txtscript.Text)
                    com1.ExecuteNonQuery()

                    MsgBox("Record Updated", MsgBoxStyle.OkOnly, "Update Record")
                End If
            End If
            ClearText()
            EnableText(False)
            EnableButton(True)
            ShowGrid()
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        ClearText()
        EnableText(False)
        EnableButton(True)
        ShowGrid()
        ' Moves focus to a label, away from the now disabled input fields.
        Label3.Focus()
    End Sub

End Class
