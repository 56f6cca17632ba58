' Turns each row of a chosen Excel or comma-separated text file into an SMS, filling message
' placeholders such as <A> or <b> with that row's column values. The chosen file's type decides
' whether ReadText or ReadExcel runs. Each recipient comes either straight from the column picked
' in cmbto, or from an account id in that column looked up in clientmaster. When ThruInternet is
' set, each message goes out through MakeWebRequest and a credit is charged to that number.
' Otherwise it is passed to GenerateSMS. The form shares the connection con, the reader dr and the
' commands com and com2 with the rest of the program.
Imports Microsoft.Office.Interop
Imports System.IO

Public Class frmExcelToSMS
    ''' <summary>
    ''' Reused scratch text that holds the picked path, then each text line, then template text,
    ''' depending on which handler ran last.
    ''' </summary>
    Dim str As String
    Dim filename As String
    Dim filetype As String
    Dim mobileno As String
    Dim mobilestr As String
    Dim message As String
    Dim account As String
    ''' <summary>
    ''' Replaced by each Split in ReadText, so its declared size of 31 does not limit how many
    ''' columns a line can have.
    ''' </summary>
    Dim a(30) As String
    Dim i As Integer
    Dim j As Integer
    Dim k As Integer

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Reloads the template names in alphabetical order, clearing first so repeated calls from Load
    ''' and Activated do not duplicate entries.
    ''' </summary>
    Public Sub FillTempate()
        cmbtemplate.Items.Clear()
        com = New OleDb.OleDbCommand("select * from template order by templatename", con)
        dr = com.ExecuteReader
        While dr.Read
            cmbtemplate.Items.Add(dr.Item("templatename"))
        End While
        dr.Close()
    End Sub

    Private Sub cmdpath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdpath.Click
        OpenFileDialog1.InitialDirectory = ("C:\")
        OpenFileDialog1.Filter = ("Excel,CSV & Text (*.xls;*.csv*;.txt)|*.*")
        OpenFileDialog1.FileName = ("")
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        str = OpenFileDialog1.FileName
        filename = str
        txtpath.Text = str

        If str <> "" Then
            Try
                ' The extension is whatever follows the last dot. With no dot, LastIndexOf gives
                ' -1 and the whole path is compared, which matches neither type.
                If str.Substring(str.LastIndexOf(".") + 1).ToLower = "xls" Then
                    filetype = "Excel"
                ElseIf (str.Substring(str.LastIndexOf(".") + 1).ToLower = "txt") Or (str.Substring(str.LastIndexOf(".") + 1).ToLower = "csv") Then
                    filetype = "Text"
                Else
                    MsgBox("Invalid File Type", , "Invalid Type")
                End If
            Catch ex As Exception
                MsgBox(ex.ToString & vbNewLine & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Sends nothing unless a path, a target column and a message are all present.
    ''' </summary>
    Private Sub cmdsend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsend.Click
        If txtpath.Text = "" Then
            MsgBox("Select path of File...", , "Can't Empty")
            Exit Sub
        ElseIf cmbto.Text = "" Then
            MsgBox("Select To Combo...", , "Can't Empty")
            Exit Sub
        ElseIf txtmessage.Text = "" Then
            MsgBox("Please Enter Message...", , "Can't Empty")
            Exit Sub
        End If

        CheckActiveClientScripts()

        ' The type is worked out again from txtpath so a hand-edited path is classified correctly.
        ' Any other extension stops here before a file is opened.
        filename = txtpath.Text
        Select Case filename.Substring(filename.LastIndexOf(".") + 1).ToLower
            Case "xls"
                filetype = "Excel"
            Case "txt", "csv"
                filetype = "Text"
            Case Else
                MsgBox("Invalid File Type", , "Invalid Type")
                Exit Sub
        End Select

        If filetype = "Excel" Then
            ReadExcel()
        ElseIf filetype = "Text" Then
            ReadText()
        End If

        MsgBox("Messages are Generated.", , "Messages")
    End Sub

    ''' <summary>
    ''' Reads the file line by line, splitting on commas, and GoTo L1 skips rows that cannot yield a
    ''' number. The Finally block closes the reader even if a lookup or send throws.
    ''' </summary>
    Private Sub ReadText()

        Dim SR As New StreamReader(filename)
        Try

        ' Discards the first line as a header row.
        SR.ReadLine()

        While Not SR.EndOfStream
            str = SR.ReadLine
            a = str.Split(CType(",", Char))
            ' A column letter maps to a zero-based field index, so "C" gives 67 - 65 = 2. A line
            ' with too few fields is skipped.
            If Asc(cmbto.Text) - 65 > UBound(a) Then GoTo L1

            If rbaccount.Checked = True Then
                account = a(Asc(cmbto.Text) - 65)
                com = New OleDb.OleDbCommand("select mobileno from clientmaster where accountid=? ", con)
                com.Parameters.AddWithValue("@accountid", If(account, ""))
                dr = com.ExecuteReader()
                If dr.Read Then
                    mobileno = dr.Item("mobileno")
                Else
                    dr.Close()
                    GoTo L1
                End If
                dr.Close()
            Else
                mobileno = a(Asc(cmbto.Text) - 65)
            End If

            message = txtmessage.Text
            ' Lower-case placeholders are made upper case first, e.g. <c> (99) becomes <C> (67),
            ' so both spellings are filled.
            For i = Asc("a") To Asc("z")
                message = message.Replace("<" & Chr(i) & ">", "<" & Chr(i - 32) & ">")
            Next
            ' Field i fills placeholder Chr(i + 65), so field 0 fills <A> and field 3 fills <D>.
            For i = 0 To UBound(a)
                If message.Contains("<" & Chr(i + 65) & ">") Then
                    message = message.Replace("<" & Chr(i + 65) & ">", a(i))
                End If
            Next

            If ThruInternet Then
                If expire1 <> "" Or expire2 <> "" Then CheckInternetExpire(mobileno)

                ' With the International format, 91 is put in front of the stored number for
                ' sending. The unprefixed number is still used for the credit updates.
                If MobileFormat = "International" Then
                    mobilestr = "91" & mobileno
                Else
                    mobilestr = mobileno
                End If

                MakeWebRequest(mobilestr, message)
                gSMSCounter += 1
                ' Each internet send takes one credit from credit-type clients with this number.
                com2 = New OleDb.OleDbCommand("update clientmaster set smscredit=smscredit-1 where mobileno=? and clienttype='According To Credit' ", con)
                com2.Parameters.AddWithValue("@mobileno", If(mobileno, ""))
                com2.ExecuteNonQuery()
                ' Runs after the decrement so that a client reaching zero with this send is
                ' deactivated at once.
                com2 = New OleDb.OleDbCommand("update clientmaster set active=False where mobileno=? and clienttype='According To Credit' and smscredit<=0 ", con)
                com2.Parameters.AddWithValue("@mobileno", If(mobileno, ""))
                com2.ExecuteNonQuery()
            Else
                GenerateSMS(mobileno, message)
            End If

L1:     End While

        Finally
            SR.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Works on "Sheet1", treating row 1 as headers. Rows are read from 2 until column A is empty.
    ''' Cells are addressed as cmbto.Text followed by the row number, e.g. "B5".
    ''' </summary>
    Private Sub ReadExcel()
        Dim xlapp As New Excel.ApplicationClass
        Dim xlbook As Excel.Workbook = Nothing
        Dim xlsheet As Excel.Worksheet

        Try
        xlbook = xlapp.Workbooks.Open(filename)
        xlsheet = xlbook.Worksheets.Item("Sheet1")

        ' Row 2 is the first data row.
        k = 2
        While xlsheet.Range("A" & k).Value <> Nothing

            If rbaccount.Checked = True Then
                account = xlsheet.Range(cmbto.Text & k).Value
                com = New OleDb.OleDbCommand("select mobileno from clientmaster where accountid=? ", con)
                com.Parameters.AddWithValue("@accountid", If(account, ""))
                dr = com.ExecuteReader
                If dr.Read Then
                    mobileno = dr.Item("mobileno")
                Else
                    dr.Close()
                    ' k is raised here because L1 lies past the normal k += 1, and without it the
                    ' same unmatched row would repeat forever.
                    k += 1
                    GoTo L1
                End If
                dr.Close()
            Else
                mobileno = xlsheet.Range(cmbto.Text & k).Value
            End If

            message = txtmessage.Text
            For i = Asc("a") To Asc("z")
                message = message.Replace("<" & Chr(i) & ">", "<" & Chr(i - 32) & ">")
            Next
            ' Each column letter whose placeholder appears is filled with that column's cell in
            ' row k.
            For j = Asc("A") To Asc("[")
                If message.Contains("<" & Chr(j) & ">") Then
                    message = message.Replace("<" & Chr(j) & ">", xlsheet.Range(Chr(j) & k).Value)
                End If
            Next
            If ThruInternet Then
                If expire1 <> "" Or expire2 <> "" Then CheckInternetExpire(mobileno)

                If MobileFormat = "International" Then
                    mobilestr = "91" & mobileno
                Else
                    mobilestr = mobileno
                End If

                MakeWebRequest(mobilestr, message)
                gSMSCounter += 1
                com2 = New OleDb.OleDbCommand("update clientmaster set smscredit=smscredit-1 where mobileno=? and clienttype='According To Credit' ", con)
                com2.Parameters.AddWithValue("@mobileno", If(mobileno, ""))
                com2.ExecuteNonQuery()
                com2 = New OleDb.OleDbCommand("update clientmaster set active=False where mobileno=? and clienttype='According To Credit' and smscredit<=0 ", con)
                com2.Parameters.AddWithValue("@mobileno", If(mobileno, ""))
                com2.ExecuteNonQuery()
            Else
                GenerateSMS(mobileno, message)
            End If
            k += 1
L1:     End While
        Finally
            ' Closes the workbook and quits Excel even after an error.
            If xlbook IsNot Nothing Then xlbook.Close()
            xlapp.Quit()
        End Try

        xlsheet = Nothing
        xlbook = Nothing
        xlapp = Nothing

    End Sub

    ''' <summary>
    ''' Refreshes the template list each time the form is reactivated, so templates added elsewhere
    ''' appear.
    ''' </summary>
    Private Sub frmExcelToSMS_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        FillTempate()
    End Sub

    Private Sub frmExcelToSMS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillTempate()
    End Sub

    ''' <summary>
    ''' Appends the chosen template's text to the existing message rather than replacing it, so
    ''' leaving the combo again adds the text a second time.
    ''' </summary>
    Private Sub cmbtemplate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbtemplate.LostFocus
        If cmbtemplate.Text <> "" Then
            com = New OleDb.OleDbCommand("select * from template where templatename=? ", con)
            com.Parameters.AddWithValue("@templatename", cmbtemplate.Text)
            dr = com.ExecuteReader
            If dr.Read Then
                str = dr.Item("templatetext")
                txtmessage.Text = txtmessage.Text & str
            End If
            dr.Close()
        End If
    End Sub
End Class
