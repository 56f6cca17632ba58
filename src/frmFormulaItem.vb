''' <summary>
''' The formula scripts in formulamaster that FormulaUpdate evaluates: a formula over other scripts'
''' names, e.g. "NIFTY * 2", and the format its result is rounded to, e.g. "0.00".
''' </summary>
Public Class frmFormulaItem
    Dim context As String

    Sub Entering(ByVal enable As Boolean)
        EnableEntry(enable, New Control() {txtscript, txtformula, txtformat, chkactive, cmdsave, cmdcancel}, New Control() {cmdadd, cmdedit, cmddelete})
    End Sub

    Sub ClearText()
        txtscript.Clear()
        txtformula.Clear()
        txtformat.Clear()
        chkactive.Checked = False
    End Sub

    Private Sub ShowGrid()
        ShowRows("select scriptname,formula,valueformat,active from formulamaster order by scriptname", dgformula, lblcount)
    End Sub

    Private Sub frmFormulaItem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowGrid()
        Entering(False)
    End Sub

    Private Sub cmdadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdadd.Click
        context = "Add"
        Entering(True)
        ClearText()
        chkactive.Checked = True
        txtscript.Focus()
    End Sub

    Private Sub cmdedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdedit.Click
        If txtscript.Text <> "" Then
            context = "Edit"
            Entering(True)
            ' The script name is the key of the update and stays as it is.
            txtscript.Enabled = False
            txtformula.Focus()
        End If
    End Sub

    Private Sub txtscript_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtscript.Validated
        txtscript.Text = StrConv(txtscript.Text, VbStrConv.Uppercase)
    End Sub

    Private Sub dgformula_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgformula.Click
        ' Only while browsing, so a click does not overwrite what is being typed.
        If Not cmdsave.Enabled Then
            Dim pos As Integer = dgformula.CurrentRowIndex
            txtscript.Text = dgformula(pos, 0)
            txtformula.Text = dgformula(pos, 1)
            txtformat.Text = dgformula(pos, 2)
            chkactive.Checked = dgformula(pos, 3)
        End If
    End Sub

    Private Sub cmddelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddelete.Click
        Try
            DeleteScript("formulamaster", txtscript.Text)
            ClearText()
            ShowGrid()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        Try
            If txtscript.Text <> "" Then
                AddScriptInfo(txtscript.Text)
                SaveRecord(context = "Add", "formulamaster", New String() {"scriptname", "formula", "valueformat", "active"}, New Object() {txtscript.Text, txtformula.Text, txtformat.Text, chkactive.Checked})
            End If
            ClearText()
            Entering(False)
            ShowGrid()
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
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
