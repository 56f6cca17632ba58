' Shows and replaces the single mobile number stored in the odinstopalert table, using the open
' connection con. Loading fills the text box from the first row, and saving rewrites the table
' with the text box value.
Imports System.Data.OleDb
Public Class frmOdinStopSetting
    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

    Private Sub frmOdinStopSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            com = New OleDbCommand("select * from odinstopalert", con)
            dr = com.ExecuteReader
            ' Only the first row is read; on an empty table the text box keeps its current text.
            If dr.Read Then
                txtmobile.Text = dr("mobileno")
            End If
            dr.Close()

        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, , "Error")
        End Try
    End Sub

    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        Try
            ' Deleting every row first keeps the table at one row, so the next load reads back the
            ' number just saved.
            com = New OleDbCommand("delete from odinstopalert ", con)
            com.ExecuteNonQuery()

            com1 = New OleDbCommand("insert into odinstopalert values(?)", con)
            com1.Parameters.AddWithValue("?", txtmobile.Text)
            com1.ExecuteNonQuery()
            ' OdinStopNo changes only after the insert succeeds.
            OdinStopNo = txtmobile.Text
            MsgBox("Record Saved", , "Save")
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, , "Error")
        End Try
    End Sub
End Class
