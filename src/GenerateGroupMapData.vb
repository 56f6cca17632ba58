''' <summary>
''' Builds one text message per active FixedGroup and stores it in GroupMapData, keyed by the
''' group's first field. The group's SMSSetting row supplies the header, the optional time label,
''' the separator and the footer. Each GroupScript entry of the group adds a name=value pair taken
''' from ScriptInfo. A group without an SMSSetting row gets no entry.
''' </summary>
Public Class GenerateGroupMapData
    Private group As String
    Private timediff As Integer
    Private thcount As Integer
    Private samegroupthcount As Single
    Private samescript As Boolean
    Private create As Boolean
    Private filename As String
    Private Message1 As String
    Private sstr As String
    Private starttime As String
    Private stoptime As String
    Private newsmstype As String
    Private sformat As String
    Dim arr(30) As String
    Dim arrval(30) As String
    Dim aper(5) As String
    Dim item As String
    Dim i As Integer
    Private Sub InsertGroupMapData()
        Dim con As New OleDb.OleDbConnection(constr)
        Dim separator As String
        con.Open()
        Dim com As New OleDb.OleDbCommand("SELECT * FROM FixedGroup WHERE Active=True", con)
        Dim read As OleDb.OleDbDataReader = com.ExecuteReader
        While read.Read
            Message1 = ""
            Dim com1 As New OleDb.OleDbCommand("SELECT * FROM SMSSetting WHERE GroupName=?", con)
            com1.Parameters.AddWithValue("?", read.GetValue(0))
            Dim read1 As OleDb.OleDbDataReader = com1.ExecuteReader
            If read1.Read Then
                ' The stored value Space stands for a single blank; any other value is used as the
                ' separator text itself.
                If read1("optseperator") = "Space" Then
                    separator = " "
                Else
                    separator = read1("optseperator")
                End If
                If read1("header").ToString <> "" Then
                    Message1 = read1("header") & separator
                Else
                    Message1 = ""
                End If

                If read1("chktime") = True Then
                    Message1 = Message1 & read1("txttime") & Now.ToShortTimeString & separator
                End If
                Dim com4 As New OleDb.OleDbCommand("SELECT * FROM GroupScript WHERE GroupName=?", con)
                com4.Parameters.AddWithValue("?", read.GetValue(0))

                Dim read0 As OleDb.OleDbDataReader = com4.ExecuteReader
                While read0.Read
                    Dim com2 As New OleDb.OleDbCommand("SELECT * FROM ScriptInfo WHERE ScriptName=? ", con)
                    com2.Parameters.AddWithValue("?", read0.Item("ScriptName"))
                    Dim read2 As OleDb.OleDbDataReader = com2.ExecuteReader
                    If read2.Read Then
                        ' Each pair is ScriptInfo's first field, an equals sign, then its third
                        ' field; a script with no ScriptInfo row adds nothing.
                        Message1 = Message1 & read2.GetValue(0) & "=" & read2.GetValue(2)
                    End If
                    read2.Close()
                    ' With header Rates, a comma separator and scripts A=10 and B=12, this yields
                    ' Rates,A=10,B=12, before the footer; with a space separator, Trim keeps a
                    ' missing script from doubling the blank.
                    Message1 = Trim(Message1) & separator
                End While
                read0.Close()
                If read1("footer").ToString <> "" Then
                    Message1 = Message1 & read1("footer")
                End If
                ' Remove followed by Add replaces a message already stored for the group by an
                ' earlier run.
                If GroupMapData.ContainsKey(read.GetValue(0)) Then
                    GroupMapData.Remove(read.GetValue(0))
                    GroupMapData.Add(read.GetValue(0), Message1)
                Else
                    GroupMapData.Add(read.GetValue(0), Message1)
                End If

            End If
            read1.Close()
        End While
        read.Close()
        con.Close()
    End Sub
End Class
