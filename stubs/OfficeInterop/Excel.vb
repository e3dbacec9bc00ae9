' Stand-in for the Excel automation interop (namespace Microsoft.Office.Interop.Excel). Excel and COM
' have no host here; LIBOrdini's OrdiniCompilazione.CreateFileXlsxOrdByCodOrdine creates the
' application by its class (New ApplicationClass), so this replaces it with the members that code
' calls: Workbooks.Add, ActiveSheet, Cells(row, col) = value, Range(cell1, cell2).Interior.ColorIndex,
' .Font.Bold, Workbook.SaveAs(name, XlFileFormat.xlWorkbookNormal) and Quit. The workbook is an
' NPOI HSSF workbook, so SaveAs writes an Excel 97-2003 .xls file.

Imports System.IO
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlFileFormat
        xlWorkbookNormal = -4143
    End Enum

    Public Class Application

        Private ReadOnly _workbooks As New Workbooks()

        Public ReadOnly Property Workbooks As Workbooks
            Get
                Return _workbooks
            End Get
        End Property

        ''' <summary>Closes the application: its workbooks are dropped (unsaved changes are lost).</summary>
        Public Sub Quit()
            _workbooks.Clear()
        End Sub

    End Class

    ''' <summary>The creatable application class (New ApplicationClass).</summary>
    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Workbooks

        Private ReadOnly _lista As New List(Of Workbook)

        ''' <summary>A new workbook with one empty worksheet, which is its active sheet.</summary>
        Public Function Add(Optional ByVal Template As Object = Nothing) As Workbook
            Dim w As New Workbook()
            _lista.Add(w)
            Return w
        End Function

        Friend Sub Clear()
            _lista.Clear()
        End Sub

    End Class

    Public Class Workbook

        Private ReadOnly _book As New HSSFWorkbook()
        Private ReadOnly _active As Worksheet

        Friend Sub New()
            _active = New Worksheet(_book, _book.CreateSheet("Foglio1"))
        End Sub

        Public ReadOnly Property ActiveSheet As Worksheet
            Get
                Return _active
            End Get
        End Property

        Public Sub SaveAs(ByVal Filename As Object, Optional ByVal FileFormat As Object = Nothing)
            If FileFormat IsNot Nothing AndAlso CInt(FileFormat) <> XlFileFormat.xlWorkbookNormal Then
                Throw New NotSupportedException("Only the Excel 97-2003 workbook format is supported.")
            End If
            Using f As New FileStream(CStr(Filename), FileMode.Create, FileAccess.Write)
                _book.Write(f)
            End Using
        End Sub

    End Class

    Public Class Worksheet

        Friend ReadOnly Book As HSSFWorkbook
        Friend ReadOnly Sheet As ISheet

        Friend Sub New(ByVal book As HSSFWorkbook, ByVal sheet As ISheet)
            Me.Book = book
            Me.Sheet = sheet
        End Sub

        ''' <summary>All the cells of the sheet; Cells(row, col) is the cell (1-based).</summary>
        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1, 65536, 256)
            End Get
        End Property

        ''' <summary>The rectangle between two cells.</summary>
        Public ReadOnly Property Range(ByVal Cell1 As Object, Optional ByVal Cell2 As Object = Nothing) As Range
            Get
                Dim a As Range = CType(Cell1, Range)
                Dim b As Range = If(Cell2 Is Nothing, a, CType(Cell2, Range))
                Return New Range(Me, Math.Min(a.Row, b.Row), Math.Min(a.Column, b.Column),
                                 Math.Max(a.LastRow, b.LastRow), Math.Max(a.LastColumn, b.LastColumn))
            End Get
        End Property

    End Class

    Public Class Range

        Private ReadOnly _ws As Worksheet
        Friend ReadOnly Row, Column, LastRow, LastColumn As Integer

        Friend Sub New(ByVal ws As Worksheet, ByVal row As Integer, ByVal column As Integer, ByVal lastRow As Integer, ByVal lastColumn As Integer)
            _ws = ws
            Me.Row = row : Me.Column = column : Me.LastRow = lastRow : Me.LastColumn = lastColumn
        End Sub

        ''' <summary>The cell at (row, col) counted from this range's top-left corner; setting it sets its value.</summary>
        Default Public Property Item(ByVal RowIndex As Object, Optional ByVal ColumnIndex As Object = Nothing) As Object
            Get
                Dim r As Integer = Row + CInt(RowIndex) - 1
                Dim c As Integer = Column + If(ColumnIndex Is Nothing, 1, CInt(ColumnIndex)) - 1
                Return New Range(_ws, r, c, r, c)
            End Get
            Set(ByVal value As Object)
                Dim cella As Range = CType(Item(RowIndex, ColumnIndex), Range)
                cella.Value = value
            End Set
        End Property

        ''' <summary>Value of the top-left cell; setting it sets every cell of the range.</summary>
        Friend Property Value As Object
            Get
                Dim c As ICell = GetCell(Row, Column, False)
                If c Is Nothing Then Return Nothing
                Select Case c.CellType
                    Case CellType.Numeric : Return c.NumericCellValue
                    Case CellType.Boolean : Return c.BooleanCellValue
                    Case CellType.Blank : Return Nothing
                    Case Else : Return c.ToString()
                End Select
            End Get
            Set(ByVal v As Object)
                For Each c As ICell In Celle()
                    If v Is Nothing OrElse v Is DBNull.Value Then
                        c.SetBlank()
                    ElseIf TypeOf v Is Boolean Then
                        c.SetCellValue(CBool(v))
                    ElseIf TypeOf v Is DateTime Then
                        c.SetCellValue(CDate(v))
                    ElseIf TypeOf v Is String OrElse TypeOf v Is Char Then
                        c.SetCellValue(CStr(v))
                    ElseIf TypeOf v Is IConvertible Then
                        c.SetCellValue(Convert.ToDouble(v))
                    Else
                        c.SetCellValue(v.ToString())
                    End If
                Next
            End Set
        End Property

        Public ReadOnly Property Interior As Interior
            Get
                Return New Interior(Me)
            End Get
        End Property

        Public ReadOnly Property Font As Font
            Get
                Return New Font(Me)
            End Get
        End Property

        ''' <summary>Gives each cell of the range its own copy of its style, changed by the caller.</summary>
        Friend Sub Stile(ByVal cambia As Action(Of ICellStyle))
            For Each c As ICell In Celle()
                Dim s As ICellStyle = _ws.Book.CreateCellStyle()
                s.CloneStyleFrom(c.CellStyle)
                cambia(s)
                c.CellStyle = s
            Next
        End Sub

        Friend ReadOnly Property Book As HSSFWorkbook
            Get
                Return _ws.Book
            End Get
        End Property

        Private Iterator Function Celle() As IEnumerable(Of ICell)
            For r As Integer = Row To LastRow
                For c As Integer = Column To LastColumn
                    Yield GetCell(r, c, True)
                Next
            Next
        End Function

        Private Function GetCell(ByVal r As Integer, ByVal c As Integer, ByVal crea As Boolean) As ICell
            Dim riga As IRow = _ws.Sheet.GetRow(r - 1)
            If riga Is Nothing Then
                If Not crea Then Return Nothing
                riga = _ws.Sheet.CreateRow(r - 1)
            End If
            Dim cella As ICell = riga.GetCell(c - 1)
            If cella Is Nothing AndAlso crea Then cella = riga.CreateCell(c - 1)
            Return cella
        End Function

    End Class

    Public Class Interior

        Private ReadOnly _range As Range

        Friend Sub New(ByVal range As Range)
            _range = range
        End Sub

        ''' <summary>Solid fill with colour n (1-56) of the standard palette.</summary>
        Public WriteOnly Property ColorIndex As Object
            Set(ByVal value As Object)
                Dim n As Integer = CInt(value)
                If n < 1 OrElse n > 56 Then Throw New ArgumentOutOfRangeException("ColorIndex")
                ' the workbook palette holds the 56 standard colours from index 8 on
                _range.Stile(Sub(s)
                                 s.FillForegroundColor = CShort(n + 7)
                                 s.FillPattern = FillPattern.SolidForeground
                             End Sub)
            End Set
        End Property

    End Class

    Public Class Font

        Private ReadOnly _range As Range

        Friend Sub New(ByVal range As Range)
            _range = range
        End Sub

        Public WriteOnly Property Bold As Object
            Set(ByVal value As Object)
                Dim f As IFont = _range.Book.CreateFont()
                f.IsBold = CBool(value)
                _range.Stile(Sub(s) s.SetFont(f))
            End Set
        End Property

    End Class

End Namespace
