' Lists the scriptmaster names that do not appear in the text held in MainModule.StrData. The text
' is split into lines on line feeds and each line into tab-separated fields. Any script whose name
' matches no line is added to lstScripts.
Imports System.Data.OleDb
Public Class frmUnResolved

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

    Private Sub frmUnResolved_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mat(2000) As String
        Dim matsplit() As String
        Dim cnt As Integer

        Dim i As Integer
        Dim strtotal As String

        Dim flag As Boolean
        Dim scriptname As String

        Dim msg As String

        msg = MainModule.StrData

        lstScripts.Items.Clear()

        If Trim(msg) <> "" Then
            mat = msg.Split(ControlChars.Lf)
            ' cnt is the last index of the split lines; the loop below starts at 1, so index 0,
            ' the text before the first line feed, is not compared.
            cnt = UBound(mat)

            com = New OleDbCommand("select * from scriptmaster order by scriptname", con)
            dr = com.ExecuteReader()
            Do While dr.Read = True

                scriptname = dr("scriptname")
                flag = False

                For i = 1 To cnt
                    ReDim matsplit(15)
                    ' A line with no tab yields a single field, so matsplit(0) is then the whole
                    ' line.
                    matsplit = mat(i).Split(ControlChars.Tab)
                    strtotal = matsplit(0)
                    ' Substring match: a script counts as present if its name contains the first
                    ' field of any line. The empty line after the last line break names none.
                    If strtotal <> "" AndAlso scriptname.Contains(strtotal) = True Then
                        flag = True
                        Exit For
                    End If

                Next

                If flag = False Then
                    lstScripts.Items.Add(scriptname)
                End If

            Loop
            dr.Close()

        End If
    End Sub
End Class
