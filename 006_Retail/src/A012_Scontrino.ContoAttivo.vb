' Handles the active bill on the receipt control. It switches bills and labels them, exposes
' fidelity-card and document-issuing settings as properties, and finds a fidelity barcode from a
' biometric ID. It also edits the quantity, price or description of the selected receipt line.
' Each line edit reads IDRIGA from _tbScontrino at the grid's current row index and writes it
' through a stored procedure, then runs FillConto, FirstRowSelected and
' VisualizzaArticoloSuDisplay so the grid and display show the stored data. Shared state is _idCA,
' _matriceConti and the reused _conn connection. Exceptions are caught locally and shown through
' VisualizzazioneMessaggi.MSG_ERR rather than passed to callers.
Imports ElriTor
Imports System.Data.SqlClient
Imports ConsoleIxnedor.VideoPlayer
Imports LibreriaRegistratori.Esito_Documento_Fiscale
Imports ElriTor.Values

Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl

#Region "CONTO ATTIVO"

    ''' <summary>
    ''' Runs when _formSelezioneContoDinamica raises idContoCambiato. The fidelity card is removed
    ''' before _idCA changes, and _idCA must be set before AggiornaTextBoxConto and FillConto,
    ''' because both read it. If _idCA falls outside _matriceConti, the change is shown as an error,
    ''' and the steps already done stay in place.
    ''' </summary>
    Public Sub CaricaDatiContoAttivo(ByVal idContoAttivo As Integer) Handles _formSelezioneContoDinamica.idContoCambiato
        Try
            rimuoviFidelity()
            _idCA = idContoAttivo
            AggiornaTextBoxConto()
            _txtArticoliNumber.Text = ""
            FillConto(_idCA, False)
            FirstRowSelected()
            ' Exactly one radio button ends up checked. For example, _idCA = 7 leaves the first
            ' two unchecked and checks _rdbContoXX.
            _rdbConto01.Checked = (_idCA = 1)
            _rdbConto02.Checked = (_idCA = 2)
            _rdbContoXX.Checked = Not (_idCA = 1) And Not (_idCA = 2)
            ' The bill's change amount is formatted with two decimals and then kept hidden along
            ' with its picture, so switching bills never leaves a previous change visible.
            _txtRestoConto.Text = Format(_matriceConti(CInt(_idCA)).restoConto, "0.00")
            _pbRestoScontrino.Visible = False
            _txtRestoConto.Visible = False
            REFOCUS(Nothing, Nothing)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot))
        End Try
    End Sub
    ''' <summary>
    ''' Turns _idCA into a label by range. For example, 10 gives "Tav. 8", 7005 gives "ASP: 5", and
    ''' exactly 5000 or 8500 gives "SPLIT". Values 5001 to 7000 query the database for the table
    ''' name. Any value outside every case, such as 0 or 8501, leaves the label unchanged.
    ''' </summary>
    Private Sub AggiornaTextBoxConto()
        Select Case _idCA
            Case 1
                _txtConto.Text = "Cn. 1"
            Case 2
                _txtConto.Text = "Cn. 2"
            Case 3 To 4999
                _txtConto.Text = "Tav. " & CStr(_idCA - 2)
            Case 5000, 8500
                _txtConto.Text = "SPLIT"
            Case 5001 To 7000
                _txtConto.Text = Get_NumeroNomeTavoloByConto(AppParameters.Radice.ToUpper, AppParameters.Azienda.ToUpper, _idCA)
            Case 7001 To 8499
                _txtConto.Text = "ASP: " & CStr(_idCA - 7000)
        End Select
    End Sub
    ''' <summary>
    ''' Uses its own connection, separate from _conn, to run the table lookup procedure, and reads
    ''' the name from the output parameter. If anything fails, it shows the error and returns an
    ''' empty string.
    ''' </summary>
    Private Function Get_NumeroNomeTavoloByConto(ByVal codiceCliente As String, ByVal codiceAzienda As String, ByVal idConto As Long) As String
        Dim conn As SqlConnection
        Dim numeroTavolo As String = ""
        conn = New SqlConnection
        Try
            conn.ConnectionString = GestioneDB.getStringConnection
            conn.Open()

            ' Four parameters: client and company codes as 3-character NChar, the bill number as
            ' BigInt, and a 50-character output for the table name.
            Dim parametri(3) As SqlParameter
            parametri(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            parametri(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            parametri(2) = GestioneDB.GetPar__IN("@NUMEROCONTO", idConto, SqlDbType.BigInt, 0)
            parametri(3) = GestioneDB.GetPar_OUT("@NUMEROTAVOLO", "", SqlDbType.NVarChar, 50)
            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_MAP_TOUCH_P_GET_TAVOLO_BY_CONTO", parametri, 0)
            ' A DBNull output becomes an empty string through ToString.
            numeroTavolo = parametri(3).Value.ToString

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot))
        Finally
            ' Runs on both success and failure, so the connection is released even if Open throws.
            GestioneDB.DestroyConnection(conn)
        End Try
        Return numeroTavolo
    End Function

#End Region

#Region "PROPRIETA'"

    Public Property bloccaModificaConto() As Boolean
        Get
            Return _bloccaModificaConto
        End Get
        Set(ByVal value As Boolean)
            _bloccaModificaConto = value
        End Set
    End Property
    Public Property codiceFidelityPassata() As String
        Get
            Return _codiceFidelityPassata
        End Get
        Set(ByVal value As String)
            _codiceFidelityPassata = value
        End Set
    End Property
    Public Property codiceClienteFidelity() As String
        Get
            Return _codiceClienteFidelity
        End Get
        Set(ByVal value As String)
            _codiceClienteFidelity = value
        End Set
    End Property
    ''' <summary>
    ''' Empty values are ignored. A non-empty value also makes the fidelity client current using
    ''' _codiceClienteFidelity, so codiceClienteFidelity must be set before this property.
    ''' </summary>
    Public Property denominazioneClienteFidelity() As String
        Get
            Return _denominazioneClienteFidelity
        End Get
        Set(ByVal value As String)
            If value <> "" Then
                _denominazioneClienteFidelity = value
                SetClienteCorrente(_codiceClienteFidelity, False, False)
            End If
        End Set
    End Property
    Public Property stringaDisplayFidelity() As String
        Get
            Return _stringaDisplayFidelity
        End Get
        Set(ByVal value As String)
            ' Stores the value and mirrors it into the article number box. stringaDisplayGeneral
            ' below writes only the box.
            _stringaDisplayFidelity = value
            _txtArticoliNumber.Text = value
        End Set
    End Property
    Public WriteOnly Property stringaDisplayGeneral() As String
        Set(ByVal value As String)
            _txtArticoliNumber.Text = value
        End Set
    End Property
    Public Property okCardForSell() As Boolean
        Get
            Return _okCardForSell
        End Get
        Set(ByVal value As Boolean)
            _okCardForSell = value
        End Set
    End Property
    Public Property stampaFidelity() As Boolean
        Get
            Return _stampaFidelity
        End Get
        Set(ByVal value As Boolean)
            _stampaFidelity = value
        End Set
    End Property
    Public Property tipologiaFidelity() As Integer
        Get
            Return _tipologiaFidelity
        End Get
        Set(ByVal value As Integer)
            _tipologiaFidelity = value
        End Set
    End Property
    Public Property unitaFidelity() As Integer
        Get
            Return _unitaFidelity
        End Get
        Set(ByVal value As Integer)
            _unitaFidelity = value
        End Set
    End Property
    Public Property barcodeFidelity() As String
        Get
            Return _barcodeFidelity
        End Get
        Set(ByVal value As String)
            _barcodeFidelity = value
        End Set
    End Property
    Public Property deltaFidelity() As Decimal
        Get
            Return _deltaFidelity
        End Get
        Set(ByVal value As Decimal)
            _deltaFidelity = value
        End Set
    End Property
    Public Property CNRimmediato() As Boolean
        Get
            Return _CNRimmediato
        End Get
        Set(ByVal value As Boolean)
            _CNRimmediato = value
        End Set
    End Property
    ''' <summary>
    ''' Write-only: setting it starts a database lookup and may feed a barcode into the article code
    ''' entry.
    ''' </summary>
    Public WriteOnly Property IDImpronta() As Integer
        Set(ByVal value As Integer)
            impostaFidelityByImpronta(value)
        End Set
    End Property

#End Region

#Region "IMPRONTE BIOMETRICHE"

    ''' <summary>
    ''' Sends the biometric ID and the current TOTCONTO to the procedure. The result code picks the
    ''' path: 0 with a barcode loads that barcode, 10 and 20 show their info messages, and any other
    ''' code, or a null code, does nothing.
    ''' </summary>
    Private Sub impostaFidelityByImpronta(ByVal IDImpronta As Integer)
        Dim conn As SqlConnection = New SqlConnection
        Try
            conn.ConnectionString = GestioneDB.getStringConnection
            conn.Open()

            Dim parametri(3) As SqlParameter
            parametri(0) = GestioneDB.GetPar__IN("@IDimpronta", IDImpronta, SqlDbType.Int, 0)
            parametri(1) = GestioneDB.GetPar__IN("@variazioneRichiesta", TOTCONTO, SqlDbType.Float, 0)
            parametri(2) = GestioneDB.GetPar_OUT("@barcodeFidelity", "", SqlDbType.NVarChar, 50)
            parametri(3) = GestioneDB.GetPar_OUT("@esito", 0, SqlDbType.Int, 0)
            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_IMPRONTEBIOMETRICHE_SELECT_DATIFIDELITY", parametri, 0)

            If Not IsDBNull(parametri(3).Value) Then
                Select Case Integer.Parse(CStr(parametri(3).Value))
                    Case 0
                        If Not IsDBNull(parametri(2).Value) Then
                            ' The biometric ID is recorded before the simulated keypress, so it is
                            ' already set while the code-entry handler runs.
                            _IDimprontaAssociataFidelity = IDImpronta
                            _txtCodArticolo.Text = parametri(2).Value.ToString
                            ' A synthetic Enter key (ChrW(13)) sends the barcode down the same
                            ' path as a code typed or scanned into _txtCodArticolo.
                            _txtCodArticolo_KeyPress(Nothing, New KeyPressEventArgs(ChrW(13)))
                        End If
                    Case 10
                        VisualizzazioneMessaggi.MSG_INFO(_DG("09050503"))
                    Case 20
                        VisualizzazioneMessaggi.MSG_INFO(_DG("09050505"))
                End Select
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot))
        Finally
            GestioneDB.DestroyConnection(conn)
        End Try
    End Sub
    ''' <summary>
    ''' Records one movement of the given amount against a biometric ID in its own transaction call.
    ''' The Decimal amount is sent as a Float parameter.
    ''' </summary>
    Private Sub movimentoConImpronta(ByVal IDImpronta As Integer, ByVal variazione As Decimal)
        Dim conn As SqlConnection = New SqlConnection
        Try
            conn.ConnectionString = GestioneDB.getStringConnection
            conn.Open()

            Dim parametri(1) As SqlParameter
            parametri(0) = GestioneDB.GetPar__IN("@IDimpronta", IDImpronta, SqlDbType.Int, 0)
            parametri(1) = GestioneDB.GetPar__IN("@variazione", variazione, SqlDbType.Float, 0)
            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_IMPRONTEBIOMETRICHE_INSERT_MOVIMENTO", parametri, 0)

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot))
        Finally
            GestioneDB.DestroyConnection(conn)
        End Try
    End Sub

#End Region

#Region "EMISSIONE DOCUMENTO"

    ''' <summary>
    ''' The setter does nothing until _VG_inizializzazioneAvvenuta is true. After that, a request to
    ''' turn issuing on is refused while the station's secondary database is attached, and turning
    ''' it off is always accepted. The checkbox is rewritten to match the stored value.
    ''' </summary>
    Public Property emissioneDocumento() As Boolean
        Get
            Return _emissioneDocumento
        End Get
        Set(ByVal value As Boolean)
            Try
                If Not _VG_inizializzazioneAvvenuta Then Exit Property
                If Not (GestioneDBSecondario.getAttachState(AppParameters.Postazione) And value) Then
                    _emissioneDocumento = value
                    _chkEmettiDocumento.Checked = _emissioneDocumento
                End If
            Catch ex As Exception
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot))
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Handles both Click and DoubleClick. It requests the opposite of the checkbox's current
    ''' Checked state through emissioneDocumento, so the checkbox finally reflects whatever the
    ''' setter accepts.
    ''' </summary>
    Private Sub _chkEmettiDocumento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chkEmettiDocumento.DoubleClick, _chkEmettiDocumento.Click
        Try
            If _chkEmettiDocumento.Checked Then
                emissioneDocumento = False
            Else
                emissioneDocumento = True
            End If
            REFOCUS(Nothing, Nothing)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot))
        End Try
    End Sub
    Public WriteOnly Property FatturaImmediata() As ElriTor.Values.DatiReportFATTURE_EMESSE
        Set(ByVal value As ElriTor.Values.DatiReportFATTURE_EMESSE)
            _fattImmediata = value
        End Set
    End Property
    Public WriteOnly Property duplicazioneScontrino() As Boolean
        Set(ByVal value As Boolean)
            Try
                _duplicazioneScontrino = value
            Catch ex As Exception
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot))
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Clicking the total box does something only for users with the VENDITA_ESENTI permission. In
    ''' normal mode it toggles the station's secondary attach state, shows the matching client icon,
    ''' and turns document issuing off when attached or asks to turn it on when detached. In
    ''' disaster mode it only flips _trigger_DISASTERMODE and its article icons, with no database
    ''' call.
    ''' </summary>
    Private Sub switchModalitaSecondaria(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtTotale.Click
        If _VG_UTENTE_permessi.VENDITA_ESENTI Then
            If Not _VG_DISASTERMODE_Attivo Then
                Dim secondarioAttivo As Boolean = GestioneDBSecondario.setAttachDetach(AppParameters.Postazione)
                _picCliente_OFF.Visible = Not secondarioAttivo
                _picCliente_ON.Visible = secondarioAttivo
                emissioneDocumento = Not secondarioAttivo
            Else
                _trigger_DISASTERMODE = Not _trigger_DISASTERMODE
                _picArticolo_OFF.Visible = Not _trigger_DISASTERMODE
                _picArticolo_ON.Visible = _trigger_DISASTERMODE
            End If
        End If
        ' Focus is restored on every click, even without the permission.
        REFOCUS(Nothing, Nothing)
    End Sub

#End Region

#Region "TASTIERINO / CALCOLATRICE"

    ''' <summary>
    ''' Only stores the confirmed keypad value and its flags in buffers, for other code to read
    ''' later.
    ''' </summary>
    Public Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato
        Try
            _bufferTastierino = valore
            _bufferInPercentualeTastierino = inPercentuale
            _bufferSuSingoloTastierino = suSingolo
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot))
        End Try
    End Sub
    Public Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato
        Try

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot))
        End Try
    End Sub
    ''' <summary>
    ''' Only raises the cancel flag, which keeps the cancel for later code instead of acting on it
    ''' here.
    ''' </summary>
    Public Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try
            _bufferAnnulloTastierino = True

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot))
        End Try
    End Sub

#End Region

#Region "CONTROLLO REMOTO"

    ''' <summary>
    ''' Passes 0 with incrementaDiUno = True, so the 0 is replaced by the selected line's current
    ''' QUANTITA plus one.
    ''' </summary>
    Public Sub CTRLREMOTO_AumentaDiUno()
        Try
            rimuoviFidelity()
            ImpostaQuantitaArticoloCorrente(0, True)

            REFOCUS(Nothing, Nothing)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot))
        End Try
    End Sub
    ''' <summary>
    ''' Rounding to 8 decimals away from zero happens first. For example, 1.000000005 becomes
    ''' 1.00000001. When incrementaDiUno is set, that value is discarded and QUANTITA + 1 is used
    ''' instead. The fidelity card is removed even when the grid is empty and the method exits
    ''' early.
    ''' </summary>
    Public Sub ImpostaQuantitaArticoloCorrente(ByVal qta As Decimal, ByVal incrementaDiUno As Boolean)
        Try

            rimuoviFidelity()
            qta = Math.Round(qta, 8, MidpointRounding.AwayFromZero)
            If _gridDataNEW.Rows.Count = 0 Then Exit Sub

            Dim IDriga As Long
            ' The grid's current row index is also used as the index into _tbScontrino.Rows, so
            ' the grid rows must follow the table's row order.
            Dim position As Integer = _gridDataNEW.CurrentRow.Index                                                         'recupero l'indice di riga selezionata per il successivo riallineamento del focus
            With _tbScontrino.Rows

                If incrementaDiUno Then                                                                 'se devo incrementare di 1 ...
                    qta = .Item(position).Item("QUANTITA") + 1                                          'aumento di 1
                End If

                IDriga = .Item(position).Item("IDRIGA")

            End With
            WriteNewQuantita(IDriga, qta)                                                                   'scrivo la nuova quantità
            ' After the reload, FirstRowSelected moves the selection to the first row rather than
            ' to the edited line.
            FillConto(_idCA, False)                                                                         'ricarico lo scontrino
            FirstRowSelected()                                                                              'reimposto la prima riga come selezionata
            VisualizzaArticoloSuDisplay()


        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot))
        End Try
    End Sub
    ''' <summary>
    ''' Reuses the shared _conn field and creates it on first use. Setting ConnectionString requires
    ''' a closed connection, so _conn must be closed when this runs. The Finally passes it to
    ''' OLD_FUNCTION.CheckConnection whether or not the update succeeded.
    ''' </summary>
    Private Sub WriteNewQuantita(ByVal IDRiga As Long, ByVal quantita As Decimal)
        Dim sqlCMD As SqlCommand = Nothing
        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.getStringConnection
            _conn.Open()

            sqlCMD = _conn.CreateCommand
            With sqlCMD
                .CommandText = "SP_UPDATE_QTA_RIGA"
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(sqlCMD, "@IDRiga", ParameterDirection.Input, IDRiga, SqlDbType.BigInt)
                sqlCMD.Parameters.Add(GestioneDB.GetParDecimal__IN("@quantita", quantita))
                ' The kitchen-order inhibit flag is used for this one update and cleared at once.
                ' It is cleared before ExecuteNonQuery, so a failed update still consumes it.
                OLD_FUNCTION.AddParameter(sqlCMD, "@inibisciComanda", ParameterDirection.Input, trigger_INIBISCIPROXCOMANDA, SqlDbType.Bit)       'indico se inibire la variazione in cucina
                trigger_INIBISCIPROXCOMANDA = False
            End With
            sqlCMD.ExecuteNonQuery()

            ' The quantity keypad is reset only after a successful update, because an exception
            ' jumps past this line.
            RESET_TASTIERINO_QUANTITA()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot))
        Finally
            OLD_FUNCTION.CheckConnection(_conn)
        End Try
    End Sub
    ''' <summary>
    ''' Same read, write and reload sequence as the quantity edit, but without removing the fidelity
    ''' card. The price is sent as the row's unit price.
    ''' </summary>
    Public Sub ImpostaPrezzoArticoloCorrente(ByVal prezzo As Decimal)
        Try
            If _gridDataNEW.Rows.Count = 0 Then Exit Sub

            Dim IDRiga As Long
            Dim position As Integer = _gridDataNEW.CurrentRow.Index
            With _tbScontrino.Rows
                IDRiga = .Item(position).Item("IDRIGA")
            End With
            WriteNewPrezzo(IDRiga, prezzo)
            FillConto(_idCA, False)
            FirstRowSelected()
            VisualizzaArticoloSuDisplay()


        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot))
        End Try
    End Sub
    Private Sub WriteNewPrezzo(ByVal IDRiga As Long, ByVal prezzo As Decimal)
        Dim sqlCMD As SqlCommand = Nothing
        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.getStringConnection
            _conn.Open()

            sqlCMD = _conn.CreateCommand
            With sqlCMD
                .CommandText = "SP_UPDATE_PREUNI_RIGA"
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(sqlCMD, "@IDRiga", ParameterDirection.Input, IDRiga, SqlDbType.BigInt)
                sqlCMD.Parameters.Add(GestioneDB.GetParDecimal__IN("@prezzounitario", prezzo))
            End With
            sqlCMD.ExecuteNonQuery()

            RESET_TASTIERINO_QUANTITA()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot))
        Finally
            OLD_FUNCTION.CheckConnection(_conn)
        End Try
    End Sub
    ''' <summary>
    ''' Reads the selected line's old description, EURO value and IDRIGA before writing anything.
    ''' </summary>
    Public Sub ImpostaDescrizioneArticoloCorrente(ByVal descrizione As String)
        Try
            If _gridDataNEW.Rows.Count = 0 Then Exit Sub

            Dim IDRiga As Long
            Dim position As Integer = _gridDataNEW.CurrentRow.Index
            Dim descrizionePrecedente As String
            Dim prezzoPrecedente As Decimal
            With _tbScontrino.Rows
                descrizionePrecedente = .Item(position).Item("DESCRIZIONE")
                prezzoPrecedente = .Item(position).Item("EURO")
                IDRiga = .Item(position).Item("IDRIGA")
            End With

            'IMPOSTAZIONE DEL NUOVO PREZZO
            Dim vecchioPrezzoVariante As Decimal = GetPrezzoTotaleVariantiByDescrizione(descrizionePrecedente)
            ' The price moves by the difference between the variant totals of the new and old
            ' descriptions. For example, variants of 1.50 before and 2.00 after give a delta of
            ' 0.50, so a line at 10.00 is written as 10.50.
            Dim nuovoPrezzoVariante As Decimal = GetPrezzoTotaleVariantiByDescrizione(descrizione)
            Dim deltaPrezzo As Decimal = nuovoPrezzoVariante - vecchioPrezzoVariante
            ' When the delta is zero, no price write is made. WriteNewPrezzo handles its own
            ' errors, so the description below is still written if the price update fails.
            If deltaPrezzo <> 0 Then WriteNewPrezzo(IDRiga, prezzoPrecedente + deltaPrezzo) 'scrivo il nuovo prezzo SE HO RILEVATO UNA VARIAZIONE DI PREZZO 

            'IMPOSTAZIONE DELLA NUOVA DESCRIZIONE
            WriteNewDescrizione(IDRiga, descrizione)
            FillConto(_idCA, False)
            FirstRowSelected()
            VisualizzaArticoloSuDisplay()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot))
        End Try
    End Sub
    ''' <summary>
    ''' Uses the shared _conn with the same rules as WriteNewQuantita, and sends the description as
    ''' VarChar of up to 1000 characters.
    ''' </summary>
    Private Sub WriteNewDescrizione(ByVal IDRiga As Long, ByVal descrizione As String)
        Dim sqlCMD As SqlCommand = Nothing
        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.getStringConnection
            _conn.Open()

            sqlCMD = _conn.CreateCommand
            With sqlCMD
                .CommandText = "SP_UPDATE_DESC_RIGA"
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(sqlCMD, "@IDRiga", ParameterDirection.Input, IDRiga, SqlDbType.BigInt)
                OLD_FUNCTION.AddParameter(sqlCMD, "@descrizione", ParameterDirection.Input, descrizione, SqlDbType.VarChar, 1000)
            End With
            sqlCMD.ExecuteNonQuery()

            RESET_TASTIERINO_QUANTITA()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot))
        Finally
            OLD_FUNCTION.CheckConnection(_conn)
        End Try
    End Sub

#End Region

#Region "VARIAZIONI TOTALI CONTO"

    ''' <summary>
    ''' A surcharge and a discount share one routine. False selects the surcharge here, and True
    ''' selects the discount in _btnSconto_Click.
    ''' </summary>
    Private Sub _btnMaggiorazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnMaggiorazione.Click
        Try
            VARIAZIONIProceduraCalcoloControlloInserimento(False)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot))
        End Try
    End Sub

    Private Sub _btnSconto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnSconto.Click
        Try
            VARIAZIONIProceduraCalcoloControlloInserimento(True)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot))
        End Try
    End Sub

#End Region


End Class
