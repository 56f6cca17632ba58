' Stands in for Microsoft Excel's interop library (Microsoft.Office.Interop.Excel), through which
' the program drives a running Excel over COM; there is neither Excel nor COM here. The workbook
' files are read and written with NPOI instead (.xls, and .xlsx where NPOI reads it), and paths may
' use backslashes. There is no Excel window: Visible = True shows nothing, and a workbook "left open
' for the user to view" is only held in memory until the program ends.
' Only the members that frmClient, frmScript, frmDateSetting, frmExcelToSMS and ExcelUpdate call.
' A cell reads back as Excel's Value gives it: Nothing when empty, Double for a number (Date when
' the cell has a date format), String, Boolean, or Excel's Integer code for an error such as #N/A.
' A range read first re-reads the file when it changed on disk since it was loaded or saved and
' the workbook holds no unsaved change, as Excel's sheet shows what is fed into it.
Namespace Global.Microsoft.Office.Interop.Excel

    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks
        Public Property Visible As Boolean
        Public Property DisplayAlerts As Boolean = True

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        ''' <summary>Closes every workbook still open, without saving.</summary>
        Public Sub Quit()
            For Each wb As Workbook In Workbooks.Books.ToList()
                wb.Close()
            Next
        End Sub
    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Workbooks
        Friend ReadOnly Books As New List(Of Workbook)

        Public Function Open(ByVal Filename As String) As Workbook
            Dim wb As New Workbook(Me, Filename)
            Books.Add(wb)
            Return wb
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly owner As Workbooks
        Private ReadOnly path As String
        Private stamp As String
        Private dates As NPOI.SS.UserModel.ICellStyle
        Friend Book As NPOI.SS.UserModel.IWorkbook
        Friend Dirty As Boolean

        Friend Sub New(ByVal owner As Workbooks, ByVal filename As String)
            Me.owner = owner
            path = System.IO.Path.GetFullPath(filename.Replace("\"c, System.IO.Path.DirectorySeparatorChar))
            Load()
        End Sub

        Private Function FileStamp() As String
            Dim f As New System.IO.FileInfo(path)
            Return f.LastWriteTimeUtc.Ticks & ":" & f.Length
        End Function

        Private Sub Load()
            stamp = FileStamp()
            Using s As New System.IO.FileStream(path, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.ReadWrite)
                Book = NPOI.SS.UserModel.WorkbookFactory.Create(s)
            End Using
            dates = Nothing
        End Sub

        ''' <summary>Loads the file again if it changed since it was loaded or saved, unless this workbook has unsaved changes.</summary>
        Friend Sub Refresh()
            If Not Dirty AndAlso FileStamp() <> stamp Then Load()
        End Sub

        ''' <summary>The cell style that Excel gives a cell set to a Date.</summary>
        Friend ReadOnly Property DateStyle As NPOI.SS.UserModel.ICellStyle
            Get
                If dates Is Nothing Then
                    dates = Book.CreateCellStyle()
                    dates.DataFormat = 14
                End If
                Return dates
            End Get
        End Property

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return New Sheets(Me)
            End Get
        End Property

        Public ReadOnly Property ActiveSheet As Worksheet
            Get
                Return New Worksheet(Me, Book.GetSheetName(Book.ActiveSheetIndex))
            End Get
        End Property

        Public Sub Save()
            Using s As New System.IO.FileStream(path, System.IO.FileMode.Create, System.IO.FileAccess.Write)
                Book.Write(s)
            End Using
            Dirty = False
            stamp = FileStamp()
        End Sub

        ''' <summary>Unsaved changes are dropped: with no window there is no one to ask.</summary>
        Public Sub Close()
            owner.Books.Remove(Me)
            Book = Nothing
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly wb As Workbook

        Friend Sub New(ByVal wb As Workbook)
            Me.wb = wb
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As String) As Worksheet
            Get
                If wb.Book.GetSheetIndex(Index) < 0 Then Throw New System.Runtime.InteropServices.COMException("Invalid index.", &H8002000B)
                Return New Worksheet(wb, Index)
            End Get
        End Property
    End Class

    Public Class Worksheet
        Private ReadOnly wb As Workbook
        Private ReadOnly name As String

        Friend Sub New(ByVal wb As Workbook, ByVal name As String)
            Me.wb = wb
            Me.name = name
        End Sub

        ''' <summary>One cell ("A2"), or the block from Cell1 to Cell2.</summary>
        Public Function Range(ByVal Cell1 As String, Optional ByVal Cell2 As String = Nothing) As Range
            Return New Range(wb, name, New NPOI.SS.Util.CellReference(Cell1), New NPOI.SS.Util.CellReference(If(Cell2, Cell1)))
        End Function

        Public Sub Activate()
            wb.Book.SetActiveSheet(wb.Book.GetSheetIndex(name))
        End Sub
    End Class

    Public Class Range
        Private ReadOnly wb As Workbook
        Private ReadOnly sheetname As String
        Private ReadOnly first, last As NPOI.SS.Util.CellReference

        Friend Sub New(ByVal wb As Workbook, ByVal sheetname As String, ByVal first As NPOI.SS.Util.CellReference, ByVal last As NPOI.SS.Util.CellReference)
            Me.wb = wb
            Me.sheetname = sheetname
            Me.first = first
            Me.last = last
        End Sub

        ''' <summary>
        ''' One cell's value, or for a block Excel's two-dimensional array counted from 1: for
        ''' "B2" to "C4", Value(1, 1) is B2 and Value(3, 2) is C4. Setting it sets every cell.
        ''' </summary>
        Public Property Value As Object
            Get
                wb.Refresh()
                Dim sheet = wb.Book.GetSheet(sheetname)
                If first.Row = last.Row AndAlso first.Col = last.Col Then Return CellValue(sheet, first.Row, first.Col)
                Dim rows As Integer = last.Row - first.Row + 1
                Dim cols As Integer = last.Col - first.Col + 1
                Dim a(,) As Object = Array.CreateInstance(GetType(Object), New Integer() {rows, cols}, New Integer() {1, 1})
                For r As Integer = 1 To rows
                    For c As Integer = 1 To cols
                        a(r, c) = CellValue(sheet, first.Row + r - 1, first.Col + c - 1)
                    Next
                Next
                Return a
            End Get
            Set(ByVal v As Object)
                Dim sheet = wb.Book.GetSheet(sheetname)
                For r As Integer = first.Row To last.Row
                    For c As Integer = first.Col To last.Col
                        SetCell(sheet, r, c, v)
                    Next
                Next
                wb.Dirty = True
            End Set
        End Property

        Private Shared Function CellValue(ByVal sheet As NPOI.SS.UserModel.ISheet, ByVal r As Integer, ByVal c As Integer) As Object
            Dim row = sheet.GetRow(r)
            Dim cell = If(row Is Nothing, Nothing, row.GetCell(c))
            If cell Is Nothing Then Return Nothing
            Select Case If(cell.CellType = NPOI.SS.UserModel.CellType.Formula, cell.CachedFormulaResultType, cell.CellType)
                Case NPOI.SS.UserModel.CellType.Numeric
                    If NPOI.SS.UserModel.DateUtil.IsCellDateFormatted(cell) Then Return cell.DateCellValue
                    Return cell.NumericCellValue
                Case NPOI.SS.UserModel.CellType.String
                    Return cell.StringCellValue
                Case NPOI.SS.UserModel.CellType.Boolean
                    Return cell.BooleanCellValue
                Case NPOI.SS.UserModel.CellType.Error
                    ' Excel's CVErr codes: #DIV/0! (NPOI 7) is 2007, #N/A (42) is 2042, as an HRESULT.
                    Return &H800A07D0 + cell.ErrorCellValue
            End Select
            Return Nothing
        End Function

        ''' <summary>As Excel stores what is assigned: Nothing, DBNull and "" leave the cell empty; numbers are Doubles.</summary>
        Private Sub SetCell(ByVal sheet As NPOI.SS.UserModel.ISheet, ByVal r As Integer, ByVal c As Integer, ByVal v As Object)
            Dim row = If(sheet.GetRow(r), sheet.CreateRow(r))
            Dim cell = If(row.GetCell(c), row.CreateCell(c))
            If TypeOf v Is String AndAlso CStr(v) = "" Then v = Nothing
            Select Case If(v Is Nothing, TypeCode.Empty, Type.GetTypeCode(v.GetType()))
                Case TypeCode.Empty, TypeCode.DBNull
                    row.RemoveCell(cell)
                Case TypeCode.Boolean
                    cell.SetCellValue(CBool(v))
                Case TypeCode.DateTime
                    cell.SetCellValue(CDate(v))
                    cell.CellStyle = wb.DateStyle
                Case TypeCode.String, TypeCode.Char, TypeCode.Object
                    cell.SetCellValue(v.ToString())
                Case Else
                    cell.SetCellValue(CDbl(v))
            End Select
        End Sub
    End Class

    ''' <summary>Imported by frmScript; none of its colours is used.</summary>
    Public Enum XlRgbColor
        rgbBlack = 0
    End Enum
End Namespace
