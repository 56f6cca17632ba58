' Keeps the autoreply settings (activation days, activation message and expiry message) in the
' autoreplysetting table. Load reads every row and copies each non-empty column into its text box,
' so if several rows exist, the last non-empty value for each column wins. Save replaces the
' table's contents with one row built from the boxes.
Imports System.Data.OleDb
Public Class frmAutoReplySetting

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

    Private Sub frmAutoReplySetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            com = New OleDbCommand("select * from autoreplysetting", con)
            dr = com.ExecuteReader
            While (dr.Read())


                ' A DBNull column turns into an empty string here, so null values leave the text
                ' box unchanged.
                If dr("activationdays").ToString <> vbNullString Then
                    txtactdays.Text = dr("activationdays")
                End If

                If dr("activationmessage").ToString <> vbNullString Then
                    txtactivemes.Text = dr("activationmessage")
                End If

                If dr("expiremessage").ToString <> vbNullString Then
                    txtexpiremes.Text = dr("expiremessage")
                End If
            End While
            dr.Close()
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, , "Error")
        End Try
    End Sub

    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click

        Dim tr As OleDbTransaction = Nothing
        Try
            ' Delete then insert keeps a single settings row. If the insert fails, the delete is
            ' rolled back and the previous row is kept.
            tr = con.BeginTransaction()
            com = New OleDbCommand("delete from autoreplysetting ", con, tr)
            com.ExecuteNonQuery()
            ' This INSERT has no column list, so the table's column order must match the three
            ' parameters. OleDb placeholders are positional, so the order in which parameters are
            ' added matters and their names are ignored.
            com1 = New OleDbCommand("insert into autoreplysetting values(?,?,?)", con, tr)
            com1.Parameters.AddWithValue("@activationdays", txtactdays.Text)
            com1.Parameters.AddWithValue("@activationmessage", txtactivemes.Text)
            com1.Parameters.AddWithValue("@expiremessage", txtexpiremes.Text)
            com1.ExecuteNonQuery()
            tr.Commit()
            ' Clearing tr after the commit means the catch only tries to roll back a transaction
            ' that was never committed.
            tr = Nothing

            MsgBox("Record Saved", , "Save")
        Catch ex As Exception
            If tr IsNot Nothing Then
                Try
                    ' A failure during rollback is swallowed so that the original error is still
                    ' the one shown.
                    tr.Rollback()
                Catch
                End Try
            End If
            MsgBox(ex.Message & ex.StackTrace, , "Error")
        End Try
    End Sub
End Class
