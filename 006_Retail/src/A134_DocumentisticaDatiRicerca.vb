' A dialog that collects search criteria (a company, or all companies, plus a start and end date)
' and writes them back into the Z010_RicercaGeneralizzata instance passed to its constructor. The
' company list is reloaded from the database each time the combo opens. When the form closes, the
' company name is turned into a code by a stored procedure, and that code and both dates are
' copied to the search form. The check box and the combo keep each other in step, and the end
' date's minimum follows the start date.
#Region " Importazioni "

Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports ElriTor

#End Region

Public Class A134_DocumentisticaDatiRicerca

    ''' <summary>
    ''' Created at the end of construction and disposed in Me_FormClosed.
    ''' </summary>
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing

#Region " Variabili e dichiarazioni "

    Const NOMEFORM As String = "A134_DocumentisticaDatiRicerca"
    Const MSGPREFX As String = "0055" ' COSTANTE PER IL LANGUAGE

    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing

    ''' <summary>
    ''' Added to the title height and border width given to the rescaler. Both are forced to 0 when
    ''' there is no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    ''' <summary>
    ''' Receives the chosen values in Me_Closing. It is assigned as the last step of New, so if an
    ''' earlier step throws, it stays Nothing and the exception in Me_Closing is only reported.
    ''' </summary>
    Private _formRicerca As Z010_RicercaGeneralizzata
#End Region

#Region "Form ridimensionabile"

    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal formRicerca As Z010_RicercaGeneralizzata)

        Try

            ' This call is required by the Windows Form Designer.
            InitializeComponent()

            ' Add any initialization after the InitializeComponent() call.
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                .Width = 330
                .Height = 253
                .Font = New System.Drawing.Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)
                .Location = New Point(347, 242)
                ' The form becomes an MDI child only when a container is given.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' The last two arguments repeat the 330 x 253 size set above. The MDI offsets enter
            ' here, so a form with a container passes title height plus _offsetMDIY.
            _CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, _
                                                           768, _
                                                           Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                                                           Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                                                           Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, _
                                                           Libreria_Impostazioni._VG_SCALING_offsetFonts, _
                                                           Libreria_Impostazioni._VG_SCALING_antisbordo, _
                                                           330, 253)

            ' imposta colori immagini e testi
            CaricaImmagini()
            ' Runs after the rescaler is built, so the labels receive their texts after scaling is
            ' set up.
            CaricaTesti()

            If Libreria_Impostazioni._VG_errMode = 144 Then
            End If

            '---------------------------------------------

            _formRicerca = formRicerca

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
#End Region

#Region "Metodi inizializzazione"

    Private Sub CaricaImmagini()
        Try

            With Me

            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try

            With Me
                .Text = "   " & _DG("00550001")

                ._lblAzienda.Text = _DG("00550002")
                ._chkTutteAziende.Text = _DG("00550003")
                ._lblDataInizio.Text = _DG("00550004")
                ._lblDataFine.Text = _DG("00550005")

                ._bnConfirm.Text = _DG("00550006")
            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
#End Region

#Region "Gestione chiusura form"

    ''' <summary>
    ''' Results are copied only if "all companies" is checked or a combo entry is selected.
    ''' Otherwise the search form keeps its previous values. The close is never cancelled: on a
    ''' lookup error the dates are still copied, and then the general error is shown.
    ''' </summary>
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            Dim errCode As Short = 0
            If _chkTutteAziende.Checked Or _cmbAzienda.SelectedIndex <> -1 Then
                ' The lookup uses the combo's visible text, which is blank when "all companies" is
                ' checked.
                _formRicerca.Azienda = GetCodAziendaByDenominazione(errCode)
                _formRicerca.DataInizio = _dtpDataInizio.Value
                _formRicerca.DataFine = _dtpDataFine.Value

                If errCode <> 0 Then MSG_ERR(ERROR_GENERAL)
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' Frees the rescaler and then asks for a memory cleanup. If the cleanup fails, it is raised as
    ''' an exception and reported through the same catch.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' PULIZIA MEMORIA
            If Not GestioneMemoria.Clean_GC Then Throw New Exception(ERROR_CLEAR_HM)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
    ''' <summary>
    ''' The confirm button only closes the form. Saving happens in Me_Closing, so closing from the
    ''' title bar saves as well.
    ''' </summary>
    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnConfirm.Click
        Try

            Me.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Refills the list on every opening. Errors are only traced and not shown to the user.
    ''' </summary>
    Private Sub _cmbAzienda_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbAzienda.DropDown
        Dim conn As New SqlConnection
        Try
            If IsNothing(conn) Then conn = New SqlConnection

            ' apro la connessione
            conn.ConnectionString = GestioneDB.getStringConnection()
            conn.Open()

            Dim Cmd As SqlCommand = conn.CreateCommand
            Dim reader As SqlDataReader
            With Cmd
                ' definizione store procedure    
                .CommandText = "SP_SELECT_DENOMINAZIONE_AZIENDE"
                .CommandType = CommandType.Text

                reader = .ExecuteReader
            End With

            ' Clearing first keeps repeated openings from duplicating names. The leading blank
            ' entry lets the user choose "no specific company".
            _cmbAzienda.Items.Clear()
            _cmbAzienda.Items.Add("")

            With reader

                While .Read
                    WriteOnComboBox(_cmbAzienda, reader.Item(0))
                End While

                .Close()
            End With

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
        Finally
            ' chiudo la connessione
            CheckConnection(conn)
        End Try
    End Sub

    ''' <summary>
    ''' Checking disables and blanks the combo. Unchecking re-enables it but does not restore the
    ''' earlier choice.
    ''' </summary>
    Private Sub _chkTutteAziende_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chkTutteAziende.Click
        If _chkTutteAziende.Checked Then
            _cmbAzienda.Enabled = False
            _cmbAzienda.Text = ""
        Else
            _cmbAzienda.Enabled = True
        End If
    End Sub

    Private Sub _dtpDataInizio_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _dtpDataInizio.ValueChanged
        ' DateTimePicker raises its Value to a higher MinDate. For example, if start moves to the
        ' 10th while end is on the 5th, end becomes the 10th.
        _dtpDataFine.MinDate = _dtpDataInizio.Value
    End Sub

    ''' <summary>
    ''' Choosing the blank entry ticks "all companies", and any name unticks it. Setting Checked
    ''' from code does not raise the Click handler, so the combo stays enabled.
    ''' </summary>
    Private Sub _cmbAzienda_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbAzienda.SelectedIndexChanged
        If _cmbAzienda.Text.Equals("") Then
            _chkTutteAziende.Checked = True
        Else
            _chkTutteAziende.Checked = False
        End If
    End Sub


    'Ritorna il codice dell'azienda selezionata
    Private Function GetCodAziendaByDenominazione(ByRef errCode As Short) As String
        GetCodAziendaByDenominazione = ""

        Dim sqlconnect As SqlConnection = Nothing
        Dim sqlCmd As SqlCommand = Nothing

        Try
            If IsNothing(sqlconnect) Then sqlconnect = New SqlConnection

            'IMPOSTO LA CONNESSIONE
            sqlconnect.ConnectionString = getStringConnection()
            sqlconnect.Open()


            sqlCmd = sqlconnect.CreateCommand
            With sqlCmd
                ' definizione store procedure    
                .CommandText = "SP_GET_CODAZIENDA_BY_DENOMINAZIONE"
                .CommandType = CommandType.StoredProcedure

                'PARAMETRO INPUT
                AddParameter(sqlCmd, "@denominazione", ParameterDirection.Input, _cmbAzienda.Text, SqlDbType.VarChar, 100)
                ' The output parameter is created with "" as its initial value before execution.
                Dim prmGiacenza As SqlParameter = AddParameter(sqlCmd, "@codazienda", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                .ExecuteNonQuery()

                If Not prmGiacenza.GetType.ToString.Equals("System.DBNull") Then
                    GetCodAziendaByDenominazione = prmGiacenza.Value.ToString
                End If

            End With

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            ' A nonzero errCode tells Me_Closing to show the general error after copying the
            ' values.
            errCode = -1
        Finally
            CheckConnection(sqlconnect)

        End Try
    End Function
End Class
