' Edits the notification settings for two account types, AccordingToDate and AccordingToCredit,
' each shown in its own set of text boxes (suffix 1 and 2). Loading reads every
' notificationsetting row through the shared open connection con. Saving replaces the whole table
' with exactly two rows inside one transaction.
Imports System.Data.OleDb

Public Class frmClientAlertSetting
    Private Sub frmClientAlertSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            com = New OleDbCommand("select * from notificationsetting", con)
            dr = com.ExecuteReader
            ' A row whose accounttype is anything other than AccordingToDate fills the second set,
            ' and a later row of the same kind overwrites earlier values.
            While dr.Read
                If dr.Item("accounttype") = "AccordingToDate" Then
                    ' VB compares Nothing as an empty string, and DBNull.ToString returns "", so
                    ' an empty or null column leaves the box's current text in place.
                    If dr.Item("createmessage").ToString <> Nothing Then
                        txtcreate1.Text = dr.Item("createmessage")
                    End If
                    If dr.Item("welcomemessage").ToString <> Nothing Then
                        txtwelcome1.Text = dr.Item("welcomemessage")
                    End If
                    If dr.Item("expiremessage").ToString <> Nothing Then
                        txtexpire1.Text = dr.Item("expiremessage")
                    End If
                    If dr.Item("daysorcredit").ToString <> Nothing Then
                        txtrem1.Text = dr.Item("daysorcredit")
                    End If
                    If dr.Item("numoftime").ToString <> Nothing Then
                        txtnumtime1.Text = dr.Item("numoftime")
                    End If
                Else
                    If dr.Item("createmessage").ToString <> Nothing Then
                        txtcreate2.Text = dr.Item("createmessage")
                    End If
                    If dr.Item("welcomemessage").ToString <> Nothing Then
                        txtwelcome2.Text = dr.Item("welcomemessage")
                    End If
                    If dr.Item("expiremessage").ToString <> Nothing Then
                        txtexpire2.Text = dr.Item("expiremessage")
                    End If
                    If dr.Item("daysorcredit").ToString <> Nothing Then
                        txtrem2.Text = dr.Item("daysorcredit")
                    End If
                    If dr.Item("numoftime").ToString <> Nothing Then
                        txtnumtime2.Text = dr.Item("numoftime")
                    End If
                End If
            End While
            dr.Close()

        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, , "Error")
        End Try
    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        Dim tr As OleDbTransaction = Nothing
        Try
            ' The delete and both inserts share tr, so a failed insert rolls back the delete as
            ' well, and the old rows survive.
            tr = con.BeginTransaction()
            com = New OleDbCommand("delete from notificationsetting ", con, tr)
            com.ExecuteNonQuery()
            ' Values fill columns by table order: type, three messages, daysorcredit, numoftime.
            ' Val keeps the leading number, so "12abc" gives 12 and blank gives 0. Str writes it
            ' with a dot decimal, for example " 12".
            com1 = New OleDbCommand("insert into notificationsetting values('AccordingToDate',?,?,?," & Conversion.Str(Val(txtrem1.Text)) & "," & Conversion.Str(Val(txtnumtime1.Text)) & ")", con, tr)
            ' OleDb binds ? placeholders by position, so these names are ignored and only the
            ' order of the Add calls matters.
            com1.Parameters.AddWithValue("@createmessage", txtcreate1.Text)
            com1.Parameters.AddWithValue("@welcomemessage", txtwelcome1.Text)
            com1.Parameters.AddWithValue("@expiremessage", txtexpire1.Text)
            com1.ExecuteNonQuery()
            com2 = New OleDbCommand("insert into notificationsetting values('AccordingToCredit',?,?,?," & Conversion.Str(Val(txtrem2.Text)) & "," & Conversion.Str(Val(txtnumtime2.Text)) & ")", con, tr)
            com2.Parameters.AddWithValue("@createmessage", txtcreate2.Text)
            com2.Parameters.AddWithValue("@welcomemessage", txtwelcome2.Text)
            com2.Parameters.AddWithValue("@expiremessage", txtexpire2.Text)
            com2.ExecuteNonQuery()
            tr.Commit()
            ' Clearing tr keeps the catch from rolling back an already committed transaction if
            ' the message box throws.
            tr = Nothing
            MsgBox("Record Saved", , "Save")
        Catch ex As Exception
            If tr IsNot Nothing Then
                ' A failing rollback is swallowed so the original error is the one shown.
                Try
                    tr.Rollback()
                Catch
                End Try
            End If
            MsgBox(ex.Message & ex.StackTrace, , "Error")
        End Try
    End Sub
End Class
