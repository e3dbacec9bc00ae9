' Dialog that records the fulfilment of one line of a received order. The constructor takes the
' order code, article code, and the requested, already fulfilled and in-stock quantities from the
' calling form. It looks up the supplier article code through a stored procedure and fills the
' text boxes. The OK handler checks the quantity typed in _txtInEvasione in a fixed order:
' numeric, above zero and not over the remainder, then not over stock. Only then it runs the
' package-discard procedure and then the detail-insert procedure, and a successful insert pushes
' the result back into the calling A111_OrdiniRicevuti form and closes the dialog.
#Region "Imports"

Imports System.Data.SqlClient

Imports ElriTor
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.GestioneImmagini
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.GestioneErrori
Imports ElriTor.AppParameters
Imports ElriTor.GestioneMemoria
Imports ElriTor.GestioneDB


#End Region

Public Class A113_OrdiniRicevutiEvasione

#Region "Dichiarazioni"

    Inherits System.Windows.Forms.Form


    'ridimensionamento form
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing

    Private Const NOMEFORM As String = "A113_OrdiniRicevutiEvasione"
    ''' <summary>
    ''' Matches the first four digits of every _DG text key used below, such as 00260001 and
    ''' 00260501.
    ''' </summary>
    Private Const MSGPREFX As String = "0026"

    ' dichiarazione your var

    Private _contenitoreMDI As System.Windows.Forms.Form = Nothing
    ''' <summary>
    ''' Cast to A111_OrdiniRicevuti after a successful insert, so a caller of any other type makes
    ''' the save end in an InvalidCastException.
    ''' </summary>
    Private _chiamante As Object = Nothing

    ''' <summary>
    ''' Added to the title height and border width handed to the rescaler, so the form is placed
    ''' correctly inside the MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing

    Private _conn As SqlConnection
    Private _codArticolo As String = ""
    Private _codOrdine As String = ""
    ''' <summary>
    ''' Together with _qtaEvasa it gives the remainder shown in _txtRimanenza, which caps the
    ''' quantity that can be fulfilled.
    ''' </summary>
    Private _qtaRichiesta As Double
    Private _qtaEvasa As Double
    ''' <summary>
    ''' Stock on hand passed in by the caller; CheckIsValid compares the entered quantity against
    ''' the text box filled from it.
    ''' </summary>
    Private _amagazzino As Double

#End Region

#Region "New"

    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As System.Windows.Forms.Form, _
                   ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, _
                   ByVal ord As String, _
                   ByVal articolo As String, _
                   ByVal richiesta As Double, _
                   ByVal evasa As Double, _
                   ByVal amagazzino As Double)


        ' chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' impostazione variabili
        _chiamante = chiamante

        _contenitoreMDI = contenitoreMDI
        _offsetMDIX = offsetMDIX
        _offsetMDIY = offsetMDIY

        ' imposto le dimensioni del from prima del ridimensionamento
        With Me
            .Width = 247
            .Height = 201
            .Font = New System.Drawing.Font(.Font.FontFamily, System.Convert.ToSingle(8.25), .Font.Style)
            ' posiziona il form al centro del pannello dotnet
            .Location = New Point(388, 268)

        End With

        ' With no container the offsets are forced to zero, so the rescaler uses only the global
        ' title and border metrics.
        If Not IsNothing(_contenitoreMDI) Then
            ' assegnazione del MDI container
            Me.MdiParent = _contenitoreMDI
        Else
            _offsetMDIX = 0
            _offsetMDIY = 0
        End If


        '
        ' classe form resize
        '
        _CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, _
                                                        _VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                                                        _VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                                                        _VG_SCALING_bordoHeightFTW, _
                                                        _VG_SCALING_offsetFonts, _
                                                        _VG_SCALING_antisbordo, _
                                                        836, 501)

        Try

            ' caricamento immagini nel form
            CaricaImmagini()

            ' caricamento testi nel form
            CaricaTesti()


            '
            ' my code
            '


            ' se voglio ridimensionare solo i controlli del from
            If _VG_errMode = 144 Then
            End If

            ' Inputs are stored before any lookup, because the stored procedures later read
            ' _codOrdine and _codArticolo rather than the constructor arguments.
            _codOrdine = ord
            _codArticolo = articolo
            _qtaRichiesta = richiesta
            _qtaEvasa = evasa
            _amagazzino = amagazzino

            _txtOrdine.Text = _codOrdine
            Dim ErrCode As Int16 = 0
            ' A DBNull result sets ErrCode to -1 and is blanked here; if the lookup throws, it
            ' shows the error and returns Nothing, which leaves the article box empty.
            Dim valArticolo As Object = estraiCodiceArticoloFornitore(_codArticolo, ErrCode)
            If ErrCode <> 0 Then
                valArticolo = ""
                ErrCode = 0
            End If
            _txtArticolo.Text = valArticolo
            ' The editable quantity starts at the full requested amount, not the remainder. With
            ' 10 requested and 4 already fulfilled, the box shows 10 and the remainder shows 6, so
            ' OK is refused until the value is 6 or less.
            _txtInEvasione.Text = _qtaRichiesta.ToString
            ' Example: 10 requested minus 4 fulfilled gives 6; the Double result is turned into
            ' text implicitly.
            _txtRimanenza.Text = _qtaRichiesta - _qtaEvasa
            _txtAMagazzino.Text = _amagazzino


        Catch ex As Exception
            ' A failure here is only reported; the form is still created and may show partly
            ' filled boxes.
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

#End Region

#Region "Sub & Funzioni"

    Private Sub CaricaImmagini()

        Try

            Dim _Temp As A113_OrdiniRicevutiEvasione = Me

            With _Temp

            End With
            _Temp = Nothing

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    Private Sub CaricaTesti()

        Try

            Dim _Temp As A113_OrdiniRicevutiEvasione = Me

            With _Temp
                ' Leading spaces pad the title; every caption comes from the _DG text table, so
                ' the wording is changed there and not in this code.
                .Text = "   " & _DG("00260001")
                ._lblArticolo.Text = _DG("00260002")
                ._lblOrdine.Text = _DG("00260003")
                ._lblRimanenza.Text = _DG("00260004")
                ._lblInEvasione.Text = _DG("00260005")
                ._lblAMagazzino.Text = _DG("00260006")
                ._bnOk.Text = _DG("00260007")
                ._bnAnnulla.Text = _DG("00260008")

            End With
            _Temp = Nothing

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        Try

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, _
                              ByVal e As FormClosedEventArgs) Handles Me.FormClosed

        Try

            ' The rescaler is created in the constructor and released only here, after the form
            ' has closed.
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing


            ' clean memory
            If Not Clean_GC() Then
                ' A failed memory cleanup is turned into an exception so it is reported through
                ' the same MSG_ERR path.
                Throw New Exception(ERROR_CLEAR_HM)
            End If


        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click

        Try

            ' Close raises Closing and then FormClosed, which disposes the rescaler; nothing is
            ' written to the database on this path.
            Close()

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' With clean False only the focus moves and the typed text is kept; with the default True the
    ''' whole form is cleared through ClearInput first.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
        If clean Then
            ClearInput(Me)
        End If
        startObject.Focus()
    End Sub

    ''' <summary>
    ''' Returns True when the input is invalid, the opposite sense of CheckIsValid. Inside group
    ''' boxes only a control named _txtInEvasione triggers a rejection, so other non-numeric boxes
    ''' pass.
    ''' </summary>
    Private Function CheckIsNotNumeric() As Boolean

        Dim q As Boolean = False

        Try

            ' Checked directly first, because _txtInEvasione may not sit inside a GroupBox and the
            ' loop below would miss it.
            If Not IsNumeric(_txtInEvasione.Text) Then
                MSG_INFO(_DG("00260501"), True)
                Clear(_txtInEvasione, False)
                Return True
            End If

            For Each c As Control In Me.Controls
                ' Controls are matched by their full type name, so subclasses of GroupBox, TextBox
                ' or ComboBox are not inspected.
                If c.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                    For Each cc As Control In c.Controls
                        If cc.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or _
                            cc.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If Not IsNumeric(cc.Text) Then
                                Select Case cc.Name
                                    Case "_txtInEvasione"
                                        MSG_INFO(_DG("00260501"), True)
                                        Clear(cc, False)
                                        Return True
                                End Select
                            End If
                        End If
                    Next
                End If
            Next

            Return False


        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

        ' Reached only when the check itself throws; q is still False, so _bnOk_Click goes on to
        ' Double.Parse the text.
        Return q

    End Function

    Private Function CheckIsValid() As Boolean
        ' Compares the entered quantity with the in-stock box. With 5 in stock, 5 passes and 6
        ' fails; text that cannot be parsed throws here.
        If Double.Parse(_txtInEvasione.Text) <= Double.Parse(_txtAMagazzino.Text) Then
            Return True
        End If
        Return False
    End Function

    Private Sub _bnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnOk.Click
        Dim errCode As Int16 = 0

        If CheckIsNotNumeric() Then
            Exit Sub
        End If

        ' Must run after the numeric check, or Double.Parse throws on non-numeric text. Equal to
        ' the remainder is allowed. Zero and negative entries are stopped here as well.
        If Double.Parse(_txtInEvasione.Text) > Double.Parse(_txtRimanenza.Text) OrElse _
            Double.Parse(_txtInEvasione.Text) <= 0 Then
            MSG_INFO(_DG("00260503") & vbCrLf & _DG("00260504"), True)
            _txtInEvasione.Focus()
            _txtInEvasione.SelectionStart = 0
            _txtInEvasione.SelectionLength = _txtInEvasione.TextLength
            Exit Sub
        End If

        ' The stock check comes after the remainder check, so a value must fit both the remainder
        ' and the stock.
        If CheckIsValid() Then

            ' Stock is discarded first and the fulfilment detail is inserted afterwards, both
            ' using the same entered quantity.
            ScartaConfezioniNecessarie(Double.Parse(_txtInEvasione.Text), errCode)
            Select Case errCode
                Case 0
                Case Else
                    MSG_ERR(ERROR_ON_INSERT_QTA_EVASIONE_ORDINE_INTERNO, True)
            End Select

            ' On success this call also closes the dialog; when it sets errCode to -1 the form
            ' stays open and the error is shown below.
            InserisceDettaglioEvasioneOrdineRicevuto(errCode)
            Select Case errCode
                Case 0
                Case Else
                    MSG_ERR(ERROR_ON_INSERT_QTA_EVASIONE_ORDINE_INTERNO, True)
            End Select

        Else

            MSG_ERR(_DG("00260506") & vbCrLf & _
                    _DG("00260507"), True)
            _txtInEvasione.Focus()
            _txtInEvasione.SelectionStart = 0
            _txtInEvasione.SelectionLength = _txtInEvasione.TextLength
        End If
    End Sub

    Private Sub ScartaConfezioniNecessarie(ByVal quantitaRichiesta As Double, ByRef errCode As Int16)

        ' today open connection
        Dim _conn As SqlConnection = Nothing

        ' The local variable is always Nothing at this point, so a new connection is made on each
        ' call; it hides the form-level _conn.
        If IsNothing(_conn) Then
            _conn = New SqlConnection
        End If

        _conn.ConnectionString = getStringConnection()
        _conn.Open()


        Dim cmd As SqlCommand

        ' create cmd
        cmd = _conn.CreateCommand()

        Try

            With cmd
                .Parameters.Clear()
                .CommandText = "SP_SCARTA_CONFEZIONI_BY_CODARTICOLO_ORDINI_RICEVUTI"
                .CommandType = CommandType.StoredProcedure
            End With

            ' The global operator code is sent with the request so the procedure receives who made
            ' the change.
            Dim codiceOperatore As String = _VG_UTENTE_codice

            AddParameter(cmd, "@codArticolo", ParameterDirection.Input, _codArticolo, SqlDbType.NChar, 16)
            AddParameter(cmd, "@giacenzaRichiesta", ParameterDirection.Input, quantitaRichiesta, SqlDbType.Float, 8)
            AddParameter(cmd, "@keyAz", ParameterDirection.Input, Azienda, SqlDbType.NChar, 3)
            AddParameter(cmd, "@codiceOperatore", ParameterDirection.Input, codiceOperatore, SqlDbType.NChar, 16)

            cmd.ExecuteNonQuery()

        Catch ex As SqlException
            Throw
        Catch ex As Exception
            Throw
        Finally
            ' The connection opened above is handed to CheckConnection whether the procedure
            ' succeeds or throws; exceptions then travel up to _bnOk_Click.
            CheckConnection(_conn)
        End Try

    End Sub

    ''' <summary>
    ''' Inserisce dettaglio D_EVASIONE_ORDINE_RICEVUTO
    ''' </summary>
    ''' <param name="errCode">set error code: "0" , Nothing else</param>
    ''' <remarks></remarks>
    Private Sub InserisceDettaglioEvasioneOrdineRicevuto(ByRef errCode As Int16)

        ' today open connection
        Dim _conn As SqlConnection = Nothing

        If IsNothing(_conn) Then
            _conn = New SqlConnection
        End If

        _conn.ConnectionString = getStringConnection()
        _conn.Open()


        Dim cmd As SqlCommand

        ' create cmd
        cmd = _conn.CreateCommand()

        Try

            With cmd
                .Parameters.Clear()
                .CommandText = "SP_INSERT_DETTAGLIO_EVASIONE_ORDINE_RICEVUTO"
                .CommandType = CommandType.StoredProcedure
            End With

            Dim codiceOperatore As String = _VG_UTENTE_codice


            AddParameter(cmd, "@codordine", ParameterDirection.Input, _codOrdine, SqlDbType.NChar, 16)
            AddParameter(cmd, "@codarticolo", ParameterDirection.Input, _codArticolo, SqlDbType.NChar, 16)
            AddParameter(cmd, "@qtainevasione", ParameterDirection.Input, Double.Parse(_txtInEvasione.Text), SqlDbType.Float, 8)
            ' The current local time is sent as the fulfilment date.
            AddParameter(cmd, "@data", ParameterDirection.Input, Date.Now, SqlDbType.SmallDateTime, 2)
            AddParameter(cmd, "@codOperatore", ParameterDirection.Input, codiceOperatore, SqlDbType.NChar, 16)
            AddParameter(cmd, "@remainder", ParameterDirection.Input, 0R, SqlDbType.Float, 8)
            AddParameter(cmd, "@update", ParameterDirection.Input, True, SqlDbType.Bit, 1)
            AddParameter(cmd, "@keyAz", ParameterDirection.Input, Azienda, SqlDbType.NChar, 3)


            ' Zero affected rows is treated as a failed insert; errCode is only changed on this
            ' path.
            Dim rowsaffected As Int32 = cmd.ExecuteNonQuery()

            If rowsaffected = 0 Then
                errCode = -1
                Exit Sub
            End If

            'input dati form receive
            CType(_chiamante, A111_OrdiniRicevuti).BottoneAnnullaText = _DG("00260509")
            CType(_chiamante, A111_OrdiniRicevuti).Ordine = _codOrdine
            CType(_chiamante, A111_OrdiniRicevuti).NewQtaEvasa = Double.Parse(_txtInEvasione.Text)
            CType(_chiamante, A111_OrdiniRicevuti).NewQtaMagazzino = Double.Parse(_txtInEvasione.Text)

            Me.Close()


        Catch ex As SqlException
            Throw
        Catch ex As Exception
            Throw
        Finally
            CheckConnection(_conn)
        End Try

    End Sub

    Private Function estraiCodiceArticoloFornitore(ByVal codiceArticolo As String, ByRef perrCode As Int16) As String

        ' Created with New, so the IsNothing test below never fires.
        Dim _conn As New SqlConnection
        Dim cmd As SqlCommand = Nothing

        Dim paramrOUT As SqlParameter = Nothing

        Try

            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If

            _conn.ConnectionString = getStringConnection()
            _conn.Open()

            ' create cmd
            cmd = _conn.CreateCommand()

            ' Set type of operation execute
            With cmd
                .CommandText = "SP_GET_CODE_ARTICOLOFORNITORE"
                .CommandType = CommandType.StoredProcedure
            End With

            ' Values
            Debug.Assert(Not codiceArticolo Is Nothing)

            AddParameter(cmd, "@codarticolo", ParameterDirection.Input, codiceArticolo, SqlDbType.NChar, 16)
            ' add return value
            paramrOUT = AddParameter(cmd, "@codartfor", ParameterDirection.Output, "", SqlDbType.NChar, 16)

            cmd.ExecuteNonQuery()

            ' DBNull is detected by its type name; any other value is returned as the supplier
            ' code.
            If paramrOUT.Value.GetType.ToString().Equals("System.DBNull") Then
                perrCode = -1
                Return ""
            Else
                Return paramrOUT.Value
            End If

        Catch ex As Exception
            ' After the error is shown, the function ends without a Return and so gives Nothing to
            ' the caller.
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try

    End Function

#End Region

End Class
