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

    ''' <summary>
    ''' Add inserts the row unless its key, the first column, is taken; Edit updates the other
    ''' columns of the row with that key.
    ''' </summary>
    Sub SaveRecord(ByVal adding As Boolean, ByVal table As String, ByVal columns() As String, ByVal values() As Object)
        If adding Then
            If RowExists("select * from " & table & " where " & columns(0) & "=? ", values(0)) Then
                MsgBox("Record Already Exist.", MsgBoxStyle.OkOnly, "Exist")
                Exit Sub
            End If
            RunSql("insert into " & table & " (" & Join(columns, ",") & ") values (" & Join(Enumerable.Repeat("?", columns.Length).ToArray, ",") & ")", values)
            MsgBox("Record Saved", MsgBoxStyle.OkOnly, "Insert Record")
        Else
            ' The key's value goes last, to the ? of the where clause.
            RunSql("update " & table & " set " & Join(columns.Skip(1).ToArray, "=?,") & "=? where " & columns(0) & "=? ", values.Skip(1).Concat({values(0)}).ToArray)
            MsgBox("Record Updated", MsgBoxStyle.OkOnly, "Update Record")
        End If
    End Sub

    ''' <summary>
    ''' A new table on each call, so refilling does not add the rows twice; the grid-click handlers
    ''' read the cells by the column order of sql.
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

    ''' <summary>
    ''' Deletes the script from the client and group lists and scriptinfo before its own table, so
    ''' that no row still points at it.
    ''' </summary>
    Sub DeleteScript(ByVal table As String, ByVal script As String)
        For Each t As String In New String() {"clientscript", "groupscript", "scriptinfo", table}
            RunSql("delete from " & t & " where scriptname=? ", script)
        Next
        MsgBox("Record Deleted", MsgBoxStyle.OkOnly, "Delete Record")
    End Sub
End Module
