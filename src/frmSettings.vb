Public Class frmSettings

    Public Sub EnableText(ByVal enable As Boolean)
        chkinternet.Enabled = enable
        txtURL.Enabled = enable
        txtrequest.Enabled = enable
        txtresponse.Enabled = enable
        txtthreadcount.Enabled = enable
        cmbmobformat.Enabled = enable
    End Sub
    ''' <summary>
    ''' Save and Cancel are always the opposite of Edit, so this switches between browse and
    ''' editing mode.
    ''' </summary>
    Public Sub EnableButton(ByVal enable As Boolean)
        cmdedit.Enabled = enable
        cmdsave.Enabled = Not (enable)
        cmdcancel.Enabled = Not (enable)
    End Sub

    ''' <summary>
    ''' Fills the fields from the first settings row, the one frmMain_Load reads.
    ''' </summary>
    Private Sub ShowSettings()
        com = New OleDb.OleDbCommand("select * from settings", con)
        dr = com.ExecuteReader
        If dr.Read Then
            chkinternet.Checked = dr("smsthruinternet")
            txtURL.Text = dr("interneturl").ToString
            cmbmobformat.Text = dr("mobileformat").ToString
            txtrequest.Text = dr("mobperrequest").ToString
            txtthreadcount.Text = dr("threadcount").ToString
            txtresponse.Text = dr("response").ToString
        End If
        dr.Close()
    End Sub

    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ShowSettings()
            EnableText(False)
            EnableButton(True)
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, , "Error")
        End Try
    End Sub

    Private Sub cmdedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdedit.Click
        EnableText(True)
        EnableButton(False)
        chkinternet.Focus()
    End Sub

    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        Try
            ' The table keeps one row, so the update has no WHERE clause. OleDb binds by position,
            ' so the values follow the order of the ? marks.
            com = New OleDb.OleDbCommand("update settings set smsthruinternet=?,interneturl=?,mobileformat=?,mobperrequest=?,threadcount=?,response=?", con)
            com.Parameters.AddWithValue("@smsthruinternet", chkinternet.Checked)
            com.Parameters.AddWithValue("@interneturl", txtURL.Text)
            com.Parameters.AddWithValue("@mobileformat", cmbmobformat.Text)
            com.Parameters.AddWithValue("@mobperrequest", CInt(txtrequest.Text))
            com.Parameters.AddWithValue("@threadcount", CInt(txtthreadcount.Text))
            com.Parameters.AddWithValue("@response", txtresponse.Text)
            com.ExecuteNonQuery()

            ' The senders read these, so the new values apply without a restart.
            ThruInternet = chkinternet.Checked
            URL = txtURL.Text
            MobileFormat = cmbmobformat.Text
            MobileRequest = txtrequest.Text
            ThreadCount = txtthreadcount.Text
            ResponseAnswer = txtresponse.Text
            MsgBox("Record Updated", , "Update Record")
            EnableText(False)
            EnableButton(True)
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, , "Error")
        End Try
    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        Try
            ShowSettings()
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, , "Error")
        End Try
        EnableText(False)
        EnableButton(True)
        Label1.Focus()
    End Sub
End Class
