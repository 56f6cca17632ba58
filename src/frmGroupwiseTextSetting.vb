Public Class frmGroupwiseTextSetting
    Dim flag As Boolean
    ''' <summary>
    ''' Turns the group, separator and text inputs on or off together: on while a record is being
    ''' added or edited, off while browsing.
    ''' </summary>
    Public Sub EnableText(ByVal enable As Boolean)
        cmbgroup.Enabled = enable
        rdcrlf.Enabled = enable
        rdlf.Enabled = enable
        txtsmstext.Enabled = enable

    End Sub
    ''' <summary>
    ''' Keeps two modes apart: when enable is True, New, Edit and Delete are active and Save and
    ''' Cancel are off. False gives the reverse, so Save can only be clicked during an add or edit.
    ''' </summary>
    Public Sub EnableButton(ByVal enable As Boolean)
        cmdnew.Enabled = enable
        cmdedit.Enabled = enable
        cmdsave.Enabled = Not enable
        cmddelete.Enabled = enable
        cmdcancel.Enabled = Not enable

    End Sub
    ''' <summary>
    ''' Setting cmbgroup.Text to empty raises TextChanged, but CheckExist exits at once on an empty
    ''' name, so no lookup runs.
    ''' </summary>
    Public Sub ClearText()
        cmbgroup.Text = ""
        rdcrlf.Checked = False
        rdlf.Checked = False
        txtsmstext.Clear()

    End Sub

    ''' <summary>
    ''' Rebuilds the group list on each call: "Default" first, then the fixedgroup names, then the
    ''' variablegroup names. Each block is sorted by itself, so the two are not merged, and a name
    ''' in both tables is listed twice.
    ''' </summary>
    Public Sub FillGroup()

        cmbgroup.Items.Clear()
        cmbgroup.Items.Add("Default")
        com = New OleDb.OleDbCommand("select groupname from fixedgroup where samescripts=True order by groupname", con)
        dr = com.ExecuteReader
        While dr.Read
            cmbgroup.Items.Add(dr.Item("groupname"))
        End While
        dr.Close()
        ' The reader from the first query is closed first, since dr is reused for the second
        ' query.
        com = New OleDb.OleDbCommand("select groupname from variablegroup where samescripts=True order by groupname", con)
        dr = com.ExecuteReader
        While dr.Read
            cmbgroup.Items.Add(dr.Item("groupname"))
        End While
        dr.Close()
    End Sub
    ''' <summary>
    ''' The adapter is created before ShowGrid because ShowGrid fills from it; the form then opens
    ''' in browse mode with empty inputs.
    ''' </summary>
    Private Sub frmGroupwiseTextSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            da = New OleDb.OleDbDataAdapter("select * from grouptextsetting order by groupname", con)
            ShowGrid()
            FillGroup()
            EnableText(False)
            EnableButton(True)
            ClearText()

        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' A new DataTable on each call stops rows from an earlier fill piling up in the grid. The
    ''' record count label is updated from the same table.
    ''' </summary>
    Private Sub ShowGrid()
        Try
            Dim tab As New DataTable

            da.Fill(tab)
            lblcount.Text = tab.Rows.Count & " Records"
            dggroupsetting.DataSource = tab
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' The separator choices are cleared first and then LF is chosen, so a new record starts with
    ''' LF as its separator.
    ''' </summary>
    Private Sub cmdnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdnew.Click
        EnableText(True)
        EnableButton(False)
        ClearText()
        cmbgroup.Focus()
        rdlf.Checked = True
    End Sub

    ''' <summary>
    ''' The group combo stays disabled during an edit, so the name that Save will delete and
    ''' re-insert cannot change.
    ''' </summary>
    Private Sub cmdedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdedit.Click
        If cmbgroup.Text = "" Then Exit Sub
        EnableText(True)
        EnableButton(False)
        cmbgroup.Enabled = False
    End Sub

    ''' <summary>
    ''' Empty text is refused, because VB treats an empty string as equal to Nothing. LF gives
    ''' Chr(10); anything else, including neither choice checked, gives CR+LF.
    ''' </summary>
    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        Try
            Dim seperator As String
            If txtsmstext.Text.ToString = Nothing Then
                MsgBox("Please Enter SMSText.", MsgBoxStyle.OkOnly, "Can't Empty")
                Exit Sub
            End If
            If rdlf.Checked = True Then
                seperator = Chr(10)
            Else
                seperator = Chr(13) & Chr(10)
            End If
            ' Only the exact value "Add" takes the insert-only path; any other value runs the
            ' replace path below.
            If context = "Add" Then
                ' The placeholders are positional, so the values are bound in the table's column
                ' order: group name, separator, text.
                com1 = New OleDb.OleDbCommand("insert into grouptextsetting values(?,?,?)", con)
                com1.Parameters.AddWithValue("?", cmbgroup.Text)
                com1.Parameters.AddWithValue("?", seperator)
                com1.Parameters.AddWithValue("?", txtsmstext.Text)
                com1.ExecuteNonQuery()
                MsgBox("Record Saved", MsgBoxStyle.OkOnly, "Insert Record")
            Else
                ' An update is a delete of every row with this group name followed by a fresh
                ' insert, so the group ends up with one row.
                com = New OleDb.OleDbCommand("delete from grouptextsetting where groupname=? ", con)
                com.Parameters.AddWithValue("?", cmbgroup.Text)
                com.ExecuteNonQuery()
                com1 = New OleDb.OleDbCommand("insert into grouptextsetting values(?,?,?)", con)
                com1.Parameters.AddWithValue("?", cmbgroup.Text)
                com1.Parameters.AddWithValue("?", seperator)
                com1.Parameters.AddWithValue("?", txtsmstext.Text)
                com1.ExecuteNonQuery()
                MsgBox("Record Updated", MsgBoxStyle.OkOnly, "Update Record")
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

    ''' <summary>
    ''' Deletes every row whose groupname equals the combo text, then refreshes the grid; the
    ''' buttons stay in browse mode.
    ''' </summary>
    Private Sub cmddelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddelete.Click
        Try
            com = New OleDb.OleDbCommand("delete from grouptextsetting where groupname=? ", con)
            com.Parameters.AddWithValue("?", cmbgroup.Text)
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
        ' Moves focus to a label so that no input control holds it once editing ends.
        Label2.Focus()

    End Sub

    ''' <summary>
    ''' Shared state. pos is the last clicked grid row. arr holds the placeholder tokens and arrval
    ''' their values at matching indexes, and aper holds a token split on commas. i is the loop
    ''' counter used throughout CreateMessage.
    ''' </summary>
    Dim pos, n, i As Integer
    Dim mes, context, item As String
    Dim arr(30) As String
    Dim arrval(30) As String
    Dim aper(5) As String

    ''' <summary>
    ''' Grid clicks load a record only in browse mode, that is, while Save is disabled. A negative
    ''' row position is ignored.
    ''' </summary>
    Private Sub dggroupsetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dggroupsetting.Click
        If cmdsave.Enabled = False Then
            pos = ClickedRow(dggroupsetting)
            If pos < 0 Then Exit Sub
            ' Column 0 of the row holds the group name. Setting it raises TextChanged, which calls
            ' CheckExist, so the same record is also read there.
            cmbgroup.Text = dggroupsetting.Item(pos, 0)
            If cmbgroup.Text = "" Then Exit Sub
            com = New OleDb.OleDbCommand("select * from grouptextsetting where groupname=? ", con)
            com.Parameters.AddWithValue("?", cmbgroup.Text)
            dr = com.ExecuteReader
            If dr.Read Then
                ' Any stored separator other than a single LF is shown as CR+LF.
                If dr.Item("optseperator") = Chr(10) Then
                    rdlf.Checked = True
                Else
                    rdcrlf.Checked = True
                End If
                ' A null smstext gives an empty string from ToString, so the text box is cleared
                ' rather than filled.
                If dr.Item("smstext").ToString <> Nothing Then
                    txtsmstext.Text = dr.Item("smstext")
                Else
                    txtsmstext.Clear()
                End If
            End If
            dr.Close()
        End If
    End Sub

    ''' <summary>
    ''' Fills the separator and text for a typed or picked group name when a stored row exists. If
    ''' none exists, the inputs keep what they already hold.
    ''' </summary>
    Private Sub CheckExist()

        If cmbgroup.Text = "" Then Exit Sub
        com = New OleDb.OleDbCommand("select * from grouptextsetting where groupname=? ", con)
        com.Parameters.AddWithValue("?", cmbgroup.Text)
        dr = com.ExecuteReader
        If dr.Read Then
            If dr.Item("optseperator") = Chr(10) Then
                rdlf.Checked = True
            Else
                rdcrlf.Checked = True
            End If
            If dr.Item("smstext").ToString <> Nothing Then
                txtsmstext.Text = dr.Item("smstext")
            Else
                txtsmstext.Clear()
            End If
        End If
        dr.Close()

    End Sub
    Private Sub cmbgroup_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbgroup.LostFocus
        CheckExist()
    End Sub

    Private Sub cmbgroup_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbgroup.TextChanged
        CheckExist()
    End Sub

    ''' <summary>
    ''' Builds the preview in txtmessage by filling in each &lt;script,field[,digits]&gt;
    ''' placeholder with values from scriptinfo. Any exception, such as a "&lt;" without a later
    ''' "&gt;", a non-numeric digits part, or more than 30 placeholders, leaves the preview
    ''' unchanged.
    ''' </summary>
    Private Sub CreateMessage()
        Try
            mes = ""
            Dim seperator As String
            If rdlf.Checked = True Then
                seperator = Chr(10)
            Else
                seperator = Chr(13) & Chr(10)
            End If
            arr = txtsmstext.Text.Split("<")

            For i = 1 To UBound(arr)
                arr(i) = arr(i).Substring(0, arr(i).IndexOf(">"))


            Next
            com1 = New OleDb.OleDbCommand("select * from scriptinfo order by scriptname ", con)
            dr1 = com1.ExecuteReader
            While dr1.Read
                item = dr1.Item("scriptname")
                ' Each scriptinfo row is checked against every token; a token is filled only when
                ' its first part matches scriptname, ignoring case.
                For i = 1 To UBound(arr)
                    aper = arr(i).Split(",")
                    If LCase(aper(0)) = LCase(item) Then
                        ' The field checks run in order, and a later match overwrites an earlier
                        ' one in arrval(i).
                        If LCase(arr(i)).Contains("shortname") = True Then
                            arrval(i) = dr1.Item("shortname")
                        End If
                        If LCase(arr(i)).Contains("lasttrade") = True Then
                            arrval(i) = dr1.Item("lasttrade")
                        End If
                        If LCase(arr(i)).Contains("change") = True Then
                            arrval(i) = dr1.Item("change")
                        End If

                        If LCase(arr(i)).Contains("openprice") = True Then
                            arrval(i) = dr1.Item("openprice")
                        End If
                        If LCase(arr(i)).Contains("daylow") = True Then
                            arrval(i) = dr1.Item("daylow")
                        End If
                        If LCase(arr(i)).Contains("dayhigh") = True Then
                            arrval(i) = dr1.Item("dayhigh")
                        End If
                        If LCase(arr(i)).Contains("prevclose") = True Then
                            arrval(i) = dr1.Item("prevclose")
                        End If
                        If LCase(arr(i)).Contains("volume") = True Then
                            arrval(i) = dr1.Item("volume")
                        End If
                        aper = arr(i).Split(",")

                        ' The third part sets the decimal places. For 0 to 5, a lasttrade of
                        ' 1234.567 with digits 2 is formatted as "1,234.57", which becomes
                        ' "1234.57" once commas are removed. A value of -1 skips formatting.
                        If UBound(aper) = 2 Then

                            If CInt(aper(2)) <> -1 Then
                                Select Case CInt(aper(2))
                                    Case 0, 1, 2, 3, 4, 5
                                        arrval(i) = FormatNumber(arrval(i), CInt(aper(2)))
                                        arrval(i) = arrval(i).Replace(",", "")

                                    Case Else
                                        arrval(i) = arrval(i)
                                        arrval(i) = arrval(i).Replace(",", "")

                                End Select

                            End If

                        End If
                        arrval(i) = arrval(i).Replace(",", "")
                    End If

                Next

            End While
            dr1.Close()
            mes = txtsmstext.Text
            ' Each token's text is replaced by its value. A token that matched no script has a
            ' Nothing value, so its text is removed. In the example, "Price <123.46> now" becomes
            ' "Price 123.46 now" once the angle brackets are stripped.
            For i = 1 To UBound(arr)
                mes = mes.Replace(arr(i), arrval(i))
            Next

            ' #time# is replaced with the current short time.
            If LCase(mes.Contains("#time#")) Then
                mes = mes.Replace("#time#", Now.ToShortTimeString)
            End If
            mes = mes.Replace("<", "")
            mes = mes.Replace(">", "")
            txtmessage.Text = mes
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The preview is rebuilt whenever the group, the text or either separator choice changes.
    ''' </summary>
    Private Sub cmbgroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbgroup.SelectedIndexChanged
        CreateMessage()

    End Sub

    Private Sub txtsmstext_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsmstext.TextChanged
        CreateMessage()
    End Sub

    Private Sub rdcrlf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdcrlf.CheckedChanged
        CreateMessage()
    End Sub

    Private Sub rdlf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdlf.CheckedChanged
        CreateMessage()
    End Sub
End Class
