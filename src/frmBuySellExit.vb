' Builds a trading-signal text from the checked Buy, Sell and Exit scripts and sends it to a typed
' mobile number, to the checked active clients, or to the clients in the checked groups. On load
' the form fills its checked lists from the group, client and script tables, and then
' CreateMessage writes the text into txtmessage. Any selection change in the three script lists
' rebuilds that text. cmdsend_Click puts one ? placeholder per checked name into an IN clause,
' reads the matching mobile numbers and calls CreateMes once for each number. All queries run on
' the shared connection con through shared command and reader variables.
Imports System.Data.OleDb
Public Class frmBuySellExit
    ''' <summary>
    ''' Form-level state passed from cmdsend_Click to CreateMes: sendto holds the chosen mode, str
    ''' the typed number or the placeholder list, and mobileno the current recipient. CreateMessage
    ''' sets s to the separator.
    ''' </summary>
    Private sendto, str, mobileno, message, s, mobilestr As String
    ''' <summary>
    ''' Lists fixed groups first and then variable groups, each block sorted on its own. A name
    ''' found in both tables is added twice.
    ''' </summary>
    Public Sub FillGroup()
        chkgroup.Items.Clear()
        com = New OleDbCommand("select * from FixedGroup order by groupname", con)
        dr = com.ExecuteReader
        Do While dr.Read
            chkgroup.Items.Add(dr("groupname"))
        Loop
        dr.Close()
        com = New OleDbCommand("select * from VariableGroup order by groupname", con)
        dr = com.ExecuteReader
        Do While dr.Read
            chkgroup.Items.Add(dr("groupname"))
        Loop
        dr.Close()
    End Sub
    ''' <summary>
    ''' All three lists get the same items in the same order, so an index means the same script in
    ''' each list. The four tables are appended one after another, so the order is alphabetical only
    ''' within each table's block.
    ''' </summary>
    Public Sub FillScript()
        chkbuy.Items.Clear()
        chksell.Items.Clear()
        chkexit.Items.Clear()
        com = New OleDbCommand("select * from scriptmaster order by scriptname", con)
        dr = com.ExecuteReader
        Do While dr.Read
            chkbuy.Items.Add(dr("scriptname"))
            chksell.Items.Add(dr("scriptname"))
            chkexit.Items.Add(dr("scriptname"))
        Loop
        dr.Close()
        com = New OleDbCommand("select * from itemmaster order by scriptname", con)
        dr = com.ExecuteReader
        Do While dr.Read
            chkbuy.Items.Add(dr("scriptname"))
            chksell.Items.Add(dr("scriptname"))
            chkexit.Items.Add(dr("scriptname"))
        Loop
        dr.Close()
        com = New OleDbCommand("select * from formulamaster order by scriptname", con)
        dr = com.ExecuteReader
        Do While dr.Read
            chkbuy.Items.Add(dr("scriptname"))
            chksell.Items.Add(dr("scriptname"))
            chkexit.Items.Add(dr("scriptname"))
        Loop
        dr.Close()
        com = New OleDbCommand("select * from excelitems order by scriptname", con)
        dr = com.ExecuteReader
        Do While dr.Read
            chkbuy.Items.Add(dr("scriptname"))
            chksell.Items.Add(dr("scriptname"))
            chkexit.Items.Add(dr("scriptname"))
        Loop
        dr.Close()
        dr.Close()
    End Sub
    Sub FillContact()
        chkcontact.Items.Clear()
        ' Lists only active clients, so a client that CreateMes deactivates after its credit runs
        ' out drops off the next time the list is filled.
        com = New OleDbCommand("select * from clientmaster where active=True order by clientname", con)
        dr = com.ExecuteReader
        Do While dr.Read
            chkcontact.Items.Add(dr("clientname"))
        Loop
        dr.Close()
    End Sub

    Private Sub frmBuySellExit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The lists are filled before CreateMessage runs. Nothing is checked yet, so the first
        ' text holds only the header, the time and the footer.
        FillGroup()
        FillContact()
        FillScript()
        rdomobile.Checked = True
        CreateMessage()
    End Sub

    ''' <summary>
    ''' Hides all panels and then shows the one for the selected radio at one shared spot. The
    ''' panels therefore overlap, and only one of them is visible at a time.
    ''' </summary>
    Private Sub CheckSendTo()
        Panelgroup.Visible = False
        Panelcontact.Visible = False
        Panelmobile.Visible = False
        If rdomobile.Checked = True Then
            Panelmobile.Visible = True
            Panelmobile.Location = New Point(216, 12)
        ElseIf rdogroups.Checked = True Then
            Panelgroup.Visible = True
            Panelgroup.Location = New Point(216, 12)
        ElseIf rdocontacts.Checked = True Then
            Panelcontact.Visible = True
            Panelcontact.Location = New Point(216, 12)
        End If
    End Sub
    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Switching radios raises CheckedChanged on both the cleared and the newly set button. The
    ''' result of CheckSendTo depends only on the current state, so the two calls give the same
    ''' layout.
    ''' </summary>
    Private Sub rdomobile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdomobile.CheckedChanged
        CheckSendTo()
    End Sub

    Private Sub rdogroups_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdogroups.CheckedChanged
        CheckSendTo()
    End Sub

    Private Sub rdocontacts_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdocontacts.CheckedChanged
        CheckSendTo()
    End Sub
    ''' <summary>
    ''' Loop variable shared by cmdsend_Click and the loops in CreateMessage.
    ''' </summary>
    Dim o As Object
    Private Sub cmdsend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsend.Click
        Try
            ' Holds the checked names in the same order as the ? marks, because OLE DB binds
            ' parameters by position.
            Dim names As New List(Of Object)
            CheckActiveClientScripts()
            str = ""
            If rdomobile.Checked = True Then
                sendto = "Mobile"
                str = txtmobile.Text
            ElseIf rdogroups.Checked = True Then
                sendto = "Groups"
                If chkgroup.CheckedItems.Count >= 1 Then
                    ' For example, checking groups A and C gives str "?,?" and names {A, C}.
                    For Each o In chkgroup.CheckedIndices
                        If str = "" Then
                            str = "?"
                        Else
                            str = str & ",?"
                        End If
                        names.Add(chkgroup.Items(o))
                    Next
                End If
            ElseIf rdocontacts.Checked = True Then
                sendto = "Contacts"
                If chkcontact.CheckedItems.Count >= 1 Then
                    For Each o In chkcontact.CheckedIndices
                        If str = "" Then
                            str = "?"
                        Else
                            str = str & ",?"
                        End If
                        names.Add(chkcontact.Items(o))
                    Next
                End If
            End If
            ' Mobile mode skips the recipient check and sends straight to the typed text.
            If sendto = "Mobile" Then
                mobileno = str
                CreateMes()
            Else
                If str = "" Then
                    MsgBox("Select at least one recipient.", MsgBoxStyle.OkOnly, "Messages")
                    Exit Sub
                End If
                If sendto = "Contacts" Then
                    com = New OleDbCommand("select mobileno from clientmaster where active=True and clientname in (" & str & ") order by clientname", con)
                ElseIf sendto = "Groups" Then
                    com = New OleDbCommand("select mobileno from groupclient where active=True and groupname in (" & str & ") order by clientname", con)
                End If
                ' All parameters share the name "?", so they bind only by the order in which they
                ' are added.
                For Each name As Object In names
                    com.Parameters.AddWithValue("?", name)
                Next
                dr = com.ExecuteReader
                Do While dr.Read
                    ' Cleared for each recipient; CreateMes reloads it from txtmessage before
                    ' sending.
                    message = ""
                    mobileno = dr("mobileno")
                    CreateMes()
                Loop
                dr.Close()
            End If
            MsgBox("Messages are Generated.", MsgBoxStyle.OkOnly, "Messages")
        Catch ex As Exception
            ' Closes the shared reader on failure so that later commands on con are not blocked by
            ' an open reader.
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
            MsgBox(ex.Message & vbNewLine & ex.Source & vbNewLine & ex.StackTrace, MsgBoxStyle.OkOnly, "Error in Send")
        End Try
    End Sub
    ''' <summary>
    ''' Sends the current text to mobileno. The internet path checks expiry only when either expire
    ''' value is set, and prepends a fixed "91" when MobileFormat is "International". It then
    ''' charges credit-type clients. The other path passes the raw number to GenerateSMS and updates
    ''' no credit.
    ''' </summary>
    Private Sub CreateMes()
        message = txtmessage.Text
        If ThruInternet = True Then
            If expire1 <> "" Or expire2 <> "" Then
                CheckInternetExpire(mobileno)
            End If

            If MobileFormat = "International" Then
                mobilestr = "91" & mobileno
            Else
                mobilestr = mobileno
            End If
            MakeWebRequest(mobilestr, message)
            gSMSCounter += 1
            ' Matches on the stored number, which is why mobileno is bound rather than the
            ' prefixed mobilestr. The decrement runs first, so a client with credit 1 drops to 0
            ' and the next update deactivates it in the same call.
            com2 = New OleDbCommand("update clientmaster set smscredit=smscredit-1 where mobileno=? and clienttype='According To Credit' ", con)
            com2.Parameters.AddWithValue("?", mobileno)
            com2.ExecuteNonQuery()
            com2 = New OleDbCommand("update clientmaster set active=False where mobileno=? and clienttype='According To Credit' and smscredit<=0 ", con)
            com2.Parameters.AddWithValue("?", mobileno)
            com2.ExecuteNonQuery()
        Else
            GenerateSMS(mobileno, message)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the whole text from the 'Default' settings row, so manual edits in txtmessage are
    ''' overwritten. For example, separator "Space", header "H", one Buy script with shortname X at
    ''' 100 and footer "F" give "H Buy X 100  F". The doubled space comes from the item's trailing
    ''' space plus the separator.
    ''' </summary>
    Private Sub CreateMessage()
        Try
            Dim scr As String
            ' Local str shadows the field, so building the text leaves the send recipient list
            ' alone.
            Dim str As String
            scr = ""
            com4 = New OleDbCommand("select * from smssetting where groupname='Default' ", con)
            dr4 = com4.ExecuteReader
            If dr4.Read Then
                ' The separator is stored as the word "Space" for a blank; any other stored value
                ' is used as it is.
                If dr4("optseperator") = "Space" Then
                    s = " "
                Else
                    s = dr4("optseperator")
                End If
                If dr4("header").ToString <> "" Then
                    scr = dr4("header") & s
                Else
                    scr = ""
                End If
                ' When enabled, adds the stored time label followed by the current short time.
                If dr4("chktime") = True Then
                    scr = scr & dr4("txttime") & Now.ToShortTimeString & s
                End If
                If chkbuy.CheckedItems.Count >= 1 Then
                    For Each o In chkbuy.CheckedIndices
                        str = chkbuy.Items(o)
                        com1 = New OleDbCommand("select * from scriptinfo where scriptname=? ", con)
                        com1.Parameters.AddWithValue("?", str)
                        dr1 = com1.ExecuteReader
                        ' A script with no scriptinfo row adds no text, but the separator below is
                        ' still appended.
                        If dr1.Read Then
                            scr = scr & "Buy " & dr1("shortname") & " " & dr1("lasttrade") & " "
                        End If
                        dr1.Close()
                        scr = scr & s
                    Next
                End If
                If chksell.CheckedItems.Count >= 1 Then
                    For Each o In chksell.CheckedIndices
                        str = chksell.Items(o)
                        com1 = New OleDbCommand("select * from scriptinfo where scriptname=? ", con)
                        com1.Parameters.AddWithValue("?", str)
                        dr1 = com1.ExecuteReader
                        If dr1.Read Then
                            scr = scr & "Sell " & dr1("shortname") & " " & dr1("lasttrade") & " "
                        End If
                        dr1.Close()
                        scr = scr & s
                    Next
                End If
                If chkexit.CheckedItems.Count >= 1 Then
                    For Each o In chkexit.CheckedIndices
                        str = chkexit.Items(o)
                        com1 = New OleDbCommand("select * from scriptinfo where scriptname=? ", con)
                        com1.Parameters.AddWithValue("?", str)
                        dr1 = com1.ExecuteReader
                        If dr1.Read Then
                            scr = scr & "Exit " & dr1("shortname") & " " & dr1("lasttrade") & " "
                        End If
                        dr1.Close()
                        scr = scr & s
                    Next
                End If
                If dr4("footer").ToString <> "" Then
                    scr = scr & dr4("footer")
                End If
            End If
            ' Runs even when no settings row exists, in which case scr is still empty and the
            ' textbox is blanked.
            txtmessage.Text = scr
            dr4.Close()
        Catch ex As Exception
            If dr1 IsNot Nothing AndAlso Not dr1.IsClosed Then dr1.Close()
            If dr4 IsNot Nothing AndAlso Not dr4.IsClosed Then dr4.Close()
            MsgBox(ex.Message & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try

    End Sub

    ''' <summary>
    ''' A selection change in any script list rebuilds the text from every list's current checks.
    ''' </summary>
    Private Sub chkbuy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkbuy.SelectedIndexChanged
        CreateMessage()
    End Sub

    Private Sub chksell_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chksell.SelectedIndexChanged
        CreateMessage()
    End Sub

    Private Sub chkexit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkexit.SelectedIndexChanged
        CreateMessage()
    End Sub
End Class
