' Sends one typed message to the mobile numbers of active clients. Recipients are chosen by
' checked groups, by a script name, or by "All". On load, the form fills the group checklist from
' FixedGroup and VariableGroup, and fills the script combo from four master tables after an "All"
' entry. The send handler picks one of several queries and reads the numbers through the shared
' reader dr. Each number is either handed to GenerateSMS or collected into comma-separated batches
' of MobileRequest numbers for MakeWebRequest, with credit charged per number, and the form is
' cleared afterwards.
Imports System.Data.OleDb
Public Class frmTips

    Private oldflag As Boolean, newflag As Boolean
    Private dummy As Integer
    Private p As Integer
    ''' <summary>
    ''' Counts the numbers in the current internet batch; cmdsend_Click resets it at the start,
    ''' after each full batch and after the final send.
    ''' </summary>
    Private count As Integer
    Private i As Integer
    Private message As String
    Private mobilestr As String


    ''' <summary>
    ''' Both group tables go into one list, each sorted by groupname on its own, so fixed groups
    ''' come first and the list as a whole is not one sorted sequence.
    ''' </summary>
    Sub FillGroup()

        chkgroup.Items.Clear()

        com = New OleDbCommand("select * from FixedGroup order by groupname", con)
        dr = com.ExecuteReader()
        Do While dr.Read = True
            chkgroup.Items.Add(dr("groupname"))
        Loop
        ' The reader is closed before com is replaced and another reader is opened on con.
        dr.Close()

        com = New OleDbCommand("select * from VariableGroup order by groupname", con)
        dr = com.ExecuteReader()
        Do While dr.Read = True
            chkgroup.Items.Add(dr("groupname"))
        Loop
        dr.Close()

    End Sub

    Sub FillScript()
        cmbscript.Items.Clear()
        ' "All" is added first so it stays at index 0; names from the four tables follow table by
        ' table, each sorted separately, and names repeated across tables are not removed.
        cmbscript.Items.Add("All")

        com = New OleDbCommand("select * from scriptmaster order by scriptname", con)
        dr = com.ExecuteReader()
        Do While dr.Read = True
            cmbscript.Items.Add(dr("scriptname"))
        Loop
        dr.Close()

        com = New OleDbCommand("select * from itemmaster order by scriptname", con)
        dr = com.ExecuteReader()
        Do While dr.Read = True
            cmbscript.Items.Add(dr("scriptname"))
        Loop
        dr.Close()

        com = New OleDbCommand("select * from formulamaster order by scriptname", con)
        dr = com.ExecuteReader()
        Do While dr.Read = True
            cmbscript.Items.Add(dr("scriptname"))
        Loop
        dr.Close()

        com = New OleDbCommand("select * from excelitems order by scriptname", con)
        dr = com.ExecuteReader()
        Do While dr.Read = True
            cmbscript.Items.Add(dr("scriptname"))
        Loop
        dr.Close()

    End Sub


    Private Sub frmTips_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillGroup()
        FillScript()

    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()

    End Sub

    Private Sub txttip_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttip.TextChanged

        ' The label shows the number of characters typed so far, converted from Integer to the
        ' label's text.
        lblcount.Text = txttip.Text.Length
    End Sub

    Private Sub cmbgroup_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        AutoCompleteCombo(sender)
    End Sub

    Private Sub cmbscript_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbscript.TextChanged

        AutoCompleteCombo(sender)
    End Sub

    Private Sub cmdsend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsend.Click

        Dim ScriptType As String

        Dim j As Integer
        Dim str As String
        Dim s As String
        Dim strsend As String
        Dim I1 As Object
        Dim mobileno As String
        Dim groupnames As New List(Of Object)
        Dim groupname As Object

        Try
            CheckActiveClientScripts()
            ' Each checked entry adds a "?" placeholder and stores its group name, so three
            ' checked groups give str = "?,?,?" and three names in the same order; OleDb binds "?"
            ' parameters by position, so the order must match.
            If chkgroup.CheckedItems.Count >= 1 Then
                str = ""
                For Each I1 In chkgroup.CheckedIndices
                    If str = "" Then
                        str = "?"
                    Else
                        str = str & ",?"
                    End If
                    groupnames.Add(chkgroup.Items(I1))
                Next
            End If

            ' "All" selects every active client even when groups are checked; any other script
            ' name with checked groups uses only the groups; a script name alone uses groups
            ' linked to it through groupscript.
            If chkgroup.CheckedItems.Count >= 1 And cmbscript.Text <> "" Then
                If cmbscript.Text = "All" Then
                    com = New OleDbCommand("select mobileno from clientmaster where active=True ", con)
                Else
                    com = New OleDbCommand("select distinct(mobileno) from groupclient where active=True and groupname in (" & str & ")", con)
                    For Each groupname In groupnames
                        com.Parameters.AddWithValue("?", groupname)
                    Next
                End If
            ElseIf cmbscript.Text <> "" Then
                If cmbscript.Text = "All" Then
                    com = New OleDbCommand("select mobileno from clientmaster where active=True ", con)
                Else
                    com = New OleDbCommand("select distinct(groupclient.mobileno) from groupscript,groupclient where groupclient.active=True and groupscript.scriptname=? and  groupscript.groupname=groupclient.groupname ", con)
                    com.Parameters.AddWithValue("?", cmbscript.Text)
                End If

            Else
                ' Reached only with an empty script box; when no group is checked str was never
                ' assigned, and VB compares that Nothing equal to "", so the user is asked to pick
                ' a recipient.
                If str = "" Then
                    MsgBox("Select at least one recipient.", MsgBoxStyle.OkOnly, "Messages")
                    Exit Sub
                End If
                com = New OleDbCommand("select distinct(mobileno) from groupclient where active=True and groupname in (" & str & ") ", con)
                For Each groupname In groupnames
                    com.Parameters.AddWithValue("?", groupname)
                Next
            End If

            dr = com.ExecuteReader()
            count = 0
            strsend = ""
            Do While dr.Read
                ' ThruInternet decides between batching numbers for MakeWebRequest and calling
                ' GenerateSMS once per number.
                If ThruInternet = True Then
                    mobileno = dr(0)
                    ' The "91" prefix goes only into the sent batch; the credit updates below
                    ' still match on the raw dr(0).
                    If MobileFormat = "International" Then mobileno = "91" & mobileno

                    If strsend = "" Then strsend = mobileno Else strsend = strsend & "," & mobileno
                    CheckInternetExpire(dr(0))
                    gSMSCounter = gSMSCounter + 1
                    ' Clients of type 'According To Credit' lose one smscredit per message; the
                    ' next update then deactivates them once credit is zero or less, which depends
                    ' on it running after the decrement.
                    com1 = New OleDbCommand("update clientmaster set smscredit=smscredit-1 where mobileno=? and clienttype='According To Credit' ", con)
                    com1.Parameters.AddWithValue("?", dr(0))
                    com1.ExecuteNonQuery()
                    com1 = New OleDbCommand("update clientmaster set active=False where mobileno=? and clienttype='According To Credit' and smscredit<=0 ", con)
                    com1.Parameters.AddWithValue("?", dr(0))
                    com1.ExecuteNonQuery()
                    count = count + 1
                    ' Example: with MobileRequest = 3 and seven numbers, batches go out at the
                    ' third and sixth number, and the seventh stays in strsend for the send after
                    ' the loop.
                    If count >= MobileRequest Then
                        MakeWebRequest(strsend, txttip.Text)
                        count = 0
                        strsend = ""
                    End If
                Else
                    GenerateSMS(dr(0), txttip.Text)
                End If
            Loop
            If ThruInternet = True Then
                ' Sends the last partial batch; skipped when the numbers divided evenly into
                ' batches and strsend is already empty.
                If strsend <> "" Then
                    MakeWebRequest(strsend, txttip.Text)
                    count = 0
                    strsend = ""
                End If
            End If

            dr.Close()
            MsgBox("Messages are Generated", , "Messages")
            ' Unchecks every group and clears the script and text so the next send starts from an
            ' empty selection.
            chkgroup.ClearSelected()
            For i = 0 To chkgroup.Items.Count - 1
                chkgroup.SetItemChecked(i, False)
            Next

            cmbscript.Text = ""
            txttip.Text = ""
        Catch ex As Exception
            ' Closes the shared reader only when the exception left it open.
            If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
            MsgBox(ex.Message & ex.StackTrace, , "Error")
        End Try
    End Sub
End Class
