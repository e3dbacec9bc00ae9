' Shows a Crystal Reports document in this form's viewer and can also export it to PDF.
' VisualizzaReport loads the report file into a new ReportDocument, binds the DataSet, applies the
' parameters, attaches the document to the viewer and, if a save path is given, exports it.
' _reportDocument is shared by every method, so EsportazioneReport needs a document that
' VisualizzaReport has already loaded. On close, the form releases the document and restores the
' working directory it saw when it was built.
Imports System.Windows.Forms
Imports ElriTor.Libreria_Impostazioni

Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports ElriTor.Values
Imports ElriTor.GestioneMemoria
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneErrori

Public Class NuovaReportViewer

    Private Const MSGPREFX As String = "0043"

    Private _dirProgetto As String = ""
    Private _reportDocument As ReportDocument = Nothing

    Public Sub New()

        InitializeComponent()

        ' Saved so that FormClosed can put the process working directory back.
        _dirProgetto = IO.Directory.GetCurrentDirectory()

    End Sub

    ''' <summary>
    ''' Runs the normal initialisation first, then forces the Normal window state.
    ''' </summary>
    Public Sub New(ByVal modOpen As Integer)

        Me.New()

        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub NuovaReportViewer_FormClosed(sender As System.Object, _
                                             e As System.Windows.Forms.FormClosedEventArgs) _
                                             Handles Me.FormClosed
        Try

            If _reportDocument IsNot Nothing Then
                ' The viewer's source is cleared before the document is closed, so the viewer
                ' never holds a disposed document.
                Me._crptViewer.ReportSource = Nothing
                _reportDocument.Close()
                _reportDocument.Dispose()
                _reportDocument = Nothing
            End If

            ' A False result is raised into the Catch, so SetCurrentDirectory is skipped in that
            ' case.
            If Not ElriTor.GestioneMemoria.Clean_GC() Then
                Throw New Exception(ERROR_CLEAR_HM)
            End If

            IO.Directory.SetCurrentDirectory(_dirProgetto)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Public Sub VisualizzaReport(ByVal reportPath As String, ByVal parametri() As ParametroReport, _
                                       ByVal setDati As DataSet, ByVal reportPathSave As String)
        Try

            ' Any previous document is released before its replacement is created; otherwise each
            ' call would leave an open report behind.
            If _reportDocument IsNot Nothing Then
                Me._crptViewer.ReportSource = Nothing
                _reportDocument.Close()
                _reportDocument.Dispose()
            End If

            _reportDocument = New ReportDocument()

            ' The order matters: load the file, bind the data, set the parameters, and only then
            ' hand the document to the viewer.
            _reportDocument.Load(reportPath)

            _reportDocument.SetDataSource(setDati)

            ImpostazioneParametriReport(parametri)

            Me._crptViewer.ReportSource = _reportDocument

            ' An empty save path means the report is only shown.
            If reportPathSave <> "" Then
                EsportazioneReport(reportPathSave)
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub ImpostazioneParametriReport(ByVal parametri() As ParametroReport)
        Dim i As Integer = 0
        Try
            ' A Nothing array means the report takes no parameters.
            If IsNothing(parametri) Then Exit Sub

            For i = 0 To UBound(parametri, 1)
                _reportDocument.SetParameterValue(parametri(i).NomeCampo, parametri(i).Valore)
            Next
        Catch ex As Exception
            ' i identifies the failing entry; a failure on the third parameter reports 2.
            MSG_ERR(TraceErr(ex, _VG_errRoot, , _DG(MSGPREFX + "0501") + i.ToString, _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' If no document has been loaded, Export throws on Nothing and the Catch reports the error.
    ''' </summary>
    Public Sub EsportazioneReport(ByVal reportPathSave As String)
        Try
            Dim exportOpts As New ExportOptions
            Dim diskOpts As New DiskFileDestinationOptions
            Dim pdfFormatOpts As New PdfRtfWordFormatOptions
            Dim nomecartella As String = ""
            Dim contatore_cartelle As Integer = 0

            ' Keeps the last segment of the path split on "\"; "C:\Out\POSTE" gives "POSTE". A
            ' trailing "\" leaves an empty segment, which falls through to Case Else.
            For Each cartella As String In reportPathSave.Split("\")
                If contatore_cartelle = reportPathSave.Split("\").Length - 1 Then
                    nomecartella = cartella
                End If
                contatore_cartelle = contatore_cartelle + 1
            Next

            Select Case nomecartella
                Case "POSTE"
                    ' The number starts at the count of every file already in the folder plus one and
                    ' is raised past any name in use, so three files give "Fit2_4.pdf" when it is free.
                    diskOpts.DiskFileName = reportPathSave + "\" + "Fit2_" + CStr(PrimoNumeroLibero(reportPathSave, "Fit2_", ".pdf")) + ".pdf"
                Case "U88_PATENTINO"
                    ' With two files in the folder, the name is "3_Richiesta_Tabacchi.pdf" if that
                    ' name is free.
                    diskOpts.DiskFileName = reportPathSave + "\" + CStr(PrimoNumeroLibero(reportPathSave, "", "_Richiesta_Tabacchi.pdf")) + "_Richiesta_Tabacchi.pdf"
                Case Else
                    ' For any other folder name, the path itself is used as the full output file
                    ' name.
                    diskOpts.DiskFileName = reportPathSave
            End Select

            With exportOpts
                .ExportDestinationType = ExportDestinationType.DiskFile
                .DestinationOptions = diskOpts
                .ExportFormatOptions = pdfFormatOpts
                .ExportFormatType = ExportFormatType.PortableDocFormat

            End With

            _reportDocument.Export(exportOpts)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Function PrimoNumeroLibero(ByVal cartella As String, ByVal prefisso As String, ByVal suffisso As String) As Integer
        ' Counts every file in the folder, matching or not, so an empty folder starts at 1. A
        ' missing folder throws here, and the caller's Catch reports it.
        Dim numero As Integer = System.IO.Directory.GetFiles(cartella).Length + 1
        While System.IO.File.Exists(cartella + "\" + prefisso + CStr(numero) + suffisso)
            numero = numero + 1
        End While
        Return numero
    End Function
End Class
