' Builds and shows a report of operator passages at the till for a chosen date and time range. The
' preview button makes sure one of the three kind checkboxes is ticked, then StampaPassaggi builds
' the start and end timestamps, loads rows through GetDatiForPassaggi into a DataSet and opens a
' report viewer. The checkbox handler keeps only one box ticked and stores the choice in the
' shared _filtro field (0 for _chk_prodotti, 1 for _chk_resi, 2 for _chk_annullati), which is
' later sent as @tipoStampa. Helpers for clearing controls and scanning words in strings sit
' alongside.
Imports ElriTor
Imports ElriTor.Values
Imports ElriTor.AppParameters

Partial Public Class A023_Operatori
    Inherits System.Windows.Forms.Form

#Region " Funzioni Ripulisci e Recupera "
    ''' <summary>
    ''' Recursively clears a container: group boxes are walked directly and tab controls through
    ''' each tab page. Types are matched by exact type name, so subclasses of these controls are
    ''' skipped. Combo boxes lose all their items, not just the selection.
    ''' </summary>
    Private Sub Ripulisci(ByRef ContainerToClean As Control)
        Dim ctl, ctlChild As Control
        For Each ctl In ContainerToClean.Controls
            If ctl.GetType().ToString().Equals("System.Windows.Forms.GroupBox") Then
                Ripulisci(ctl)
            ElseIf ctl.GetType().ToString().Equals("System.Windows.Forms.TabControl") Then
                For Each ctlChild In ctl.Controls
                    Ripulisci(ctlChild)
                Next
            ElseIf ctl.GetType().ToString().Equals("System.Windows.Forms.TextBox") Then
                ctl.ResetText()
            ElseIf ctl.GetType().ToString().Equals("System.Windows.Forms.ComboBox") Then
                CType(ctl, System.Windows.Forms.ComboBox).Items.Clear()
            ElseIf ctl.GetType().ToString().Equals("System.Windows.Forms.CheckBox") Then
                CType(ctl, System.Windows.Forms.CheckBox).Checked = False
            End If
        Next
    End Sub
#End Region

#Region " Funzioni varie "
    ''' <summary>
    ''' Skips the first word, then for each of parolaCercata words skips spaces and advances to the
    ''' next space. Example: "ab cd ef" with 1 gives 6, the space after "cd". With 2 it stops at the
    ''' last character, 8, because the scan halts at Len.
    ''' </summary>
    Private Function TrovaFineParolaN(ByVal stringa As String, ByVal parolaCercata As Integer) As Integer
        Dim contatoreparole, pos As Integer
        pos = 1
        contatoreparole = 0
        While Mid(stringa, pos, 1) <> " " And pos < Len(stringa)
            pos = pos + 1
        End While
        While contatoreparole < parolaCercata
            While (Mid(stringa, pos, 1) = " ")
                pos = pos + 1
            End While
            While Not (Mid(stringa, pos, 1) = " " Or pos >= Len(stringa))
                pos = pos + 1
            End While
            contatoreparole = contatoreparole + 1
        End While
        Return pos
    End Function

    ''' <summary>
    ''' Collects characters from the 1-based position inizio up to, not including, the next space,
    ''' e.g. "ab cd ef" from 4 gives "cd".
    ''' </summary>
    Private Function CatturaStringaFinoASpazio(ByVal stringa As String, ByVal inizio As Integer) As String
        Dim risultato As String

        risultato = ""

        While (Not Mid(stringa, inizio, 1) = " ")
            risultato = risultato & Mid(stringa, inizio, 1)
            inizio = inizio + 1
        End While

        Return risultato
    End Function

    Private Function ConvertiOggettoinInteger(ByVal Campo As Object) As Integer
        'Converto un oggetto in intero controllando che non sia nullo
        If IsNothing(Campo) Then
            Return 0
        Else
            ' Non-numeric input gives 0. CInt rounds fractional values to the nearest integer.
            If IsNumeric(Campo) Then
                Return CInt(Campo)
            Else
                Return 0
            End If
        End If
    End Function

#End Region

#Region "Form"
    Private Sub _bn_Anteprima_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_Anteprima.Click
        Try

            ' With no kind chosen, the report defaults to _chk_prodotti. Ticking it also fires the
            ' CheckedChanged handler, which sets _filtro to 0 again.
            If Not _chk_prodotti.Checked And Not _chk_resi.Checked And Not _chk_annullati.Checked Then

                _filtro = 0
                _chk_prodotti.Checked = True

            End If

            Call StampaPassaggi()

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub
#End Region

#Region " Funzioni "
    Private Sub StampaPassaggi()
        'Title: Stampa dei passaggi alla cassa (funzione anche per i totali)

        Try

            Dim selectionFormula As String = ""

            ' args(2) declares three elements, indexes 0 to 2.
            Dim args(2) As ParametroReport

            Dim dataInizio As DateTime
            Dim dataFine As DateTime

            ' Integer.Parse throws on empty or non-numeric hour and minute boxes, and New Date
            ' throws on an hour above 23 or a minute above 59. Both end in the catch below, which
            ' shows the message.
            dataInizio = New Date(Year(_dtpDalladata.Value), Month(_dtpDalladata.Value), DateAndTime.Day(_dtpDalladata.Value), Integer.Parse(_txtBoxOraIn.Text), Integer.Parse(_txtBoxMinIn.Text), 0)
            dataFine = New Date(Year(_dtpAlladata.Value), Month(_dtpAlladata.Value), DateAndTime.Day(_dtpAlladata.Value), Integer.Parse(_txtBoxOraFi.Text), Integer.Parse(_txtBoxMinFi.Text), 0)

            args(0).NomeCampo = "dataInizioVendita"
            args(0).Valore = dataInizio.ToString

            args(1).NomeCampo = "dataFineVendita"
            args(1).Valore = dataFine.ToString

            args(2).NomeCampo = "nomeRagioneSociale"
            args(2).Valore = Proprietario

            Dim myReport As NuovaReportViewer
            Dim reportName As String
            Dim _data As DataSet

            _data = New DataSet("SETDATI")
            ' The end timestamp is passed as a string, while the start is passed as a DateTime.
            _data.Tables.Add(Me.GetDatiForPassaggi(dataInizio, CStr(dataFine)))


            myReport = New NuovaReportViewer()


            reportName = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\Passaggi_operatori.rpt"
            myReport.VisualizzaReport(reportName, args, _data, selectionFormula)
            ' The viewer is modal and is disposed once the user closes it.
            myReport.ShowDialog(Me)
            myReport.Dispose()

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    Private Function GetDatiForPassaggi(ByVal dataIni As DateTime, ByVal dataFin As String) As DataTable
        Dim conn As New SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim da As SqlClient.SqlDataAdapter = Nothing
        Dim _datatable As New DataTable("RPT_PASSAGGI_OPERATORI")

        Try

            If IsNothing(conn) Then conn = New SqlClient.SqlConnection()
            conn.ConnectionString = getStringConnection(Applicativo.Master)
            conn.Open()

            cmd = conn.CreateCommand()

            With cmd
                ' A timeout of 0 lets the stored procedure run with no time limit.
                .CommandTimeout = 0
                .CommandText = "SP_REPORT_PASSAGGI_OPERATORI"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
                AddParameter(cmd, "@datainizio", ParameterDirection.Input, dataIni, SqlDbType.SmallDateTime, 0)
                ' The string end date is sent with the SmallDateTime type.
                AddParameter(cmd, "@datafine", ParameterDirection.Input, dataFin, SqlDbType.SmallDateTime, 0)
                AddParameter(cmd, "@codOperatore", ParameterDirection.Input, _txtCodOperatore.Text, SqlDbType.NChar, 0)
                ' The three radio-button states are sent as separate bit flags.
                AddParameter(cmd, "@xGiorni", ParameterDirection.Input, _rb_giornaliero.Checked, SqlDbType.Bit, 0)
                AddParameter(cmd, "@xTotali", ParameterDirection.Input, _rb_periodico.Checked, SqlDbType.Bit, 0)
                AddParameter(cmd, "@Dettagliata", ParameterDirection.Input, _rb_dettagliata.Checked, SqlDbType.Bit, 0)
                AddParameter(cmd, "@tipoStampa", ParameterDirection.Input, _filtro, SqlDbType.Int, 0)
            End With

            da = New SqlClient.SqlDataAdapter(cmd)
            da.Fill(_datatable)

        Catch ex As Exception
            ' The error is logged here and thrown again, so StampaPassaggi's handler is the one
            ' that shows it.
            Call TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Throw ex
        Finally
            ' The connection is released in Finally, whether the fill succeeds or fails.
            Call DestroyConnection(conn)
        End Try

        Return _datatable
    End Function

#End Region

    ''' <summary>
    ''' Unticking the other boxes fires this handler again for them, but their branches only act
    ''' when checked, so nothing else changes. Unticking a box leaves _filtro as it was, and if all
    ''' boxes end up clear, the preview button falls back to _chk_prodotti.
    ''' </summary>
    Private Sub _chk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chk_resi.CheckedChanged, _chk_prodotti.CheckedChanged, _chk_annullati.CheckedChanged
        Try
            Dim creazione As Boolean = False
            If creazione Then Exit Sub
            creazione = True

            ' The sender is told apart by its Name, and any name other than these two falls into
            ' the _chk_prodotti branch.
            If CType(sender, Control).Name = "_chk_resi" Then

                If _chk_resi.Checked = True Then

                    _chk_annullati.Checked = False
                    _chk_prodotti.Checked = False
                    _filtro = 1

                End If

            ElseIf CType(sender, Control).Name = "_chk_annullati" Then

                If _chk_annullati.Checked = True Then

                    _chk_prodotti.Checked = False
                    _chk_resi.Checked = False

                    _filtro = 2

                End If

            Else

                If _chk_prodotti.Checked = True Then

                    _chk_resi.Checked = False
                    _chk_annullati.Checked = False

                    _filtro = 0

                End If

            End If


            creazione = False

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

End Class
