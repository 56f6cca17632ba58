''' <summary>
''' The clients in ClientMasterAutoReply, to whom frmAssignCredit gives new SMS credit or new
''' dates: each by date or by credit, kept as frmClient keeps clientmaster's, without its messages.
''' </summary>
Public Class frmClientAutoReply
    Dim context As String
    ''' <summary>The mobile number at Edit, by which Save finds the row, so the number can change.</summary>
    Dim oldmobile As String

    Sub Entering(ByVal enable As Boolean)
        EnableEntry(enable, New Control() {txtcliname, cmbcity, txtmobileno, txtaccountid, cmbclitype, Panel1, Panel2, chkactive, cmdsave, cmdcancel}, New Control() {cmdadd, cmdedit, cmddelete})
    End Sub

    Sub ClearText()
        txtcliname.Clear()
        cmbcity.Items.Clear()
        AddRows(cmbcity.Items, "select distinct city from ClientMasterAutoReply")
        cmbcity.Text = ""
        txtmobileno.Clear()
        txtaccountid.Clear()
        cmbclitype.SelectedIndex = 0
        txtstart.Clear()
        txtend.Clear()
        txtsmscredit.Clear()
        chkactive.Checked = False
    End Sub

    Private Sub ShowGrid()
        ShowRows("select clientname,city,mobileno,accountid,clienttype,startdate,enddate,smscredit,active from ClientMasterAutoReply order by clientname", dgclient, lblcount)
    End Sub

    Private Sub frmClientAutoReply_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ShowGrid()
            Entering(False)
            ClearText()
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, , "Error")
        End Try
    End Sub

    ''' <summary>A date client shows its start and end dates, a credit client its SMS credit.</summary>
    Private Sub cmbclitype_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbclitype.SelectedIndexChanged
        Panel1.Visible = (cmbclitype.Text = "According To Date")
        Panel2.Visible = Not Panel1.Visible
    End Sub

    ''' <summary>Dates are written as frmAssignCredit writes them.</summary>
    Private Sub dtpstart_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpstart.CloseUp
        txtstart.Text = dtpstart.Value.ToString("MM/dd/yyyy")
    End Sub

    Private Sub dtpend_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpend.CloseUp
        txtend.Text = dtpend.Value.ToString("MM/dd/yyyy")
    End Sub

    Private Sub cmdadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdadd.Click
        context = "Add"
        Entering(True)
        ClearText()
        chkactive.Checked = True
        txtcliname.Focus()
    End Sub

    Private Sub cmdedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdedit.Click
        If txtcliname.Text <> "" Then
            context = "Edit"
            Entering(True)
            txtcliname.Enabled = False
            oldmobile = txtmobileno.Text
            cmbcity.Focus()
        End If
    End Sub

    Private Sub dgclient_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgclient.Click
        If Not cmdsave.Enabled Then
            Dim pos As Integer = dgclient.CurrentRowIndex
            ' Empty cells (DBNull) give empty text.
            txtcliname.Text = dgclient(pos, 0).ToString
            cmbcity.Text = dgclient(pos, 1).ToString
            txtmobileno.Text = dgclient(pos, 2).ToString
            txtaccountid.Text = dgclient(pos, 3).ToString
            cmbclitype.Text = dgclient(pos, 4).ToString
            txtstart.Text = dgclient(pos, 5).ToString
            txtend.Text = dgclient(pos, 6).ToString
            txtsmscredit.Text = dgclient(pos, 7).ToString
            chkactive.Checked = dgclient(pos, 8)
        End If
    End Sub

    Private Sub cmddelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddelete.Click
        Try
            RunSql("delete from ClientMasterAutoReply where clientname=? and mobileno=? ", txtcliname.Text, txtmobileno.Text)
            MsgBox("Record Deleted", , "Delete Record")
            ClearText()
            ShowGrid()
        Catch ex As Exception
            MsgBox(ex.Message, , "Error")
        End Try
    End Sub

    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        Try
            If txtcliname.Text = "" Or txtmobileno.Text = "" Then
                MsgBox("Client Name and MobileNo Cannot be Null.", , "Can't Empty")
                Exit Sub
            End If
            ' Each type clears the other's fields: a date client has credit 0, a credit client no
            ' dates.
            If cmbclitype.Text = "According To Date" Then
                txtsmscredit.Text = "0"
            Else
                txtstart.Clear()
                txtend.Clear()
            End If
            Dim values() As Object = {cmbcity.Text, txtmobileno.Text, txtaccountid.Text, cmbclitype.Text, txtstart.Text, txtend.Text, Val(txtsmscredit.Text), chkactive.Checked, txtcliname.Text}
            If context = "Add" Then
                ' The mobile number is the client's key, as in frmClient.
                If RowExists("select * from ClientMasterAutoReply where mobileno=? ", txtmobileno.Text) Then
                    MsgBox("Record Already Exist.", , "Exist")
                Else
                    RunSql("insert into ClientMasterAutoReply (city,mobileno,accountid,clienttype,startdate,enddate,smscredit,active,clientname) values (?,?,?,?,?,?,?,?,?)", values)
                    MsgBox("Record Saved", , "Insert Record")
                End If
            Else
                RunSql("update ClientMasterAutoReply set city=?,mobileno=?,accountid=?,clienttype=?,startdate=?,enddate=?,smscredit=?,active=? where clientname=? and mobileno=? ", values.Concat({oldmobile}).ToArray)
                MsgBox("Record Updated", , "Update Record")
            End If
            ClearText()
            Entering(False)
            ShowGrid()
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, , "Error")
        End Try
    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        ClearText()
        Entering(False)
        ShowGrid()
    End Sub
End Class
