''' <summary>
''' A Windows form that loads, edits and saves the single "Default" row of the smssetting table,
''' which controls how an SMS quote message is laid out: an optional header, time line, footer and
''' per-field labels, plus a separator. Load fills the controls from that row, and Save replaces the
''' row inside one transaction. Nearly every checkbox, textbox and option change calls
''' CreateMessage, which rebuilds a live preview in txtmessage from the first five scriptinfo rows.
''' The connection con and the variables com, dr, com1 and dr1 are not declared in this class, so
''' every call reuses and overwrites them.
''' </summary>
Public Class frmSMSSettings
    ''' <summary>
    ''' Holds the preview text; only CreateMessage writes it, and it restarts empty on each build.
    ''' </summary>
    Dim mes As String

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' If no Default row exists, the controls keep their designer values. Each assignment below
    ''' fires that control's change handler, so the preview is rebuilt many times during loading.
    ''' </summary>
    Private Sub frmSMSSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            com = New OleDb.OleDbCommand("select * from smssetting where groupname='Default' ", con)
            dr = com.ExecuteReader
            If dr.Read Then
                chktime.Checked = dr("chktime")
                ' A null column gives an empty string from ToString, and VB treats Nothing as ""
                ' in a string comparison, so this test means "the column is non-empty".
                If dr("txttime").ToString <> Nothing Then
                    txttime.Text = dr("txttime")
                Else
                    txttime.Text = ""
                End If
                ' The separator is stored as the literal "Space", a lone LF, or CR LF. Any value
                ' other than "Space" selects the newline option, and any newline value other than
                ' a lone LF selects CRLF.
                If dr("optseperator").ToString <> Nothing Then
                    If dr("optseperator") = "Space" Then
                        OptSpace.Checked = True
                        Panel1.Hide()
                    Else
                        ' Checking OptNewline fires its handler, which shows Panel1 and forces
                        ' rdcrlf. The stored LF choice therefore has to be applied after this
                        ' line, or it would be overwritten.
                        OptNewline.Checked = True
                        Panel1.Show()
                        If dr("optseperator") = vbLf Then
                            rdlf.Checked = True
                        Else
                            rdcrlf.Checked = True
                        End If
                    End If
                End If
                chksymbol.Checked = dr("chksymbol")
                chkshort.Checked = dr("chkshort")
                chkltrade.Checked = dr("chklasttrade")
                chkchange.Checked = dr("chkchange")
                chklttime.Checked = dr("chklttime")
                chkopen.Checked = dr("chkopen")
                chkhigh.Checked = dr("chkhigh")
                chklow.Checked = dr("chklow")
                chkpclose.Checked = dr("chkpclose")
                chkvolume.Checked = dr("chkvolume")
                ' These label columns are assigned without a null check, so a null value fails the
                ' string conversion and the error box below is shown.
                txts.Text = dr("txtsymbol")
                txtsn.Text = dr("txtshort")
                txtlt.Text = dr("txtltrade")
                txtc.Text = dr("txtchange")
                txtt.Text = dr("txtlttime")
                txto.Text = dr("txtopen")
                txth.Text = dr("txthigh")
                txtl.Text = dr("txtlow")
                txtpc.Text = dr("txtpclose")
                txtv.Text = dr("txtvolume")
                ' An empty or null header or footer leaves the box's current text unchanged
                ' instead of clearing it.
                If dr("header").ToString <> Nothing Then
                    txtheader.Text = dr("header")
                End If
                If dr("footer").ToString <> Nothing Then
                    txtfooter.Text = dr("footer")
                End If
            End If
            dr.Close()
        Catch ex As Exception
            MsgBox(ex.Message + ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Saving deletes the Default row and inserts a fresh one, so the table keeps at most one
    ''' Default row written from this form.
    ''' </summary>
    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        ' Declared outside the Try so the Catch can roll back whatever transaction was started.
        Dim tr As OleDb.OleDbTransaction = Nothing
        Try
            Dim str As String
            ' This encoding must match what Load decodes: "Space", vbLf, or vbCrLf.
            If OptSpace.Checked = True Then
                str = "Space"
            ElseIf rdlf.Checked = True Then
                str = vbLf
            Else
                str = vbCrLf
            End If
            ' The delete and the insert run in one transaction, so a failed insert rolls back
            ' the delete and the previous Default row stays.
            tr = con.BeginTransaction()
            com = New OleDb.OleDbCommand("delete from smssetting where groupname='Default'", con)
            com.Transaction = tr
            com.ExecuteNonQuery()

            ' Values are inserted by column position, so the table's column order must be: group
            ' name, chktime, time text, separator, the ten field flags, the ten labels, header,
            ' footer. The flags are written into the SQL as CStr text ("True"/"False"). OleDb
            ' binds "?" placeholders by position, so the 14 AddWithValue calls below must stay in
            ' placeholder order.
            com1 = New OleDb.OleDbCommand("insert into smssetting values('Default'," + CStr(chktime.Checked) + ",?,?," + CStr(chksymbol.Checked) + "," + CStr(chkshort.Checked) + "," + CStr(chkltrade.Checked) + "," + CStr(chkchange.Checked) + "," + CStr(chklttime.Checked) + "," + CStr(chkopen.Checked) + "," + CStr(chkhigh.Checked) + "," + CStr(chklow.Checked) + "," + CStr(chkpclose.Checked) + "," + CStr(chkvolume.Checked) + ",?,?,?,?,?,?,?,?,?,?,?,?)", con)
            com1.Parameters.AddWithValue("?", txttime.Text)
            com1.Parameters.AddWithValue("?", str)
            com1.Parameters.AddWithValue("?", txts.Text)
            com1.Parameters.AddWithValue("?", txtsn.Text)
            com1.Parameters.AddWithValue("?", txtlt.Text)
            com1.Parameters.AddWithValue("?", txtc.Text)
            com1.Parameters.AddWithValue("?", txtt.Text)
            com1.Parameters.AddWithValue("?", txto.Text)
            com1.Parameters.AddWithValue("?", txth.Text)
            com1.Parameters.AddWithValue("?", txtl.Text)
            com1.Parameters.AddWithValue("?", txtpc.Text)
            com1.Parameters.AddWithValue("?", txtv.Text)
            com1.Parameters.AddWithValue("?", txtheader.Text)
            com1.Parameters.AddWithValue("?", txtfooter.Text)
            ' While the connection has a pending local transaction, each command must be enlisted
            ' in it, as com was above.
            com1.Transaction = tr
            com1.ExecuteNonQuery()
            tr.Commit()
            ' Clearing tr after Commit keeps the Catch from trying to roll back a transaction that
            ' has already been committed.
            tr = Nothing
            MsgBox("Record Saved", , "Save")
        Catch ex As Exception
            If tr IsNot Nothing Then
                ' A failing rollback is swallowed so that the original error is the one reported.
                Try
                    tr.Rollback()
                Catch
                End Try
            End If
            MsgBox(ex.Message + ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Builds the preview as header, time line, one line per scriptinfo row (the first five by
    ''' scriptname), then footer. Within a row, each enabled field is its label text followed
    ''' directly by the column value, with no separator between fields.
    ''' </summary>
    Private Sub CreateMessage()
        Dim linef As String
        Try
            mes = ""
            If OptSpace.Checked = True Then
                linef = " "
            ElseIf rdlf.Checked = True Then
                linef = vbLf
            Else
                linef = vbCrLf
            End If
            If txtheader.Text <> "" Then
                mes = txtheader.Text + linef
            Else
                mes = ""
            End If
            If chktime.Checked = True Then
                ' The time is taken when the preview is built, formatted by the current culture's
                ' short time pattern.
                mes = mes + txttime.Text + Now.ToShortTimeString + linef
            End If
            ' With no scriptinfo rows, the preview holds only the header, the time line and the
            ' footer.
            com1 = New OleDb.OleDbCommand("select top 5 * from scriptinfo order by scriptname ", con)
            dr1 = com1.ExecuteReader
            While dr1.Read
                If chksymbol.Checked = True Then
                    mes = mes + txts.Text & dr1("scriptname")
                End If
                If chkshort.Checked = True Then
                    mes = mes + txtsn.Text & dr1("shortname")
                End If
                If chkltrade.Checked = True Then
                    mes = mes + txtlt.Text & dr1("lasttrade")
                End If
                If chkchange.Checked = True Then
                    mes = mes + txtc.Text & dr1("change")
                End If
                If chklttime.Checked = True Then
                    mes = mes + txtt.Text & dr1("lasttradetime")
                End If
                If chkopen.Checked = True Then
                    mes = mes + txto.Text & dr1("openprice")
                End If
                If chkhigh.Checked = True Then
                    mes = mes + txth.Text & dr1("dayhigh")
                End If
                If chklow.Checked = True Then
                    mes = mes + txtl.Text & dr1("daylow")
                End If
                If chkpclose.Checked = True Then
                    mes = mes + txtpc.Text & dr1("prevclose")
                End If
                If chkvolume.Checked = True Then
                    mes = mes + txtv.Text & dr1("volume")
                End If
                ' Trim applies to the whole message so far, not just this row, so leading spaces
                ' of the header and the trailing separator are also removed before the separator
                ' is re-added. Example with Space, header "Hi", symbol label "S:", rows ABC and
                ' XYZ, footer "Bye": "Hi " becomes "Hi S:ABC ", then "Hi S:ABC S:XYZ ", then "Hi
                ' S:ABC S:XYZ Bye".
                mes = Trim(mes) + linef
            End While
            dr1.Close()
            ' The footer gets no separator after it, so it ends the message.
            If txtfooter.Text <> "" Then
                mes = mes + txtfooter.Text
            End If
            txtmessage.Text = mes
        Catch ex As Exception
            MsgBox(ex.Message + ex.StackTrace, MsgBoxStyle.OkOnly, "Error")
        End Try

    End Sub

    ''' <summary>
    ''' This handler and each one below it rebuild the preview right away, so txtmessage follows
    ''' every edit, including each keystroke in the label boxes.
    ''' </summary>
    Private Sub chktime_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chktime.CheckedChanged
        CreateMessage()
    End Sub

    Private Sub txttime_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttime.TextChanged
        CreateMessage()
    End Sub

    Private Sub txtfirm_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtheader.TextChanged
        CreateMessage()
    End Sub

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

    ''' <summary>
    ''' Turning the newline option on always resets the choice to CRLF, which is why Load applies a
    ''' stored LF only after setting this option.
    ''' </summary>
    Private Sub OptNewline_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptNewline.CheckedChanged
        If OptNewline.Checked = True Then
            Panel1.Show()
            rdcrlf.Checked = True
        Else
            Panel1.Hide()
        End If
        CreateMessage()
    End Sub

    Private Sub OptSpace_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptSpace.CheckedChanged
        CreateMessage()
    End Sub

    Private Sub chkchange_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkchange.CheckedChanged
        CreateMessage()
    End Sub

    Private Sub txtc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtc.TextChanged
        CreateMessage()
    End Sub

    Private Sub txtfooter_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtfooter.TextChanged
        CreateMessage()
    End Sub
End Class
