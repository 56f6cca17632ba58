''' <summary>
''' What the master forms frmItem, frmFormulaItem, frmTemplate, frmClientScript and
''' frmClientAutoReply share: SQL run on the shared connection with its values bound to the ? marks
''' in order, the grid of a table's rows, the switch between browsing and entering a record, and
''' the scriptinfo row of a web or formula script.
''' </summary>
Module MasterForms

    ''' <summary>A command on con; OleDb binds by position, so values follow the ? marks.</summary>
    Function MasterCommand(ByVal sql As String, ByVal ParamArray values() As Object) As OleDb.OleDbCommand
        Dim c As New OleDb.OleDbCommand(sql, con)
        For Each v As Object In values
            c.Parameters.AddWithValue("?", v)
        Next
        Return c
    End Function

    Sub RunSql(ByVal sql As String, ByVal ParamArray values() As Object)
        MasterCommand(sql, values).ExecuteNonQuery()
    End Sub

    Function RowExists(ByVal sql As String, ByVal ParamArray values() As Object) As Boolean
        Dim r As OleDb.OleDbDataReader = MasterCommand(sql, values).ExecuteReader
        RowExists = r.Read
        r.Close()
    End Function

    ''' <summary>Adds the first column of each row of sql to a combo's or list's items.</summary>
    Sub AddRows(ByVal items As IList, ByVal sql As String, ByVal ParamArray values() As Object)
        Dim r As OleDb.OleDbDataReader = MasterCommand(sql, values).ExecuteReader
        While r.Read
            items.Add(r(0))
        End While
        r.Close()
    End Sub

    ''' <summary>The grid's current row, or -1 where the grid's table has no such row: under Mono an
    ''' empty grid's current row is 0 and its cells read DBNull.</summary>
    Function ClickedRow(ByVal grid As DataGrid) As Integer
        Dim t As DataTable = TryCast(grid.DataSource, DataTable)
        If t Is Nothing OrElse grid.CurrentRowIndex >= t.Rows.Count Then Return -1
        Return grid.CurrentRowIndex
    End Function

    ''' <summary>
    ''' A new table on each call, so refilling does not add the rows twice; a grid click reads the
    ''' cells by the column order of sql.
    ''' </summary>
    Sub ShowRows(ByVal sql As String, ByVal grid As DataGrid, ByVal count As Label)
        Try
            Dim dt As New DataTable
            Dim adapter As New OleDb.OleDbDataAdapter(sql, con)
            adapter.Fill(dt)
            count.Text = dt.Rows.Count & " Records"
            grid.DataSource = dt
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Entering (Add or Edit) turns on the fields and Save and Cancel and turns off the browse
    ''' buttons (Add, Edit, Delete); browsing does the reverse.
    ''' </summary>
    Sub EnableEntry(ByVal entering As Boolean, ByVal entry() As Control, ByVal browse() As Control)
        For Each c As Control In entry
            c.Enabled = entering
        Next
        For Each c As Control In browse
            c.Enabled = Not entering
        Next
    End Sub

    ''' <summary>
    ''' A web or formula script keeps the scriptinfo row that its update thread (WebScriptUpdate,
    ''' FormulaUpdate) only updates: each save makes it where it is missing.
    ''' </summary>
    Sub AddScriptInfo(ByVal script As String)
        If Not RowExists("select * from scriptinfo where scriptname=? ", script) Then
            RunSql("insert into scriptinfo (scriptname,shortname,lasttrade,change,lasttradetime,openprice,dayhigh,daylow,prevclose,volume) values (?,'',0,0,'',0,0,0,0,0)", script)
        End If
    End Sub
End Module

''' <summary>
''' Joins a master table's columns to a form's fields, in the same order, the first being the key:
''' the grid shows the columns, a click on a row fills the fields, and Save inserts (Add) or updates
''' (Edit) the row from them. A check box's value is Checked, a field tagged "number" the number
''' its text starts with (Val, so empty is 0), any other field's its text.
''' </summary>
Class MasterRecord
    ReadOnly table As String
    ReadOnly columns() As String
    ReadOnly fields() As Control
    ReadOnly grid As DataGrid
    ReadOnly count As Label
    ReadOnly entry() As Control
    ReadOnly browse() As Control
    ReadOnly saveButton As Button
    Public Adding As Boolean

    Sub New(ByVal table As String, ByVal columns() As String, ByVal fields() As Control, ByVal grid As DataGrid, ByVal count As Label, ByVal save As Button, ByVal cancel As Button, ByVal ParamArray browse() As Control)
        Me.table = table
        Me.columns = columns
        Me.fields = fields
        Me.grid = grid
        Me.count = count
        Me.entry = fields.Concat({save, cancel}).ToArray
        Me.browse = browse
        saveButton = save
    End Sub

    Function Values() As Object()
        Return fields.Select(Function(c) If(TypeOf c Is CheckBox, CObj(CType(c, CheckBox).Checked), If(CStr(c.Tag) = "number", CObj(Val(c.Text)), CObj(c.Text)))).ToArray
    End Function

    Sub ShowGrid()
        ShowRows("select " & Join(columns, ",") & " from " & table & " order by " & columns(0), grid, count)
    End Sub

    Sub Entering(ByVal enable As Boolean)
        EnableEntry(enable, entry, browse)
    End Sub

    Sub Clear()
        For Each c As Control In fields
            If TypeOf c Is CheckBox Then
                CType(c, CheckBox).Checked = False
            Else
                c.Text = ""
            End If
        Next
    End Sub

    Sub StartAdd()
        Adding = True
        Entering(True)
        Clear()
        fields(0).Focus()
    End Sub

    ''' <summary>Only with a record chosen; the key, which finds the row on Save, stays as it is.</summary>
    Sub StartEdit()
        If fields(0).Text <> "" Then
            Adding = False
            Entering(True)
            fields(0).Enabled = False
            fields(1).Focus()
        End If
    End Sub

    ''' <summary>Only while browsing, so a click does not overwrite what is being typed.</summary>
    Sub LoadClicked()
        If Not saveButton.Enabled Then
            Dim pos As Integer = ClickedRow(grid)
            If pos < 0 Then Exit Sub
            For i As Integer = 0 To fields.Length - 1
                If TypeOf fields(i) Is CheckBox Then
                    CType(fields(i), CheckBox).Checked = grid(pos, i)
                Else
                    ' An empty cell (DBNull) gives empty text; CStr writes a date at midnight
                    ' without its time.
                    fields(i).Text = If(IsDBNull(grid(pos, i)), "", CStr(grid(pos, i)))
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Add inserts the row unless its key is taken; Edit updates the row with that key. An empty
    ''' key saves nothing but still ends the entry.
    ''' </summary>
    Sub Save()
        If fields(0).Text <> "" Then
            If Not Adding Then
                Update(columns(0) & "=? ", Values()(0))
            ElseIf RowExists("select * from " & table & " where " & columns(0) & "=? ", Values()(0)) Then
                MsgBox("Record Already Exist.", MsgBoxStyle.OkOnly, "Exist")
            Else
                Insert()
            End If
        End If
        Done()
    End Sub

    Sub Insert()
        RunSql("insert into " & table & " (" & Join(columns, ",") & ") values (" & Join(Enumerable.Repeat("?", columns.Length).ToArray, ",") & ")", Values())
        MsgBox("Record Saved", MsgBoxStyle.OkOnly, "Insert Record")
    End Sub

    ''' <summary>
    ''' Sets every column but the key in the rows that where finds; the ? marks of where take keys,
    ''' after the set values.
    ''' </summary>
    Sub Update(ByVal where As String, ByVal ParamArray keys() As Object)
        RunSql("update " & table & " set " & Join(columns.Skip(1).ToArray, "=?,") & "=? where " & where, Values().Skip(1).Concat(keys).ToArray)
        MsgBox("Record Updated", MsgBoxStyle.OkOnly, "Update Record")
    End Sub

    ''' <summary>
    ''' Deletes the record's key from the tables in alsoFrom first, so that no row there still
    ''' points at it, then from the table.
    ''' </summary>
    Sub Delete(ByVal ParamArray alsoFrom() As String)
        For Each t As String In alsoFrom.Concat({table})
            RunSql("delete from " & t & " where " & columns(0) & "=? ", fields(0).Text)
        Next
        MsgBox("Record Deleted", MsgBoxStyle.OkOnly, "Delete Record")
        Clear()
        ShowGrid()
    End Sub

    ''' <summary>Ends Add or Edit (Save and Cancel): the fields are cleared and the grid refilled.</summary>
    Sub Done()
        Clear()
        Entering(False)
        ShowGrid()
    End Sub
End Class
