''' <summary>
''' Maintains the datesetting table, where each row is an item name followed by six month values
''' (current, near, far, far1, far2, far3) kept as text. On load a data adapter is built and reused
''' by ShowGrid to refill the grid. While the form is browsing, clicking a grid row copies that row
''' into the text boxes. Add and Edit unlock the inputs and record a mode string, and Save later
''' reads it to choose between insert and update. Closing a date picker copies its text into the
''' matching box. An import reads an Excel sheet whose rows are grouped by item name and replaces
''' each item's table row.
''' </summary>
Public Class frmDateSetting
    ''' <summary>
    ''' Save resets this to False, and checkAlready sets it to True when the item name already
    ''' exists; an insert happens only while it is still False.
    ''' </summary>
    Dim flag As Boolean
    ''' <summary>
    ''' Index of the grid row most recently loaded into the text boxes.
    ''' </summary>
    Dim pos As Integer
    ''' <summary>
    ''' Holds "Add" or "Edit". Save treats any value other than "Add" as an update.
    ''' </summary>
    Dim context As String
    ''' <summary>
    ''' Path chosen in the import dialog. It is an empty string when the dialog is cancelled,
    ''' because FileName is cleared before the dialog is shown.
    ''' </summary>
    Dim str As String
    Dim filename As String

    ''' <summary>
    ''' Switches all seven text boxes and six date pickers together. Edit disables txtItem again
    ''' afterwards, because the item name is the key used in the update's where clause.
    ''' </summary>
    Public Sub EnableText(ByVal enable As Boolean)
        txtItem.Enabled = enable
        txtcurrent.Enabled = enable
        txtnear.Enabled = enable
        txtfar.Enabled = enable
        txtfar1.Enabled = enable
        txtfar2.Enabled = enable
        txtfar3.Enabled = enable
        dtpcurrent.Enabled = enable
        dtpnear.Enabled = enable
        dtpfar.Enabled = enable
        dtpfar1.Enabled = enable
        dtpfar2.Enabled = enable
        dtpfar3.Enabled = enable
    End Sub

    ''' <summary>
    ''' Puts Save and Cancel in the opposite state to Add, Edit and Delete, so True means browsing
    ''' and False means editing. The grid click handler reads cmdsave.Enabled as this mode.
    ''' </summary>
    Public Sub EnableButton(ByVal enable As Boolean)
        cmdadd.Enabled = enable
        cmdedit.Enabled = enable
        cmdsave.Enabled = Not enable
        cmddelete.Enabled = enable
        cmdcancel.Enabled = Not enable
    End Sub

    ''' <summary>
    ''' Clears only the text boxes; the date pickers keep their last values.
    ''' </summary>
    Public Sub ClearText()
        txtItem.Clear()
        txtcurrent.Clear()
        txtnear.Clear()
        txtfar.Clear()
        txtfar1.Clear()
        txtfar2.Clear()
        txtfar3.Clear()
    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

    Private Sub frmSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' This query is kept in da, so every later ShowGrid call repeats it and lists items
            ' sorted by name.
            da = New OleDb.OleDbDataAdapter("select * from datesetting order by itemname", con)
            ShowGrid()
            EnableText(False)
            EnableButton(True)
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Fills a new DataTable on each call, so the grid and count label show the latest inserts,
    ''' updates and deletes; for example, 12 rows show "12 Records".
    ''' </summary>
    Private Sub ShowGrid()
        Try
            Dim dt As New DataTable
            da.Fill(dt)
            Me.lblcount.Text = dt.Rows.Count & " Records"
            dgfuture.DataSource = dt
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub cmdadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdadd.Click
        context = "Add"
        EnableText(True)
        EnableButton(False)
        ClearText()
        txtItem.Focus()
    End Sub

    Private Sub cmdedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdedit.Click
        ' Editing needs an item already loaded from the grid. If the name is blank, the mode does
        ' not change.
        If txtItem.Text <> "" Then
            context = "Edit"
            EnableText(True)
            EnableButton(False)
            txtItem.Enabled = False
            dtpcurrent.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Only ever sets flag to True, so the caller must reset it first. The reader is closed before
    ''' returning, which frees the connection for the insert that follows.
    ''' </summary>
    Public Sub checkAlready()
        com = New OleDb.OleDbCommand("select * from datesetting where itemname=? ", con)
        com.Parameters.AddWithValue("?", txtItem.Text)
        dr = com.ExecuteReader
        If dr.Read Then
            flag = True
            MsgBox("Record Already Exist.", MsgBoxStyle.OkOnly, "Exist")
        End If
        dr.Close()
    End Sub

    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        Try
            If txtItem.Text <> "" Then
                If context = "Add" Then
                    ' Reset here because checkAlready never sets flag back to False.
                    flag = False
                    checkAlready()
                    If flag = False Then
                        ' OleDb binds "?" parameters by position, so the values must follow the
                        ' table's column order: item name, then the six month values.
                        com = New OleDb.OleDbCommand("insert into datesetting values(?,?,?,?,?,?,?)", con)
                        com.Parameters.AddWithValue("?", txtItem.Text)
                        com.Parameters.AddWithValue("?", txtcurrent.Text)
                        com.Parameters.AddWithValue("?", txtnear.Text)
                        com.Parameters.AddWithValue("?", txtfar.Text)
                        com.Parameters.AddWithValue("?", txtfar1.Text)
                        com.Parameters.AddWithValue("?", txtfar2.Text)
                        com.Parameters.AddWithValue("?", txtfar3.Text)
                        com.ExecuteNonQuery()
                        MsgBox("Record Saved", MsgBoxStyle.OkOnly, "Insert Record")
                    End If
                Else
                    ' The item name is bound last because its "?" is the last placeholder, in the
                    ' where clause.
                    com = New OleDb.OleDbCommand("update datesetting set currentmonth=?,nearmonth=?,farmonth=?,farmonth1=?,farmonth2=?,farmonth3=? where itemname=? ", con)
                    com.Parameters.AddWithValue("?", txtcurrent.Text)
                    com.Parameters.AddWithValue("?", txtnear.Text)
                    com.Parameters.AddWithValue("?", txtfar.Text)
                    com.Parameters.AddWithValue("?", txtfar1.Text)
                    com.Parameters.AddWithValue("?", txtfar2.Text)
                    com.Parameters.AddWithValue("?", txtfar3.Text)
                    com.Parameters.AddWithValue("?", txtItem.Text)
                    com.ExecuteNonQuery()
                    MsgBox("Record Updated", MsgBoxStyle.OkOnly, "Update Record")
                End If
            End If
            ' Runs even when the name was blank or a duplicate was found, so those cases also
            ' leave edit mode and discard the input.
            ClearText()
            EnableText(False)
            EnableButton(True)
            ShowGrid()
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Deletes whatever name is in txtItem, with no mode check. Any exception is reported with the
    ''' related-records message plus the exception text.
    ''' </summary>
    Private Sub cmddelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddelete.Click
        Try
            com = New OleDb.OleDbCommand("delete from datesetting where itemname=? ", con)
            com.Parameters.AddWithValue("?", txtItem.Text)
            com.ExecuteNonQuery()
            MsgBox("Record Deleted", MsgBoxStyle.OkOnly, "Delete Record")
            ClearText()
            ShowGrid()
        Catch ex As Exception
            MsgBox("Child Table have Records Related to this.First remove records from child table." & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, "First Remove Data from Child Table")
        End Try
    End Sub

    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        ClearText()
        EnableText(False)
        EnableButton(True)
        ShowGrid()
        ' Takes focus away from the inputs that were just disabled.
        Label1.Focus()
    End Sub

    ''' <summary>
    ''' CloseUp fires only when the drop-down calendar closes, so a date typed straight into the
    ''' picker does not reach txtcurrent. The copied text uses the picker's display format.
    ''' </summary>
    Private Sub dtpcurrent_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpcurrent.CloseUp
        txtcurrent.Text = dtpcurrent.Text
    End Sub

    Private Sub dtpnear_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpnear.CloseUp
        txtnear.Text = dtpnear.Text
    End Sub

    Private Sub dtpfar_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpfar.CloseUp
        txtfar.Text = dtpfar.Text
    End Sub

    Private Sub dtpfar1_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpfar1.CloseUp
        txtfar1.Text = dtpfar1.Text
    End Sub

    Private Sub dtpfar2_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpfar2.CloseUp
        txtfar2.Text = dtpfar2.Text
    End Sub

    Private Sub dtpfar3_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpfar3.CloseUp
        txtfar3.Text = dtpfar3.Text
    End Sub

    Private Sub dgfuture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgfuture.Click
        ' Loads a row only in browse mode, so a click during Add or Edit does not overwrite the
        ' user's input.
        If cmdsave.Enabled = False Then
            pos = ClickedRow(dgfuture)
            If pos < 0 Then Exit Sub
            ' Columns 0 to 6 follow the table order. Columns 0 and 1 are assigned directly,
            ' without the empty check used for the rest.
            txtItem.Text = dgfuture.Item(pos, 0)
            txtcurrent.Text = dgfuture.Item(pos, 1)
            ' A null cell's ToString is an empty string, and VB string comparison treats Nothing
            ' as "", so empty cells give an empty text box.
            If dgfuture.Item(pos, 2).ToString <> Nothing Then
                txtnear.Text = dgfuture.Item(pos, 2)
            Else
                txtnear.Text = ""
            End If
            If dgfuture.Item(pos, 3).ToString <> Nothing Then
                txtfar.Text = dgfuture.Item(pos, 3)
            Else
                txtfar.Text = ""
            End If
            If dgfuture.Item(pos, 4).ToString <> Nothing Then
                txtfar1.Text = dgfuture.Item(pos, 4)
            Else
                txtfar1.Text = ""
            End If
            If dgfuture.Item(pos, 5).ToString <> Nothing Then
                txtfar2.Text = dgfuture.Item(pos, 5)
            Else
                txtfar2.Text = ""
            End If
            If dgfuture.Item(pos, 6).ToString <> Nothing Then
                txtfar3.Text = dgfuture.Item(pos, 6)
            Else
                txtfar3.Text = ""
            End If
        End If
    End Sub

    Private Sub cmdimport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdimport.Click
        Dim app As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim wb As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet
        Dim row As Integer
        Dim i, col As Integer
        Dim curr As String
        Dim prev As String
        Dim aa(0 To 6) As String
        Dim n As Integer

        OpenFileDialog1.InitialDirectory = "C:\"
        OpenFileDialog1.Filter = "*.xls|*.*"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()
        str = OpenFileDialog1.FileName
        filename = str
        If str <> "" Then
            Try
                app = New Microsoft.Office.Interop.Excel.Application ' tell .net which application to launch
                wb = app.Workbooks.Open(filename)    ' Load spreadsheet
                ' The sheet is found by this fixed name. Row 1 is skipped, and reading stops at
                ' the first row whose column A is empty.
                ws = wb.Worksheets("newmcxmargin")  ' Get worksheet by name
                row = 2
                While ws.Range("A" & CStr(row)).Value <> Nothing
                    col = 65
                    ' s(1) gets the column A item name and s(2) the column B value; s(0) is
                    ' unused.
                    Dim s(2) As String
                    For i = 1 To 2
                        s(i) = ws.Range(Chr(col) & CStr(row)).Value
                        col = col + 1
                    Next
                    If row = 2 Then
                        prev = s(1)
                        curr = s(1)
                    Else
                        curr = s(1)
                    End If
                    ' Consecutive rows with the same name fill aa in order. For example, rows
                    ' GOLD/d1, GOLD/d2, SILVER/d3: on reaching SILVER, GOLD is written with d1, d2
                    ' and four blanks, then aa restarts holding d3. The n <= 6 test keeps the
                    ' index inside aa, but only aa(0) to aa(5) are written.
                    If prev = curr Then
                        If n <= 6 Then aa(n) = s(2)
                        n = n + 1
                    Else
                        ' The delete before the insert makes the import overwrite an existing row
                        ' instead of adding a second row with the same name. If a name appears
                        ' again later in the sheet, that later group replaces the earlier one.
                        com1 = New OleDb.OleDbCommand("delete from datesetting where itemname=? ", con)
                        ' Appending "" passes an empty string where the cell value was Nothing.
                        com1.Parameters.AddWithValue("?", prev & "")
                        com1.ExecuteNonQuery()
                        com = New OleDb.OleDbCommand("insert into datesetting values(?,?,?,?,?,?,?)", con)
                        com.Parameters.AddWithValue("?", prev & "")
                        com.Parameters.AddWithValue("?", aa(0) & "")
                        com.Parameters.AddWithValue("?", aa(1) & "")
                        com.Parameters.AddWithValue("?", aa(2) & "")
                        com.Parameters.AddWithValue("?", aa(3) & "")
                        com.Parameters.AddWithValue("?", aa(4) & "")
                        com.Parameters.AddWithValue("?", aa(5) & "")
                        com.ExecuteNonQuery()
                        prev = curr
                        ' Clears the six slots that get written, so a short group does not inherit
                        ' values from the group before it.
                        For i = 0 To 5
                            aa(i) = ""
                        Next
                        n = 0
                        aa(n) = s(2)
                        n = n + 1
                    End If
                    row = row + 1
                End While
                ' Writes the last group, because inside the loop a group is written only when the
                ' name changes. If the sheet has no data rows, prev stays Nothing, which VB
                ' compares as equal to "", so nothing is written.
                If prev <> "" Then
                    com1 = New OleDb.OleDbCommand("delete from datesetting where itemname=? ", con)
                    com1.Parameters.AddWithValue("?", prev)
                    com1.ExecuteNonQuery()
                    com = New OleDb.OleDbCommand("insert into datesetting values(?,?,?,?,?,?,?)", con)
                    com.Parameters.AddWithValue("?", prev)
                    com.Parameters.AddWithValue("?", aa(0) & "")
                    com.Parameters.AddWithValue("?", aa(1) & "")
                    com.Parameters.AddWithValue("?", aa(2) & "")
                    com.Parameters.AddWithValue("?", aa(3) & "")
                    com.Parameters.AddWithValue("?", aa(4) & "")
                    com.Parameters.AddWithValue("?", aa(5) & "")
                    com.ExecuteNonQuery()
                End If

                ' After a successful import the references are set to Nothing, so the Finally
                ' block does not close or quit a second time. If an exception occurs, Finally does
                ' the closing.
                wb.Close()        ' Close workbook
                app.Quit()        ' Quit Excel application
                ws = Nothing
                wb = Nothing      ' Release them
                app = Nothing
                ShowGrid()
            Catch ex As Exception
                MsgBox(ex.ToString & vbCrLf & ex.Message)
            Finally
                If wb IsNot Nothing Then wb.Close()
                If app IsNot Nothing Then app.Quit()
            End Try
        End If
    End Sub

    Private Sub txtItem_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItem.Validated
        ' Names are stored in uppercase, so the duplicate check in checkAlready compares uppercase
        ' text for names entered on this form.
        txtItem.Text = StrConv(txtItem.Text, VbStrConv.Uppercase)
    End Sub
End Class
