''' <summary>
''' Keeps per-group message script settings in the groupscriptsetting table and shows a live preview
''' of the message they would produce. The form has two states. In browse state the grid and
''' New/Edit/Delete are active and the inputs are locked. In edit state EnableText(True) and
''' EnableButton(False) unlock the inputs plus Save/Cancel. Picking a grid row or typing a group
''' name loads that group's stored row into the controls, and changes to most inputs call
''' CreateMessage to rebuild the preview from scriptinfo rows. Save writes the controls back,
''' returns to browse state and reloads the grid through the adapter built on Load.
''' </summary>
Public Class frmGroupwiseScriptSetting
    Dim flag As Boolean
    ''' <summary>
    ''' Locks or unlocks all message inputs together; called with False for browse state and True
    ''' for edit state.
    ''' </summary>
    Public Sub EnableText(ByVal enable As Boolean)
        cmbgroup.Enabled = enable
        chktime.Enabled = enable
        txttime.Enabled = enable
        OptNewline.Enabled = enable
        OptSpace.Enabled = enable
        Panel1.Enabled = enable
        txtheader.Enabled = enable
        txtformat.Enabled = enable
        txtfooter.Enabled = enable
    End Sub

    ''' <summary>
    ''' Save and Cancel are always the inverse of New, Edit and Delete, so only one of the two
    ''' button sets is usable at a time: True gives browse state, False gives edit state.
    ''' </summary>
    Public Sub EnableButton(ByVal enable As Boolean)
        cmdnew.Enabled = enable
        cmdedit.Enabled = enable
        cmdsave.Enabled = Not enable
        cmddelete.Enabled = enable
        cmdcancel.Enabled = Not enable
    End Sub

    ''' <summary>
    ''' Empties the inputs, leaves neither separator option checked and hides Panel1; rdlf and
    ''' rdcrlf are not reset. Setting cmbgroup.Text to empty runs CheckExist, which does nothing for
    ''' an empty name.
    ''' </summary>
    Public Sub ClearText()
        cmbgroup.Text = ""
        chktime.Checked = False
        txttime.Clear()
        OptNewline.Checked = False
        OptSpace.Checked = False
        Panel1.Hide()
        txtheader.Clear()
        txtformat.Clear()
        txtfooter.Clear()
    End Sub
    ''' <summary>
    ''' Builds the group list with the fixed entry Default first, then fixedgroup names, then
    ''' variablegroup names where samescripts is False. Each table is sorted on its own, so the
    ''' whole list is not sorted. Each reader is closed before the next query because an OleDb
    ''' connection allows one open data reader at a time.
    ''' </summary>
    Public Sub FillGroup()
        cmbgroup.Items.Clear()
        cmbgroup.Items.Add("Default")
        com = New OleDb.OleDbCommand("select groupname from fixedgroup where samescripts=False order by groupname", con)
        dr = com.ExecuteReader
        Do While dr.Read
            cmbgroup.Items.Add(dr("groupname"))

        Loop
        dr.Close()
        com = New OleDb.OleDbCommand("select groupname from variablegroup where samescripts=False order by groupname", con)
        dr = com.ExecuteReader
        Do While dr.Read
            cmbgroup.Items.Add(dr("groupname"))

        Loop
        dr.Close()
    End Sub
    ''' <summary>
    ''' The adapter must exist before ShowGrid, which fills from it; every later ShowGrid call
    ''' reruns this query. A failure shows the message and stack trace, and the form keeps whatever
    ''' state it reached.
    ''' </summary>
    Private Sub frmGroupwiseScriptSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            da = New OleDb.OleDbDataAdapter("select * from groupscriptsetting order by groupname", con)
            ShowGrid()
            FillGroup()
            EnableText(False)
            EnableButton(True)
            ClearText()
        Catch ex As Exception

            MsgBox(ex.Message & ex.StackTrace, , "Error")
        End Try

    End Sub
    ''' <summary>
    ''' Fills a new DataTable on each call rather than adding to the old one, so grid and count
    ''' label match the table, e.g. three rows show "3 Records".
    ''' </summary>
    Private Sub ShowGrid()
        Try
            Dim dt As New DataTable
            da.Fill(dt)
            lblcount.Text = dt.Rows.Count & " Records"
            dggroupsetting.DataSource = dt
        Catch ex As Exception

            MsgBox(ex.ToString)
        End Try
    End Sub


    ''' <summary>
    ''' Clears after enabling so the form starts empty; the group box stays editable here, unlike in
    ''' Edit.
    ''' </summary>
    Private Sub cmdnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdnew.Click
        EnableText(True)
        EnableButton(False)
        ClearText()
        cmbgroup.Focus()
    End Sub

    ''' <summary>
    ''' Needs a loaded group name. The name box stays locked so the edited row keeps its key, which
    ''' the delete-then-insert in Save uses.
    ''' </summary>
    Private Sub cmdedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdedit.Click
        If cmbgroup.Text <> "" Then
            EnableText(True)
            EnableButton(False)
            cmbgroup.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' "Add" sends Save down the plain insert path; any other value, Nothing included, takes the
    ''' replace path.
    ''' </summary>
    Dim context As String

    ''' <summary>
    ''' An empty format stops the save with a prompt and leaves edit state. The separator is stored
    ''' as the word Space or as the real line-ending characters, the forms the load code compares
    ''' against.
    ''' </summary>
    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        Try
            Dim opt As String
            If txtformat.Text.ToString = vbNullString Then
                MsgBox("Please Enter MessageFormat.", MsgBoxStyle.OkOnly, "Can't Empty")
            Else
                If OptSpace.Checked = True Then
                    opt = "Space"
                Else
                    If rdlf.Checked Then
                        opt = vbLf
                    Else
                        opt = vbCrLf
                    End If
                End If
                If context = "Add" Then
                    ' No column names are listed, so the seven parameters must be added in the
                    ' table's column order; OleDb binds ? placeholders by position, not by the
                    ' names given.
                    com1 = New OleDb.OleDbCommand("insert into groupscriptsetting values(?,?,?,?,?,?,?)", con)
                    com1.Parameters.AddWithValue("groupname", cmbgroup.Text)
                    com1.Parameters.AddWithValue("chktime", chktime.Checked)
                    com1.Parameters.AddWithValue("txttime", txttime.Text)
                    com1.Parameters.AddWithValue("optseperator", opt)
                    com1.Parameters.AddWithValue("header", txtheader.Text)
                    com1.Parameters.AddWithValue("messageformat", txtformat.Text)
                    com1.Parameters.AddWithValue("footer", txtfooter.Text)
                    com1.ExecuteNonQuery()
                    MsgBox("Record Saved", , "Insert Record")
                Else
                    ' Update replaces the whole row: the old row is deleted and a new one inserted
                    ' inside one transaction, so a failed insert is rolled back and the old row
                    ' survives. Both commands take the transaction because a command on a
                    ' connection with a pending transaction must carry it.
                    Dim tr As OleDb.OleDbTransaction = con.BeginTransaction()
                    Try
                    com = New OleDb.OleDbCommand("delete from groupscriptsetting where groupname=?", con, tr)
                    com.Parameters.AddWithValue("groupname", cmbgroup.Text)
                    com.ExecuteNonQuery()
                    com1 = New OleDb.OleDbCommand("insert into groupscriptsetting values(?,?,?,?,?,?,?)", con, tr)
                    com1.Parameters.AddWithValue("groupname", cmbgroup.Text)
                    com1.Parameters.AddWithValue("chktime", chktime.Checked)
                    com1.Parameters.AddWithValue("txttime", txttime.Text)
                    com1.Parameters.AddWithValue("optseperator", opt)
                    com1.Parameters.AddWithValue("header", txtheader.Text)
                    com1.Parameters.AddWithValue("messageformat", txtformat.Text)
                    com1.Parameters.AddWithValue("footer", txtfooter.Text)
                    com1.ExecuteNonQuery()
                    tr.Commit()
                    Catch
                        ' A failing rollback is swallowed so the first exception is rethrown to
                        ' the outer handler, which shows it while the form stays in edit state.
                        Try
                            tr.Rollback()
                        Catch
                        End Try
                        Throw
                    End Try
                    MsgBox("Record Updated", , "Update Record")
                End If
                ' Browse state and the grid reload are reached only after a successful write.
                ClearText()
                EnableText(False)
                EnableButton(True)
                ShowGrid()

            End If
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, , "Error")
        End Try
    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

    Private Sub cmddelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddelete.Click
        Try

            ' Deletes by the name in cmbgroup without confirmation; a name with no row deletes
            ' nothing but still reports Record Deleted.
            com = New OleDb.OleDbCommand("delete from groupscriptsetting where groupname=?", con)
            com.Parameters.AddWithValue("groupname", cmbgroup.Text)
            com.ExecuteNonQuery()
            MsgBox("Record Deleted", , "Delete Record")
            ClearText()
            ShowGrid()

        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, , "Error")
        End Try
    End Sub


    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        ' Nothing was written, so this only discards the inputs, restores browse state and
        ' refreshes the grid.
        ClearText()
        EnableText(False)
        EnableButton(True)
        ShowGrid()
        Label2.Focus()
    End Sub
    ''' <summary>
    ''' pos is the clicked grid row, i the loop index used by CreateMessage, and mes the preview
    ''' text being built.
    ''' </summary>
    Dim pos, n, i As Integer
    Dim mes As String

    Private Sub dggroupsetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dggroupsetting.Click

        ' Loads only in browse state (Save disabled), so a grid click cannot overwrite inputs
        ' being edited. Setting cmbgroup.Text from column 0 fires TextChanged, so CheckExist runs
        ' the same query before this handler's own read.
        If cmdsave.Enabled = False Then

            pos = ClickedRow(dggroupsetting)
            If pos < 0 Then Exit Sub
            cmbgroup.Text = dggroupsetting.Item(pos, 0)
            If cmbgroup.Text <> "" Then
                com = New OleDb.OleDbCommand("select * from groupscriptsetting where groupname=?", con)
                com.Parameters.AddWithValue("groupname", cmbgroup.Text)
                dr = com.ExecuteReader()
                If dr.Read() Then

                    chktime.Checked = dr("chktime")
                    If dr("txttime").ToString <> vbNullString Then
                        txttime.Text = dr("txttime")
                    Else
                        txttime.Text = ""
                    End If
                    ' Space selects the space option and hides Panel1. Any other non-empty value
                    ' selects newline, and then vbLf alone picks rdlf while anything else, CRLF
                    ' included, picks rdcrlf. OptNewline is checked first because its
                    ' CheckedChanged handler forces rdcrlf, which the next lines override. An
                    ' empty value leaves the options as they were.
                    If dr("optseperator").ToString <> vbNullString Then
                        If dr("optseperator") = "Space" Then
                            OptSpace.Checked = True
                            Panel1.Hide()

                        Else
                            OptNewline.Checked = True
                            Panel1.Show()
                            If dr("optseperator") = vbLf Then
                                rdlf.Checked = True
                            Else
                                rdcrlf.Checked = True
                            End If
                        End If

                    End If
                    If dr("header").ToString <> vbNullString Then
                        txtheader.Text = dr("header")
                    Else
                        txtheader.Clear()
                    End If

                    ' Unlike header and footer, an empty stored format leaves the previous format
                    ' text in place.
                    If dr("messageformat").ToString <> vbNullString Then
                        txtformat.Text = dr("messageformat")
                    End If
                    If dr("footer").ToString <> vbNullString Then
                        txtfooter.Text = dr("footer")
                    Else
                        txtfooter.Clear()
                    End If

                End If
                dr.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Loads the stored settings for the name in cmbgroup in edit state as well as browse state; a
    ''' name with no stored row leaves the inputs as they are. Each text box it sets fires
    ''' CreateMessage, so the preview follows.
    ''' </summary>
    Private Sub CheckExist()
        If cmbgroup.Text <> "" Then
            com = New OleDb.OleDbCommand("select * from groupscriptsetting where groupname=?", con)
            com.Parameters.AddWithValue("groupname", cmbgroup.Text)
            dr = com.ExecuteReader()
            If dr.Read() Then

                chktime.Checked = dr("chktime")
                If dr("txttime").ToString <> vbNullString Then
                    txttime.Text = dr("txttime")
                Else
                    txttime.Text = ""
                End If
                If dr("optseperator").ToString <> vbNullString Then
                    If dr("optseperator") = "Space" Then
                        OptSpace.Checked = True
                        Panel1.Hide()
                    Else
                        OptNewline.Checked = True
                        Panel1.Show()
                        If dr("optseperator") = vbLf Then
                            rdlf.Checked = True
                        Else
                            rdcrlf.Checked = True
                        End If
                    End If

                End If

                If dr("header").ToString <> vbNullString Then
                    txtheader.Text = dr("header")
                Else
                    txtheader.Clear()
                End If

                If dr("messageformat").ToString <> vbNullString Then
                    txtformat.Text = dr("messageformat")
                End If
                If dr("footer").ToString <> vbNullString Then
                    txtfooter.Text = dr("footer")
                Else
                    txtfooter.Clear()
                End If
            End If
            dr.Close()
        End If
    End Sub

    Private Sub cmbgroup_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbgroup.LostFocus
        CheckExist()
    End Sub

    ''' <summary>
    ''' Runs on every keystroke, so a matching name loads as soon as it is fully typed.
    ''' </summary>
    Private Sub cmbgroup_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbgroup.TextChanged
        CheckExist()
    End Sub
    ''' <summary>
    ''' arr holds the tokens parsed from the format, arrval the value of each token for the current
    ''' row, and aper one token split at its comma.
    ''' </summary>
    Dim arr(30), arrval(30), aper(5) As String
    ''' <summary>
    ''' Builds the preview in order: header, optional time, the format once per scriptinfo row
    ''' (first five by scriptname) each followed by the separator, then the footer. Any error leaves
    ''' the previous preview shown, since txtmessage is set only at the end.
    ''' </summary>
    Private Sub CreateMessage()
        Dim reader As OleDb.OleDbDataReader = Nothing
        Try
            Dim opt As String
            mes = ""
            ' Unlike Save, the space choice becomes an actual space character here.
            If OptSpace.Checked = True Then
                opt = " "
            Else
                If rdlf.Checked Then
                    opt = vbLf
                Else
                    opt = vbCrLf
                End If
            End If
            If txtheader.Text <> "" Then
                mes = txtheader.Text & opt
            End If
            If chktime.Checked Then
                ' The preview shows txttime and the current short time.
                mes = mes & txttime.Text & Now.ToShortTimeString() & opt
            End If
            ' Format "A <shortname> <lasttrade,2>" splits on < into "A ", "shortname> " and
            ' "lasttrade,2>". Starting at index 1 skips the leading text, and cutting at > gives
            ' the tokens shortname and lasttrade,2. A token with no closing > makes Substring
            ' throw and abandons the rebuild.
            arr = txtformat.Text.Split("<")
            For i = 1 To UBound(arr)
                arr(i) = arr(i).Substring(0, arr(i).IndexOf(">"))
            Next

            com1 = New OleDb.OleDbCommand("select top 5 * from scriptinfo order by scriptname ", con)
            dr1 = com1.ExecuteReader()
            reader = dr1
            Do While dr1.Read
                mes = mes & txtformat.Text

                ' Fields are matched by case-insensitive substring and later tests overwrite
                ' earlier ones; a token matching no field name keeps whatever value arrval(i)
                ' already held.
                For i = 1 To UBound(arr)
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
                    ' A token with exactly one comma carries a decimal count. For 0 to 5,
                    ' FormatNumber rounds the value: lasttrade,2 with 1234.5 gives 1,234.50, which
                    ' becomes 1234.50 once grouping commas are removed. Other counts keep the raw
                    ' value. A non-numeric count makes CInt throw.
                    aper = arr(i).Split(",")
                    If UBound(aper) = 1 Then
                        If CInt(aper(1)) <> -1 Then
                            Select Case CInt(aper(1))
                                Case 0 To 5
                                    arrval(i) = FormatNumber(arrval(i), CInt(aper(1)))
                                    arrval(i) = arrval(i).Replace(",", "")

                                Case Else
                                    arrval(i) = arrval(i)
                                    arrval(i) = arrval(i).Replace(",", "")
                            End Select
                        End If

                    End If
                    arrval(i) = arrval(i).Replace(",", "")
                Next
                mes = mes & opt
                For i = 1 To UBound(arr)
                    ' Replace keeps the token's brackets, so "<lasttrade,2>" becomes "<1234.50>"
                    ' until the brackets are stripped after the loop. The header is searched too,
                    ' so header text equal to a token is replaced as well.
                    mes = mes.Replace(arr(i), arrval(i))

                Next
            Loop
            mes = mes.Replace("<", "")
            mes = mes.Replace(">", "")
            dr1.Close()
            If txtfooter.Text <> "" Then
                mes = mes & txtfooter.Text
            End If

            txtmessage.Text = mes
        Catch ex As Exception
            ' The reader is closed on failure so the connection can open a reader for the next
            ' rebuild.
            If reader IsNot Nothing Then reader.Close()
        End Try
    End Sub

    Private Sub OptNewline_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptNewline.CheckedChanged
        ' Choosing newline shows Panel1 and resets the line ending to CRLF before rebuilding the
        ' preview.
        If OptNewline.Checked = True Then
            Panel1.Show()
            rdcrlf.Checked = True
        Else
            Panel1.Hide()
        End If
        CreateMessage()
    End Sub

    Private Sub OptSpace_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptSpace.CheckedChanged
        ' Panel1 follows OptNewline's checked state, then the preview is rebuilt.
        If OptNewline.Checked = True Then
            Panel1.Show()
            rdcrlf.Checked = True
        Else
            Panel1.Hide()
        End If
        CreateMessage()
    End Sub

    Private Sub txtfooter_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtfooter.TextChanged
        ' This and the handlers below rebuild the preview whenever a part of the message changes.
        CreateMessage()
    End Sub

    Private Sub txtformat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtformat.TextChanged
        CreateMessage()
    End Sub

    Private Sub txtheader_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtheader.TextChanged
        CreateMessage()
    End Sub

    Private Sub cmbgroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbgroup.SelectedIndexChanged
        ' Choosing a group only refreshes the preview; loading its stored settings happens through
        ' the TextChanged path.
        CreateMessage()
    End Sub

    Private Sub txttime_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttime.TextChanged
        CreateMessage()
    End Sub

    Private Sub chktime_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chktime.CheckedChanged
        CreateMessage()
    End Sub
End Class
