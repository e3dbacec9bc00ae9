' Builds and drives a form that lists a customer's distributions and the products of the selected
' one. The constructor sizes the form and joins it to an MDI container if one is given. It creates
' the rescaling helper, sets captions, then fills the customer and product lists. Assigning
' clienteSelezionato either resets the view or loads that customer's distributions through
' CaricaDistribuzioniCliente. CaricaDettaglioDistribuzioniCliente rebuilds
' _matriceProdottiDistribuzioneCorrente from stored-procedure rows and then calls
' SincronizzaMatriceProdottiDistribuzione. Each Sub traps its own exceptions and passes them to
' MSG_ERR(TraceErr(...)) instead of rethrowing.
Imports ElriTor

Partial Public Class A052_EdicolaDistribuzione
    Inherits System.Windows.Forms.Form

#Region " Dichiarazioni "

    'Gestione ridimensionamento automatico

    'Apertura da MDI esterno (OFFSET)
    Private _offsetMDIX As Decimal = 0
    ''' <summary>
    ''' The X and Y offsets are added to the border width and title height handed to the rescaler.
    ''' The constructor zeroes them when there is no MDI container, so a standalone form gets no
    ''' shift.
    ''' </summary>
    Private _offsetMDIY As Decimal = 0

    'Testi
    Dim INTESTAZIONE_MESSAGGI As String = _DG("00240501")
    Dim RICHIESTA_MESSAGGI As String = _DG("00240502")

#End Region

#Region " Init "

    ''' <summary>
    ''' The arguments are stored before the With block because the MDI check reads _contenitoreMDI.
    ''' For example, offsetMDIY = 30 makes the rescaler receive _VG_SCALING_titoloHeightFTW + 30 as
    ''' its title height.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        MyBase.New()

        Try
            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me

                ' 811 x 652 is the same size passed as the last two rescaler arguments, next to
                ' the 1024 x 768 reference resolution.
                .Width = 811
                .Height = 652
                ' * Dimensioni Font
                .Font = New Font(.Font.FontFamily, CType(8.25D, Single), .Font.Style)

                'Imposto la posizione del form
                .Location = New Point(0, 0)

                'Devo controllare se il form è aperto da MDI esterno (OFFSET)
                If Not IsNothing(Me._contenitoreMDI) Then
                    ' The offsets are kept only on this branch, where the form becomes an MDI
                    ' child.
                    Me.MdiParent = Me._contenitoreMDI
                Else
                    ' Without a container the caller's offsets are discarded, so they cannot move
                    ' a top-level window.
                    Me._offsetMDIX = 0
                    Me._offsetMDIY = 0
                End If


            End With

            'Ridimensiona il form attraverso la classe che gestisce lo scaling
            Me._CLSrescaleForm = New GestioneRidimensionamentoForm(CType(Me, Control), 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 811, 652)

            ' Captions are assigned only after the rescaler has been created for the form.
            CaricaImmagini()
            CaricaTesti()

            ' In DEBUG mode the raw code labels and _lblTEST are shown; otherwise they keep their
            ' designer visibility.
            If _VG_errMode = Values.ErrorMode.DEBUG Then
                _lblCodiceCliente.Visible = True
                _lblDenominazioneCliente.Visible = True
                _lblCodiceProdotto.Visible = True
                _lblDenominazioneProdotto.Visible = True
                _lblTEST.Visible = True
            End If

            ' The form is redrawn before the two list loads, which query data.
            Me.Refresh()

            'Carico i dati dei clienti
            PopolaListaClienti("")

            'Caricamento iniziale della lista dei prodotti (Solo Edicola)
            PopolaListaProdotti("", "", "", 1, Me._righeRichieste)

            ' Input starts in the customer search box once both lists are filled.
            Me._txtRicercaCliente.Focus()

        Catch ex As Exception
            ' An exception anywhere above stops the constructor at that step, so later steps such
            ' as the list loads may not have run.
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub
    Private Sub CaricaImmagini()
        Try

            With Me
            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Every caption comes from a _DG code, and the form title gets three leading spaces. An
    ''' exception stops the assignments at that control, and later captions keep their designer
    ''' text.
    ''' </summary>
    Private Sub CaricaTesti()
        Try

            With Me

                'TITOLO
                .Text = "   " + _DG("00240001")
                .Button4.Text = _DG("00240002")
                .Button1.Text = _DG("00240003")
                .Button2.Text = _DG("00240004")
                .Button3.Text = _DG("00240005")
                ._btnEffettuaResa.Text = _DG("00240006")
                ._btnModificaDistribuzione.Text = _DG("00240007")
                ._btnInserisciDistribuzione.Text = _DG("00240008")
                ._btnAggiungi.Text = _DG("00240009")
                ._rdbSottotitolo.Text = _DG("00240010")
                ._rdbTitolo.Text = _DG("00240011")
                ._rdbBarcode.Text = _DG("00240012")
                .Label4.Text = _DG("00240013")
                .Label3.Text = _DG("00240014")
                .Label2.Text = _DG("00240015")
                .Label1.Text = _DG("00240016")
                ._btnChiudi.Text = _DG("00240017")

                ._rdbEffettuaResa.Text = _DG("00240018")
                ._rdbRiapriBolla.Text = _DG("00240019")


                'TITOLO COLONNE
                .ColumnHeader27.Text = _DG("00240021")
                .ColumnHeader28.Text = _DG("00240022")

                .ColumnHeader7.Text = _DG("00240023")
                .ColumnHeader12.Text = _DG("00240024")
                .ColumnHeader13.Text = _DG("00240025")
                .ColumnHeader14.Text = _DG("00240026")
                .ColumnHeader15.Text = _DG("00240027")
                .ColumnHeader17.Text = _DG("00240028")
                .ColumnHeader18.Text = _DG("00240029")
                .ColumnHeader19.Text = _DG("00240030")
                .ColumnHeader20.Text = _DG("00240031")
                .ColumnHeader21.Text = _DG("00240032")
                .ColumnHeader22.Text = _DG("00240033")

                .ColumnHeader2.Text = _DG("00240034")
                .ColumnHeader16.Text = _DG("00240035")
                .ColumnHeader1.Text = _DG("00240036")
                .ColumnHeader3.Text = _DG("00240037")
                .ColumnHeader24.Text = _DG("00240038")
                .ColumnHeader23.Text = _DG("00240039")

                .ColumnHeader4.Text = _DG("00240040")
                .ColumnHeader5.Text = _DG("00240041")
                .ColumnHeader6.Text = _DG("00240042")
                .ColumnHeader8.Text = _DG("00240043")
                .ColumnHeader9.Text = _DG("00240044")
                .ColumnHeader10.Text = _DG("00240045")
                .ColumnHeader11.Text = _DG("00240046")

            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Private Sub EdicolaDistribuzione_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' The rescaler is disposed and released before Clean_GC runs, so the collection can reclaim
    ''' it.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try

            Me._CLSrescaleForm.Dispose()
            Me._CLSrescaleForm = Nothing

            ' A False result is turned into an exception so that it is reported through the same
            ' MSG_ERR path as other errors.
            If Not GestioneMemoria.Clean_GC() Then
                Throw New Exception(ERROR_CLEAR_HM)
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region " Azioni form "

    Private Sub bnAnnulla_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnChiudi.Click
        Try
            ' Closing the form raises FormClosed, which disposes the rescaler.
            Me.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region " Gestione tastierino "

    ''' <summary>
    ''' Only valore is kept; the percentage and single-item flags are ignored here.
    ''' </summary>
    Public Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato
        Try

            Me._bufferTastierino = valore

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Public Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato
        Try

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    Public Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try

            ' The flag is only set to True in this file; nothing here clears it.
            Me._bufferAnnulloTastierino = True

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region " Region code "

    Dim _nuovaDistribuzione As Boolean = True
    ''' <summary>
    ''' In the setter, a Nothing Codice means reset and any other value means select. The backing
    ''' field is assigned first, so the getter already returns the new customer inside
    ''' CaricaDistribuzioniCliente.
    ''' </summary>
    Private Property clienteSelezionato() As ClienteInt
        Get
            Return Me._clienteSelezionato
        End Get
        Set(ByVal value As ClienteInt)
            Me._clienteSelezionato = value

            If IsNothing(value.Codice) Then
                'Reset
                Me._lblCodiceCliente.Text = ""
                Me._lblDenominazioneCliente.Text = ""
                Me._txtRicercaCliente.BackColor = SystemColors.Window
                Me._lsvDistribuzioniCliente.Items.Clear()
                ' -1 marks that no distribution is selected; both branches set it.
                Me._evasioneSelezionata = -1
                Me._matriceProdottiDistribuzioneCorrente = Nothing
                SincronizzaMatriceProdottiDistribuzione()
                Me._rdbEffettuaResa.Checked = True
                AbilitazionePulsantiDinamica()
            Else
                'Selezione
                Me._lblCodiceCliente.Text = value.Codice
                Me._lblDenominazioneCliente.Text = value.Denominazione
                ' A pale yellow background marks that a customer is chosen, and the reset branch
                ' restores SystemColors.Window.
                Me._txtRicercaCliente.BackColor = Color.FromArgb(255, 255, 255, 192)
                Me._evasioneSelezionata = -1


                'Carico le distribuzioni del cliente
                CaricaDistribuzioniCliente()

                'Carico gli elementi della distribuzione cliente corrente
                If Me._svuota_matriceProdottiDistribuzioneCorrente Then
                    Me._matriceProdottiDistribuzioneCorrente = Nothing
                    SincronizzaMatriceProdottiDistribuzione()
                End If
                Me._svuota_matriceProdottiDistribuzioneCorrente = True

                ' Both branches return the radio choice to _rdbEffettuaResa before the buttons are
                ' re-evaluated.
                Me._rdbEffettuaResa.Checked = True

                AbilitazionePulsantiDinamica()

                Me._txtRicercaProdotto.Focus()
            End If


        End Set
    End Property

    Private _idKp As Int32 = 0
    Private Sub CaricaDistribuzioniCliente()
        Dim cn As New SqlClient.SqlConnection
        Dim dr As SqlClient.SqlDataReader = Nothing

        ' The list is cleared before the Try, so a failed query leaves it empty rather than
        ' showing the previous customer's rows.
        Me._lsvDistribuzioniCliente.Items.Clear()

        Try

            cn.ConnectionString = getStringConnection(Values.Applicativo.DOCUMENTALE)
            cn.Open()

            'Carico le distribuzioni del cliente selezionato
            Dim ps(0) As SqlClient.SqlParameter
            ' The customer code is sent as NChar(16) to the stored procedure. The transaction
            ' variable is passed as Nothing.
            ps(0) = GetPar__IN("@CODCLIENTE", clienteSelezionato.Codice, SqlDbType.NChar, 16)
            Dim tr As SqlClient.SqlTransaction = Nothing
            FillReaderBySPInTransazione(cn, tr, "SP_RALRETOR_SELECT_DISTRIBUZIONI_SATELLITI", ps, dr)
            Dim tmpLi As ListViewItem
            ' Each row becomes one list item: column 0 as the main text and column 1 as a subitem,
            ' both trimmed.
            While dr.Read()

                With Me._lsvDistribuzioniCliente

                    tmpLi = New ListViewItem

                    tmpLi.SubItems(0).Text = Trim(dr(0).ToString)
                    tmpLi.SubItems.Add(Trim(dr(1).ToString))
                    .Items.Add(tmpLi)

                End With

            End While

            ' The reader is disposed only when every row was read; the connection is destroyed in
            ' Finally on every path.
            dr.Dispose()

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally

            DestroyConnection(cn)

        End Try
    End Sub
    Dim _nuoviElementiInEvasione As Boolean
    Private Sub CaricaDettaglioDistribuzioniCliente(ByVal codiceEvasione As String)
        Dim cn As New SqlClient.SqlConnection
        Dim dr As SqlClient.SqlDataReader = Nothing

        ' The matrix is emptied and resynced before the query, so a failed load leaves an empty
        ' product view instead of the previous distribution's products.
        Me._matriceProdottiDistribuzioneCorrente = Nothing
        SincronizzaMatriceProdottiDistribuzione()

        Try

            cn.ConnectionString = getStringConnection(Values.Applicativo.DOCUMENTALE)
            cn.Open()

            'Carico il dettaglio della distribuzione selezionata
            Dim ps(0) As SqlClient.SqlParameter
            ps(0) = GetPar__IN("@CODEVASIONE", codiceEvasione, SqlDbType.NChar, 16)
            Dim tr As SqlClient.SqlTransaction = Nothing
            FillReaderBySPInTransazione(cn, tr, "SP_RALRETOR_SELECT_DETTAGLIO_DISTRIBUZIONI_SATELLITI", ps, dr)

            Dim idelemento As Integer

            While dr.Read()

                ' The element added by this call is taken to be the last one, so UBound right
                ' after it gives the index to fill.
                Me.aggiungiElementoMatriceProdotti(Me._matriceProdottiDistribuzioneCorrente)
                idelemento = UBound(Me._matriceProdottiDistribuzioneCorrente)


                ' Column map: 0 evasione, 1 cliente, 2 data evasione, 3 CodInforete, 4 codice
                ' articolo, 5 barcode, 6 barcode uscita, 7 titolo, 8 sottotitolo. Columns 9–11 are
                ' quantities, 12 the resa flag, 13 data resa and 14 numero resa.
                Me._matriceProdottiDistribuzioneCorrente(idelemento).CodInforete = Trim(dr(3).ToString)
                Me._matriceProdottiDistribuzioneCorrente(idelemento).Barcode = Trim(dr(5).ToString)
                Me._matriceProdottiDistribuzioneCorrente(idelemento).BarcodeUscita = Trim(dr(6).ToString)
                Me._matriceProdottiDistribuzioneCorrente(idelemento).Titolo = Trim(dr(7).ToString)
                Me._matriceProdottiDistribuzioneCorrente(idelemento).Sottotitolo = Trim(dr(8).ToString)
                Me._matriceProdottiDistribuzioneCorrente(idelemento).CodiceArticolo = Trim(dr(4).ToString)

                'riquadro evasioni
                Me._matriceProdottiDistribuzioneCorrente(idelemento).CodEvasione = Trim(dr(0).ToString)
                Me._matriceProdottiDistribuzioneCorrente(idelemento).CodCliente = Trim(dr(1).ToString)
                Me._matriceProdottiDistribuzioneCorrente(idelemento).DataEvasione = Trim(dr(2).ToString)
                ' The quantities are parsed from the field's text with the current culture. A null
                ' or non-numeric value throws, which ends the loop and skips the final sync, and
                ' the rows added so far stay in the matrix.
                Me._matriceProdottiDistribuzioneCorrente(idelemento).QtaEvasa = Decimal.Parse(dr(9))
                Me._matriceProdottiDistribuzioneCorrente(idelemento).QtaResa = Decimal.Parse(dr(10))
                Me._matriceProdottiDistribuzioneCorrente(idelemento).QtaVenduta = Decimal.Parse(dr(11))
                Me._matriceProdottiDistribuzioneCorrente(idelemento).ResaEffettuata = dr(12)
                Me._matriceProdottiDistribuzioneCorrente(idelemento).DataResa = dr(13)
                Me._matriceProdottiDistribuzioneCorrente(idelemento).NumeroResa = Int64.Parse(dr(14))

                ' Stock is looked up by article code (column 4), while both prices are looked up
                ' by CodInforete (column 3). Each row therefore makes three extra lookups.
                Me._matriceProdottiDistribuzioneCorrente(idelemento).Giacenza = RecuperaGiacenzaAttualeProdotto(Trim(dr(4).ToString))
                Me._matriceProdottiDistribuzioneCorrente(idelemento).PrezzoAcquisto = RecuperaPrezzoAcquistoProdottoEdicola(Trim(dr(3).ToString))
                Me._matriceProdottiDistribuzioneCorrente(idelemento).PrezzoVendita = RecuperaPrezzoVenditaProdottoEdicola(Trim(dr(3).ToString))

            End While

            dr.Dispose()

            ' The view is synced once, after all rows are in the matrix.
            Me.SincronizzaMatriceProdottiDistribuzione()

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally

            DestroyConnection(cn)

        End Try
    End Sub


#End Region

End Class
