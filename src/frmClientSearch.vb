Imports System.Data.OleDb
Imports Http_Listener
''' <summary>
''' Searches client records by combining the filled-in filter fields into one SQL query over
''' ClientMaster joined to GroupClient, and shows the results in a grid. That query text is kept in
''' a field, and the send and delete handlers reuse it, so they act on the clients of the most
''' recent search. Sending walks the query's rows and either groups mobile numbers into
''' comma-separated batches for a web request or sends one number at a time. Deletion wraps the
''' query's WHERE clause in a subquery, so the same filters pick the clients to delete. Load fills
''' the city and group drop-downs from the database.
''' </summary>
Public Class frmClientSearch
    Dim query, mobileno, mobilestr As String
    Dim flag As Boolean
    Dim count As Integer
    Sub FillGroup()
        ' Clearing first keeps items from appearing twice if the list is filled again.
        Me.cmbgroup.Items.Clear()
        com = New OleDbCommand("select * from FixedGroup order by groupname", con)
        dr = com.ExecuteReader
        While dr.Read
            cmbgroup.Items.Add(dr("groupname"))
        End While
        dr.Close()


        ' Variable groups are added after all fixed groups, so each set is sorted on its own but
        ' the combined list is not sorted as a whole.
        com = New OleDbCommand("select * from VariableGroup order by groupname", con)
        dr = com.ExecuteReader
        While dr.Read
            cmbgroup.Items.Add(dr("groupname"))
        End While
        dr.Close()
    End Sub
    Sub FillCity()
        Me.cmbcity.Items.Clear()
        ' DISTINCT lists each city once, even when many clients share it.
        com = New OleDbCommand("select distinct(city) from clientmaster", con)
        dr = com.ExecuteReader
        While dr.Read
            cmbcity.Items.Add(dr(0))
        End While
        dr.Close()
    End Sub
    Private Sub frmClientSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Panel1.Hide()
        Call FillCity()
        Call FillGroup()
    End Sub

    Private Sub cmdclear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclear.Click
        Me.txtaccountid.Clear()
        Me.txtcliname.Clear()
        Me.txtend.Clear()
        Me.txtmobileno.Clear()
        Me.txtstart.Clear()
        Me.cmbcity.Text = ""
        Me.cmbgroup.Text = ""
        Me.chkactive.Checked = False
        ' Both pickers go back to today so that a later CloseUp copies a fresh date.
        Me.dtpend.Text = Now.Date
        Me.dtpstart.Text = Now.Date
    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

    Private Sub cmdsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsearch.Click
        ' The checkbox's Boolean is joined into the text as True or False, so active and inactive
        ' clients are never listed together. The join gives one row per group a client belongs to.
        query = "select ClientMaster.*, GroupClient.GroupName from clientmaster,GroupClient where ClientMaster.active=" & Me.chkactive.Checked & " and GroupClient.ClientName = ClientMaster.ClientName "
        If Me.txtcliname.Text <> "" Then
            ' Doubling each single quote keeps a typed apostrophe inside the SQL string literal.
            query = query + " and GroupClient.ClientName = ClientMaster.ClientName and ClientMaster.clientName like '%" + Me.txtcliname.Text.Replace("'", "''") + "%'"
        End If
        If cmbcity.Text <> "" Then
            query = query + " and GroupClient.ClientName = ClientMaster.ClientName and ClientMaster.city ='" + Me.cmbcity.Text.Replace("'", "''") + "' "
        End If
        If txtmobileno.Text <> "" Then
            query = query + " and GroupClient.ClientName = ClientMaster.ClientName and ClientMaster.mobileno like '%" + Me.txtmobileno.Text.Replace("'", "''") + "%'"
        End If
        If txtaccountid.Text <> "" Then
            query = query + " and GroupClient.ClientName = ClientMaster.ClientName and ClientMaster.accountid like '%" + Me.txtaccountid.Text.Replace("'", "''") + "%'"
        End If
        If cmbgroup.Text <> "" Then
            query = query + " and GroupClient.ClientName = ClientMaster.ClientName and GroupClient.GroupName = '" + Me.cmbgroup.Text.Replace("'", "''") + "' "
        End If
        ' With both dates filled, the end date must fall in the range. With only one filled, that
        ' single value is matched as text with LIKE instead, against the start date or the end
        ' date.
        If txtstart.Text <> "" And txtend.Text <> "" Then
            ' Any # is stripped because # marks the date literal.
            query = query + "  and GroupClient.ClientName = ClientMaster.ClientName and ClientMaster.enddate between #" + Me.txtstart.Text.Replace("#", "") + "# and #" + Me.txtend.Text.Replace("#", "") + "#"

        Else
            If txtstart.Text <> "" Then
                query = query + " and ClientMaster.Startdate like '%" + Me.txtstart.Text.Replace("'", "''") + "%'"
            End If

            If txtend.Text <> "" Then
                query = query + " and ClientMaster.enddate like '%" + Me.txtend.Text.Replace("'", "''") + "%'"
            End If
        End If
        ' The delete handler later removes this exact clause, so its text must stay the same.
        query = query + " order by ClientMaster.clientname"

        Call ShowGrid()
    End Sub

    Private Sub ShowGrid()
        Try
            Dim dt As New DataTable
            da = New OleDbDataAdapter(query, con)
            da.Fill(dt)
            ' The count is of joined rows, so a client in two groups counts as 2 records.
            lblcount.Text = dt.Rows.Count & " Records"
            dgclient.DataSource = dt
        Catch ex As Exception
            ' Any failure, such as a bad date literal, shows the message and stack trace instead
            ' of ending the program.
            MsgBox(ex.Message + ex.StackTrace, , "Error")
        End Try
    End Sub

    Private Sub dtpstart_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpstart.CloseUp
        ' Copying the picker's text into the box is what lets a picked date become a search
        ' filter.
        Me.txtstart.Text = Me.dtpstart.Text
    End Sub

    Private Sub dtpend_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpend.CloseUp
        Me.txtend.Text = Me.dtpend.Text
    End Sub

    Private Sub cmdsendsms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsendsms.Click
        Me.Panel1.Show()
        Me.txtmessage.Clear()
        Me.txtmessage.Focus()
    End Sub

    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        Me.Panel1.Hide()
    End Sub

    Private Sub cmdsend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsend.Click
        ' Send and Delete act on the last search's clients; before any search there are none.
        If query = "" Then Exit Sub
        count = 0
        com = New OleDbCommand(Me.query, con)
        dr = com.ExecuteReader
        ' The search finds a client once for each of his groups; each number gets the message once.
        Dim sent As New HashSet(Of String)
        While dr.Read
            ' HashSet.Add returns False for a number it already holds. Column 2 of the row is used
            ' as the mobile number.
            If Not sent.Add(dr(2)) Then Continue While
            If ThruInternet = True Then

                mobileno = dr(2)
                If MobileFormat = "International" Then
                    mobileno = "91" + mobileno
                End If


                ' Numbers collect as a comma-separated list.
                If mobilestr = "" Then
                    mobilestr = mobileno
                Else
                    mobilestr = mobilestr + "," + mobileno
                End If
                count = count + 1
                gsmscounter = gsmscounter + 1
                ' Once MobileRequest numbers have gathered, they go out in a single request. For
                ' example, with MobileRequest = 3 and 7 numbers, requests of 3 and 3 go out here,
                ' and the last 1 is sent after the loop.
                If count >= MobileRequest Then
                    MakeWebRequest(mobilestr, txtmessage.Text)
                    count = 0
                    mobilestr = ""
                End If
            Else
                GenerateSMS(dr(2), txtmessage.Text)
            End If
        End While
        ' This sends the batch left over when the total is not a multiple of MobileRequest.
        If ThruInternet = True Then
            If mobilestr <> "" Then
                MakeWebRequest(mobilestr, txtmessage.Text)
                count = 0
                mobilestr = ""
            End If
        End If

        dr.Close()
        MsgBox("Messages are Generated", , "Messages")
        Me.Panel1.Hide()
    End Sub

    Private Sub cmddelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddelete.Click
        If query = "" Then Exit Sub
        Dim reply As String = MessageBox.Show("Are You Sure Want To Delete all Searched Clients?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        ' A reply of 7 leaves the data untouched; any other reply deletes.
        If reply = 7 Then
        Else
            Dim str, str2 As String
            str2 = query
            ' The first "where" in the query is its WHERE keyword, so the rest keeps every filter
            ' and the join condition.
            str2 = str2.Substring(str2.IndexOf("where"))
            ' ORDER BY is removed because the text goes inside an IN subquery.
            str2 = str2.Replace("order by ClientMaster.clientname", "")
            ' The search's own join and filters pick the clients to delete, so only the clients found go.
            str = "Delete * from Clientmaster where ClientName in (select ClientMaster.ClientName from clientmaster,GroupClient " + str2 + ")"
            com = New OleDbCommand(str, con)
            com.ExecuteNonQuery()
            MsgBox("Records Deleted", , "Delete Finish")
            ' Rerunning the same query refreshes the grid, which now shows the remaining matches,
            ' usually none.
            Call ShowGrid()
        End If
    End Sub

    Private Sub txtmessage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtmessage.TextChanged
        ' The label shows how many characters the message has so far.
        lblmescount.Text = txtmessage.Text.Length()
    End Sub
End Class
