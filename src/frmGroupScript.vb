''' <summary>
''' Edits which scripts belong to a group, stored as rows of the groupscript table, and shows all of
''' those rows in a grid. The form is either browsing (inputs locked, New/Edit/Delete active) or
''' editing (inputs open, only Save/Cancel active); EnableText and EnableButton switch between the
''' two, and Save or Cancel return to browsing. Picking a group in the combo, or clicking a grid row
''' that sets it, reloads the right-hand list from the database. The left list holds every available
''' script name, and Save replaces the group's stored rows with the right list in its current order.
''' </summary>
Public Class frmGroupScript
    Dim flag As Boolean
    ''' <summary>
    ''' The handlers reuse these as the clicked grid row and as loop bounds and counters, and each
    ''' handler sets them before reading them.
    ''' </summary>
    Dim pos, n, i As Integer
    Dim script As String
    Public Sub EnableText(ByVal enable As Boolean)
        cmbgroup.Enabled = enable
        lstfrom.Enabled = enable
        lstto.Enabled = enable
        cmdadd.Enabled = enable
        cmdaddall.Enabled = enable
        cmdremove.Enabled = enable
        cmdremoveall.Enabled = enable
    End Sub
    ''' <summary>
    ''' Save and Cancel always take the opposite state to the other three buttons, so False gives
    ''' edit mode and True gives browse mode.
    ''' </summary>
    Public Sub EnableButton(ByVal enable As Boolean)
        cmdnew.Enabled = enable
        cmdedit.Enabled = enable
        cmdsave.Enabled = Not (enable)
        cmddelete.Enabled = enable
        cmdcancel.Enabled = Not (enable)
    End Sub
    ''' <summary>
    ''' Setting the text to empty also fires cmbgroup_TextChanged, which does nothing for an empty
    ''' name, so the cleared right list stays empty.
    ''' </summary>
    Public Sub ClearText()
        cmbgroup.Text = ""
        cmbgroup.SelectedIndex = -1
        lstto.Items.Clear()
    End Sub
    ''' <summary>
    ''' Fixed groups are listed before variable groups, and each block is sorted on its own, so the
    ''' combo as a whole is not in one alphabetical order.
    ''' </summary>
    Public Sub FillClient()
        cmbgroup.Items.Clear()

        com = New System.Data.OleDb.OleDbCommand("select groupname from fixedgroup where samescripts=True order by groupname", con)
        dr = com.ExecuteReader
        While dr.Read = True
            cmbgroup.Items.Add(dr("groupname"))
        End While
        dr.Close()

        com = New System.Data.OleDb.OleDbCommand("select groupname from variablegroup where samescripts=True order by groupname", con)
        dr = com.ExecuteReader
        While dr.Read = True
            cmbgroup.Items.Add(dr("groupname"))
        End While
        dr.Close()
    End Sub
    ''' <summary>
    ''' Names from the four tables are appended one table after another and each block is sorted
    ''' separately; a name found in more than one table appears more than once.
    ''' </summary>
    Public Sub FillLstFrom()
        lstfrom.Items.Clear()

        com = New System.Data.OleDb.OleDbCommand("select * from scriptmaster order by scriptname", con)
        dr = com.ExecuteReader
        While dr.Read = True
            lstfrom.Items.Add(dr("scriptname"))
        End While
        dr.Close()

        com = New System.Data.OleDb.OleDbCommand("select * from itemmaster order by scriptname", con)
        dr = com.ExecuteReader
        While dr.Read = True
            lstfrom.Items.Add(dr("scriptname"))
        End While
        dr.Close()

        com = New System.Data.OleDb.OleDbCommand("select * from formulamaster order by scriptname", con)
        dr = com.ExecuteReader
        While dr.Read = True
            lstfrom.Items.Add(dr("scriptname"))
        End While
        dr.Close()

        com = New System.Data.OleDb.OleDbCommand("select * from excelitems order by scriptname", con)
        dr = com.ExecuteReader
        While dr.Read = True
            lstfrom.Items.Add(dr("scriptname"))
        End While
        dr.Close()
    End Sub

    Private Sub frmGroupScript_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The adapter has to exist before ShowGrid, which fills from it, and every later
            ' ShowGrid call reuses this same query.
            da = New System.Data.OleDb.OleDbDataAdapter("select GroupName,ScriptName from groupscript order by groupname", con)
            ShowGrid()
            FillClient()
            EnableText(False)
            EnableButton(True)
            ClearText()
            FillLstFrom()
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' A new DataTable on each call keeps the grid and the count label from showing rows left over
    ''' from an earlier fill.
    ''' </summary>
    Private Sub ShowGrid()
        Try
            Dim dt As New DataTable
            da.Fill(dt)
            lblcount.Text = dt.Rows.Count & " Records"
            dgcliscript.DataSource = dt
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub cmdnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdnew.Click
        EnableText(True)
        EnableButton(False)
        ClearText()
        cmbgroup.Focus()
    End Sub

    ''' <summary>
    ''' Edit does nothing until a group name is present. The combo stays locked so Save writes back
    ''' under the same name.
    ''' </summary>
    Private Sub cmdedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdedit.Click
        If cmbgroup.Text <> "" Then
            EnableText(True)
            EnableButton(False)
            cmbgroup.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Save deletes every stored row for the group and then inserts one row per right-list item in
    ''' list order, so order changes made with Up/Down are kept. An empty right list leaves the
    ''' group with no rows. Each row gets True in its third column.
    ''' </summary>
    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        Try
            com = New System.Data.OleDb.OleDbCommand("delete from groupscript where groupname=? ", con)
            com.Parameters.AddWithValue("@groupname", cmbgroup.Text)
            com.ExecuteNonQuery()
            n = lstto.Items.Count
            For i = 0 To n - 1
                script = lstto.Items(i).ToString
                com = New System.Data.OleDb.OleDbCommand("insert into groupscript values(?,?,True) ", con)
                com.Parameters.AddWithValue("@groupname", cmbgroup.Text)
                com.Parameters.AddWithValue("@scriptname", script)
                com.ExecuteNonQuery()
            Next i
            MsgBox("Record Saved", MsgBoxStyle.OkOnly, "Insert Record")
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

    ''' <summary>
    ''' Deletes every row for whatever name is in the combo, without asking for confirmation and
    ''' without needing edit mode.
    ''' </summary>
    Private Sub cmddelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddelete.Click
        Try
            com = New System.Data.OleDb.OleDbCommand("delete from groupscript where groupname=? ", con)
            com.Parameters.AddWithValue("@groupname", cmbgroup.Text)
            com.ExecuteNonQuery()
            MsgBox("Record Deleted", MsgBoxStyle.OkOnly, "Delete Record")
            ClearText()
            ShowGrid()
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        ClearText()
        EnableText(False)
        EnableButton(True)
        ShowGrid()
        Label2.Focus()
    End Sub
    ''' <summary>
    ''' Selected items already on the right are skipped; for example, selecting A and B when A is
    ''' already listed adds only B.
    ''' </summary>
    Private Sub cmdadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdadd.Click
        n = lstfrom.SelectedItems.Count
        For i = 0 To n - 1
            If lstto.Items.Contains(lstfrom.SelectedItems.Item(i)) = True Then
            Else
                lstto.Items.Add(lstfrom.SelectedItems.Item(i))
            End If
        Next i
        lstfrom.ClearSelected()
    End Sub

    Private Sub cmdaddall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdaddall.Click
        n = lstfrom.Items.Count
        For i = 0 To n - 1
            If lstto.Items.Contains(lstfrom.Items.Item(i)) = True Then

            Else
                lstto.Items.Add(lstfrom.Items.Item(i).ToString)
            End If

        Next i
    End Sub

    ''' <summary>
    ''' Each pass removes the item at the current SelectedIndex, and the loop runs once for each
    ''' item that was selected when the click began.
    ''' </summary>
    Private Sub cmdremove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdremove.Click
        n = lstto.SelectedItems.Count
        For i = 0 To n - 1
            lstto.Items.RemoveAt(lstto.SelectedIndex)
        Next i
        lstto.ClearSelected()
    End Sub

    Private Sub cmdremoveall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdremoveall.Click
        lstto.Items.Clear()
    End Sub

    ''' <summary>
    ''' Grid clicks only count in browse mode, which is when Save is disabled. Column 0 of the query
    ''' is GroupName, and putting it in the combo fires TextChanged, which loads that group's
    ''' scripts.
    ''' </summary>
    Private Sub dgcliscript_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgcliscript.Click
        If cmdsave.Enabled = False Then
            pos = ClickedRow(dgcliscript)
            If pos < 0 Then Exit Sub
            cmbgroup.Text = CStr(dgcliscript.Item(pos, 0))
        End If
    End Sub

    ''' <summary>
    ''' Loads the same rows as cmbgroup_TextChanged, so leaving the combo reloads the right list
    ''' from the database and drops any unsaved changes to it.
    ''' </summary>
    Private Sub cmbgroup_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbgroup.LostFocus
        If cmbgroup.Text <> "" Then
            lstto.Items.Clear()
            com1 = New System.Data.OleDb.OleDbCommand("select * from groupscript where groupname=? ", con)
            com1.Parameters.AddWithValue("@groupname", cmbgroup.Text)
            dr1 = com1.ExecuteReader
            While dr1.Read = True
                lstto.Items.Add(dr1("scriptname"))
            End While
            dr1.Close()
        End If
    End Sub

    ''' <summary>
    ''' Runs on every keystroke as well as on selection. Each run clears the right list and refills
    ''' it with the stored scripts for the current text, so a partly typed name usually gives an
    ''' empty list.
    ''' </summary>
    Private Sub cmbgroup_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbgroup.TextChanged, cmbgroup.SelectedIndexChanged
        If cmbgroup.Text <> "" Then
            lstto.Items.Clear()
            com1 = New System.Data.OleDb.OleDbCommand("select * from groupscript where groupname=? ", con)
            com1.Parameters.AddWithValue("@groupname", cmbgroup.Text)
            dr1 = com1.ExecuteReader
            While dr1.Read = True
                lstto.Items.Add(dr1("scriptname"))
            End While
            dr1.Close()
        End If
    End Sub
    ''' <summary>
    ''' Moves the selected item one place down and keeps it selected; for example, the item at index
    ''' 2 of 5 goes to index 3. The last item, or having nothing selected, leaves the list
    ''' unchanged.
    ''' </summary>
    Private Sub cmddown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmddown.Click
        Dim oItem = lstto.SelectedItem
        If Not (oItem Is Nothing) Then
            Dim nIndex As Integer = lstto.Items.IndexOf(oItem)
            If nIndex < lstto.Items.Count - 1 Then
                lstto.Items.RemoveAt(nIndex)
                nIndex += 1
                lstto.Items.Insert(nIndex, oItem)
                lstto.SelectedIndex = nIndex
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors cmddown_Click: an item at index 3 moves to 2, and the first item stays where it is.
    ''' </summary>
    Private Sub cmdup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdup.Click
        Dim oItem = lstto.SelectedItem
        If oItem IsNot Nothing Then
            Dim nIndex As Integer = lstto.Items.IndexOf(oItem)
            If nIndex <> 0 Then
                lstto.Items.RemoveAt(nIndex)
                nIndex -= 1
                lstto.Items.Insert(nIndex, oItem)
                lstto.SelectedIndex = nIndex
            End If
        End If
    End Sub
End Class
