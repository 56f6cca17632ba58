' Keeps one row of Excel import settings in the excelsetting table: workbook path, sheet, start
' and stop cells, and eight column choices. Loading copies that row's twelve fields into the
' controls in column order, and saving replaces the table's contents with the control values in
' the same order. The handlers share con, com, com1 and dr.
Imports System.Data.OleDb

Public Class frmExcelSetting

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        ' Removing every row first leaves the table holding only the row inserted below, which is
        ' the row the load handler reads back.
        com = New OleDbCommand("delete from excelsetting", con)
        com.ExecuteNonQuery()
        ' OleDb binds ? placeholders by position, not by the @p names, so the twelve parameters
        ' must follow the table's column order, matching dr(0) to dr(11) in the load handler.
        com1 = New OleDbCommand("insert into excelsetting values (?,?,?,?,?,?,?,?,?,?,?,? ) ", con)
        com1.Parameters.AddWithValue("@p1", txtexcelpath.Text)
        com1.Parameters.AddWithValue("@p2", txtsheet.Text)
        com1.Parameters.AddWithValue("@p3", txtstartcell1.Text)
        com1.Parameters.AddWithValue("@p4", txtstopcell1.Text)
        com1.Parameters.AddWithValue("@p5", cmbcol1.Text)
        com1.Parameters.AddWithValue("@p6", cmbcol2.Text)
        com1.Parameters.AddWithValue("@p7", cmbcol3.Text)
        com1.Parameters.AddWithValue("@p8", cmbcol4.Text)
        com1.Parameters.AddWithValue("@p9", cmbcol5.Text)
        com1.Parameters.AddWithValue("@p10", cmbcol6.Text)
        com1.Parameters.AddWithValue("@p11", cmbcol7.Text)
        com1.Parameters.AddWithValue("@p12", cmbcol8.Text)
        com1.ExecuteNonQuery()
        MsgBox("Data Saved", , "Save")

    End Sub

    Private Sub frmExcelSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        com = New OleDbCommand("select * from excelsetting", con)
        dr = com.ExecuteReader
        ' Only the first row is read; with no row the controls keep their designer values.
        If dr.Read Then
            ' ToString on a DBNull field gives "", and VB compares a String with Nothing as with
            ' "", so a null or empty field clears the control.
            If dr(0).ToString <> Nothing Then
                txtexcelpath.Text = dr(0)
            Else
                txtexcelpath.Clear()
            End If
            If dr(1).ToString <> Nothing Then
                txtsheet.Text = dr(1)
            Else
                txtsheet.Clear()
            End If
            If dr(2).ToString <> Nothing Then
                txtstartcell1.Text = dr(2)
            Else
                txtstartcell1.Clear()
            End If
            If dr(3).ToString <> Nothing Then
                txtstopcell1.Text = dr(3)
            Else
                txtstopcell1.Clear()
            End If
            If dr(4).ToString <> Nothing Then
                cmbcol1.Text = dr(4)
            Else
                cmbcol1.Text = ""
            End If
            If dr(5).ToString <> Nothing Then
                cmbcol2.Text = dr(5)
            Else
                cmbcol2.Text = ""
            End If
            If dr(6).ToString <> Nothing Then
                cmbcol3.Text = dr(6)
            Else
                cmbcol3.Text = ""
            End If
            If dr(7).ToString <> Nothing Then
                cmbcol4.Text = dr(7)
            Else
                cmbcol4.Text = ""
            End If
            If dr(8).ToString <> Nothing Then
                cmbcol5.Text = dr(8)
            Else
                cmbcol5.Text = ""
            End If
            If dr(9).ToString <> Nothing Then
                cmbcol6.Text = dr(9)
            Else
                cmbcol6.Text = ""
            End If
            If dr(10).ToString <> Nothing Then
                cmbcol7.Text = dr(10)
            Else
                cmbcol7.Text = ""
            End If
            If dr(11).ToString <> Nothing Then
                cmbcol8.Text = dr(11)
            Else
                cmbcol8.Text = ""
            End If
        End If
        ' Closing the reader frees con for the commands the save handler runs.
        dr.Close()
    End Sub

    Private Sub cmdpath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdpath.Click
        OpenFileDialog1.InitialDirectory = "C:\"
        ' The text before the bar is only the label; the pattern after it is *.*, so every file is
        ' listed, not just .xls files.
        OpenFileDialog1.Filter = "*.xls|*.*"
        OpenFileDialog1.FileName = ""
        ' The path box changes only when a file is chosen; Cancel keeps the current path.
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            txtexcelpath.Text = OpenFileDialog1.FileName
        End If
    End Sub
End Class
