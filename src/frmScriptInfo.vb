''' <summary>
''' Fills a drop-down with script names drawn from four tables when the form opens. The display
''' button then looks up the chosen name in scriptinfo and shows its quote fields in text boxes.
''' Each query runs on the same connection, and each reader is closed before the next command
''' executes.
''' </summary>
Public Class frmScriptInfo

    Public Sub FillScript()

        ' Clearing first keeps repeated calls from doubling the list.
        cmbscript.Items.Clear()

        com = New OleDb.OleDbCommand("select * from scriptmaster order by scriptname", con)
        dr = com.ExecuteReader
        Do While dr.Read
            cmbscript.Items.Add(dr("scriptname"))
        Loop
        dr.Close()


        ' Names are appended one table after another, so the list is sorted only within each
        ' table, and a name found in two tables appears twice.
        com = New OleDb.OleDbCommand("select * from itemmaster order by scriptname", con)
        dr = com.ExecuteReader
        Do While dr.Read
            cmbscript.Items.Add(dr("scriptname"))
        Loop
        dr.Close()


        com = New OleDb.OleDbCommand("select * from formulamaster order by scriptname", con)
        dr = com.ExecuteReader
        Do While dr.Read
            cmbscript.Items.Add(dr("scriptname"))
        Loop
        dr.Close()


        com = New OleDb.OleDbCommand("select * from excelitems order by scriptname", con)
        dr = com.ExecuteReader
        Do While dr.Read
            cmbscript.Items.Add(dr("scriptname"))
        Loop
        dr.Close()


    End Sub

    Private Sub frmScriptInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillScript()
    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

    Private Sub cmddisp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddisp.Click

        ' OleDb binds "?" placeholders by position, so the name passed to AddWithValue below plays
        ' no part in matching.
        com1 = New OleDb.OleDbCommand("select * from scriptinfo where scriptname=? ", con)
        com1.Parameters.AddWithValue("?", cmbscript.Text)
        dr1 = com1.ExecuteReader
        ' If several rows match, each pass overwrites the boxes and the last row wins; if none
        ' match, the boxes keep their previous text.
        Do While dr1.Read
            ' DBNull.ToString gives an empty string, and VB treats an empty string as equal to
            ' Nothing, so a null or empty column takes the Else branch and clears the box.
            If dr1("shortname").ToString <> Nothing Then
                txtshort.Text = dr1("shortname")
            Else
                txtshort.Text = ""
            End If


            If dr1("lasttrade").ToString <> Nothing Then
                txtltrade.Text = dr1("lasttrade")
            Else
                txtltrade.Text = ""
            End If

            If dr1("Change").ToString <> Nothing Then
                txtchange.Text = dr1("change")
            Else
                txtchange.Text = ""
            End If

            If dr1("lasttradetime").ToString <> Nothing Then
                txtlttime.Text = dr1("lasttradetime")
            Else
                txtlttime.Text = ""
            End If

            If dr1("openprice").ToString <> Nothing Then
                txtopen.Text = dr1("openprice")
            Else
                txtopen.Text = ""
            End If

            If dr1("dayhigh").ToString <> Nothing Then
                txthigh.Text = dr1("dayhigh")
            Else
                txthigh.Text = ""
            End If

            If dr1("daylow").ToString <> Nothing Then
                txtlow.Text = dr1("daylow")
            Else
                txtlow.Text = ""
            End If

            If dr1("prevclose").ToString <> Nothing Then
                txtpclose.Text = dr1("prevclose")
            Else
                txtpclose.Text = ""
            End If

            If dr1("volume").ToString <> Nothing Then
                txtvolume.Text = dr1("volume")
            Else
                txtvolume.Text = ""
            End If


        Loop
        dr1.Close()

    End Sub
End Class
