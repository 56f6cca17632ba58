''' <summary>
''' The formula scripts in formulamaster that FormulaUpdate evaluates: a formula over other scripts'
''' names, e.g. "NIFTY * 2", and the format its result is rounded to, e.g. "0.00".
''' </summary>
Public Class frmFormulaItem
    Dim record As MasterRecord

    Private Sub frmFormulaItem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Columns and fields pair up by position, with scriptname and txtscript first as the key.
        ' The same order sets the grid's columns, which a grid click reads back into the fields.
        record = New MasterRecord("formulamaster", New String() {"scriptname", "formula", "valueformat", "active"}, New Control() {txtscript, txtformula, txtformat, chkactive}, dgformula, lblcount, cmdsave, cmdcancel, cmdadd, cmdedit, cmddelete)
        record.ShowGrid()
        ' The form opens in browse mode: the fields, Save and Cancel are off, and Add, Edit and
        ' Delete are on.
        record.Entering(False)
    End Sub

    Private Sub cmdadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdadd.Click
        record.StartAdd()
        ' New formulas start active. This must come after StartAdd, whose Clear unchecks the box.
        chkactive.Checked = True
    End Sub

    Private Sub cmdedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdedit.Click
        record.StartEdit()
    End Sub

    Private Sub txtscript_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtscript.Validated
        ' Leaving the box turns the name to capitals, so "nifty2" is saved and looked up as
        ' "NIFTY2".
        txtscript.Text = StrConv(txtscript.Text, VbStrConv.Uppercase)
    End Sub

    Private Sub dgformula_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgformula.Click
        record.LoadClicked()
    End Sub

    Private Sub cmddelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddelete.Click
        Try
            ' The script name is deleted from clientscript, groupscript and scriptinfo before
            ' formulamaster, so no client or group list keeps it.
            record.Delete("clientscript", "groupscript", "scriptinfo")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        Try
            If txtscript.Text <> "" Then
                ' The scriptinfo row is made before Save runs, even if Save then refuses a key
                ' that is taken.
                AddScriptInfo(txtscript.Text)
            End If
            record.Save()
        Catch ex As Exception
            MsgBox(ex.Message & ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        record.Done()
    End Sub
End Class
