' Lets the user pick one of four beach print reports and a date and time range, then builds the
' chosen report on a separate STA thread and shows it in a modal viewer. The four tab buttons
' store the report index (0 to 3) and adjust the labels. Clicks on the date and time labels record
' which field is pending and open a selector dialog that is handed this form; the public
' RiceviDataDaRemoto and RiceviOraDaRemoto then write the value into the start or end field and
' refresh the labels. _btnEsegui starts metodoThread, which dispatches on the index to a REPORT_
' method; that method fills DataTables from stored procedures through GestioneDB and passes them,
' with report parameters, to NuovaReportViewer. The shared counter _threadAperti is raised on the
' UI thread and lowered by the report thread, and a timer polls it to show the wait picture.
#Region " Imports"

Imports System.Windows.Forms
Imports System.ComponentModel
Imports ElriTor

Imports ROL = ElriTor.GestioneReportVB.GestioneReportVB

Imports System.Data.SqlClient

Imports CrystalDecisions.CrystalReports.Engine

Imports ELE = ElriTor.Values.ArticoloListino

#End Region 'Imports

Public Class P050_SpiaggiaStampe

#Region " Const. & Var."
    ''' <summary>
    ''' Me_FormClosed disposes this helper and sets the field to Nothing before asking for memory
    ''' cleanup.
    ''' </summary>
    Private _CLSrescaleForm As ElriTor.GestioneRidimensionamentoForm

    ' Costanti
    Private Const NOMEFORM As String = "P050_SpiaggiaStampe"
    Private Const MSGPREFX As String = "0613"
    '
    ' Variabili non modificabili (Dichiarazione + Instanziazione)
    Private _contenitoreMDI As Form
    Private _chiamante As Object

    Private _offsetMDIX As Decimal
    Private _offsetMDIY As Decimal
    '
    ' Variabili modificabili (Dichiarazione)
    Private _STATISTICA_SELEZIONATA As Integer

    ''' <summary>
    ''' Start and end of the printed period, shown by AGGIORNA_DATI and read by the report thread.
    ''' They hold DateTime's default value until _btnCancella is clicked or a selector sends a value
    ''' back.
    ''' </summary>
    Private _dataInizioStampa As System.DateTime
    Private _dataFineStampa As System.DateTime
    ''' <summary>
    ''' Header data for the report, filled by ritornaDatiIntestazione each time the sales or
    ''' object-booking reports run.
    ''' </summary>
    Private _nomeBagno As String
    Private _citta As String
    Private _provincia As String
    Private _bagnino As String
    Private _telefono As String
    '
    ' Variabili modificabili (Instanziazione)
    Private _threadAperti As Integer

    ''' <summary>
    ''' Holds only the most recently started report thread, because each click on _btnEsegui
    ''' replaces it. The number of runs still loading is counted separately in _threadAperti.
    ''' </summary>
    Private _mioThread As Threading.Thread

    ''' <summary>
    ''' Pending-request flags: 0 means the start field, 1 means the end field, and -1 (set after a
    ''' value arrives) means no field. The Ricevi methods read them to decide which field receives
    ''' the value.
    ''' </summary>
    Private _DATA_RICHIESTA As Integer
    Private _ORA_RICHIESTA As Integer
#End Region ' Const. & Var.

    ''' <summary>
    ''' Passes control to the parameterless constructor; the chiamante argument is not stored
    ''' anywhere.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form)
        Me.New()
    End Sub

    Public Sub New()
        InitializeComponent()
        ' _btnCancella is wired here with AddHandler, while the other buttons use Handles clauses.
        ' Removing this line would leave that button without a handler.
        AddHandler _btnCancella.Click, AddressOf _btnCancella_Click
    End Sub

#Region " Metodi"


    Private Sub CaricaImmagini()
        Try

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
            Me.Text = "   Visualizzazione Stampe..."
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region ' Metodi

#Region " Gestione Eventi"

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As CancelEventArgs)
        Try


        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Releases the resize helper, then asks GestioneMemoria.Clean_GC to clean memory. A False
    ''' result is turned into an exception so it is reported through the same MSG_ERR path as any
    ''' other failure here.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        ' Rilascio delle risorse e forzatura del GC.Collect
        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' Memoria
            If Not (GestioneMemoria.Clean_GC()) Then
                Throw New Exception(ERROR_CLEAR_HM)
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_Deactivate(ByVal sender As Object, ByVal e As EventArgs)
        Try

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _btnChiudi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnChiudi.Click
        Try
            Me.Close()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all four report tabs. It stores the report index that metodoThread later
    ''' dispatches on, colours the chosen button green and the other three silver, and shows or
    ''' hides the end-of-range labels.
    ''' </summary>
    Private Sub _btnTAB_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles _btnCalendarioPrenotazioni.Click, _btnSituazioneMappa.Click, _btnVenditeDettagliate.Click, _
        _btnVendite.Click

        Try
            ' Dispatch is by control name. If a button is renamed in the designer, no case
            ' matches: the index and colours stay unchanged, but the labels are still refreshed
            ' below.
            Dim nomeButton As String = CType(sender, Control).Name
            Select Case nomeButton
                Case "_btnVendite"
                    ' Index 0 runs REPORT_Vendite, 1 REPORT_VenditeDettagliate, 2
                    ' REPORT_PrenotazioniMappa and 3 REPORT_PrenotazioniOggetti.
                    _STATISTICA_SELEZIONATA = 0

                    _btnVendite.ForeColor = Color.FromArgb(0, 64, 0)
                    _btnVendite.BackColor = Color.FromArgb(192, 255, 192)

                    _btnVenditeDettagliate.ForeColor = Color.FromArgb(64, 64, 64)
                    _btnVenditeDettagliate.BackColor = Color.Silver

                    _btnSituazioneMappa.ForeColor = Color.FromArgb(64, 64, 64)
                    _btnSituazioneMappa.BackColor = Color.Silver

                    _btnCalendarioPrenotazioni.ForeColor = Color.FromArgb(64, 64, 64)
                    _btnCalendarioPrenotazioni.BackColor = Color.Silver

                    _lblDescData1.Text = "STAMPA DAL"

                    _lblOraInizio.Visible = True
                    _lblDescData2.Visible = True
                    _lblDataFine.Visible = True
                    _lblOraFine.Visible = True

                Case "_btnVenditeDettagliate"
                    _STATISTICA_SELEZIONATA = 1

                    _btnVendite.ForeColor = Color.FromArgb(64, 64, 64)
                    _btnVendite.BackColor = Color.Silver

                    _btnVenditeDettagliate.ForeColor = Color.FromArgb(0, 64, 0)
                    _btnVenditeDettagliate.BackColor = Color.FromArgb(192, 255, 192)

                    _btnSituazioneMappa.ForeColor = Color.FromArgb(64, 64, 64)
                    _btnSituazioneMappa.BackColor = Color.Silver

                    _btnCalendarioPrenotazioni.ForeColor = Color.FromArgb(64, 64, 64)
                    _btnCalendarioPrenotazioni.BackColor = Color.Silver

                    _lblDescData1.Text = "STAMPA DAL"

                    _lblOraInizio.Visible = True
                    _lblDescData2.Visible = True
                    _lblDataFine.Visible = True
                    _lblOraFine.Visible = True

                Case "_btnSituazioneMappa"
                    _STATISTICA_SELEZIONATA = 2

                    _btnVendite.ForeColor = Color.FromArgb(64, 64, 64)
                    _btnVendite.BackColor = Color.Silver

                    _btnVenditeDettagliate.ForeColor = Color.FromArgb(64, 64, 64)
                    _btnVenditeDettagliate.BackColor = Color.Silver

                    _btnSituazioneMappa.ForeColor = Color.FromArgb(0, 64, 0)
                    _btnSituazioneMappa.BackColor = Color.FromArgb(192, 255, 192)

                    _btnCalendarioPrenotazioni.ForeColor = Color.FromArgb(64, 64, 64)
                    _btnCalendarioPrenotazioni.BackColor = Color.Silver

                    ' The map report uses only the start day, truncated to midnight. For that
                    ' reason the caption reads as a single day, and the start time and every end
                    ' label are hidden.
                    _lblDescData1.Text = "STAMPA DEL"

                    _lblOraInizio.Visible = False
                    _lblDescData2.Visible = False
                    _lblDataFine.Visible = False
                    _lblOraFine.Visible = False

                Case "_btnCalendarioPrenotazioni"
                    _STATISTICA_SELEZIONATA = 3

                    _btnVendite.ForeColor = Color.FromArgb(64, 64, 64)
                    _btnVendite.BackColor = Color.Silver

                    _btnVenditeDettagliate.ForeColor = Color.FromArgb(64, 64, 64)
                    _btnVenditeDettagliate.BackColor = Color.Silver

                    _btnSituazioneMappa.ForeColor = Color.FromArgb(64, 64, 64)
                    _btnSituazioneMappa.BackColor = Color.Silver

                    _btnCalendarioPrenotazioni.ForeColor = Color.FromArgb(0, 64, 0)
                    _btnCalendarioPrenotazioni.BackColor = Color.FromArgb(192, 255, 192)

                    _lblDescData1.Text = "STAMPA DAL"

                    _lblOraInizio.Visible = True
                    _lblDescData2.Visible = True
                    _lblDataFine.Visible = True
                    _lblOraFine.Visible = True

            End Select

            ' Redraws the range labels so they match the current fields after the layout change.
            AGGIORNA_DATI()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Clears the chosen period back to today, from 00:00 to 23:59.
    ''' </summary>
    Private Sub _btnCancella_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            _dataInizioStampa = Today
            _dataFineStampa = Today.AddDays(1).AddMinutes(-1)
            AGGIORNA_DATI()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the four range labels from the two DateTime fields. The day and year are written
    ''' unpadded, with the month name from GetNomeMese between them, and the time is zero-padded.
    ''' For example, 9 hours and 7 minutes shows as "09:07".
    ''' </summary>
    Private Sub AGGIORNA_DATI()
        Try
            ' CByte cannot overflow here, because Month is always between 1 and 12.
            _lblDataInizio.Text = _dataInizioStampa.Day & " " & GetNomeMese(CByte(_dataInizioStampa.Month)) & " " & _dataInizioStampa.Year
            _lblOraInizio.Text = Format(_dataInizioStampa.Hour, "00") & ":" & Format(_dataInizioStampa.Minute, "00")

            _lblDataFine.Text = _dataFineStampa.Day & " " & GetNomeMese(CByte(_dataFineStampa.Month)) & " " & _dataFineStampa.Year
            _lblOraFine.Text = Format(_dataFineStampa.Hour, "00") & ":" & Format(_dataFineStampa.Minute, "00")

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Starts one background run of the selected report; the UI thread stays free while data loads.
    ''' </summary>
    Private Sub _btnEsegui_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnEsegui.Click
        Try
            ' The counter is raised before the thread starts so the timer shows the wait picture
            ' at once. The matching decrement happens inside the report method, either just before
            ' its viewer opens or in its Catch.
            Threading.Interlocked.Increment(_threadAperti)
            _mioThread = New Threading.Thread(AddressOf Me.metodoThread)
            ' STA apartment is needed because the report thread creates and shows a Windows Forms
            ' dialog itself.
            _mioThread.SetApartmentState(Threading.ApartmentState.STA)
            _mioThread.Start()


        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Runs on the worker thread. Report methods rethrow their failures, so this Catch is where a
    ''' report error is shown to the user. An index outside 0 to 3 runs nothing.
    ''' </summary>
    Private Sub metodoThread()
        Try
            Select Case _STATISTICA_SELEZIONATA
                Case 0
                    Me.REPORT_Vendite()
                Case 1
                    Me.REPORT_VenditeDettagliate()
                Case 2
                    Me.REPORT_PrenotazioniMappa()
                Case 3
                    Me.REPORT_PrenotazioniOggetti()
            End Select
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
        End Try
    End Sub


    ''' <summary>
    ''' Polls the shared counter, so the wait picture stays visible while at least one report run is
    ''' still loading data.
    ''' </summary>
    Private Sub _tmrThread_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _tmrThread.Tick
        Try
            _picWait.Visible = _threadAperti > 0
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the header, builds three parameters, loads a single table of simplified sales for the
    ''' range and hands them to the viewer.
    ''' </summary>
    Private Sub REPORT_Vendite()
        ' Makes sure the counter is lowered exactly once: either after the viewer is prepared, or
        ' in the Catch if anything fails earlier.
        Dim daDecrementare As Boolean = True
        Try
            Dim parametriReport(2) As ElriTor.Values.ParametroReport

            ' This must run before nomeRagioneSociale is built below, because that value comes
            ' from the _nomeBagno and _bagnino fields this call fills.
            Me.ritornaDatiIntestazione()

            parametriReport(0).NomeCampo = "dataInizioVendita"
            ' The start date is passed as its ToString text, while the end date below is passed as
            ' the DateTime value itself.
            parametriReport(0).Valore = Me._dataInizioStampa.ToString

            parametriReport(1).NomeCampo = "dataFineVendita"
            parametriReport(1).Valore = Me._dataFineStampa
            parametriReport(2).NomeCampo = "nomeRagioneSociale"
            ' With no lifeguard on record, the business name is the beach name alone. Otherwise
            ' the beach name, the _DG text and the lifeguard name are joined.
            If Me._bagnino = "" Then
                parametriReport(2).Valore = Me._nomeBagno
            Else
                parametriReport(2).Valore = Me._nomeBagno & _DG("06130513") & Me._bagnino
            End If
            Dim dsrep As DataSet = New DataSet("Risultati")
            ' Costruisco le tabelle
            Dim dtbvendite1 As DataTable = GetDatiForStampaVendite(Me._dataInizioStampa, Me._dataFineStampa, "REPORT_SPIAGGIA_VENDITE_SEMPLIFICATA")
            ' Vado ad inserire le tabelle in un dataset
            dsrep.Tables.Add(dtbvendite1)
            ' Inizializzo il report viewer
            Dim mioReportViewer As New NuovaReportViewer(1)
            Dim pathCR As String = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\STAMPE_SPIAGGIA Templates\VenditeSpiaggia_NEW.rpt"

            mioReportViewer.VisualizzaReport(pathCR, parametriReport, dsrep, "")

            ' The counter is lowered before ShowDialog, so the wait picture disappears when the
            ' viewer opens, not when the user closes it.
            Threading.Interlocked.Decrement(_threadAperti)
            daDecrementare = False
            ' ShowDialog blocks this worker thread until the viewer is closed. The viewer is
            ' disposed only after that.
            mioReportViewer.ShowDialog()
            mioReportViewer.Dispose()

        Catch ex As Exception
            ' Lowers the counter only if the failure came before the normal decrement, then
            ' rethrows so metodoThread reports the error.
            If daDecrementare Then Threading.Interlocked.Decrement(_threadAperti)

            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Opens its own connection and fills a DataTable named nometabella from the simplified sales
    ''' stored procedure, limited to the two dates. The table name is what the report receives
    ''' inside the dataset.
    ''' </summary>
    Private Function GetDatiForStampaVendite(ByVal dataInizio As Date, ByVal dataFine As Date, ByVal nometabella As String) As DataTable
        Dim dataTableDaRitornare As New DataTable(nometabella)
        Dim dbConnection As New SqlConnection
        Dim dbCommand As SqlClient.SqlCommand = Nothing
        Try
            dbConnection.ConnectionString = GestioneDB.getStringConnection()
            dbConnection.Open()

            Dim parArray(1) As SqlClient.SqlParameter
            parArray(0) = GestioneDB.GetPar__IN("@initdate", dataInizio)
            parArray(1) = GestioneDB.GetPar__IN("@enddate", dataFine)
            ' Nothing is passed as the transaction, so the procedure runs on the bare connection.
            GestioneDB.FillDataTableBySPInTransazione(dbConnection, Nothing, "SP_STATISTICA_VENDITE_SEMPLIFICATA_SPIAGGIA_IN_RANGE_DATE", parArray, dataTableDaRitornare)

        Catch ex As Exception
            Throw ex
        Finally
            ' Runs on both success and failure, so the connection opened above is always handed to
            ' DestroyConnection.
            GestioneDB.DestroyConnection(dbConnection)
        End Try
        Return dataTableDaRitornare
    End Function
    ''' <summary>
    ''' Works like REPORT_Vendite but loads two tables, a sub table and the detailed sales for the
    ''' range. Both go into the same dataset for the detailed template.
    ''' </summary>
    Private Sub REPORT_VenditeDettagliate()
        Dim daDecrementare As Boolean = True
        Try
            Dim parametriReport(2) As ElriTor.Values.ParametroReport

            Me.ritornaDatiIntestazione()

            parametriReport(0).NomeCampo = "dataInizioVendita"
            parametriReport(0).Valore = Me._dataInizioStampa.ToString

            parametriReport(1).NomeCampo = "dataFineVendita"
            parametriReport(1).Valore = Me._dataFineStampa

            parametriReport(2).NomeCampo = "nomeRagioneSociale"
            If Me._bagnino = "" Then
                parametriReport(2).Valore = Me._nomeBagno
            Else
                parametriReport(2).Valore = Me._nomeBagno & _DG("06130513") & Me._bagnino
            End If

            Dim dsrep As DataSet = New DataSet("Risultati")
            ' Costruisco le tabelle
            Dim dtbSubVendite As DataTable = GetDatiForStampaVenditeDettagliateSUB(Me._dataInizioStampa, Me._dataFineStampa, "REPORT_SPIAGGIA_VENDITE_DETTEGLIATA_SUB")
            ' Costruisco le tabelle
            Dim dtbvendite As DataTable = GetDatiForStampaVenditeDettagliate(Me._dataInizioStampa, Me._dataFineStampa, "REPORT_SPIAGGIA_VENDITE_DETTEGLIATA")
            ' Vado ad inserire le tabelle in un dataset
            dsrep.Tables.Add(dtbSubVendite)
            ' Vado ad inserire le tabelle in un dataset
            dsrep.Tables.Add(dtbvendite)
            ' Inizializzo il report viewer
            Dim mioReportViewer As New NuovaReportViewer(1)
            Dim pathCR As String = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\STAMPE_SPIAGGIA Templates\VenditeDettagliateSpiaggia_NEW.rpt"

            mioReportViewer.VisualizzaReport(pathCR, parametriReport, dsrep, "")

            Threading.Interlocked.Decrement(_threadAperti)
            daDecrementare = False
            mioReportViewer.ShowDialog()
            mioReportViewer.Dispose()
        Catch ex As Exception
            If daDecrementare Then Threading.Interlocked.Decrement(_threadAperti)
            Throw ex
        End Try
    End Sub

    Private Function GetDatiForStampaVenditeDettagliate(ByVal dataInizio As Date, ByVal dataFine As Date, ByVal nometabella As String) As DataTable
        Dim dataTableDaRitornare As New DataTable(nometabella)
        Dim dbConnection As New SqlConnection
        Dim dbCommand As SqlClient.SqlCommand = Nothing
        Try
            dbConnection.ConnectionString = GestioneDB.getStringConnection()
            dbConnection.Open()

            Dim parArray(1) As SqlClient.SqlParameter
            parArray(0) = GestioneDB.GetPar__IN("@initdate", dataInizio)
            parArray(1) = GestioneDB.GetPar__IN("@enddate", dataFine)
            GestioneDB.FillDataTableBySPInTransazione(dbConnection, Nothing, "SP_STATISTICA_VENDITA_SPIAGGIA_IN_RANGE_DATE", parArray, dataTableDaRitornare)

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.DestroyConnection(dbConnection)
        End Try
        Return dataTableDaRitornare
    End Function
    ''' <summary>
    ''' Calls its procedure with Nothing as the parameter array, so no range filter is sent.
    ''' </summary>
    Private Function GetDatiForStampaVenditeDettagliateSUB(ByVal dataInizio As Date, ByVal dataFine As Date, ByVal nometabella As String) As DataTable
        Dim dataTableDaRitornare As New DataTable(nometabella)
        Dim dbConnection As New SqlConnection
        Dim dbCommand As SqlClient.SqlCommand = Nothing
        Try
            dbConnection.ConnectionString = GestioneDB.getStringConnection()
            dbConnection.Open()


            GestioneDB.FillDataTableBySPInTransazione(dbConnection, Nothing, "SP_STATISTICA_SUB_VENDITE_DETTAGLIATE", Nothing, dataTableDaRitornare)

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.DestroyConnection(dbConnection)
        End Try
        Return dataTableDaRitornare
    End Function
    Private Sub REPORT_Vendite_VenditeDettagliate(ByVal dettagliate As Boolean)
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Loads the beach header (name, city, province, lifeguard, phone) into the form's fields
    ''' through a data reader on a dedicated connection.
    ''' </summary>
    Private Sub ritornaDatiIntestazione()
        Dim CONNECTION As New SqlConnection
        Dim reader As SqlDataReader = Nothing
        Try
            CONNECTION.ConnectionString = GestioneDB.getStringConnection()
            CONNECTION.Open()

            GestioneDB.FillReaderBySPInTransazione(CONNECTION, Nothing, "SP_GET_INTESTAZIONI_SPIAGGIA", Nothing, reader)
            If reader.HasRows() Then
                ' Each row overwrites the fields, so if the procedure returns several rows the
                ' last one read is kept.
                While reader.Read
                    Me._nomeBagno = CStr(reader("NOMEBAGNO"))
                    Me._citta = CStr(reader("CITTA"))
                    Me._provincia = CStr(reader("PROVINCIA"))
                    Me._bagnino = CStr(reader("BAGNINO"))
                    Me._telefono = CStr(reader("TELEFONO"))
                End While

            Else
                ' With no rows, every header field becomes empty. The report methods then build
                ' the business name from an empty beach name alone.
                Me._nomeBagno = ""
                Me._citta = ""
                Me._provincia = ""
                Me._bagnino = ""
                Me._telefono = ""
            End If
            ' The reader is closed before the Finally destroys the connection it was read from.
            reader.Close()
            reader.Dispose()

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.DestroyConnection(CONNECTION)
        End Try
    End Sub

    ''' <summary>
    ''' Single-day booking map report. It does not read the header: the business name comes from
    ''' AppParameters.Proprietario.
    ''' </summary>
    Private Sub REPORT_PrenotazioniMappa()
        Dim daDecrementare As Boolean = True
        Try
            Dim parametriReport(1) As ElriTor.Values.ParametroReport
            ' Drops the time of day from the start field. For example, a start of 09:07 becomes
            ' 00:00 of the same day, and that value is used both as the report parameter and as
            ' the query date.
            Dim data As New Date(Me._dataInizioStampa.Year, Me._dataInizioStampa.Month, Me._dataInizioStampa.Day, 0, 0, 0)
            parametriReport(0).NomeCampo = "data"
            parametriReport(0).Valore = data.ToString

            parametriReport(1).NomeCampo = "nomeRagioneSociale"
            parametriReport(1).Valore = AppParameters.Proprietario


            Dim dsrep As DataSet = New DataSet("Risultati")
            ' Costruisco le tabelle
            Dim dtbvendite As DataTable = GetDatiForStampaPrenotazioniMappa(data, "STAMPA_PRENOTAZIONI_SPIAGGIA")

            ' Vado ad inserire le tabelle in un dataset
            dsrep.Tables.Add(dtbvendite)
            ' Inizializzo il report viewer
            Dim mioReportViewer As New NuovaReportViewer(1)
            Dim pathCR As String = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\STAMPE_SPIAGGIA Templates\Spiaggia_Prenotazioni.rpt"

            mioReportViewer.VisualizzaReport(pathCR, parametriReport, dsrep, "")
            Threading.Interlocked.Decrement(_threadAperti)
            daDecrementare = False
            mioReportViewer.ShowDialog()
            mioReportViewer.Dispose()
        Catch ex As Exception
            If daDecrementare Then Threading.Interlocked.Decrement(_threadAperti)
            Throw ex
        End Try
    End Sub
    Private Function GetDatiForStampaPrenotazioniMappa(ByVal data As Date, ByVal nometabella As String) As DataTable
        Dim dataTableDaRitornare As New DataTable(nometabella)
        Dim dbConnection As New SqlConnection
        Dim dbCommand As SqlClient.SqlCommand = Nothing
        Try
            dbConnection.ConnectionString = GestioneDB.getStringConnection()
            dbConnection.Open()

            Dim parArray(0) As SqlClient.SqlParameter
            parArray(0) = GestioneDB.GetPar__IN("@data", data)

            GestioneDB.FillDataTableBySPInTransazione(dbConnection, Nothing, "SP_STATISTICA_PRENOTAZIONE_SPIAGGIA_IN_RANGE_DATE", parArray, dataTableDaRitornare)

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.DestroyConnection(dbConnection)
        End Try
        Return dataTableDaRitornare
    End Function
    ''' <summary>
    ''' Object-booking report over the range. It follows the same steps as
    ''' REPORT_VenditeDettagliate, with both a sub table and a main table limited to the two dates.
    ''' </summary>
    Private Sub REPORT_PrenotazioniOggetti()
        Dim daDecrementare As Boolean = True
        Try
            Dim parametriReport(2) As ElriTor.Values.ParametroReport
            Me.ritornaDatiIntestazione()

            parametriReport(0).NomeCampo = "dataInizioVendita"
            parametriReport(0).Valore = Me._dataInizioStampa.ToString

            parametriReport(1).NomeCampo = "dataFineVendita"
            parametriReport(1).Valore = Me._dataFineStampa
            parametriReport(2).NomeCampo = "nomeRagioneSociale"
            If Me._bagnino = "" Then
                parametriReport(2).Valore = Me._nomeBagno
            Else
                parametriReport(2).Valore = Me._nomeBagno & _DG("06130513") & Me._bagnino
            End If

            Dim dsrep As DataSet = New DataSet("Risultati")
            ' Costruisco le tabelle
            Dim dtbSubVendite As DataTable = GetDatiForStampaPrenotazioneOggettiSUB(Me._dataInizioStampa, Me._dataFineStampa, "REPORT_SPIAGGIA_PRENOTAZIONE_OGGETTI_SUB")
            ' Costruisco le tabelle
            Dim dtbvendite As DataTable = GetDatiForStampaPrenotazioneOggetti(Me._dataInizioStampa, Me._dataFineStampa, "REPORT_SPIAGGIA_PRENOTAZIONE_OGGETTI")
            ' Vado ad inserire le tabelle in un dataset
            dsrep.Tables.Add(dtbSubVendite)
            ' Vado ad inserire le tabelle in un dataset
            dsrep.Tables.Add(dtbvendite)
            ' Inizializzo il report viewer
            Dim mioReportViewer As New NuovaReportViewer(1)
            Dim pathCR As String = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\STAMPE_SPIAGGIA Templates\PrenotazioneOggetti_NEW.rpt"

            mioReportViewer.VisualizzaReport(pathCR, parametriReport, dsrep, "")

            Threading.Interlocked.Decrement(_threadAperti)
            daDecrementare = False
            mioReportViewer.ShowDialog()
            mioReportViewer.Dispose()
        Catch ex As Exception
            If daDecrementare Then Threading.Interlocked.Decrement(_threadAperti)
            Throw ex
        End Try
    End Sub
    Private Function GetDatiForStampaPrenotazioneOggetti(ByVal dataInizio As Date, ByVal dataFine As Date, ByVal nometabella As String) As DataTable
        Dim dataTableDaRitornare As New DataTable(nometabella)
        Dim dbConnection As New SqlConnection
        Dim dbCommand As SqlClient.SqlCommand = Nothing
        Try
            dbConnection.ConnectionString = GestioneDB.getStringConnection()
            dbConnection.Open()

            Dim parArray(1) As SqlClient.SqlParameter
            parArray(0) = GestioneDB.GetPar__IN("@dataIniziale", dataInizio)
            parArray(1) = GestioneDB.GetPar__IN("@dataFinale", dataFine)
            GestioneDB.FillDataTableBySPInTransazione(dbConnection, Nothing, "SP_STATISTICA_PRENOTAZIONE_OGGETTI_IN_RANGE_DATE", parArray, dataTableDaRitornare)

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.DestroyConnection(dbConnection)
        End Try
        Return dataTableDaRitornare
    End Function

    ''' <summary>
    ''' Same range and parameter names as GetDatiForStampaPrenotazioneOggetti, but it calls the _SUB
    ''' procedure that feeds the dataset's first table.
    ''' </summary>
    Private Function GetDatiForStampaPrenotazioneOggettiSUB(ByVal dataInizio As Date, ByVal dataFine As Date, ByVal nometabella As String) As DataTable
        Dim dataTableDaRitornare As New DataTable(nometabella)
        Dim dbConnection As New SqlConnection
        Dim dbCommand As SqlClient.SqlCommand = Nothing
        Try
            dbConnection.ConnectionString = GestioneDB.getStringConnection()
            dbConnection.Open()

            Dim parArray(1) As SqlClient.SqlParameter
            parArray(0) = GestioneDB.GetPar__IN("@dataIniziale", dataInizio)
            parArray(1) = GestioneDB.GetPar__IN("@dataFinale", dataFine)
            GestioneDB.FillDataTableBySPInTransazione(dbConnection, Nothing, "SP_STATISTICA_PRENOTAZIONE_OGGETTI_IN_RANGE_DATE_SUB", parArray, dataTableDaRitornare)

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.DestroyConnection(dbConnection)
        End Try
        Return dataTableDaRitornare
    End Function
    ''' <summary>
    ''' Opens the date selector for the clicked label and preloads it with that field's current
    ''' value.
    ''' </summary>
    Private Sub _lblDATA_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles _lblDataInizio.Click, _lblDataFine.Click
        Try
            Dim NomeLabel As String = CType(sender, Control).Name
            Select Case NomeLabel
                Case "_lblDataInizio"
                    ' The flag is set before the dialog opens because RiceviDataDaRemoto reads it
                    ' to decide which field to overwrite.
                    _DATA_RICHIESTA = 0
                    Dim D As New V025_CommonDataSelector(Me, Nothing, 0, 0, Me._dataInizioStampa)
                    D.ShowDialog(Me)
                Case "_lblDataFine"
                    _DATA_RICHIESTA = 1
                    Dim D As New V025_CommonDataSelector(Me, Nothing, 0, 0, Me._dataFineStampa)
                    D.ShowDialog(Me)
            End Select
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Stores a date sent back by the selector into the field chosen by _DATA_RICHIESTA, time of
    ''' day included, then redraws the labels.
    ''' </summary>
    Public Sub RiceviDataDaRemoto(ByVal data As Date)
        Try
            Select Case _DATA_RICHIESTA
                Case 0
                    Me._dataInizioStampa = data
                Case 1
                    Me._dataFineStampa = data
            End Select
            AGGIORNA_DATI()
            ' Resetting to -1 means a later call without a new label click changes no field and
            ' only redraws the labels.
            _DATA_RICHIESTA = -1
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Public entry for a chosen time, the counterpart of RiceviDataDaRemoto: _ORA_RICHIESTA picks
    ''' the start or end field, whose date is kept and whose hour and minute are replaced.
    ''' </summary>
    Public Sub RiceviOraDaRemoto(ByVal ore As Integer, ByVal minuti As Integer)
        Try
            Select Case _ORA_RICHIESTA
                Case 0
                    ' Keeps the day and replaces the time. For example, a start of 09:07 with ore
                    ' 14 and minuti 30 becomes 14:30 of the same day, and minute values above 59
                    ' roll over into later hours.
                    Me._dataInizioStampa = Me._dataInizioStampa.Date.AddHours(ore).AddMinutes(minuti)
                Case 1
                    Me._dataFineStampa = Me._dataFineStampa.Date.AddHours(ore).AddMinutes(minuti)
            End Select
            AGGIORNA_DATI()
            ' After the reset, a repeated call changes nothing until another time label is
            ' clicked.
            _ORA_RICHIESTA = -1
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the time selector for the clicked label, preloaded with that field's hour and minute.
    ''' </summary>
    Private Sub _lblORA_Click(ByVal sender As Object, ByVal e As EventArgs) _
       Handles _lblOraInizio.Click, _lblOraFine.Click
        Try

            Dim NomeLabel As String = CType(sender, Control).Name

            Select Case NomeLabel
                Case "_lblOraInizio"
                    _ORA_RICHIESTA = 0
                    ' The Byte casts cannot overflow, because Hour is between 0 and 23 and Minute
                    ' between 0 and 59.
                    Dim D As New V021_CommonTimeSelector2(Me, Nothing, 0, 0, CType(_dataInizioStampa.Hour, Byte), CType(_dataInizioStampa.Minute, Byte))
                    D.ShowDialog(Me)
                Case "_lblOraFine"
                    _ORA_RICHIESTA = 1
                    Dim D As New V021_CommonTimeSelector2(Me, Nothing, 0, 0, CType(_dataFineStampa.Hour, Byte), CType(_dataFineStampa.Minute, Byte))
                    D.ShowDialog(Me)

            End Select
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
#End Region ' Gestione Eventi

End Class
