' Maintains the scriptmaster table: it lists every row in a grid, lets the user add, edit or
' delete one script, and bulk-loads rows from an Excel workbook. The form switches between a
' browse mode and an edit mode through EnableText and EnableButton, and the Save button's enabled
' state tells the grid handler which mode is active. Add and Edit record their choice in context,
' which Save then reads to pick an insert or an update. Every change ends by calling ShowGrid,
' which re-queries through the adapter built at load time.
Imports System.Data.OleDb
Imports Microsoft.Office.Interop.excel.XlRgbColor
Imports Microsoft.Office.Interop.excel

Public Class frmScript
    ''' <summary>
    ''' Save clears this before calling checkAlready, which sets it True when the name already
    ''' exists, and the insert runs only while it stays False.
    ''' </summary>
    Dim flag As Boolean
    ''' <summary>
    ''' Holds the grid row index from the last click; a negative value means no row was hit and the
    ''' click is ignored.
    ''' </summary>
    Dim pos As Integer

    ''' <summary>
    ''' Set to "Add" or "Edit" by the buttons; Save treats any value other than "Add" as an update.
    ''' </summary>
    Dim context As String
    Dim s, str, filename As String
    Dim i, j, k As Integer

    Sub EnableText(ByVal enable As Boolean)

        GroupBox1.Enabled = enable
        txtscript.Enabled = enable
        txtshort.Enabled = enable
        chkactive.Enabled = enable

    End Sub

    ''' <summary>
    ''' True gives browse mode (Add, Edit and Delete on; Save and Cancel off), and False gives the
    ''' reverse; dgscript_Click relies on cmdsave.Enabled to detect the mode.
    ''' </summary>
    Sub EnableButton(ByVal enable As Boolean)

        cmdadd.Enabled = enable
        cmdedit.Enabled = enable
        cmdsave.Enabled = Not (enable)
        cmddelete.Enabled = enable
        cmdcancel.Enabled = Not (enable)

    End Sub

    ''' <summary>
    ''' Resets the type to Stock and leaves active unchecked; Add re-checks active afterwards.
    ''' </summary>
    Sub ClearText()
        txtscript.Clear()
        txtshort.Clear()
        chkactive.Checked = False
        rdostock.Checked = True
    End Sub

    ''' <summary>
    ''' Builds the adapter with the ordered select that every later ShowGrid call reuses, so it must
    ''' be set before the first ShowGrid, then starts the form in browse mode.
    ''' </summary>
    Private Sub frmScript_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            da = New OleDbDataAdapter("select * from scriptmaster order by scriptname", con)
            ShowGrid()

            EnableText(False)
            EnableButton(True)
        Catch ex As Exception
            MsgBox(ex.Message + ex.StackTrace, MsgBoxStyle.OkOnly, "Error")

        End Try
    End Sub

    ''' <summary>
    ''' Fills a new DataTable on each call, so the grid and the count label show the table as it is
    ''' after the latest change.
    ''' </summary>
    Private Sub ShowGrid()
        Try
            Dim t As DataTable
            t = New DataTable
            da.Fill(t)
            lblcount.Text = t.Rows.Count & " Records"
            dgscript.DataSource = t
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub


    Private Sub cmdadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdadd.Click

        ' ClearText runs after the mode switch and unchecks active, which is why active is checked
        ' again on the next line.
        context = "Add"
        EnableText(True)
        EnableButton(False)
        ClearText()
        chkactive.Checked = True
        txtscript.Focus()
    End Sub

    Private Sub cmdedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdedit.Click
        ' With no row loaded, Edit does nothing; otherwise the name box stays locked because the
        ' update uses it as the key in its where clause.
        If txtscript.Text = "" Then
        Else
            context = "Edit"
            EnableText(True)
            EnableButton(False)
            txtscript.Enabled = False
            txtshort.Focus()
        End If
    End Sub

    Private Sub txtscript_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtscript.Validated
        ' The name is converted to upper case as focus leaves the box, before Save uses it to
        ' check for duplicates or to match rows.
        txtscript.Text = StrConv(txtscript.Text, vbUpperCase)
    End Sub

    Private Sub dgscript_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgscript.Click
        ' Rows load only in browse mode, so a click during add or edit cannot overwrite the values
        ' being typed.
        If cmdsave.Enabled = False Then
            pos = ClickedRow(dgscript)
            If pos < 0 Then Exit Sub

            ' Columns are read by position as name, short name, type and active; any type text
            ' other than "Stock" selects Commodity.
            txtscript.Text = dgscript.Item(pos, 0)
            txtshort.Text = dgscript.Item(pos, 1)
            s = dgscript.Item(pos, 2)
            If s = "Stock" Then
                rdostock.Checked = True
            Else
                rdocommodity.Checked = True
            End If
            chkactive.Checked = dgscript.Item(pos, 3)
        End If
    End Sub

    Private Sub cmddelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddelete.Click
        ' Nothing is deleted while no script name is loaded.
        If txtscript.Text = "" Then Exit Sub

        Try
            ' Rows with this name are deleted from scriptmaster, scriptinfo, clientscript and
            ' groupscript in that order, each as a separate command; an exception stops the
            ' remaining deletes and shows the child-table message.
            com = New OleDbCommand("delete from scriptmaster where scriptname=? ", con)
            com.Parameters.AddWithValue("@scriptname", Me.txtscript.Text)
            com.ExecuteNonQuery()

            com1 = New OleDbCommand("delete from scriptinfo where scriptname=? ", con)
            com1.Parameters.AddWithValue("@scriptname", Me.txtscript.Text)
            com1.ExecuteNonQuery()

            com = New OleDbCommand("delete from clientscript where scriptname=? ", con)
            com.Parameters.AddWithValue("@scriptname", Me.txtscript.Text)
            com.ExecuteNonQuery()

            com = New OleDbCommand("delete from groupscript where scriptname=? ", con)
            com.Parameters.AddWithValue("@scriptname", Me.txtscript.Text)
            com.ExecuteNonQuery()

            MsgBox("Record Deleted", MsgBoxStyle.OkOnly, "Delete Record")
            ClearText()
            ShowGrid()
        Catch ex As Exception
            MsgBox("Child Table have Records Related to this.First remove records from child table." & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, "First Remove Data from Child Table")
        End Try
    End Sub


    'Check Record Already Exist or Not
    Sub checkAlready()
        ' This only ever sets flag to True and never resets it, so the caller must clear it first;
        ' the reader is closed before the caller runs its insert.
        com = New OleDbCommand("select * from scriptmaster where scriptname=? ", con)
        com.Parameters.AddWithValue("@scriptname", Me.txtscript.Text)
        dr = com.ExecuteReader
        If dr.Read Then
            flag = True
            MsgBox("Record Already Exist.", MsgBoxStyle.OkOnly, "Exist")
        End If
        dr.Close()
    End Sub


    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click

        Dim s As String

        Try
            ' An empty name skips both writes, but the steps after this If still return the form
            ' to browse mode.
            If txtscript.Text = "" Then
            Else
                ' These are the same two strings that dgscript_Click compares when it loads a row.
                If rdostock.Checked Then
                    s = "Stock"
                Else
                    s = "Commodity"
                End If

                If context = "Add" Then

                    flag = False
                    checkAlready()
                    If flag = False Then
                        ' The insert lists no column names, so the four values must follow the
                        ' table's column order: name, short name, type, active.
                        com = New OleDbCommand("insert into scriptmaster values (?,?,?,? ) ", con)
                        com.Parameters.AddWithValue("@scriptname", txtscript.Text)
                        com.Parameters.AddWithValue("@shortname", txtshort.Text)
                        com.Parameters.AddWithValue("@scripttype", s)
                        com.Parameters.AddWithValue("@active", chkactive.Checked)
                        com.ExecuteNonQuery()
                        MsgBox("Record Saved", MsgBoxStyle.OkOnly, "Insert Record")
                    End If

                Else

                    ' OleDb binds ? placeholders by position rather than by name, so parameters
                    ' are added in placeholder order, with scriptname last.
                    com = New OleDbCommand("update scriptmaster set shortname=?,scripttype=?,active=? where scriptname=? ", con)
                    com.Parameters.AddWithValue("@shortname", Me.txtshort.Text)
                    com.Parameters.AddWithValue("@scripttype", s)
                    com.Parameters.AddWithValue("@active", Me.chkactive.Checked)
                    com.Parameters.AddWithValue("@scriptname", Me.txtscript.Text)
                    com.ExecuteNonQuery()
                    ' The new short name is also copied to scriptinfo rows that have the same
                    ' script name.
                    com1 = New OleDbCommand("update scriptinfo set shortname=? where scriptname=? ", con)
                    com1.Parameters.AddWithValue("@shortname", Me.txtshort.Text)
                    com1.Parameters.AddWithValue("@scriptname", Me.txtscript.Text)
                    com1.ExecuteNonQuery()
                    MsgBox("Record Updated", MsgBoxStyle.OkOnly, "Update Record")
                End If

            End If

            ' After an insert, a duplicate, an update or an empty name, the form returns to browse
            ' mode and the grid is refreshed.
            ClearText()
            EnableText(False)
            EnableButton(True)
            ShowGrid()

        Catch ex As Exception
            MsgBox(ex.Message + ex.StackTrace, MsgBoxStyle.OkOnly, "Error")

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
        ' Focus moves to a label so that no input box keeps it once the inputs are disabled.
        label1.Focus()
    End Sub

    Private Sub cmdsample_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsample.Click
        ' Opens SampleScript.xls from the application folder in a visible Excel instance and
        ' leaves it open for the user; nothing here closes it.
        Dim oExcel As Microsoft.Office.Interop.Excel.Application
        Dim oBooks As Microsoft.Office.Interop.Excel.Workbook
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet

        'Start Excel and get Application object.
        oExcel = New Microsoft.Office.Interop.Excel.ApplicationClass
        oExcel.Visible = True
        'Open the sample workbook.
        oBooks = oExcel.Workbooks.Open(AppPath + "\SampleScript.xls")
        oSheet = oBooks.Worksheets("Sheet1")

        oSheet.Activate()

    End Sub

    Private Sub cmdimport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdimport.Click

        OpenFileDialog1.InitialDirectory = "C:\"
        ' In a filter string the text before the bar is the label and the text after it is the
        ' pattern, so this filter shows files of every type.
        OpenFileDialog1.Filter = "*.xls|*.*"
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.ShowDialog()

        Str = OpenFileDialog1.FileName
        filename = str

        ' The dialog returns an empty name when cancelled, so nothing is imported.
        If str = "" Then
        Else
            Dim oexcel As Microsoft.Office.Interop.Excel.ApplicationClass = Nothing
            Dim oBooks As Microsoft.Office.Interop.Excel.Workbook = Nothing ' Declare A Workbooks Object
            Try
                oexcel = New Microsoft.Office.Interop.Excel.ApplicationClass ' Instantiate A New Instance Of Excel
                Dim osheets As Microsoft.Office.Interop.Excel.Worksheet ' Declare A Worksheets Object
                oBooks = oexcel.Workbooks.Open(filename) ' Open The Workbook
                osheets = oBooks.Worksheets("Sheet1") ' Assign The Worksheet To oSheets

                ' Data starts at row 2 and the loop stops at the first row whose column A is
                ' empty, with a cap of 100000 rows; for example, names in A2 to A4 import rows 2,
                ' 3 and 4 and stop at row 5.
                For K = 2 To 100000 Step 1 ' Loop Through rows starting at row 2
                    If osheets.Range("A" & k).Value <> Nothing Then ' Loop till null value is found in row k, column 1
                        ' Character code 65 is "A", and it is incremented for each column, so
                        ' Chr(j) gives A, B, C and D and fills values1(1) to values1(4).
                        j = 65
                        Dim values1(10) As String
                        For i = 1 To 4 Step 1 ' Loop Through column 1 to 4 (A to D)
                            values1(i) = osheets.Range(Chr(j) & k).Value ' Assign Values To The Array values1
                            j += 1
                        Next
                        ' Each row is an upsert: an existing name updates that row, and any other
                        ' name inserts a new one; If(x, "") turns an empty cell's Nothing into an
                        ' empty string.
                        com = New OleDbCommand("select * from scriptmaster where scriptname=? ", con)
                        com.Parameters.AddWithValue("@scriptname", If(values1(1), ""))
                        dr = com.ExecuteReader
                        If dr.Read Then
                            com1 = New OleDbCommand("update scriptmaster set shortname=?,scripttype=?,active=? where scriptname=? ", con)
                            com1.Parameters.AddWithValue("@shortname", If(values1(2), ""))
                            com1.Parameters.AddWithValue("@scripttype", If(values1(3), ""))
                            ' The active value is passed as the text from column D, not as a
                            ' Boolean.
                            com1.Parameters.AddWithValue("@active", If(values1(4), ""))
                            com1.Parameters.AddWithValue("@scriptname", If(values1(1), ""))
                            com1.ExecuteNonQuery()
                        Else
                            com1 = New OleDbCommand("insert into scriptmaster values (?,?,?,? )", con)
                            com1.Parameters.AddWithValue("@scriptname", If(values1(1), ""))
                            com1.Parameters.AddWithValue("@shortname", If(values1(2), ""))
                            com1.Parameters.AddWithValue("@scripttype", If(values1(3), ""))
                            com1.Parameters.AddWithValue("@active", If(values1(4), ""))
                            com1.ExecuteNonQuery()
                        End If
                        ' The write runs while the lookup reader is still open, and the reader is
                        ' closed only after it.
                        dr.Close()
                    Else
                        Exit For
                    End If
                Next

                ' End Of Getting And Updating Values ......
                oBooks.Close()
                oexcel.Quit()
                ' Setting these to Nothing makes the Finally block skip a second Close and Quit
                ' after a normal run.
                osheets = Nothing
                oBooks = Nothing
                oexcel = Nothing
                ShowGrid()
            Catch ex As Exception
                ' The reader may still be open from the row that failed, and an open reader keeps
                ' the connection busy for later commands.
                If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
                MsgBox(ex.ToString + vbCrLf + ex.Message)
            Finally
                ' After a failure, this closes the workbook and quits Excel so that no hidden
                ' Excel process is left behind.
                If oBooks IsNot Nothing Then oBooks.Close()
                If oexcel IsNot Nothing Then oexcel.Quit()
            End Try
        End If
    End Sub     ' End Of Import Button
End Class
