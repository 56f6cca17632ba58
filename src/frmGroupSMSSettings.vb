''' <summary>
''' Edits per-group SMS layout settings held in the smssetting table and shows a live preview of the
''' message they produce. The form switches between two states. In the browse state the grid and the
''' New/Edit/Delete buttons are active. In the edit state the input controls and Save/Cancel are
''' active, and cmdsave.Enabled doubles as the flag that tells grid clicks which state is current.
''' Choosing a group, by typing, picking or clicking a grid row, reads that group's stored row into
''' the controls, and every change to a field checkbox, label box, header, footer or separator
''' option rebuilds the preview through CreateMessage. Saving writes all controls back as one row,
''' either as a plain insert or as a delete followed by an insert inside a transaction. The shared
''' command and reader fields com, com1, dr and dr1 are reused across methods, and each reader is
''' closed before its field is used again.
''' </summary>
Public Class frmGroupSMSSettings
    Dim flag As Boolean
    ''' <summary>
    ''' Turns every input control on or off together. Panel1 holds the line-feed choice, so
    ''' disabling it also locks rdlf and rdcrlf.
    ''' </summary>
    Public Sub EnableText(ByVal enable As Boolean)
        cmbgroup.Enabled = enable
        chkchange.Enabled = enable
        chkhigh.Enabled = enable
        chklow.Enabled = enable
        chkltrade.Enabled = enable
        chklttime.Enabled = enable
        chkopen.Enabled = enable
        chkpclose.Enabled = enable
        chkshort.Enabled = enable
        chksymbol.Enabled = enable
        chktime.Enabled = enable
        chkvolume.Enabled = enable
        OptNewline.Enabled = enable
        OptSpace.Enabled = enable
        Panel1.Enabled = enable
        txtc.Enabled = enable
        txtheader.Enabled = enable
        txth.Enabled = enable
        txtl.Enabled = enable
        txtlt.Enabled = enable
        txto.Enabled = enable
        txtpc.Enabled = enable
        txts.Enabled = enable
        txtsn.Enabled = enable
        txtt.Enabled = enable
        txttime.Enabled = enable
        txtv.Enabled = enable
        txtfooter.Enabled = enable
    End Sub
    ''' <summary>
    ''' New, Edit and Delete always take the opposite state to Save and Cancel. Passing True gives
    ''' the browse state and False gives the edit state.
    ''' </summary>
    Public Sub EnableButton(ByVal enable As Boolean)
        cmdnew.Enabled = enable
        cmdedit.Enabled = enable
        cmdsave.Enabled = Not (enable)
        cmddelete.Enabled = enable
        cmdcancel.Enabled = Not (enable)
    End Sub
    ''' <summary>
    ''' Resetting Checked and Text raises each control's CheckedChanged or TextChanged handler, so a
    ''' single call can rebuild the preview many times. Emptying cmbgroup runs CheckExist, which
    ''' does nothing for empty text. rdlf and rdcrlf keep their last values and are only hidden.
    ''' </summary>
    Public Sub ClearText()
        cmbgroup.Text = ""
        chkchange.Checked = False
        chkhigh.Checked = False
        chklow.Checked = False
        chkltrade.Checked = False
        chklttime.Checked = False
        chkopen.Checked = False
        chkpclose.Checked = False
        chkshort.Checked = False
        chksymbol.Checked = False
        chktime.Checked = False
        chkvolume.Checked = False
        OptNewline.Checked = False
        OptSpace.Checked = False
        Panel1.Hide()
        txtc.Clear()
        txtheader.Clear()
        txth.Clear()
        txtl.Clear()
        txtlt.Clear()
        txto.Clear()
        txtpc.Clear()
        txts.Clear()
        txtsn.Clear()
        txtt.Clear()
        txttime.Clear()
        txtv.Clear()
        txtfooter.Clear()
    End Sub
    ''' <summary>
    ''' Group names come from two tables. Each table is sorted on its own, so fixed groups are
    ''' listed first and variable groups after them, and a name found in both tables appears twice.
    ''' </summary>
    Public Sub FillGroup()
        cmbgroup.Items.Clear()
        com = New OleDb.OleDbCommand("select groupname from fixedgroup order by groupname", con)
        dr = com.ExecuteReader
        While dr.Read
            cmbgroup.Items.Add(dr("groupname"))
        End While
        dr.Close()
        com = New OleDb.OleDbCommand("select groupname from variablegroup order by groupname", con)
        dr = com.ExecuteReader
        While dr.Read
            cmbgroup.Items.Add(dr("groupname"))
        End While
        dr.Close()

    End Sub
    ''' <summary>
    ''' The adapter has to be assigned before ShowGrid, because ShowGrid fills from it. The
    ''' 'Default' group is never shown in the grid.
    ''' </summary>
    Private Sub frmGroupSMSSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            da = New OleDb.OleDbDataAdapter("select * from smssetting where groupname<>'Default' order by groupname", con)
            ShowGrid()
            FillGroup()
            EnableText(False)
            EnableButton(True)
            ClearText()
        Catch ex As Exception
            MsgBox(ex.Message + ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Each call fills a fresh DataTable from the adapter set at load, so the grid and the record
    ''' count always reflect the table as it is now.
    ''' </summary>
    Private Sub ShowGrid()
        Try
            Dim dt As DataTable = New DataTable
            da.Fill(dt)
            lblcount.Text = dt.Rows.Count & " Records"
            dggroupsetting.DataSource = dt
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Switches to the edit state with empty controls for a new group.
    ''' </summary>
    Private Sub cmdnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdnew.Click
        EnableText(True)
        EnableButton(False)
        ClearText()
        cmbgroup.Focus()
    End Sub
    ''' <summary>
    ''' pos keeps the row index from the most recent grid click.
    ''' </summary>
    Dim pos, n, i As Integer
    ''' <summary>
    ''' mes accumulates the preview text inside CreateMessage.
    ''' </summary>
    Dim mes As String
    ''' <summary>
    ''' Read only by cmdsave. The value "Add" makes Save run a plain insert, and any other value
    ''' makes it replace the group's existing row.
    ''' </summary>
    Dim context As String
    Private Sub cmdedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdedit.Click
        If cmbgroup.Text <> "" Then
            EnableText(True)
            EnableButton(False)
            ' The group name is the key that cmdsave deletes by, so it stays fixed while an
            ' existing group is edited.
            cmbgroup.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' OleDb parameters bind by position, and their names are ignored. These fifteen values must
    ''' follow the order of the question marks in the insert: the group name, then the time label
    ''' and the separator, then the ten field labels, the header and the footer. The checkbox flags
    ''' are written into the SQL text between those positions.
    ''' </summary>
    Private Sub AddSettingParameters(ByVal cmd As OleDb.OleDbCommand, ByVal seperator As String)
        cmd.Parameters.AddWithValue("?", cmbgroup.Text)
        cmd.Parameters.AddWithValue("?", txttime.Text)
        cmd.Parameters.AddWithValue("?", seperator)
        cmd.Parameters.AddWithValue("?", txts.Text)
        cmd.Parameters.AddWithValue("?", txtsn.Text)
        cmd.Parameters.AddWithValue("?", txtlt.Text)
        cmd.Parameters.AddWithValue("?", txtc.Text)
        cmd.Parameters.AddWithValue("?", txtt.Text)
        cmd.Parameters.AddWithValue("?", txto.Text)
        cmd.Parameters.AddWithValue("?", txth.Text)
        cmd.Parameters.AddWithValue("?", txtl.Text)
        cmd.Parameters.AddWithValue("?", txtpc.Text)
        cmd.Parameters.AddWithValue("?", txtv.Text)
        cmd.Parameters.AddWithValue("?", txtheader.Text)
        cmd.Parameters.AddWithValue("?", txtfooter.Text)
    End Sub

    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        Try
            Dim seperator As String
            ' The stored separator is the word "Space", a line feed, or a carriage return plus
            ' line feed. The grid click and CheckExist read the word "Space" back, while
            ' CreateMessage uses a real space character instead.
            If OptSpace.Checked = True Then
                seperator = "Space"
            ElseIf rdlf.Checked Then
                seperator = vbLf
            Else
                seperator = vbCrLf
            End If
            If context = "Add" Then
                ' The insert has no column list, so values must follow the table's column order.
                ' Each Boolean is concatenated as the text True or False, for example
                ' "values(?,True,?,?,False,...".
                com1 = New OleDb.OleDbCommand("insert into smssetting values(?," & chktime.Checked & ",?,?," & chksymbol.Checked & "," & chkshort.Checked & "," & chkltrade.Checked & "," & chkchange.Checked & "," & chklttime.Checked & "," & chkopen.Checked & "," & chkhigh.Checked & "," & chklow.Checked & "," & chkpclose.Checked & "," & chkvolume.Checked & ",?,?,?,?,?,?,?,?,?,?,?,?)", con)
                AddSettingParameters(com1, seperator)
                com1.ExecuteNonQuery()
                MsgBox("Record Saved", , "Insert Record")
            Else
                ' The delete and the insert run in one transaction. If the
                ' insert throws, the delete is rolled back and the error is passed on.
                Dim tr As OleDb.OleDbTransaction = con.BeginTransaction()
                Try
                    com = New OleDb.OleDbCommand("delete from smssetting where groupname=? ", con, tr)
                    com.Parameters.AddWithValue("?", cmbgroup.Text)
                    com.ExecuteNonQuery()
                    com1 = New OleDb.OleDbCommand("insert into smssetting values(?," & chktime.Checked & ",?,?," & chksymbol.Checked & "," & chkshort.Checked & "," & chkltrade.Checked & "," & chkchange.Checked & "," & chklttime.Checked & "," & chkopen.Checked & "," & chkhigh.Checked & "," & chklow.Checked & "," & chkpclose.Checked & "," & chkvolume.Checked & ",?,?,?,?,?,?,?,?,?,?,?,?)", con, tr)
                    AddSettingParameters(com1, seperator)
                    com1.ExecuteNonQuery()
                    tr.Commit()
                Catch
                    ' A failure during the rollback itself is swallowed, so the bare Throw below
                    ' rethrows the original insert or delete error.
                    Try
                        tr.Rollback()
                    Catch
                    End Try
                    Throw
                End Try
                MsgBox("Record Updated", , "Update Record")
            End If
            ' Returns to the browse state and reloads the grid so the saved row appears.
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

    ''' <summary>
    ''' Deletes every row whose group name matches the combo text, with no confirmation. The form
    ''' stays in the browse state, and only the controls and grid are refreshed.
    ''' </summary>
    Private Sub cmddelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddelete.Click
        Try
            com = New OleDb.OleDbCommand("delete from smssetting where groupname=? ", con)
            com.Parameters.AddWithValue("?", cmbgroup.Text)
            com.ExecuteNonQuery()
            MsgBox("Record Deleted", , "Delete Record")
            ClearText()
            ShowGrid()
        Catch ex As Exception
            MsgBox(ex.Message + ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Throws away unsaved edits by clearing the controls and reloading the grid. Focus is then
    ''' moved to a label.
    ''' </summary>
    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        ClearText()
        EnableText(False)
        EnableButton(True)
        ShowGrid()
        Label2.Focus()
    End Sub

    ''' <summary>
    ''' Grid clicks only load a row while Save is disabled, that is, in the browse state. During
    ''' editing they are ignored.
    ''' </summary>
    Private Sub dggroupsetting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dggroupsetting.Click
        If cmdsave.Enabled = False Then
            ' A negative value from ClickedRow means no data row was hit.
            pos = ClickedRow(dggroupsetting)
            If pos < 0 Then Exit Sub
            ' Column 0 holds the group name because the insert writes it first. Assigning Text
            ' raises TextChanged, so CheckExist has already loaded this same row before the query
            ' below runs.
            cmbgroup.Text = dggroupsetting.Item(pos, 0)
            If (cmbgroup.Text <> "") Then
                com = New OleDb.OleDbCommand("select * from smssetting where groupname=? ", con)
                com.Parameters.AddWithValue("?", cmbgroup.Text)
                dr = com.ExecuteReader
                If (dr.Read) Then
                    chktime.Checked = dr("chktime")
                    ' In VB, a string compared with Nothing is compared as the empty string. A
                    ' DBNull value turns into "" through ToString, so it takes the Else branch and
                    ' the box is cleared.
                    If dr("txttime").ToString <> Nothing Then
                        txttime.Text = dr("txttime")
                    Else
                        txttime.Text = ""
                    End If
                    ' When the separator is null, the option buttons and Panel1 keep whatever
                    ' state they had.
                    If dr("optseperator").ToString <> Nothing Then
                        If (dr("optseperator") = "Space") Then
                            OptSpace.Checked = True
                            Panel1.Hide()
                        Else
                            ' Checking OptNewline can raise its handler, which selects rdcrlf by
                            ' default. The stored choice is applied after that, so a saved line
                            ' feed still ends up on rdlf.
                            OptNewline.Checked = True
                            Panel1.Show()
                            If (dr("optseperator") = vbLf) Then
                                rdlf.Checked = True
                            Else
                                rdcrlf.Checked = True
                            End If
                        End If
                    End If
                    chksymbol.Checked = dr("chksymbol")
                    chkshort.Checked = dr("chkshort")
                    chkltrade.Checked = dr("chklasttrade")
                    chkchange.Checked = dr("chkchange")
                    chklttime.Checked = dr("chklttime")
                    chkopen.Checked = dr("chkopen")
                    chkhigh.Checked = dr("chkhigh")
                    chklow.Checked = dr("chklow")
                    chkpclose.Checked = dr("chkpclose")
                    chkvolume.Checked = dr("chkvolume")

                    ' The ten label columns are assigned directly, unlike the time label, header
                    ' and footer, which are checked for null first.
                    txts.Text = dr("txtsymbol")
                    txtsn.Text = dr("txtshort")
                    txtlt.Text = dr("txtltrade")
                    txtc.Text = dr("txtchange")
                    txtt.Text = dr("txtlttime")
                    txto.Text = dr("txtopen")
                    txth.Text = dr("txthigh")
                    txtl.Text = dr("txtlow")
                    txtpc.Text = dr("txtpclose")
                    txtv.Text = dr("txtvolume")

                    If dr("header").ToString <> Nothing Then
                        txtheader.Text = dr("header")
                    Else
                        txtheader.Clear()
                    End If
                    If dr("footer").ToString <> Nothing Then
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
    ''' Lookup runs both on every keystroke and when the combo loses focus. If no row matches, the
    ''' controls keep their previous values.
    ''' </summary>
    Private Sub cmbgroup_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbgroup.LostFocus
        CheckExist()
    End Sub

    Private Sub cmbgroup_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbgroup.TextChanged
        CheckExist()
    End Sub
    ''' <summary>
    ''' Uses the same loading steps as the grid click. Checkbox assignments inside the read fire
    ''' CreateMessage while dr is still open, which is why CreateMessage reads through the separate
    ''' com1 and dr1.
    ''' </summary>
    Private Sub CheckExist()
        If cmbgroup.Text <> "" Then
            com = New OleDb.OleDbCommand("select * from smssetting where groupname=? ", con)
            com.Parameters.AddWithValue("?", cmbgroup.Text)
            dr = com.ExecuteReader
            If (dr.Read) Then
                chktime.Checked = dr("chktime")
                If dr("txttime").ToString <> Nothing Then
                    txttime.Text = dr("txttime")
                Else
                    txttime.Text = ""
                End If
                If dr("optseperator").ToString <> Nothing Then
                    If (dr("optseperator") = "Space") Then
                        OptSpace.Checked = True
                        Panel1.Hide()
                    Else
                        OptNewline.Checked = True
                        Panel1.Show()
                        If (dr("optseperator") = vbLf) Then
                            rdlf.Checked = True
                        Else
                            rdcrlf.Checked = True
                        End If
                    End If
                End If
                chksymbol.Checked = dr("chksymbol")
                chkshort.Checked = dr("chkshort")
                chkltrade.Checked = dr("chklasttrade")
                chkchange.Checked = dr("chkchange")
                chklttime.Checked = dr("chklttime")
                chkopen.Checked = dr("chkopen")
                chkhigh.Checked = dr("chkhigh")
                chklow.Checked = dr("chklow")
                chkpclose.Checked = dr("chkpclose")
                chkvolume.Checked = dr("chkvolume")

                txts.Text = dr("txtsymbol")
                txtsn.Text = dr("txtshort")
                txtlt.Text = dr("txtltrade")
                txtc.Text = dr("txtchange")
                txtt.Text = dr("txtlttime")
                txto.Text = dr("txtopen")
                txth.Text = dr("txthigh")
                txtl.Text = dr("txtlow")
                txtpc.Text = dr("txtpclose")
                txtv.Text = dr("txtvolume")

                If dr("header").ToString <> Nothing Then
                    txtheader.Text = dr("header")
                Else
                    txtheader.Clear()
                End If
                If dr("footer").ToString <> Nothing Then
                    txtfooter.Text = dr("footer")
                Else
                    txtfooter.Clear()
                End If
            End If
            dr.Close()
        End If
    End Sub
    ''' <summary>
    ''' Builds the preview from the current controls and the first five scripts by name. Any error
    ''' is reported in a message box and leaves the previous preview in place.
    ''' </summary>
    Private Sub CreateMessage()
        Try
            mes = ""
            Dim seperator As String
            If OptSpace.Checked = True Then
                ' The preview uses a real space, whereas the saved value is the word "Space".
                seperator = " "
            ElseIf rdlf.Checked Then
                seperator = vbLf
            Else
                seperator = vbCrLf
            End If
            If txtheader.Text <> "" Then
                mes = txtheader.Text + seperator
            Else
                mes = ""
            End If
            ' The time label is followed directly by the current short time, with no space between
            ' them.
            If chktime.Checked Then
                mes = mes + txttime.Text + Now.ToShortTimeString + seperator
            End If
            com1 = New OleDb.OleDbCommand("select top 5 * from scriptinfo order by scriptname ", con)
            dr1 = com1.ExecuteReader
            ' Each of the five scripts adds one line to the preview. The checked fields are
            ' written as a label followed by a value, and nothing separates one field from the
            ' next.
            While dr1.Read
                If chksymbol.Checked Then
                    mes = mes & txts.Text & dr1("scriptname")
                End If
                If chkshort.Checked Then
                    mes = mes & txtsn.Text & dr1("shortname")
                End If
                If chkltrade.Checked Then
                    mes = mes & txtlt.Text & dr1("lasttrade")
                End If
                If chkchange.Checked Then
                    mes = mes & txtc.Text & dr1("change")
                End If
                If chklttime.Checked Then
                    mes = mes & txtt.Text & dr1("lasttradetime")
                End If
                If chkopen.Checked Then
                    mes = mes & txto.Text & dr1("openprice")
                End If
                If chkhigh.Checked Then
                    mes = mes & txth.Text & dr1("dayhigh")
                End If
                If chklow.Checked Then
                    mes = mes & txtl.Text & dr1("daylow")
                End If
                If chkpclose.Checked Then
                    mes = mes & txtpc.Text & dr1("prevclose")
                End If
                If chkvolume.Checked Then
                    mes = mes & txtv.Text & dr1("volume")
                End If
                ' Trim strips spaces at both ends of the whole text built so far, and then one
                ' separator is added. Example with a space separator, header "Hi", symbol label
                ' "S:" and scripts A and B: "Hi " becomes "Hi S:A ", then "Hi S:A S:B ". A row
                ' with no checked fields cannot produce a double space.
                mes = Trim(mes) + seperator
            End While
            dr1.Close()
            ' The footer is appended with no separator of its own. It relies on the separator that
            ' ends the last row, or that follows the header when no rows were read.
            If txtfooter.Text <> "" Then
                mes = mes + txtfooter.Text
            End If
            txtmessage.Text = mes
        Catch ex As Exception
            MsgBox(ex.Message + ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Every handler from here down simply rebuilds the preview, so any change to a setting shows
    ''' up immediately.
    ''' </summary>
    Private Sub chktime_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chktime.CheckedChanged
        CreateMessage()
    End Sub

    Private Sub txttime_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttime.TextChanged
        CreateMessage()
    End Sub

    ''' <summary>
    ''' Handles the header box.
    ''' </summary>
    Private Sub txtfirm_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtheader.TextChanged
        CreateMessage()
    End Sub

    Private Sub chksymbol_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chksymbol.CheckedChanged
        CreateMessage()
    End Sub

    Private Sub chkshort_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkshort.CheckedChanged
        CreateMessage()
    End Sub

    Private Sub chkltrade_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkltrade.CheckedChanged
        CreateMessage()
    End Sub

    Private Sub chklttime_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chklttime.CheckedChanged
        CreateMessage()
    End Sub

    Private Sub chkopen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkopen.CheckedChanged
        CreateMessage()
    End Sub

    Private Sub chkhigh_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkhigh.CheckedChanged
        CreateMessage()
    End Sub

    Private Sub chklow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chklow.CheckedChanged
        CreateMessage()
    End Sub

    Private Sub chkpclose_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkpclose.CheckedChanged
        CreateMessage()
    End Sub

    Private Sub chkvolume_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkvolume.CheckedChanged
        CreateMessage()
    End Sub

    Private Sub txts_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txts.TextChanged
        CreateMessage()
    End Sub

    Private Sub txtsn_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsn.TextChanged
        CreateMessage()
    End Sub

    Private Sub txtlt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtlt.TextChanged
        CreateMessage()
    End Sub

    Private Sub txtt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtt.TextChanged
        CreateMessage()
    End Sub

    Private Sub txto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txto.TextChanged
        CreateMessage()
    End Sub

    Private Sub txth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txth.TextChanged
        CreateMessage()
    End Sub

    Private Sub txtl_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtl.TextChanged
        CreateMessage()
    End Sub

    Private Sub txtpc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtpc.TextChanged
        CreateMessage()
    End Sub

    Private Sub txtv_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtv.TextChanged
        CreateMessage()
    End Sub

    ''' <summary>
    ''' Choosing a new line shows the CR/LF choice and resets it to carriage return plus line feed.
    ''' Leaving it hides the panel. Toggling between the two options raises both handlers, so the
    ''' preview is built twice.
    ''' </summary>
    Private Sub OptNewline_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptNewline.CheckedChanged
        If OptNewline.Checked Then
            Panel1.Show()
            rdcrlf.Checked = True
        Else
            Panel1.Hide()
        End If
        CreateMessage()
    End Sub

    Private Sub OptSpace_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptSpace.CheckedChanged
        CreateMessage()
    End Sub

    Private Sub chkchange_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkchange.CheckedChanged
        CreateMessage()
    End Sub

    Private Sub txtc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtc.TextChanged
        CreateMessage()
    End Sub

    Private Sub txtfooter_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtfooter.TextChanged
        CreateMessage()
    End Sub
End Class
