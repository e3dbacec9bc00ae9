' Stand-in for the report engine's ReportDocument (namespace CrystalDecisions.CrystalReports.Engine).
' The engine can't run here and no .rpt template ships, so this replaces it with a plain renderer:
' Load keeps the template path (the file need not exist), SetDataSource keeps the DataSet (read only
' when the report is rendered, as the caller fills it after binding), SetParameterValue keeps the
' parameters, SetDatabaseLogon the logon, and Export(PDF to disk) writes the file the caller names:
' a plain PDF listing the report's name, its parameters and the rows of the DataSet's tables.
' Close and Dispose have nothing to release: the stand-in holds no files or handles.

Imports System.IO
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument

        Private _path As String
        Private _dati As DataSet
        Private ReadOnly _parametri As New List(Of KeyValuePair(Of String, Object))
        Private _server As String = ""
        Private _database As String = ""

        ''' <summary>Template path given to Load.</summary>
        Friend ReadOnly Property FileName As String
            Get
                Return _path
            End Get
        End Property

        ''' <summary>Report name: the template's file name without extension (Windows or Unix path).</summary>
        Friend ReadOnly Property Name As String
            Get
                If _path Is Nothing Then Return ""
                Dim nome As String = _path.Substring(_path.LastIndexOfAny(New Char() {"\"c, "/"c}) + 1)
                Dim punto As Integer = nome.LastIndexOf("."c)
                Return If(punto > 0, nome.Substring(0, punto), nome)
            End Get
        End Property

        Public Sub Load(ByVal filename As String)
            If String.IsNullOrEmpty(filename) Then Throw New ArgumentException("Report path is empty.", "filename")
            _path = filename
            _dati = Nothing
            _parametri.Clear()
        End Sub

        Public Sub Close()
        End Sub

        Public Sub Dispose()
            Close()
        End Sub

        Public Sub SetDataSource(ByVal dataSet As DataSet)
            CheckLoaded()
            _dati = dataSet
        End Sub

        Public Sub SetParameterValue(ByVal name As String, ByVal val As Object)
            CheckLoaded()
            _parametri.RemoveAll(Function(p) String.Equals(p.Key, name, StringComparison.OrdinalIgnoreCase))
            _parametri.Add(New KeyValuePair(Of String, Object)(name, val))
        End Sub

        Public Sub SetDatabaseLogon(ByVal user As String, ByVal password As String, ByVal server As String, ByVal database As String)
            CheckLoaded()
            _server = If(server, "")
            _database = If(database, "")
        End Sub

        Public Sub Export(ByVal options As ExportOptions)
            CheckLoaded()
            If options Is Nothing Then Throw New ArgumentNullException("options")
            Dim disco As DiskFileDestinationOptions = TryCast(options.DestinationOptions, DiskFileDestinationOptions)
            If options.ExportDestinationType <> ExportDestinationType.DiskFile OrElse disco Is Nothing Then
                Throw New NotSupportedException("Only export to a disk file is supported.")
            End If
            If options.ExportFormatType <> ExportFormatType.PortableDocFormat Then
                Throw New NotSupportedException("Only PDF export is supported.")
            End If
            If String.IsNullOrEmpty(disco.DiskFileName) Then Throw New ArgumentException("DiskFileName is empty.")
            PlainPdf.Write(disco.DiskFileName, Name, RenderLines())
        End Sub

        ''' <summary>The report as text lines: name, template, parameters, then each table with rows.</summary>
        Friend Function RenderLines() As List(Of String)
            Dim righe As New List(Of String)
            righe.Add("Report: " & Name)
            righe.Add("Template: " & _path)
            If _database <> "" Then righe.Add("Database: " & _database & If(_server <> "", " @ " & _server, ""))
            If _parametri.Count > 0 Then
                righe.Add("")
                righe.Add("Parameters")
                For Each p As KeyValuePair(Of String, Object) In _parametri
                    righe.Add("  " & p.Key & " = " & Testo(p.Value))
                Next
            End If
            If _dati IsNot Nothing Then
                For Each tabella As DataTable In _dati.Tables
                    If tabella.Rows.Count = 0 Then Continue For
                    righe.Add("")
                    righe.Add(tabella.TableName & " (" & tabella.Rows.Count & " rows)")
                    Dim colonne As New List(Of String)
                    For Each c As DataColumn In tabella.Columns
                        colonne.Add(c.ColumnName)
                    Next
                    righe.Add(String.Join(" | ", colonne))
                    For Each r As DataRow In tabella.Rows
                        If r.RowState = DataRowState.Deleted Then Continue For
                        Dim valori As New List(Of String)
                        For Each c As DataColumn In tabella.Columns
                            valori.Add(Testo(r(c)))
                        Next
                        righe.Add(String.Join(" | ", valori))
                    Next
                Next
            End If
            Return righe
        End Function

        Private Shared Function Testo(ByVal valore As Object) As String
            If valore Is Nothing OrElse valore Is DBNull.Value Then Return ""
            Return Convert.ToString(valore, Globalization.CultureInfo.CurrentCulture)
        End Function

        Private Sub CheckLoaded()
            If _path Is Nothing Then Throw New InvalidOperationException("No report loaded.")
        End Sub

    End Class

End Namespace
