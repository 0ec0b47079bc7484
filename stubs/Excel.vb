' Stand-in for Microsoft Excel's interop library (Microsoft.Office.Interop.Excel), with only the
' members that CreateExcelSheet calls. Excel itself is not started and nothing is shown: the
' workbook keeps its cells and their formatting, and SaveAs writes a real .xls file through
' NPOI's HSSF classes.
Imports System.Collections.Generic
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

Namespace Global.Microsoft.Office.Interop.Excel

    Public Class Application
        ''' <summary>
        ''' Here the flag is only stored. In Excel, setting it shows or hides the application's
        ''' window.
        ''' </summary>
        Public Property Visible As Boolean
        Public ReadOnly Property Workbooks As New Workbooks

        ''' <summary>
        ''' This stub's Quit does nothing because no Excel process is started. Excel's Quit ends the
        ''' application.
        ''' </summary>
        Public Sub Quit()
        End Sub
    End Class

    Public Class Workbooks
        Public Function Add() As Workbook
            Return New Workbook
        End Function
    End Class

    Public Class Workbook
        Public ReadOnly Property Worksheets As New Sheets

        ''' <summary>
        ''' The file is always written in the HSSF (.xls) format, whatever the name's extension.
        ''' Excel's SaveAs also takes a file format and other optional arguments.
        ''' </summary>
        Public Sub SaveAs(ByVal Filename As String)
            Dim book As New HSSFWorkbook
            Dim styles As New Dictionary(Of String, ICellStyle)
            For Each ws As Worksheet In Worksheets.List
                Dim sheet As ISheet = book.CreateSheet(ws.Name)
                For Each entry As KeyValuePair(Of Long, Cell) In ws.Cells
                    Dim source As Cell = entry.Value
                    Dim rowIndex As Integer = CInt(entry.Key \ Worksheet.MaxColumns)
                    Dim row As IRow = If(sheet.GetRow(rowIndex), sheet.CreateRow(rowIndex))
                    Dim target As ICell = row.CreateCell(CInt(entry.Key Mod Worksheet.MaxColumns))
                    If source.Value Is Nothing OrElse source.Value Is DBNull.Value Then
                    ElseIf source.NumberFormat <> "@" AndAlso IsNumeric(source.Value) AndAlso Not TypeOf source.Value Is String Then
                        target.SetCellValue(CDbl(source.Value))
                    Else
                        target.SetCellValue(CStr(source.Value))
                    End If
                    Dim key As String = source.Bold & "|" & source.NumberFormat & "|" & source.Color
                    If Not styles.ContainsKey(key) Then
                        Dim style As ICellStyle = book.CreateCellStyle()
                        If source.Bold Then
                            Dim font As IFont = book.CreateFont()
                            font.Boldweight = CShort(FontBoldWeight.Bold)
                            style.SetFont(font)
                        End If
                        If source.NumberFormat <> "" Then
                            style.DataFormat = book.CreateDataFormat().GetFormat(source.NumberFormat)
                        End If
                        If source.Color.HasValue Then
                            ' Excel's colour number is &HBBGGRR.
                            Dim c As Integer = source.Color.Value
                            style.FillForegroundColor = book.GetCustomPalette().FindSimilarColor(CByte(c And &HFF), CByte((c >> 8) And &HFF), CByte((c >> 16) And &HFF)).Indexed
                            style.FillPattern = FillPattern.SolidForeground
                        End If
                        styles(key) = style
                    End If
                    target.CellStyle = styles(key)
                Next
                If ws.AutoFitColumns Then
                    For column As Integer = 0 To ws.LastColumn()
                        sheet.AutoSizeColumn(column)
                    Next
                End If
            Next
            Using file As New System.IO.FileStream(Filename, System.IO.FileMode.Create)
                book.Write(file)
            End Using
        End Sub

        Public Sub Close()
        End Sub
    End Class

    Public Class Sheets
        Friend ReadOnly List As New List(Of Worksheet) From {New Worksheet With {.Name = "Sheet1"}}

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        ''' <summary>
        ''' Counted from 1, as in Excel.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal Index As Integer) As Worksheet
            Get
                Return List(Index - 1)
            End Get
        End Property

        Public Function Add() As Worksheet
            Dim sheet As New Worksheet With {.Name = "Sheet" & (List.Count + 1)}
            List.Add(sheet)
            Return sheet
        End Function
    End Class

    Friend Class Cell
        Public Value As Object
        Public NumberFormat As String = ""
        Public Bold As Boolean
        Public Color As Integer?
    End Class

    Public Class Worksheet
        Friend Const MaxColumns As Long = 256
        Friend ReadOnly Cells As New SortedDictionary(Of Long, Cell)
        Friend AutoFitColumns As Boolean
        Public Property Name As String

        ''' <summary>
        ''' A single cell named as in Excel, such as "A1" (columns A to Z).
        ''' </summary>
        Public ReadOnly Property Range(ByVal Cell1 As String) As Range
            Get
                ' This stub reads only a single cell in columns A to Z, from a letter followed by
                ' a row number. Excel also accepts addresses such as "A1:C3" or "AA1".
                Return New Range(Me, CInt(Cell1.Substring(1)) - 1, Asc(Char.ToUpper(Cell1(0))) - Asc("A"), 1, 1)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                Return New Range(Me, 0, 0, 65536, CInt(MaxColumns))
            End Get
        End Property

        Friend Function CellAt(ByVal row As Integer, ByVal column As Integer) As Cell
            Dim key As Long = row * MaxColumns + column
            If Not Cells.ContainsKey(key) Then Cells(key) = New Cell
            Return Cells(key)
        End Function

        Friend Function Filled(ByVal row As Integer, ByVal column As Integer) As Boolean
            Dim found As Cell = Nothing
            Return Cells.TryGetValue(row * MaxColumns + column, found) AndAlso found.Value IsNot Nothing AndAlso Not IsDBNull(found.Value) AndAlso CStr(found.Value) <> ""
        End Function

        Friend Function LastColumn() As Integer
            Dim last As Integer = 0
            For Each key As Long In Cells.Keys
                last = Math.Max(last, CInt(key Mod MaxColumns))
            Next
            Return last
        End Function
    End Class

    Public Class Range
        Private ReadOnly sheet As Worksheet
        Private ReadOnly row, column, rowCount, columnCount As Integer

        Friend Sub New(ByVal sheet As Worksheet, ByVal row As Integer, ByVal column As Integer, ByVal rowCount As Integer, ByVal columnCount As Integer)
            Me.sheet = sheet
            Me.row = row
            Me.column = column
            Me.rowCount = rowCount
            Me.columnCount = columnCount
        End Sub

        ''' <summary>
        ''' The number of cells in the range.
        ''' </summary>
        Public ReadOnly Property Count As Integer
            Get
                Return rowCount * columnCount
            End Get
        End Property

        Public ReadOnly Property Rows As Range
            Get
                Return New Range(sheet, row, column, rowCount, 1)
            End Get
        End Property

        ''' <summary>
        ''' The block around this range, grown while a filled cell touches its edge.
        ''' </summary>
        Public ReadOnly Property CurrentRegion As Range
            Get
                Dim top As Integer = row, left As Integer = column
                Dim bottom As Integer = row + rowCount - 1, right As Integer = column + columnCount - 1
                Dim grown As Boolean = True
                While grown
                    grown = False
                    For r As Integer = Math.Max(0, top - 1) To bottom + 1
                        For c As Integer = Math.Max(0, left - 1) To right + 1
                            If (r < top Or r > bottom Or c < left Or c > right) AndAlso sheet.Filled(r, c) Then
                                top = Math.Min(top, r) : bottom = Math.Max(bottom, r)
                                left = Math.Min(left, c) : right = Math.Max(right, c)
                                grown = True
                            End If
                        Next
                    Next
                End While
                Return New Range(sheet, top, left, bottom - top + 1, right - left + 1)
            End Get
        End Property

        Public Function Offset(ByVal RowOffset As Integer, ByVal ColumnOffset As Integer) As Range
            Return New Range(sheet, row + RowOffset, column + ColumnOffset, rowCount, columnCount)
        End Function

        Public Property Value As Object
            Get
                ' Only the range's top-left cell is read or written here. In Excel, a range of
                ' several cells reads as a two-dimensional array, and a value written to it fills
                ' every cell.
                Return sheet.CellAt(row, column).Value
            End Get
            Set(ByVal value As Object)
                sheet.CellAt(row, column).Value = value
            End Set
        End Property

        Public Property NumberFormat As String
            Get
                Return sheet.CellAt(row, column).NumberFormat
            End Get
            Set(ByVal value As String)
                sheet.CellAt(row, column).NumberFormat = value
            End Set
        End Property

        Public ReadOnly Property Font As Font
            Get
                Return New Font(sheet.CellAt(row, column))
            End Get
        End Property

        Public ReadOnly Property Interior As Interior
            Get
                Return New Interior(sheet.CellAt(row, column))
            End Get
        End Property

        Public Sub AutoFit()
            ' This only marks the whole sheet, so that SaveAs later sizes every column up to the
            ' last one used. Excel fits this range's columns at once.
            sheet.AutoFitColumns = True
        End Sub
    End Class

    Public Class Font
        Private ReadOnly cell As Cell

        Friend Sub New(ByVal cell As Cell)
            Me.cell = cell
        End Sub

        Public Property Bold As Boolean
            Get
                Return cell.Bold
            End Get
            Set(ByVal value As Boolean)
                cell.Bold = value
            End Set
        End Property
    End Class

    Public Class Interior
        Private ReadOnly cell As Cell

        Friend Sub New(ByVal cell As Cell)
            Me.cell = cell
        End Sub

        Public Property Color As Integer
            Get
                Return cell.Color.GetValueOrDefault()
            End Get
            Set(ByVal value As Integer)
                cell.Color = value
            End Set
        End Property
    End Class

End Namespace
