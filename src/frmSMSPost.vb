' Edits one posting setting: the ticked groups (drawn from groups whose samescripts flag is true),
' a post URL and an interval. On load, FillGroup fills the checklist from fixedgroup and then
' variablegroup, and then the first postsetting row ticks the groups it lists. Saving deletes all
' postsetting rows and inserts one new row. The shared connection con must already be open,
' because the commands run without opening it.
Imports System.Data.OleDb
Public Class frmSMSPost
    Public Sub FillGroup()
        chkgroup.Items.Clear()
        com = New OleDbCommand("select groupname from fixedgroup where samescripts=True order by groupname", con)
        dr = com.ExecuteReader
        While dr.Read
            chkgroup.Items.Add(dr("groupname"))
        End While
        ' Each reader is closed before the next query, because an OleDb connection can't run
        ' another command while a reader is open.
        dr.Close()
        com = New OleDbCommand("select groupname from variablegroup where samescripts=True order by groupname", con)
        dr = com.ExecuteReader
        While dr.Read
            chkgroup.Items.Add(dr("groupname"))
        End While
        dr.Close()
    End Sub

    Private Sub frmSMSPost_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Groups must be listed before the saved setting is read, or there is nothing to tick.
        FillGroup()
        com = New OleDbCommand("select * from postsetting", con)
        dr = com.ExecuteReader
        If dr.Read Then
            ' A DBNull field gives an empty string, which VB treats as equal to Nothing, so empty
            ' fields are skipped.
            If dr("groupname").ToString <> Nothing Then
                ' Holds the quoted list built by cmdsave, such as 'North','South'; a name is
                ' matched with its quotes, so North does not tick North East.
                str = dr("groupname")
                For i = 0 To chkgroup.Items.Count - 1
                    If str.Contains("'" & chkgroup.Items(i) & "'") Then
                        chkgroup.SetItemChecked(i, True)
                    End If
                Next

            End If
            If dr("posturl").ToString <> Nothing Then
                txtURL.Text = dr("posturl")
            End If
            If dr("postinterval").ToString <> Nothing Then
                txtinterval.Text = dr("postinterval")
            End If
        End If
        dr.Close()
    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub
    Dim o As Object
    Dim str As String
    Dim i As Integer
    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        Try
            ' Rows are removed first, so a failed insert leaves the table empty until the next
            ' save.
            com = New OleDbCommand("delete from postsetting ", con)
            com.ExecuteNonQuery()
            str = ""
            If chkgroup.CheckedItems.Count >= 1 Then
                ' Ticked items come in list order, so ticking North and South gives
                ' 'North','South'.
                For Each o In chkgroup.CheckedIndices
                    If str = "" Then
                        str = "'" & chkgroup.Items(o) & "'"
                    Else
                        str = str & ",'" & chkgroup.Items(o) & "'"
                    End If
                Next
            End If
            ' Val("15 min") yields 15 and blank text yields 0.
            com1 = New OleDbCommand("insert into postsetting values('" & Rep(str) & "',?," & Conversion.Str(Val(txtinterval.Text)) & ")", con)
            com1.Parameters.AddWithValue("?", txtURL.Text)
            com1.ExecuteNonQuery()
            MsgBox("Record Saved", MsgBoxStyle.OkOnly, "Save")

        Catch x As Exception
            MsgBox(x.Message & x.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

End Class
