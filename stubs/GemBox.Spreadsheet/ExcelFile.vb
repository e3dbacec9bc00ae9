' Stand-in for the spreadsheet component GemBox.Spreadsheet (not served by a registry): the members
' Retail calls (A110_Ordini, A185_OrdiniFast): New ExcelFile, Worksheets.Add(name),
' ExcelWorksheet.InsertDataTable(table, startCell, columnHeaders) and ExcelFile.SaveXls(path).
' The work is handed on to NPOI, whose HSSF workbook writes the Excel 97-2003 .xls file.

Imports System.IO
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

Namespace GemBox.Spreadsheet

    Public Class ExcelFile

        Private ReadOnly _workbook As New HSSFWorkbook()
        Private ReadOnly _worksheets As ExcelWorksheetCollection

        Public Sub New()
            _worksheets = New ExcelWorksheetCollection(_workbook)
        End Sub

        Public ReadOnly Property Worksheets As ExcelWorksheetCollection
            Get
                Return _worksheets
            End Get
        End Property

        ''' <summary>Writes the workbook as an Excel 97-2003 (.xls) file, replacing an existing one.</summary>
        Public Sub SaveXls(ByVal fileName As String)
            If _workbook.NumberOfSheets = 0 Then Throw New InvalidOperationException("The workbook has no worksheet.")
            Using f As New FileStream(fileName, FileMode.Create, FileAccess.Write)
                _workbook.Write(f)
            End Using
        End Sub

    End Class

    Public Class ExcelWorksheetCollection

        Private ReadOnly _workbook As HSSFWorkbook

        Friend Sub New(ByVal workbook As HSSFWorkbook)
            _workbook = workbook
        End Sub

        ''' <summary>
        ''' Add is the only member of this collection, so sheets cannot be looked up by index or
        ''' name or enumerated, unlike GemBox's collection. Each call wraps the NPOI sheet in a new
        ''' ExcelWorksheet.
        ''' </summary>
        Public Function Add(ByVal name As String) As ExcelWorksheet
            Return New ExcelWorksheet(_workbook, _workbook.CreateSheet(name))
        End Function

    End Class

    Public Class ExcelWorksheet

        Private ReadOnly _workbook As HSSFWorkbook
        Private ReadOnly _sheet As ISheet
        Private _dateStyle As ICellStyle

        Friend Sub New(ByVal workbook As HSSFWorkbook, ByVal sheet As ISheet)
            _workbook = workbook
            _sheet = sheet
        End Sub

        ''' <summary>
        ''' Writes the table from startCell ("A1"): the column names first when columnHeaders is True,
        ''' then one row per data row, numbers, dates and booleans as such and the rest as text.
        ''' </summary>
        Public Sub InsertDataTable(ByVal dataTable As DataTable, ByVal startCell As String, ByVal columnHeaders As Boolean)
            Dim riga As Integer, colonna As Integer
            ParseCell(startCell, riga, colonna)
            If columnHeaders Then
                Dim intestazione As IRow = GetRow(riga)
                For c As Integer = 0 To dataTable.Columns.Count - 1
                    intestazione.CreateCell(colonna + c).SetCellValue(dataTable.Columns(c).ColumnName)
                Next
                riga += 1
            End If
            For Each r As DataRow In dataTable.Rows
                If r.RowState = DataRowState.Deleted Then Continue For
                Dim xr As IRow = GetRow(riga)
                For c As Integer = 0 To dataTable.Columns.Count - 1
                    SetValue(xr.CreateCell(colonna + c), r(c))
                Next
                riga += 1
            Next
        End Sub

        Private Function GetRow(ByVal indice As Integer) As IRow
            Return If(_sheet.GetRow(indice), _sheet.CreateRow(indice))
        End Function

        Private Sub SetValue(ByVal cella As ICell, ByVal valore As Object)
            If valore Is Nothing OrElse valore Is DBNull.Value Then Return
            Select Case Type.GetTypeCode(valore.GetType())
                Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32,
                     TypeCode.Int64, TypeCode.UInt64, TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                    cella.SetCellValue(Convert.ToDouble(valore))
                Case TypeCode.Boolean
                    cella.SetCellValue(CBool(valore))
                Case TypeCode.DateTime
                    If _dateStyle Is Nothing Then
                        _dateStyle = _workbook.CreateCellStyle()
                        _dateStyle.DataFormat = _workbook.CreateDataFormat().GetFormat("dd/mm/yyyy hh:mm")
                    End If
                    cella.SetCellValue(CDate(valore))
                    cella.CellStyle = _dateStyle
                Case Else
                    cella.SetCellValue(Convert.ToString(valore))
            End Select
        End Sub

        ''' <summary>"B3" gives row 2, column 1 (zero-based).</summary>
        Private Shared Sub ParseCell(ByVal nome As String, ByRef riga As Integer, ByRef colonna As Integer)
            Dim s As String = If(nome, "").Trim().ToUpperInvariant()
            Dim i As Integer = 0
            colonna = 0
            While i < s.Length AndAlso s(i) >= "A"c AndAlso s(i) <= "Z"c
                colonna = colonna * 26 + (AscW(s(i)) - AscW("A"c) + 1)
                i += 1
            End While
            If i = 0 OrElse i = s.Length OrElse Not Integer.TryParse(s.Substring(i), riga) OrElse riga < 1 Then
                Throw New ArgumentException("Invalid cell name: " & nome, "startCell")
            End If
            colonna -= 1
            riga -= 1
        End Sub

    End Class

End Namespace
