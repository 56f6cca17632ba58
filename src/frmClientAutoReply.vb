''' <summary>
''' The clients in ClientMasterAutoReply, to whom frmAssignCredit gives new SMS credit or new
''' dates: each by date or by credit, kept as frmClient keeps clientmaster's, without its messages.
''' </summary>
Public Class frmClientAutoReply
    Dim record As MasterRecord
    ''' <summary>The mobile number at Edit, by which Save finds the row, so the number can change.</summary>
    Dim oldmobile As String

    Private Sub frmClientAutoReply_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            record = New MasterRecord("ClientMasterAutoReply", New String() {"clientname", "city", "mobileno", "accountid", "clienttype", "startdate", "enddate", "smscredit", "active"}, New Control() {txtcliname, cmbcity, txtmobileno, txtaccountid, cmbclitype, txtstart, txtend, txtsmscredit, chkactive}, dgclient, lblcount, cmdsave, cmdcancel, cmdadd, cmdedit, cmddelete)
            record.ShowGrid()
            record.Entering(False)
            ClearText()
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, , "Error")
        End Try
    End Sub

    ''' <summary>Also reloads the cities, so that a newly saved one can be chosen.</summary>
    Sub ClearText()
        record.Clear()
        cmbclitype.SelectedIndex = 0
        cmbcity.Items.Clear()
        AddRows(cmbcity.Items, "select distinct city from ClientMasterAutoReply")
    End Sub

    ''' <summary>A date client shows its start and end dates, a credit client its SMS credit.</summary>
    Private Sub cmbclitype_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbclitype.SelectedIndexChanged
        Panel1.Visible = (cmbclitype.Text = "According To Date")
        Panel2.Visible = Not Panel1.Visible
    End Sub

    Private Sub txtstart_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtstart.EnabledChanged
        dtpstart.Enabled = txtstart.Enabled
        dtpend.Enabled = txtstart.Enabled
    End Sub

    ''' <summary>
    ''' A picked date goes into its box as frmAssignCredit writes dates (ValueChanged, as Mono's
    ''' picker raises no CloseUp).
    ''' </summary>
    Private Sub dtpstart_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpstart.ValueChanged
        txtstart.Text = dtpstart.Value.ToString("MM/dd/yyyy")
    End Sub

    Private Sub dtpend_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpend.ValueChanged
        txtend.Text = dtpend.Value.ToString("MM/dd/yyyy")
    End Sub

    Private Sub cmdadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdadd.Click
        record.StartAdd()
        ClearText()
        chkactive.Checked = True
    End Sub

    Private Sub cmdedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdedit.Click
        oldmobile = txtmobileno.Text
        record.StartEdit()
    End Sub

    Private Sub dgclient_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgclient.Click
        record.LoadClicked()
    End Sub

    Private Sub cmddelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddelete.Click
        Try
            RunSql("delete from ClientMasterAutoReply where clientname=? and mobileno=? ", txtcliname.Text, txtmobileno.Text)
            MsgBox("Record Deleted", , "Delete Record")
            ClearText()
            record.ShowGrid()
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
            If Not record.Adding Then
                record.Update("clientname=? and mobileno=? ", txtcliname.Text, oldmobile)
            ElseIf RowExists("select * from ClientMasterAutoReply where mobileno=? ", txtmobileno.Text) Then
                ' The mobile number is the client's key, as in frmClient.
                MsgBox("Record Already Exist.", , "Exist")
            Else
                record.Insert()
            End If
            record.Done()
            ClearText()
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, , "Error")
        End Try
    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        record.Done()
        ClearText()
    End Sub
End Class
