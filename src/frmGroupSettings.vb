''' <summary>
''' A form for maintaining the gsettings table, which holds one row of settings per group name. On
''' load it binds a grid through the data adapter da and fills the group combo from both fixed and
''' variable groups. Add and Edit set context and switch the form into editing mode. Save then
''' inserts or updates depending on context, and it and Cancel return the form to browse mode and
''' reload the grid. A grid click in browse mode copies the clicked row into the inputs.
''' </summary>
Public Class frmGroupSettings
    ''' <summary>
    ''' Save sets this to False before calling checkAlready, which sets it to True when a row with
    ''' the same group name exists, and it inserts only while it stays False.
    ''' </summary>
    Dim flag As Boolean
    Dim pos As Integer
    ''' <summary>
    ''' Holds "Add" or "Edit", set by those buttons; Save treats any value other than "Add" as an
    ''' update.
    ''' </summary>
    Dim context As String
    Dim s, str, filename As String
    Dim i, j, k As Integer

    Public Sub EnableText(ByVal enable As Boolean)
        cmbgroup.Enabled = enable
        txtURL.Enabled = enable
        txtrequest.Enabled = enable
        txtresponse.Enabled = enable
        txtthreadcount.Enabled = enable
        cmbmobformat.Enabled = enable
    End Sub
    ''' <summary>
    ''' True gives browse mode (Add, Edit and Delete on, Save and Cancel off) and False gives
    ''' editing mode, so Save's enabled state tells the grid click which mode is active.
    ''' </summary>
    Public Sub EnableButton(ByVal enable As Boolean)
        cmdadd.Enabled = enable
        cmdedit.Enabled = enable
        cmdsave.Enabled = Not (enable)
        cmddelete.Enabled = enable
        cmdcancel.Enabled = Not (enable)
    End Sub
    Public Sub ClearText()
        cmbgroup.Text = ""
        txtURL.Clear()
        txtrequest.Clear()
        txtresponse.Clear()
        txtthreadcount.Clear()
        cmbmobformat.Text = ""
    End Sub

    ''' <summary>
    ''' Fixed groups are listed first in name order, then variable groups in name order, so the two
    ''' lists are not merged or deduplicated.
    ''' </summary>
    Public Sub FillGroup()
        cmbgroup.Items.Clear()
        com = New OleDb.OleDbCommand("select groupname from fixedgroup where samescripts=True order by groupname", con)
        dr = com.ExecuteReader
        While dr.Read
            cmbgroup.Items.Add(dr("groupname"))
        End While
        ' The first reader is closed before the second query runs on the same connection.
        dr.Close()
        com = New OleDb.OleDbCommand("select groupname from variablegroup where samescripts=True order by groupname", con)
        dr = com.ExecuteReader
        While dr.Read
            cmbgroup.Items.Add(dr("groupname"))
        End While
        dr.Close()
    End Sub

    Private Sub frmGroupSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The adapter is kept so that ShowGrid can rerun the same query on every refresh, so
            ' it must be set before ShowGrid is first called.
            da = New OleDb.OleDbDataAdapter("select * from gsettings order by groupname", con)
            ShowGrid()
            EnableText(False)
            EnableButton(True)
            FillGroup()
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, , "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Fills a new DataTable on each call and replaces the grid source, so the label reads, for
    ''' example, "3 Records" for three rows.
    ''' </summary>
    Private Sub ShowGrid()
        Try
            Dim dt As New DataTable
            da.Fill(dt)
            lblcount.Text = dt.Rows.Count & " Records"
            dggsettings.DataSource = dt
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub cmdadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdadd.Click
        context = "Add"
        EnableText(True)
        EnableButton(False)
        ClearText()
        cmbgroup.Focus()
    End Sub

    Private Sub cmdedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdedit.Click
        ' Editing needs a group name, which is usually filled in by a grid click, and an empty
        ' name does nothing.
        If (cmbgroup.Text = "") Then
        Else
            context = "Edit"
            EnableText(True)
            EnableButton(False)
            ' The group name is locked because the update uses it as the key in its where clause.
            cmbgroup.Enabled = False
            txtURL.Focus()
        End If
    End Sub

    Private Sub dggsettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dggsettings.Click
        ' Runs only in browse mode so that a click during add or edit does not overwrite typed
        ' values; columns 0 to 5 are read in the table's column order.
        If Not (cmdsave.Enabled) Then
            pos = ClickedRow(dggsettings)
            ' A negative position is treated as no row, and nothing is copied.
            If pos < 0 Then Exit Sub
            cmbgroup.Text = dggsettings.Item(pos, 0)
            txtURL.Text = dggsettings.Item(pos, 1)
            cmbmobformat.Text = dggsettings.Item(pos, 2)
            txtrequest.Text = dggsettings.Item(pos, 3)
            txtthreadcount.Text = dggsettings.Item(pos, 4)
            txtresponse.Text = dggsettings.Item(pos, 5)
        End If
    End Sub

    Private Sub cmddelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddelete.Click
        Try
            ' Deletes by the group name currently shown, and the message appears only when a row
            ' was removed; any exception is reported as a child-record conflict.
            com = New OleDb.OleDbCommand("delete from gsettings where groupname=?", con)
            com.Parameters.AddWithValue("@groupname", cmbgroup.Text)
            If com.ExecuteNonQuery() > 0 Then
                MsgBox("Record Deleted", , "Delete Record")
            End If
            ClearText()
            ShowGrid()
        Catch ex As Exception
            MsgBox("Child Table have Records Related to this.First remove records from child table." & vbNewLine & ex.Message, , "First Remove Data from Child Table")
        End Try
    End Sub

    Sub checkAlready()
        com = New OleDb.OleDbCommand("select * from gsettings where groupname=?", con)
        com.Parameters.AddWithValue("@groupname", cmbgroup.Text)
        dr = com.ExecuteReader
        If dr.Read Then
            flag = True
            MsgBox("Record Already Exist.", , "Exist")
        End If
        dr.Close()
    End Sub

    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        Try
            ' An empty group name skips the database work but still resets the form below.
            If (cmbgroup.Text = "") Then
            Else
                If (context = "Add") Then
                    flag = False
                    checkAlready()
                    If Not (flag) Then
                        ' OleDb binds each ? by position rather than by name, so values must
                        ' follow the table's column order.
                        com = New OleDb.OleDbCommand("insert into gsettings values (?,?,?,?,?,?)", con)
                        com.Parameters.AddWithValue("@groupname", cmbgroup.Text)
                        com.Parameters.AddWithValue("@interneturl", txtURL.Text)
                        com.Parameters.AddWithValue("@mobileformat", cmbmobformat.Text)
                        com.Parameters.AddWithValue("@mobperrequest", txtrequest.Text)
                        com.Parameters.AddWithValue("@threadcount", txtthreadcount.Text)
                        com.Parameters.AddWithValue("@response", txtresponse.Text)
                        com.ExecuteNonQuery()
                        MsgBox("Record Saved", , "Insert Record")
                    End If
                Else
                    com = New OleDb.OleDbCommand("update gsettings set interneturl=?,mobileformat=?,mobperrequest=?,threadcount=?,response=? where groupname=?", con)
                    com.Parameters.AddWithValue("@interneturl", txtURL.Text)
                    com.Parameters.AddWithValue("@mobileformat", cmbmobformat.Text)
                    com.Parameters.AddWithValue("@mobperrequest", txtrequest.Text)
                    com.Parameters.AddWithValue("@threadcount", txtthreadcount.Text)
                    com.Parameters.AddWithValue("@response", txtresponse.Text)
                    ' The group name goes last because it fills the where placeholder.
                    com.Parameters.AddWithValue("@groupname", cmbgroup.Text)
                    com.ExecuteNonQuery()
                    MsgBox("Record Updated", , "Update Record")
                End If
            End If
            ' The form returns to browse mode even after a duplicate was found, so the typed
            ' values are discarded.
            ClearText()
            EnableText(False)
            EnableButton(True)
            ShowGrid()
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, , "Error")
        End Try
    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Discards any edits and reloads the grid from the table.
    ''' </summary>
    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        ClearText()
        EnableText(False)
        EnableButton(True)
        ShowGrid()
        Label1.Focus()
    End Sub
End Class
