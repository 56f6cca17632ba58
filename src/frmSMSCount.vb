' Lists every row of the smscount table, ordered by entrydate, in the grid and shows how many rows
' came back.
Imports System.Data
Imports System.Data.OleDb
Public Class frmSMSCount
    Private Sub frmSMSCount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dt As New DataTable
        da = New OleDbDataAdapter("select * from smscount order by entrydate", con)
        da.Fill(dt)
        dgcount.DataSource = dt
        ' The label counts all rows, since the query has no filter.
        lblcount.Text = dt.Rows.Count & " Records"
    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub
End Class
