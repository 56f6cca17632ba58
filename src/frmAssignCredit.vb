' Applies either an SMS credit amount or a validity window in bulk to active rows of
' ClientMasterAutoReply, depending on which of two radio buttons is checked. Load checks the SMS
' credit option, and each radio button's CheckedChanged handler enables only the text box for its
' own mode. KeyPress filters keep both boxes to digits and Backspace. Save then runs one UPDATE
' for each checked option against the connection con.
Imports System.Data.OleDb
Public Class frmAssignCredit
    Dim com As OleDbCommand
    Dim com1 As OleDbCommand
    Dim com2 As OleDbCommand
    Dim dr As OleDbDataReader
    Dim dr2 As OleDbDataReader
    Dim dr3 As OleDbDataReader
    Dim dr4 As OleDbDataReader
    Private Sub frmAssignCredit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            rdbSMSCredit.Checked = True
            txtSMSCredit.Enabled = True
            txtValidDays.Enabled = False
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace)
        End Try
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Dim xyz As String = txtValidDays.Text

            If rdbSMSCredit.Checked = True Then
                ' Every active row whose ClientType is 'According To Credit' gets the same
                ' SmsCredit value, which is passed as a positional parameter.
                com1 = New OleDbCommand("update ClientMasterAutoReply set SmsCredit=? where Active=true and ClientType='According To Credit'", con)
                com1.Parameters.AddWithValue("@SmsCredit", txtSMSCredit.Text)
                com1.ExecuteNonQuery()
            End If
            If rdbValidDays.Checked = True Then
                ' The window starts today. For example, entering 30 sets StartDate to today and
                ' EndDate to today plus 30 days, both written as MM/dd/yyyy strings. An empty box
                ' makes Convert.ToInt32 throw, so the catch reports the error and the success
                ' message is skipped.
                com1 = New OleDbCommand("update ClientMasterAutoReply set StartDate='" & Date.Now.ToString("MM/dd/yyyy") & "',EndDate='" & (System.DateTime.Now.AddDays(Convert.ToInt32(xyz))).ToString("MM/dd/yyyy") & "' where Active=true and ClientType='According To Date'", con)
                com1.ExecuteNonQuery()
            End If
            MsgBox("Record Saved Successfully")
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, , "Error")
        End Try

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub txtValidDays_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtValidDays.KeyPress
        Dim ch As Integer = Convert.ToInt16(e.KeyChar)
        ' Codes 48 to 57 are the characters 0 to 9 and 8 is Backspace. And binds tighter than Or
        ' in VB, so this reads as (digit) Or Backspace, and every other key is swallowed.
        If ch >= 48 And ch <= 57 Or ch = 8 Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtSMSCredit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSMSCredit.KeyPress
        Dim ch As Integer = Convert.ToInt16(e.KeyChar)
        If ch >= 48 And ch <= 57 Or ch = 8 Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub rdbValidDays_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbValidDays.CheckedChanged
        Try
            ' The handler never looks at Checked, so it runs the same way whether the button is
            ' being checked or unchecked.
            txtValidDays.Enabled = True
            txtSMSCredit.Enabled = False
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace)
        End Try
    End Sub

    Private Sub rdbSMSCredit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbSMSCredit.CheckedChanged
        Try
            txtValidDays.Enabled = False
            txtSMSCredit.Enabled = True
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace)
        End Try
    End Sub
End Class
