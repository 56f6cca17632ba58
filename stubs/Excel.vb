Namespace Global.Microsoft.Office.Interop.Excel
    Public Class Application
        Public Workbooks As Object
        Public Visible As Boolean
        Public DisplayAlerts As Boolean
        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property
        Public Sub Quit()
        End Sub
    End Class
    Public Class ApplicationClass
        Inherits Application
    End Class
    Public Class Workbook
        Public Worksheets As Object
        Public ActiveSheet As Object
        Public Sub Save()
        End Sub
        Public Sub Close(Optional a As Object = Nothing, Optional b As Object = Nothing, Optional c As Object = Nothing)
        End Sub
    End Class
    Public Class Worksheet
        Public Function Range(a As Object, Optional b As Object = Nothing) As Object
            Return Nothing
        End Function
        Public Sub Activate()
        End Sub
    End Class
    Public Enum XlRgbColor
        rgbBlack = 0
    End Enum
End Namespace
