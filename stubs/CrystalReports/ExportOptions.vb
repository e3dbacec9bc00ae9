' Stand-in for the export option types of the report engine (namespace CrystalDecisions.Shared),
' with the members Retail's ReportViewer.ExportReport and NuovaReportViewer.EsportazioneReport set.
' ReportDocument.Export reads them; only a PDF written to a disk file is supported.

Namespace CrystalDecisions.Shared

    Public Enum ExportDestinationType
        NoDestination = 0
        DiskFile = 1
    End Enum

    Public Enum ExportFormatType
        NoFormat = 0
        PortableDocFormat = 5
    End Enum

    Public Class ExportOptions
        Public Property ExportDestinationType As ExportDestinationType
        Public Property ExportFormatType As ExportFormatType
        Public Property DestinationOptions As Object
        Public Property ExportFormatOptions As Object
    End Class

    Public Class DiskFileDestinationOptions
        Public Property DiskFileName As String
    End Class

    ''' <summary>PDF format options: the callers set none, the defaults apply.</summary>
    Public Class PdfRtfWordFormatOptions
    End Class

End Namespace
