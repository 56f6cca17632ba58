''' <summary>
''' Builds and sends stock-quote text messages, and shows a live preview of the message layout. On
''' load, three checked lists are filled with group, contact and script names, default options are
''' set, and CreateMessage writes a five-script sample into txtmessage. Every option, checkbox or
''' label-box change rebuilds that preview. cmdsend_Click turns the chosen recipients and scripts
''' into quoted, comma-separated lists held in the class fields, then calls CreateMes once per
''' mobile number. CreateMes reads those fields to build one message, then either sends it over the
''' web and charges a credit, or passes it to GenerateSMS. The shared com/dr pair stays open in
''' cmdsend_Click while CreateMes uses only com2–com4 and dr2–dr4.
''' </summary>
Public Class frmQuickSMS
    ''' <summary>
    ''' scripttype is "Self" or "Selection", formattype is "Customized" or "New", and sendto is
    ''' "Mobile", "Groups" or "Contacts". cmdsend_Click sets them and CreateMes reads them, so they
    ''' must be set before each CreateMes call.
    ''' </summary>
    Private scripttype, formattype, scripts, sendto As String
    ''' <summary>
    ''' str holds either the typed mobile text or a quoted list of group or contact names, and
    ''' CreateMes splices it into a SQL IN list for groups. mobileno is the current recipient and
    ''' message is the text built for it.
    ''' </summary>
    Private str, mobileno, message As String
    ''' <summary>
    ''' Separator read from smssetting by CreateMes and added after the header, the time and each
    ''' script. CreateMessage uses its own local s instead.
    ''' </summary>
    Private s As String
    ''' <summary>
    ''' The number actually handed to MakeWebRequest, after the optional prefix is added.
    ''' </summary>
    Private mobilestr As String
    ''' <summary>
    ''' Loop variable for CheckedIndices; each value is an Integer index, used to fetch the item
    ''' text from Items.
    ''' </summary>
    Private o As Object

    ''' <summary>
    ''' Fixed groups are added first and variable groups after them, each sorted on its own. A name
    ''' found in both tables appears twice. cmdsend_Click later matches these names against
    ''' groupclient.groupname.
    ''' </summary>
    Public Sub FillGroup()
        chkgroup.Items.Clear()
        com = New OleDb.OleDbCommand("select * from FixedGroup order by groupname", con)
        dr = com.ExecuteReader
        Do While dr.Read
            chkgroup.Items.Add(dr("groupname"))
        Loop
        ' The reader is closed before com and dr are reassigned, so no reader from the first query
        ' is left open.
        dr.Close()
        com = New OleDb.OleDbCommand("select * from VariableGroup order by groupname", con)
        dr = com.ExecuteReader
        Do While dr.Read
            chkgroup.Items.Add(dr("groupname"))
        Loop
        dr.Close()

    End Sub

    ''' <summary>
    ''' Lists names from four tables, each sorted on its own.
    ''' </summary>
    Public Sub FillScript()
        'Find Dyanamic Script
        chkscript.Items.Clear()
        ' These four tables are the same ones the Selection query in CreateMes unions. A name
        ' found in more than one table is listed more than once here.
        com = New OleDb.OleDbCommand("select * from scriptmaster order by scriptname", con)
        dr = com.ExecuteReader
        Do While dr.Read
            chkscript.Items.Add(dr("scriptname"))
        Loop
        dr.Close()

        'Fill Variable Script
        com = New OleDb.OleDbCommand("select * from itemmaster order by scriptname", con)
        dr = com.ExecuteReader
        Do While dr.Read
            chkscript.Items.Add(dr("scriptname"))
        Loop
        dr.Close()

        'Fill Formula Script
        com = New OleDb.OleDbCommand("select * from formulamaster order by scriptname", con)
        dr = com.ExecuteReader
        Do While dr.Read
            chkscript.Items.Add(dr("scriptname"))
        Loop
        dr.Close()

        'Fill Excel Script
        com = New OleDb.OleDbCommand("select * from excelitems order by scriptname", con)
        dr = com.ExecuteReader
        Do While dr.Read
            chkscript.Items.Add(dr("scriptname"))
        Loop
        dr.Close()

    End Sub

    ''' <summary>
    ''' Only active clients are listed. cmdsend_Click filters on active=True again, so a client
    ''' deactivated after the form loaded is still skipped when sending.
    ''' </summary>
    Public Sub FillContact()
        chkcontact.Items.Clear()
        com = New OleDb.OleDbCommand("select * from clientmaster where active=True order by clientname", con)
        dr = com.ExecuteReader
        Do While dr.Read
            chkcontact.Items.Add(dr("clientname"))
        Loop
        dr.Close()

    End Sub

    ''' <summary>
    ''' Lists are filled before the defaults are set. Setting Checked raises CheckedChanged only
    ''' when the value actually changes, which then runs the panel checks and, for the format
    ''' buttons, CreateMessage.
    ''' </summary>
    Private Sub frmQuickSMS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillGroup()
        FillContact()
        FillScript()
        rdoself.Checked = True
        rdocustomized.Checked = True
        rdomobile.Checked = True
        ' Called directly so the preview appears even when none of the defaults above changed,
        ' since unchanged buttons raise no event.
        CreateMessage()
    End Sub

    ''' <summary>
    ''' The script panel is shown only when Self is not checked. Both buttons in the pair call this
    ''' on a switch, so it runs twice, and the result is the same either way.
    ''' </summary>
    Private Sub CheckSelection()
        If rdoself.Checked = False Then
            Panelscript.Visible = True
        Else
            Panelscript.Visible = False
        End If
    End Sub
    Private Sub rdoself_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoself.CheckedChanged
        CheckSelection()
    End Sub

    Private Sub rdoselection_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoselection.CheckedChanged
        CheckSelection()
    End Sub


    ''' <summary>
    ''' The format panel, which holds the on-form field checkboxes and label boxes, is shown only
    ''' when Customized is not checked.
    ''' </summary>
    Private Sub CheckFormat()
        If rdocustomized.Checked = False Then
            Panelformat.Visible = True
        Else
            Panelformat.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' The preview is rebuilt because CreateMessage reads rdocustomized to choose between
    ''' smssetting flags and the on-form checkboxes.
    ''' </summary>
    Private Sub rdocustomized_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdocustomized.CheckedChanged
        CheckFormat()
        CreateMessage()
    End Sub

    Private Sub rdonew_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdonew.CheckedChanged
        CheckFormat()
        CreateMessage()
    End Sub
    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' All three panels are hidden first, then one is shown at the same spot (198, 15), so they
    ''' overlap in one place. If no option is checked, all three stay hidden.
    ''' </summary>
    Private Sub CheckSendTo()
        Panelgroup.Visible = False
        Panelcontact.Visible = False
        Panelmobile.Visible = False

        If rdomobile.Checked = True Then
            Panelmobile.Visible = True
            Panelmobile.Location = New Point(198, 15)
        ElseIf rdogroups.Checked = True Then
            Panelgroup.Visible = True
            Panelgroup.Location = New Point(198, 15)
        ElseIf rdocontacts.Checked = True Then
            Panelcontact.Visible = True
            Panelcontact.Location = New Point(198, 15)
        End If
    End Sub

    Private Sub rdomobile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdomobile.CheckedChanged
        CheckSendTo()
    End Sub

    Private Sub rdogroups_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdogroups.CheckedChanged
        CheckSendTo()
    End Sub

    Private Sub rdocontacts_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdocontacts.CheckedChanged
        CheckSendTo()
    End Sub


    Private Sub cmdsend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsend.Click
        CheckActiveClientScripts()

        ' These fields persist between clicks and the loops below append to them, so they are
        ' cleared first.
        str = ""
        scripts = ""

        'Check Sendto
        If rdomobile.Checked = True Then
            sendto = "Mobile"
            ' The typed text is taken as one number, unchanged. The empty check below applies only
            ' to the Groups and Contacts branches.
            str = txtmobile.Text
        ElseIf rdogroups.Checked = True Then
            sendto = "Groups"
            If chkgroup.CheckedItems.Count >= 1 Then
                ' Builds a SQL IN list with each embedded quote doubled. For example, checked
                ' groups Alpha and O'Neil give 'Alpha','O''Neil'.
                For Each o In chkgroup.CheckedIndices
                    If str = "" Then
                        str = "'" & Replace(chkgroup.Items(o).ToString(), "'", "''") & "'"
                    Else
                        str = str & ",'" & Replace(chkgroup.Items(o).ToString(), "'", "''") & "'"
                    End If
                Next
            End If
        ElseIf rdocontacts.Checked = True Then
            sendto = "Contacts"
            If chkcontact.CheckedItems.Count >= 1 Then
                ' Same list building as for groups, using the checked contact names.
                For Each o In chkcontact.CheckedIndices
                    If str = "" Then
                        str = "'" & Replace(chkcontact.Items(o).ToString(), "'", "''") & "'"
                    Else
                        str = str & ",'" & Replace(chkcontact.Items(o).ToString(), "'", "''") & "'"
                    End If
                Next
            End If
        End If

        'Check Script Type
        If rdoselection.Checked = True Then
            scripttype = "Selection"
            If chkscript.CheckedItems.Count >= 1 Then
                ' If no script is checked, scripts stays empty and CreateMes builds its union
                ' query with an empty IN list.
                For Each o In chkscript.CheckedIndices
                    If scripts = "" Then
                        scripts = "'" & Replace(chkscript.Items(o).ToString(), "'", "''") & "'"
                    Else
                        scripts = scripts & ",'" & Replace(chkscript.Items(o).ToString(), "'", "''") & "'"
                    End If
                Next
            End If
        Else
            ' With Self, CreateMes looks up scripts per group, or per recipient number, instead of
            ' using a checked list.
            scripttype = "Self"
        End If

        'Check Forma Type
        If rdocustomized.Checked = True Then
            ' Customized takes the field flags and labels from smssetting; New takes them from the
            ' checkboxes and text boxes on this form.
            formattype = "Customized"
        Else
            formattype = "New"
        End If

        ' The Mobile branch sends exactly one message, to whatever str holds.
        If sendto = "Mobile" Then
            mobileno = str
            CreateMes()
        Else
            ' str is still empty when no group or contact was checked.
            If str = "" Then
                MsgBox("Select at least one recipient.", MsgBoxStyle.OkOnly, "Messages")
                Exit Sub
            End If
            If sendto = "Contacts" Then
                ' One message is built per returned row, so two clients sharing a mobile number
                ' each get one.
                com = New OleDb.OleDbCommand("select mobileno from clientmaster where active=True and clientname in (" & str & ") order by clientname", con)
            ElseIf sendto = "Groups" Then
                ' There is no DISTINCT, so a client who belongs to two selected groups is messaged
                ' once per group.
                com = New OleDb.OleDbCommand("select mobileno from groupclient where active=True and groupname in (" & str & ") order by clientname", con)
            End If
            ' dr stays open through every CreateMes call, which is why CreateMes must not reuse
            ' com or dr.
            dr = com.ExecuteReader
            Do While dr.Read
                ' If smssetting has no Default row, CreateMes leaves message untouched. This reset
                ' then gives the recipient an empty text instead of the previous recipient's
                ' message. The Mobile branch has no such reset.
                message = ""
                ' The field is assigned to a String, so a null mobileno raises an exception here,
                ' and this handler has no Try.
                mobileno = dr("mobileno")
                CreateMes()
            Loop
            dr.Close()
        End If
        ' This is shown even when the query returned no rows and nothing was sent.
        MsgBox("Messages are Generated.", MsgBoxStyle.OkOnly, "Messages")
    End Sub
    ''' <summary>
    ''' Builds one message for mobileno in this order: header, time, one block per script, then
    ''' footer. It then sends it. The script list depends on scripttype and sendto, and the field
    ''' source depends on formattype, all set by cmdsend_Click.
    ''' </summary>
    Private Sub CreateMes()
        'Check Header
        com4 = New OleDb.OleDbCommand("select * from smssetting where groupname='Default' ", con)
        ' dr4 stays open until the end of the method because its flag and label columns are read
        ' inside the script loop.
        dr4 = com4.ExecuteReader
        If dr4.Read Then
            'check seperator
            If dr4("optseperator") = "Space" Then
                ' The stored word "Space" stands for a blank; any other stored value is used
                ' literally as the separator.
                s = " "
            Else
                s = dr4("optseperator")
            End If

            ' Example: header "Quotes" with separator "|" starts the message as "Quotes|".
            If dr4("header").ToString <> "" Then
                'generate header
                message = dr4("header") & s
            Else
                message = ""
            End If

            'Check symbol for time
            If dr4("chktime") = True Then
                'generate time
                message = message & dr4("txttime") & Now.ToShortTimeString & s
            End If

            'check script type ....self or selection
            If scripttype = "Self" Then
                ' For groups, the scripts of all selected groups are combined through str. Every
                ' member of any selected group therefore gets every selected group's scripts.
                If sendto = "Groups" Then
                    com2 = New OleDb.OleDbCommand("select * from groupscript where  groupname in (" & str & ") ", con)
                    dr2 = com2.ExecuteReader
                Else
                    ' For Mobile or Contacts, finds the scripts of the groups this number belongs
                    ' to, joining on client name, then group name.
                    com2 = New OleDb.OleDbCommand("select groupscript.* from groupscript,clientmaster,groupclient where groupscript.groupname=groupclient.groupname and groupclient.clientname=clientmaster.clientname and clientmaster.mobileno=? ", con)
                    com2.Parameters.AddWithValue("?", mobileno)
                    dr2 = com2.ExecuteReader
                    ' HasRows checks for rows without consuming any. When the number has no group
                    ' scripts, its own active clientscript rows are used instead, and dr2 is
                    ' closed before being reassigned.
                    If dr2.HasRows = False Then
                        dr2.Close()
                        com2 = New OleDb.OleDbCommand("select * from clientscript where mobileno=? and active=True ", con)
                        com2.Parameters.AddWithValue("?", mobileno)
                        dr2 = com2.ExecuteReader
                    End If
                End If
            Else
                ' scriptmaster, itemmaster, formulamaster and excelitems are searched.
                com2 = New OleDb.OleDbCommand("Select scriptname from scriptmaster where scriptname in (" & scripts & ") order by scriptname union Select scriptname from itemmaster where scriptname in (" & scripts & ") order by scriptname union Select scriptname from formulamaster where scriptname in (" & scripts & ") order by scriptname union Select scriptname from excelitems where scriptname in (" & scripts & ") order by scriptname", con)
                ' UNION removes repeats, so a name present in several of the four tables yields
                ' one block. Only scriptname is needed, because the loop below reads nothing else
                ' from dr2.
                dr2 = com2.ExecuteReader
            End If

            ' Each script name adds one block. A name with no scriptinfo row adds nothing, not
            ' even a separator.
            While dr2.Read
                'now for every script take data from scriptinfo and generate message
                com3 = New OleDb.OleDbCommand("select * from scriptinfo where scriptname=? ", con)
                com3.Parameters.AddWithValue("?", dr2("scriptname"))
                dr3 = com3.ExecuteReader
                ' Only the first scriptinfo row for the name is used.
                If dr3.Read Then
                    ' Fields are added in a fixed order: symbol, short name, last trade, change,
                    ' trade time, open, high, low, previous close, volume. Each value comes right
                    ' after its label, with no space between fields.
                    If formattype = "Customized" Then
                        If dr4("chksymbol") = True Then
                            'generate symbol
                            message = message & dr4("txtsymbol") & dr3("scriptname")
                        End If
                        If dr4("chkshort") = True Then
                            'generate symbol for shortname
                            message = message & dr4("txtshort") & dr3("shortname")
                        End If
                        If dr4("chklasttrade") = True Then
                            'generate symbol for lasttrade
                            message = message & dr4("txtltrade") & dr3("lasttrade")
                        End If
                        If dr4("chkchange") = True Then
                            'generate symbol for change
                            message = message & dr4("txtchange") & dr3("change")
                        End If
                        If dr4("chklttime") = True Then
                            'generate symbol for lasttradetime
                            message = message & dr4("txtlttime") & dr3("lasttradetime")
                        End If
                        If dr4("chkopen") = True Then
                            'generate symbol for open price
                            message = message & dr4("txtopen") & dr3("openprice")
                        End If
                        If dr4("chkhigh") = True Then
                            'generate symbol for high price
                            message = message & dr4("txthigh") & dr3("dayhigh")
                        End If
                        If dr4("chklow") = True Then
                            'generate symbol for low price
                            message = message & dr4("txtlow") & dr3("daylow")
                        End If
                        If dr4("chkpclose") = True Then
                            'generate symbol for previous close
                            message = message & dr4("txtpclose") & dr3("prevclose")
                        End If
                        If dr4("chkvolume") = True Then
                            'generate symbol for volume
                            message = message & dr4("txtvolume") & dr3("volume")
                        End If
                    Else
                        ' Same order as above, but the flags and labels come from this form. This
                        ' is the same source the preview uses when rdocustomized is off.
                        If chksymbol.Checked = True Then
                            'generate symbol
                            message = message & txts.Text & dr3("scriptname")
                        End If
                        If chkshort.Checked = True Then
                            'generate symbol for shortname
                            message = message & txtsn.Text & dr3("shortname")
                        End If
                        If chkltrade.Checked = True Then
                            'generate symbol for lasttrade
                            message = message & txtlt.Text & dr3("lasttrade")
                        End If
                        If chkchange.Checked = True Then
                            'generate symbol for change
                            message = message & txtc.Text & dr3("change")
                        End If
                        If chklttime.Checked = True Then
                            'generate symbol for lasttradetime
                            message = message & txtt.Text & dr3("lasttradetime")
                        End If
                        If chkopen.Checked = True Then
                            'generate symbol for open price
                            message = message & txto.Text & dr3("openprice")
                        End If
                        If chkhigh.Checked = True Then
                            'generate symbol for high price
                            message = message & txth.Text & dr3("dayhigh")
                        End If
                        If chklow.Checked = True Then
                            'generate symbol for low price
                            message = message & txtl.Text & dr3("daylow")
                        End If
                        If chkpclose.Checked = True Then
                            'generate symbol for previous close
                            message = message & txtpc.Text & dr3("prevclose")
                        End If
                        If chkvolume.Checked = True Then
                            'generate symbol for volume
                            message = message & txtv.Text & dr3("volume")
                        End If
                    End If
                    ' Trim strips only the ends of the whole text before the separator is added.
                    ' Example: "Quotes|" plus "SYM:ABCLT:101.5" becomes "Quotes|SYM:ABCLT:101.5|".
                    message = Trim(message) & s
                End If
                ' dr3 is closed each pass before com3 and dr3 are reassigned for the next script.
                dr3.Close()
            End While
            ' The footer follows the last separator directly, with nothing in between.
            If dr4("footer").ToString <> "" Then
                'generate footer
                message = message & dr4("footer")
            End If
            ' dr2 is opened only inside this If, so it is also closed only here.
            dr2.Close()
        End If

        dr4.Close()

        'Ready to send sms
        If ThruInternet = True Then
            'Check Expire
            If expire1 <> "" Or expire2 <> "" Then
                'call Check Expire Sub
                CheckInternetExpire(mobileno)
            End If
            ' The stored number is prefixed with "91"; for example, 12345 becomes 9112345. The
            ' unprefixed mobileno is still used for the credit updates below.
            If MobileFormat = "International" Then
                mobilestr = "91" & mobileno
            Else
                mobilestr = mobileno
            End If
            MakeWebRequest(mobilestr, message)
            ' The counter is incremented only once MakeWebRequest has returned.
            gSMSCounter += 1
            'Update Credit
            com2 = New OleDb.OleDbCommand("update clientmaster set smscredit=smscredit-1 where mobileno=? and clienttype='According To Credit' ", con)
            ' Only clients of type 'According To Credit' with this number lose one credit. A
            ' number with no such row changes nothing.
            com2.Parameters.AddWithValue("?", mobileno)
            com2.ExecuteNonQuery()
            ' This must run after the decrement. For example, credit 1 becomes 0, and the client
            ' is then set inactive and no longer listed or selected as a contact.
            com2 = New OleDb.OleDbCommand("update clientmaster set active=False where mobileno=? and clienttype='According To Credit' and smscredit<=0 ", con)
            com2.Parameters.AddWithValue("?", mobileno)
            com2.ExecuteNonQuery()
        Else
            ' The non-web path passes the number without a prefix and changes no credit.
            GenerateSMS(mobileno, message)
        End If
    End Sub
    ''' <summary>
    ''' Preview builder following the same layout as CreateMes. It differs in three ways: it uses
    ''' the first five scriptinfo rows by name, it puts a space after every field, and it writes the
    ''' result to txtmessage. Any error is shown in a message box rather than raised.
    ''' </summary>
    Private Sub CreateMessage()
        Dim s_smallc As String
        ' This local s hides the s field, so building the preview never changes the separator
        ' CreateMes uses.
        Dim s As String
        Try
            s_smallc = ""
            'Check Header
            com4 = New OleDb.OleDbCommand("select * from smssetting where groupname='Default' ", con)
            dr4 = com4.ExecuteReader
            ' With no Default row in smssetting, txtmessage keeps its previous text.
            If dr4.Read Then
                'check seperator
                If dr4("optseperator") = "Space" Then
                    s = " "
                Else
                    s = dr4("optseperator")
                End If

                If dr4("header").ToString <> "" Then
                    'generate header
                    s_smallc = dr4("header") & s
                Else
                    s_smallc = ""
                End If

                'Check symbol for time
                If dr4("chktime") = True Then
                    'generate time
                    s_smallc = s_smallc & dr4("txttime") & Now.ToShortTimeString & s
                End If

                ' These rows are only sample data for the preview. They are not tied to any
                ' recipient or selection.
                com1 = New OleDb.OleDbCommand("select top 5 * from scriptinfo order by scriptname ", con)
                dr1 = com1.ExecuteReader
                While dr1.Read
                    ' rdocustomized is read live, which is why both format handlers call this
                    ' method.
                    If rdocustomized.Checked = True Then
                        If dr4("chksymbol") = True Then
                            'generate symbol
                            s_smallc = s_smallc & dr4("txtsymbol") & dr1("scriptname") & " "
                        End If
                        If dr4("chkshort") = True Then
                            'generate symbol for shortname
                            s_smallc = s_smallc & dr4("txtshort") & dr1("shortname") & " "
                        End If
                        If dr4("chklasttrade") = True Then
                            'generate symbol for lasttrade
                            s_smallc = s_smallc & dr4("txtltrade") & dr1("lasttrade") & " "
                        End If
                        If dr4("chkchange") = True Then
                            'generate symbol for change
                            s_smallc = s_smallc & dr4("txtchange") & dr1("change") & " "
                        End If
                        If dr4("chklttime") = True Then
                            'generate symbol for lasttradetime
                            s_smallc = s_smallc & dr4("txtlttime") & dr1("lasttradetime") & " "
                        End If
                        If dr4("chkopen") = True Then
                            'generate symbol for open price
                            s_smallc = s_smallc & dr4("txtopen") & dr1("openprice") & " "
                        End If
                        If dr4("chkhigh") = True Then
                            'generate symbol for high price
                            s_smallc = s_smallc & dr4("txthigh") & dr1("dayhigh") & " "
                        End If
                        If dr4("chklow") = True Then
                            'generate symbol for low price
                            s_smallc = s_smallc & dr4("txtlow") & dr1("daylow") & " "
                        End If
                        If dr4("chkpclose") = True Then
                            'generate symbol for previous close
                            s_smallc = s_smallc & dr4("txtpclose") & dr1("prevclose") & " "
                        End If
                        If dr4("chkvolume") = True Then
                            'generate symbol for volume
                            s_smallc = s_smallc & dr4("txtvolume") & dr1("volume") & " "
                        End If
                    Else
                        If chksymbol.Checked = True Then
                            'generate symbol
                            s_smallc = s_smallc & txts.Text & dr1("scriptname") & " "
                        End If
                        If chkshort.Checked = True Then
                            'generate symbol for shortname
                            s_smallc = s_smallc & txtsn.Text & dr1("shortname") & " "
                        End If
                        If chkltrade.Checked = True Then
                            'generate symbol for lasttrade
                            s_smallc = s_smallc & txtlt.Text & dr1("lasttrade") & " "
                        End If
                        If chkchange.Checked = True Then
                            'generate symbol for change
                            s_smallc = s_smallc & txtc.Text & dr1("change") & " "
                        End If
                        If chklttime.Checked = True Then
                            'generate symbol for lasttradetime
                            s_smallc = s_smallc & txtt.Text & dr1("lasttradetime") & " "
                        End If
                        If chkopen.Checked = True Then
                            'generate symbol for open price
                            s_smallc = s_smallc & txto.Text & dr1("openprice") & " "
                        End If
                        If chkhigh.Checked = True Then
                            'generate symbol for high price
                            s_smallc = s_smallc & txth.Text & dr1("dayhigh") & " "
                        End If
                        If chklow.Checked = True Then
                            'generate symbol for low price
                            s_smallc = s_smallc & txtl.Text & dr1("daylow") & " "
                        End If
                        If chkpclose.Checked = True Then
                            'generate symbol for previous close
                            s_smallc = s_smallc & txtpc.Text & dr1("prevclose") & " "
                        End If
                        If chkvolume.Checked = True Then
                            'generate symbol for volume
                            s_smallc = s_smallc & txtv.Text & dr1("volume") & " "
                        End If
                    End If
                    ' Trim removes the last field's trailing space before the separator is added.
                    ' Example: "SYM:ABC LT:101.5 " becomes "SYM:ABC LT:101.5|".
                    s_smallc = Trim(s_smallc) & s
                End While
                dr1.Close()
                If dr4("footer").ToString <> "" Then
                    'generate footer
                    s_smallc = s_smallc & dr4("footer")
                End If
                ' Only reached when the Default row exists.
                txtmessage.Text = s_smallc
            End If
            dr4.Close()
        Catch ex As Exception
            ' The stack trace is appended to the message text in the same box.
            MsgBox(ex.Message + ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub
    ''' <summary>
    ''' Each of these checkboxes rebuilds the preview, though their values only change it while
    ''' rdocustomized is unchecked.
    ''' </summary>
    Private Sub chksymbol_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chksymbol.CheckedChanged
        CreateMessage()
    End Sub

    Private Sub chkshort_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkshort.CheckedChanged
        CreateMessage()
    End Sub

    Private Sub chkltrade_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkltrade.CheckedChanged
        CreateMessage()
    End Sub

    Private Sub chklttime_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chklttime.CheckedChanged
        CreateMessage()
    End Sub

    Private Sub chkchange_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkchange.CheckedChanged
        CreateMessage()
    End Sub

    Private Sub chkopen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkopen.CheckedChanged
        CreateMessage()
    End Sub

    Private Sub chkhigh_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkhigh.CheckedChanged
        CreateMessage()
    End Sub

    Private Sub chklow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chklow.CheckedChanged
        CreateMessage()
    End Sub

    Private Sub chkpclose_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkpclose.CheckedChanged
        CreateMessage()
    End Sub

    Private Sub chkvolume_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkvolume.CheckedChanged
        CreateMessage()
    End Sub

    ''' <summary>
    ''' Runs on every keystroke in a label box, so each character typed re-runs the smssetting and
    ''' scriptinfo queries.
    ''' </summary>
    Private Sub txts_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txts.TextChanged
        CreateMessage()
    End Sub

    Private Sub txtsn_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsn.TextChanged
        CreateMessage()
    End Sub

    Private Sub txtlt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtlt.TextChanged
        CreateMessage()
    End Sub

    Private Sub txtt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtt.TextChanged
        CreateMessage()
    End Sub

    Private Sub txtc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtc.TextChanged
        CreateMessage()
    End Sub

    Private Sub txto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txto.TextChanged
        CreateMessage()
    End Sub

    Private Sub txth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txth.TextChanged
        CreateMessage()
    End Sub

    Private Sub txtl_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtl.TextChanged
        CreateMessage()
    End Sub

    Private Sub txtpc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtpc.TextChanged
        CreateMessage()
    End Sub

    Private Sub txtv_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtv.TextChanged
        CreateMessage()
    End Sub

End Class
