' Exports the report shown in this viewer to a PDF file whose folder and name follow from the
' report type and the document's number and date. ExportReport first asks GetDiskFileName for a
' target, which joins the folder from FindReportPath with the name from FindReportName. Both
' lookups switch on _reportToView and return an empty string for types they do not list. The name
' is the document number, an underscore and the date as ddMMyyyy, built by GetDateForExportReport
' with AdaptDayAndMonth. The per-type data field for the current report must be filled before
' export, since FindReportName reads it.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports ElriTor
Partial Public Class ReportViewer
    Inherits System.Windows.Forms.Form

#Region "Dati report"

    'DDT

    'DOCUMENTO GENERICO

    'U88

    'RICEVUTE FISCALI

    'FATTURE DIFFERITE

    'U88 FAX

#End Region

#Region "PDF"

    ''' <summary>
    ''' EXPORT DEL REPORT SU PDF COL NOME UTILE NELLA SCANSIONE
    ''' </summary>
    Public Sub ExportReport()
        ' This is empty only for report types that neither lookup knows.
        If Me.GetDiskFileName = [String].Empty Then
            Return
        End If
        ' Only the destination and the format are set, so the PDF options keep their defaults.
        Dim edo As New ExportOptions()
        Dim ded As New DiskFileDestinationOptions()
        Dim pdff As New PdfRtfWordFormatOptions()
        ' The name is computed a second time here, so the fields it reads must not change between
        ' the check and this call; for example "...\DDT\" with "12_05032021" gives
        ' "...\DDT\12_05032021.pdf".
        ded.DiskFileName = GetDiskFileName() & ".pdf"
        With edo
            .ExportDestinationType = ExportDestinationType.DiskFile
            .DestinationOptions = ded
            .ExportFormatOptions = pdff
            .ExportFormatType = ExportFormatType.PortableDocFormat
        End With
        ' The file goes to the folder from FindReportPath.
        Me._report.Export(edo)
    End Sub

    ''' <summary>
    ''' No separator is added because every folder returned by FindReportPath already ends with a
    ''' backslash.
    ''' </summary>
    Public Function GetDiskFileName() As String
        Dim path As String = Me.FindReportPath
        Dim name As String = Me.FindReportName
        Return path & name
    End Function

    Private Function FindReportPath() As String
        ' Every listed type shares the root AppParameters.Path plus "\Reports\Effettivi\"; the
        ' four AttestatoVendita types and documentoGenerico share its "Reports" subfolder, and
        ' each other type gets its own folder.
        Select Case Me._reportToView
            Case Values.Report.AttestatoVendita_Cliente_Semplificato, Values.Report.AttestatoVendita_Semplificato
                Return AppParameters.Path & "\Reports\Effettivi\Reports\"
            Case Values.Report.AttestatoVendita_Cliente_Dettagliato, Values.Report.AttestatoVendita_Dettagliato
                Return AppParameters.Path & "\Reports\Effettivi\Reports\"
            Case Values.Report.documentoGenerico
                Return AppParameters.Path & "\Reports\Effettivi\Reports\"
            Case Values.Report.DDT
                Return AppParameters.Path & "\Reports\Effettivi\DDT\"
            Case Values.Report.DDT_EMESSO
                Return AppParameters.Path & "\Reports\Effettivi\DDT_EMESSI\"
            Case Values.Report.FATTURA_EMESSA
                Return AppParameters.Path & "\Reports\Effettivi\FATTURE_EMESSE\"
            Case Values.Report.U88_PATENTINO
                Return AppParameters.Path & "\Reports\Effettivi\U88_PATENTINO\"
            Case Values.Report.CartaValori_EMESSA
                Return AppParameters.Path & "\Reports\Effettivi\CARTE_VALORI_EMESSE\"
            Case Values.Report.RICEVUTE_FISCALI
                Return AppParameters.Path & "\Reports\Effettivi\RICEVUTE_FISCALI\"
            Case Values.Report.FATTURA_DIFFERITA_SEMPLIFICATA
                Return AppParameters.Path & "\Reports\Effettivi\FATTURE_DIFFERITE_SEMPLIFICATE\"
            Case Values.Report.FATTURA_DIFFERITA_DETTAGLIATA
                Return AppParameters.Path & "\Reports\Effettivi\FATTURE_DIFFERITE_DETTAGLIATE\"
            Case Values.Report.U88_DATA_FAX
                Return AppParameters.Path & "\Reports\Effettivi\U88_DATA_FAX\"
            Case Values.Report.Attestati_Vendita_Dettagliati
                Return AppParameters.Path & "\Reports\Effettivi\ATTESTATI_VENDITA_DETTAGLIATI\"
            Case Values.Report.Attestati_Vendita_Semplificati
                Return AppParameters.Path & "\Reports\Effettivi\ATTESTATI_VENDITA_SEMPLIFICATI\"
            ' An unknown type gives an empty folder, so together with an empty name ExportReport
            ' skips the export.
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Each case reads a different data field, so the field for the current type must be set;
    ''' DateTime.Parse reads the date string with the current culture and throws if it cannot parse
    ''' it.
    ''' </summary>
    Private Function FindReportName() As String
        Select Case Me._reportToView
            ' The attestato types name the file from _numeroDocumento and _dataDocumento, as the
            ' Attestati_Vendita types below do.
            Case Values.Report.AttestatoVendita_Cliente_Semplificato, Values.Report.AttestatoVendita_Semplificato
                Return Me._numeroDocumento & "_" & Me.GetDateForExportReport(System.DateTime.Parse(Me._dataDocumento))
            Case Values.Report.AttestatoVendita_Cliente_Dettagliato, Values.Report.AttestatoVendita_Dettagliato
                Return Me._numeroDocumento & "_" & Me.GetDateForExportReport(System.DateTime.Parse(Me._dataDocumento))
            Case Values.Report.documentoGenerico
                Return Me._datiDocumentoGenerico.NumeroDocumento & "_" & Me.GetDateForExportReport(System.DateTime.Parse(Me._datiDocumentoGenerico.DataDocumento))
            Case Values.Report.DDT
                Return Me._datiDDT.codiceDDT & "_" & Me.GetDateForExportReport(System.DateTime.Parse(Me._datiDDT.data))
            Case Values.Report.DDT_EMESSO
                Return Me._datiDDTEMESSO.NumeroDocumento & "_" & Me.GetDateForExportReport(System.DateTime.Parse(Me._datiDDTEMESSO.DataDocumento))
            Case Values.Report.FATTURA_EMESSA
                Return Me._datiFATTURAEMESSA.NumeroDocumento & "_" & Me.GetDateForExportReport(System.DateTime.Parse(Me._datiFATTURAEMESSA.DataDocumento))
            Case Values.Report.U88_PATENTINO
                Return Me._datiU88PATENTINO.numeroU88 & "_" & Me.GetDateForExportReport(System.DateTime.Parse(Me._datiU88PATENTINO.dataU88))
            Case Values.Report.CartaValori_EMESSA
                Return Me._datiCARTAVALORIEMESSA.numeroCartaValori & "_" & Me.GetDateForExportReport(System.DateTime.Parse(Me._datiCARTAVALORIEMESSA.dataCartaValori))
            Case Values.Report.RICEVUTE_FISCALI
                Return Me._datiRICEVUTEFISCALI.NumeroDocumento & "_" & Me.GetDateForExportReport(System.DateTime.Parse(Me._datiRICEVUTEFISCALI.DataDocumento))
            Case Values.Report.FATTURA_DIFFERITA_SEMPLIFICATA
                Return Me._datiFATTUREDIFFERITESEMPLIFICATE.NumeroDocumento & "_" & Me.GetDateForExportReport(System.DateTime.Parse(Me._datiFATTUREDIFFERITESEMPLIFICATE.DataDocumento))
            Case Values.Report.FATTURA_DIFFERITA_DETTAGLIATA
                Return Me._datiFATTUREDIFFERITEDETTAGLIATE.NumeroDocumento & "_" & Me.GetDateForExportReport(System.DateTime.Parse(Me._datiFATTUREDIFFERITEDETTAGLIATE.DataDocumento))
            Case Values.Report.U88_DATA_FAX
                ' Here the four RichNum parts are joined with no separator, and the date is the
                ' current moment rather than a document date, so exporting the same fax on another
                ' day gives a different file name.
                Return Me._datiU88DATAFAX.RichNum01 & Me._datiU88DATAFAX.RichNum02 & Me._datiU88DATAFAX.RichNum03 & Me._datiU88DATAFAX.RichNum04 & "_" & Me.GetDateForExportReport(System.DateTime.Parse(Now))
            Case Values.Report.Attestati_Vendita_Dettagliati
                Return Me._numeroDocumento & "_" & Me.GetDateForExportReport(System.DateTime.Parse(Me._dataDocumento))
            Case Values.Report.Attestati_Vendita_Semplificati
                Return Me._numeroDocumento & "_" & Me.GetDateForExportReport(System.DateTime.Parse(Me._dataDocumento))
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Day and month are padded to two digits and the year is left as is; for 5 March 2021, "5"
    ''' becomes "05", "3" becomes "03", and the result is "05032021".
    ''' </summary>
    Private Function GetDateForExportReport(ByVal data As Date) As String
        Return Me.AdaptDayAndMonth(data.Day.ToString()) & Me.AdaptDayAndMonth(data.Month.ToString) & data.Year.ToString()
    End Function

    Private Function AdaptDayAndMonth(ByVal value As String) As String
        ' Day and month never have more than two digits, so one leading zero is enough to reach
        ' two.
        If value.Length = 1 Then
            value = "0" & value
        End If
        Return value
    End Function

#End Region

End Class
