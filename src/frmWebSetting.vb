Imports System.IO
Imports System.Net
Public Class frmWebSetting
    Dim request As WebRequest
    Dim response As HttpWebResponse
    Dim d As StreamReader
    Dim str As String
    Dim str1 As String
    Dim webline() As String
    Dim pos As Integer
    ''' <summary>
    ''' The form opens on the values last left by OK Done. It fills them once, on load: the window
    ''' is activated again after each of Try Now's message boxes, and edits must stay.
    ''' </summary>
    Private Sub frmWebSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If modUrl <> "" Then
            txturl.Text = modUrl
            txtline.Text = modLineno
            txtstart.Text = modStart
            txtlength.Text = modLength
            rtbwebdata.Text = ""
        End If
    End Sub

    Private Sub cmdtry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdtry.Click
        ' Try Now reads the page that Display fetched; before that there is none.
        If str = "" Then Exit Sub
        ' Line, Start and Length are numbers; while one of them is not, Try Now does nothing.
        If Not (IsNumeric(txtline.Text) And IsNumeric(txtstart.Text) And IsNumeric(txtlength.Text)) Then Exit Sub
        ' This splits exactly as cmddisplay_Click does, so the typed number matches the displayed
        ' one, counting from 0.
        webline = str.Split(ControlChars.Lf)
        pos = 0
        ' If no line number matches, pos stops at the last index and that line is used.
        Do While pos < UBound(webline)
            If pos = txtline.Text Then
                Exit Do
            End If
            pos = pos + 1
        Loop
        MsgBox("Line Number " & pos & " = " & webline(pos))
        ' Mid counts from 1, so start 2 and length 3 on "abcdef" gives "bcd".
        MsgBox(Trim(Mid(webline(pos), txtstart.Text, txtlength.Text)))
        txtvalue.Text = Trim(Mid(webline(pos), txtstart.Text, txtlength.Text))
    End Sub

    Private Sub cmdok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdok.Click
        modUrl = txturl.Text
        modLineno = txtline.Text
        modStart = txtstart.Text
        modLength = txtlength.Text
        Me.Close()
    End Sub

    Private Sub cmddisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddisplay.Click
        request = WebRequest.Create(txturl.Text)
        response = request.GetResponse()
        d = New StreamReader(response.GetResponseStream)
        str = d.ReadToEnd()
        webline = str.Split(ControlChars.Lf)
        pos = 0
        str1 = ""
        Do While pos < UBound(webline)
            ' The split took the line feeds away; each numbered line gets its own back.
            str1 = str1 & pos & ": " & webline(pos) & vbLf
            pos = pos + 1
        Loop
        rtbwebdata.Text = str1
    End Sub
End Class
