#Region "Imports"

Imports System.math
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.IO
Imports System.IO.Directory

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.AppParameters
Imports ElriTor.GUARDIAN
Imports ElriTor.GestioneErrori
Imports ElriTor.GestioneMemoria
Imports ElriTor.FunctionGrid
Imports ElriTor.DBManage
Imports ElriTor.Libreria_Documenti
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.Values
Imports ElriTor.Output

Imports Retail.A141_CambioClienteDefault
Imports Retail.A200_AnaDocumento
Imports Retail.Patentino
Imports Retail.CarteValori
Imports Retail.NonRiscosso
Imports Retail.AttestatoVendita
Imports Retail.FattureRicevute

#End Region

Partial Public Class A130_Documentistica

#Region "Declarations"
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared, so a single value serves every instance of this form and outlives any one of them.
    ''' </summary>
    Public Shared _prossimoNumeroScontrino As String = ""

    'gestione ridimensionamento a runtime

    'MdiParent

    'Dichiarazioni

    'dichiarazione delle variabili dei percorsi relativi ai reports dei documenti.
    Private PATH_DDT_EMESSI As String = String.Concat(AppParameters.Path,"\Reports\Effettivi\DDT_EMESSI")
    ''' <summary>
    ''' The first five report paths have no trailing separator and the last four end with one. Join
    ''' file names to each accordingly.
    ''' </summary>
    Private PATH_FATTURE_EMESSE As String = String.Concat(AppParameters.Path,"\Reports\Effettivi\FATTURE_EMESSE")
    Private PATH_RICEVUTE_EMESSE As String = String.Concat(AppParameters.Path,"\Reports\Effettivi\RICEVUTE_FISCALI")
    Private PATH_VENDITE_CARTE_VALORI As String = String.Concat(AppParameters.Path,"\Reports\Effettivi\CARTE_VALORI_EMESSE")
    Private PATH_U88_PAT As String = String.Concat(AppParameters.Path,"\Reports\Effettivi\U88_PATENTINO")
    Private PATH_FATTURE_DIFFERITE_SEMPLIFICATE As String = String.Concat(AppParameters.Path,"\Reports\Effettivi\FATTURE_DIFFERITE_SEMPLIFICATE\")
    Private PATH_FATTURE_DIFFERITE_DETTAGLIATE As String = String.Concat(AppParameters.Path,"\Reports\Effettivi\FATTURE_DIFFERITE_DETTAGLIATE\")
    Private PATH_ATTESTATI_EMESSI_DETTAGLIATI As String = String.Concat(AppParameters.Path,"\Reports\Effettivi\ATTESTATI_VENDITA_DETTAGLIATI\")
    Private PATH_ATTESTATI_EMESSI_SEMPLIFICATI As String = String.Concat(AppParameters.Path,"\Reports\Effettivi\ATTESTATI_VENDITA_SEMPLIFICATI\")

    'dichiarazione variabile offset MDI Container
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    'flag per capire che la variazione e' stata applicata da 
    'pagamenti e quindi la variazione deve essere azzerata qui.
    Private _variazioneClienteGiaApplicata As Boolean = False

    'dichiarazione delle Variabili globali relativamente al menu.
    Private _modalitaInserimento As Boolean = False

    'ValueDocumentDataSetGross relativo al documento che sto analizzando.

#End Region

    Private Sub CaricaImmagini()
        Try
            With Me

            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
            With Me

                ' Captions are looked up by _DG code, and the trailing comments give their
                ' meaning. An exception stops the remaining captions, which then keep their
                ' designer text.
                .Text = "   " & _DG("00230001") 'Documentistica
                ._lblTitoloForm.Text = _DG("00230002") 'Documentistica
                ._gbTipoDocumento.Text = _DG("00230003") 'TIPOLOGIA DOCUMENTO
                ._rbDDT.Text = _DG("00230004") 'BOLLA o DDT
                ._rbFattura.Text = _DG("00230005") 'FATTURA
                ._rbFattImmediata.Text = _DG("00230006") 'FATTURA IMMEDIATA
                ._rbRicevuta.Text = _DG("00230007") 'RICEVUTA FISCALE
                ._rbPatentino.Text = _DG("00230008") 'Patentino
                ._rbCarteValori.Text = _DG("00230009") 'Carte Valori
                ._rbNonRiscosso.Text = _DG("00230010") 'Non Riscosso
                ._gbAnaDocumento.Text = _DG("00230011") 'ANAGRAFICA DEL DOCUMENTO
                ._lblNumeroDoc.Text = _DG("00230012") 'N° 
                ._lblDataDoc.Text = _DG("00230013") 'DEL
                ._gbAnaCliente.Text = _DG("00230014") 'ANANGRAFICA CLIENTE
                ._lblCodice.Text = _DG("00230015") 'CODICE
                ._lblDenominazione.Text = _DG("00230016") 'RAGIONE SOCIALE
                ._lblIva.Text = _DG("00230017") 'PARTITA IVA
                ._lblCodFiscale.Text = _DG("00230018") 'CODICE FISCALE
                ._lblVia.Text = _DG("00230019") 'VIA
                ._lblComune.Text = _DG("00230020") 'COMUNE
                ._lblProvincia.Text = _DG("00230021") 'PROVINCIA
                ._lblCap.Text = _DG("00230022") 'C.A.P.
                ._lblVariazione.Text = _DG("00230023") 'VARIAZIONE DEL CLIENTE
                ._gbCoordinatePagamento.Text = _DG("00230024") 'COORDINATE PAGAMENTO
                ._lblCodicePagamento.Text = _DG("00230025") 'CODICE PAGAMENTO
                ._lblDenominazionePagamento.Text = _DG("00230026") 'DENOMINAZIONE
                ._lblBanca.Text = _DG("00230027") 'BANCA DI APPOGGIO
                ._lblIban.Text = _DG("00230028") 'IBAN
                ._gbAnaVettore.Text = _DG("00230029") 'ANAGRAFICA VETTORE
                ._lblCodVettore.Text = _DG("00230030") 'CODICE DEL VETTORE
                ._lblDenVettore.Text = _DG("00230031") 'DENOMINAZIONE DEL VETTORE
                ._lblTariffaVettore.Text = _DG("00230032") 'TARIFFA DEL VETTORE PER IL DDT
                ._bnRegistra.Text = _DG("00230033") 'REGISTRA
                ._bnAnnulla.Text = _DG("00230034") 'ANNULLA
                ._bnRicerca.Text = _DG("00230035") 'RICERCA
                ._bnEsci.Text = _DG("00230036") 'ESCI
                ._rbAttestatoVendita.Text = _DG("00230037") 'Attestato di Vendita
                
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' contenitoreMDI may be Nothing. The form then opens as a top-level window at 88,55 and the
    ''' offsets passed in are ignored. modoInserimento picks the insert or modify button layout.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal modoInserimento As Boolean)

        Try

            'Chiamata necessaria a Progettazione form.
            InitializeComponent()

            '-------------------------------------------------------------------------------------------------------------------
            '- parametri caricati in InizializeComponent
            '-------------------------------------------------------------------------------------------------------------------

            'setto il documento chiamante 
            _chiamante = chiamante

            'setto il mio Parente
            _contenitoreMDI = contenitoreMDI

            'setto il valore degli offsetMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            '---------------------------------------------------------------------------------
            'caricamento Componenti in InitializeComponent
            '---------------------------------------------------------------------------------

            'setto la dimensione standrad della form
            With Me
                ' 847 x 628 is the design size. The same pair is passed to
                ' GestioneRidimensionamentoForm below as its reference size, with 1024 x 768 as
                ' the base screen, so keep the two in step.
                .Width = 847
                .Height = 628
                ' 8.25 pt is the default Windows Forms font size. Family and style are kept from
                ' the designer font.
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)

                'gestione ingresso sotto altro MDIParent
                If Not IsNothing(_contenitoreMDI) Then
                    ' Inside an MDI container the form starts at the client origin; the offsets
                    ' are applied by the rescaler instead.
                    .Location = New Point(0, 0)
                Else
                    .Location = New Point(88, 55)
                End If

                If Not IsNothing(._contenitoreMDI) Then
                    'setto il parente alla form.
                    .MdiParent = ._contenitoreMDI
                Else
                    ' With no container the offsets are zeroed, so the rescaler adds only the
                    ' standard title and border sizes.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With
            'gestione ridimensionamento a runtime
            _CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 847, 628)

            '---------------------------------------------------------------------------------
            'caricamento immagini
            '---------------------------------------------------------------------------------
            Call CaricaImmagini()

            '---------------------------------------------------------------------------------
            'caricamento testi
            '---------------------------------------------------------------------------------
            Call CaricaTesti()

            '---------------------------------------------------------------------------------
            'Gestione delleINIZIALIZZAZIONI Private
            '---------------------------------------------------------------------------------

            '---------------------------------------------------------------------------------
            'setto il codice del cliente
            _codCliente = ""
            'se documento è stato già creato!!!
            _isBeenMakeDocument = False
            ' setto il codice del documento
            _codDocumento = ""

            'creo il dataset 
            _ds = New DataSet()

            'setto la variazione
            _variazione = 0

            'setto le spese bancarie
            _speseBancarie = 0

            '---------------------------------------------------------------------------------
            'Proprieta abilitazioni Radiobutton documento in base a valore GUARDIAN._Versione
            '---------------------------------------------------------------------------------
            If _Versione = Versioni.Light Then
                ' The Light version disables DDT, invoice and receipt. Immediate invoice, unpaid
                ' sale and the A4 buttons are not touched here.
                _rbDDT.Enabled = False
                _rbFattura.Enabled = False
                _rbRicevuta.Enabled = False
            Else
                _rbDDT.Enabled = True
                _rbFattura.Enabled = True
                _rbRicevuta.Enabled = True
            End If

            '---------------------------------------------------------------------------------
            'Proprieta abilitazioni Radiobutton documento in base a valore GUARDIAN._Mod_TABACCHI
            '---------------------------------------------------------------------------------
            If _Mod_TABACCHI Then
                ' The tobacco module enables Patentino and Carte Valori. The Attestato button
                ' below follows the newsstand module in the same way.
                _rbPatentino.Enabled = True
                _rbCarteValori.Enabled = True
            Else
                _rbPatentino.Enabled = False
                _rbCarteValori.Enabled = False
            End If

            '---------------------------------------------------------------------------------
            'Proprieta abilitazioni Radiobutton documento in base a valore GUARDIAN._Mod_EDICOLA
            '---------------------------------------------------------------------------------
            If _Mod_EDICOLA Then
                _rbAttestatoVendita.Enabled = True
            Else
                _rbAttestatoVendita.Enabled = False
            End If

            '---------------------------------------------------------------------------------
            'modalita inserimento
            '---------------------------------------------------------------------------------
            _modalitaInserimento = modoInserimento
            If _modalitaInserimento Then
                ' inserimento
                _bnRegistra.Enabled = True
                ' Insert mode shows Annulla and modify mode shows Esci. Both go to ESCI_Click and
                ' just close the form.
                _bnAnnulla.Enabled = True
                _bnRicerca.Enabled = False
                _bnEsci.Enabled = False
                _bnAnnulla.Visible = True
                _bnEsci.Visible = False
                Call DisabledControls()
            Else
                ' modifica
                _bnRegistra.Enabled = False
                _bnAnnulla.Enabled = False
                _bnRicerca.Enabled = True
                _bnEsci.Enabled = True
                _bnAnnulla.Visible = False
                _bnEsci.Visible = True
                ' In modify mode the user cannot pick unpaid sale, but settaCNRImmediato can still
                ' select it.
                _rbNonRiscosso.Enabled = False
                Call DisabledControls()
            End If

            'setto la variabile di stato che mi dice che il documento e' ancora fatturato o no.
            _fattRic = 0

        Catch ex As Exception
            ' An exception is only reported, so the form is still created with the steps after the
            ' failing one not done.
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            'ELIMINO RICORSIVAMENTE LA MEMORIA DI TUTTI I CONTROLLI
            'e del rescale facendo così non servo piu l'handles
            Me._CLSrescaleForm.Dispose() 'lo chiamo con Me altrimenti non lo smonta
            Me._CLSrescaleForm = Nothing

            ' If Clean_GC reports failure, the thrown exception is caught just below and only
            ' reported, so closing goes ahead.
            If Not Clean_GC() Then
                Throw New Exception(ERROR_CLEAR_HM)
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Closing here raises FormClosed, which disposes the rescaler.
    ''' </summary>
    Private Sub ESCI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnEsci.Click, _bnAnnulla.Click
        Try
            Me.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Public Sub Documentistica_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim erroreDB As Int16 = 0

        ' The constructor clears _codCliente, so customer and bank are loaded only when a code was
        ' set after construction and before Load. A customer failure exits here, before the
        ' default document type below is selected.
        Try

            ''----------------------------------------------------------------------
            '-- PARTE IN CUI INSERISCO I VALORI ESTERNI ALLA FORMA
            '-- es Lo riempio o con un documento o con l'inserimento manuale 
            ''----------------------------------------------------------------------

            If Not _codCliente.Equals("") Then
                'aggiorno la variabile globale che serve alla gestione della documentistica
                'che rappresenta il cliente corrente
                _clienteCorrente = GetClienteByCodeForDocumentistica(_codCliente, erroreDB)
                Select Case erroreDB
                    Case 0 'nessun errore
                        'leggo l'anagrafica del Cliente
                        Call ShowAnaCliente(erroreDB)
                        If Not erroreDB = 0 Then
                            MSG_ERR(ERROR_GENERAL, True)
                            Exit Sub
                        End If
                    ' Any non-zero erroreDB from the customer lookup ends up here.
                    Case Else
                        MSG_ERR(ERROR_GENERAL, True)
                        Exit Sub
                End Select


                'aggiorno la variabile globale che serve alla gestione della documentistica
                'che rappresenta la banca corrente - e ripresa dalla BD per essere una copia
                _banca = GetBancaDefaultForDocumentistica(AppParameters.Azienda, erroreDB)
                Select Case erroreDB
                    Case 0 'nessun errore
                        'mostro l'anagrafica della Banca
                        Call ShowAnaBanca()

                    ' A bank lookup failure only shows the message. Unlike the customer branch it
                    ' does not exit, so the default document type is still selected.
                    Case Else
                        MSG_ERR(ERROR_GENERAL, True)
                End Select
            End If

            'IMPOSTO ANCHE IL VALORE DEL DOCUMENTO
            Select Case _VG_documentoDefault
                ' Setting Checked raises CheckedChanged but not Click, so each case calls the
                ' Click handler directly. The handlers never read sender or e, so passing Nothing
                ' is enough. Any value outside 1 to 10 leaves every button unchecked and
                ' _documentType unchanged. The LightCyan back colour marks the configured default,
                ' and nothing here clears it when the user picks another type.
                Case 1 'ValueDocumentType.DELIVERYNOTE
                    _rbDDT.Checked = True
                    _rbDDT_Click(Nothing, Nothing)
                    _rbDDT.BackColor = System.Drawing.Color.LightCyan
                Case 2 ' ValueDocumentType.INVOICE
                    _rbFattura.Checked = True
                    _rbFattura_Click(Nothing, Nothing)
                    _rbFattura.BackColor = System.Drawing.Color.LightCyan
                Case 3 'ValueDocumentType.CASHINVOICE
                    _rbFattImmediata.Checked = True
                    _rbFattImmediata_Click(Nothing, Nothing)
                    _rbFattImmediata.BackColor = System.Drawing.Color.LightCyan
                Case 4 'ValueDocumentType.TICKET
                    _rbRicevuta.Checked = True
                    _rbRicevuta_Click(Nothing, Nothing)
                    _rbRicevuta.BackColor = System.Drawing.Color.LightCyan
                Case 5 'ValueDocumentType.PATENTINO
                    _rbPatentino.Checked = True
                    _rbPatentino_Click(Nothing, Nothing)
                    _rbPatentino.BackColor = System.Drawing.Color.LightCyan
                Case 6 'ValueDocumentType.CARTEVALORI
                    _rbCarteValori.Checked = True
                    _rbCarteValori_Click(Nothing, Nothing)
                    _rbCarteValori.BackColor = System.Drawing.Color.LightCyan
                Case 7 'ValueDocumentType.NONRISCOSSO
                    _rbNonRiscosso.Checked = True
                    _rbNonRiscosso_Click(Nothing, Nothing)
                    _rbNonRiscosso.BackColor = System.Drawing.Color.LightCyan
                Case 8 'ValueDocumentType.ATTESTATO VENDITA
                    _rbAttestatoVendita.Checked = True
                    _rbAttestatoVendita_Click(Nothing, Nothing)
                    _rbAttestatoVendita.BackColor = System.Drawing.Color.LightCyan
                ' The A4 invoice button stores INVOICE like the plain invoice button, but its
                ' handler also sets _fattRic to 1.
                Case 9 'fattura A4
                    _rbFattA42.Checked = True
                    _rbFattA42_Click(Nothing, Nothing)
                    _rbFattA42.BackColor = System.Drawing.Color.LightCyan
                Case 10 'ricevuta A4
                    _rbRica42.Checked = True
                    _rbRica42_Click(Nothing, Nothing)
                    _rbRica42.BackColor = System.Drawing.Color.LightCyan
            End Select

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' All document-type handlers follow this pattern. The type is stored first, even outside
    ''' insert mode, so a later failure still leaves the new type set. In insert mode every click
    ''' builds a fresh header that replaces _documentoCorrente. The customer panel is then refreshed
    ''' only when a customer code is set.
    ''' </summary>
    Private Sub _rbDDT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbDDT.Click
        Dim err As Short
        Try

            'setto il documentType
            _documentType = ValueDocumentType.DELIVERYNOTE
            _fattRic = 0

            'nel caso sia in modalita inserimento ricaricho nuovamente
            'l'anagrafica e ricarico le configurazioni del mio documento
            If _modalitaInserimento Then

                'setto l'esito positivo della chiamata al metodo
                err = 0

                '-----------------------------------------------------------------
                'Calcolo la parte di testa del documento e la mostro
                'che normalmente ha tutti i campi di default campi è un documento Nuovo
                'cioè non ancora creato
                'IN PIù VI E' IL CAMBIO CLIENTE CHE E' ABILITATO
                '-----------------------------------------------------------------
                _documentoCorrente = GetAnaDocumentoNew(err)
                ' On a non-zero err the header is not shown and no customer is reloaded.
                ' _documentoCorrente still holds whatever GetAnaDocumentoNew returned.
                If err <> 0 Then
                    MSG_ERR(ERROR_GENERAL, True)
                    Exit Sub
                End If
                ShowAnaDocument()


                'leggo e preparo l'anagrafica del cliente associato al documento
                If Not _codCliente.Equals("") Then
                    Call ShowAnaCliente(err)
                    If Not err = 0 Then
                        MSG_ERR(ERROR_GENERAL, True)

                        Exit Sub
                    End If
                End If
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _rbFattura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbFattura.Click
        Dim err As Short
        Try

            'setto il documentType
            _documentType = ValueDocumentType.INVOICE
            _fattRic = 0

            'nel caso sia in modalita inserimento ricaricho nuovamente
            'l'anagrafica e ricarico le configurazioni del mio documento
            If _modalitaInserimento Then

                'setto l'esito positivo della chiamata al metodo
                err = 0

                '-----------------------------------------------------------------
                'Calcolo la parte di testa del documento e la mostro
                'che normalmente ha tutti i campi di default campi è un documento Nuovo
                'cioè non ancora creato
                '-----------------------------------------------------------------
                _documentoCorrente = GetAnaDocumentoNew(err)
                If err <> 0 Then
                    MSG_ERR(ERROR_GENERAL, True)
                    Exit Sub
                End If
                ShowAnaDocument()

                'leggo e preparo l'anagrafica del cliente associato al documento
                If Not _codCliente.Equals("") Then
                    Call ShowAnaCliente(err)
                    If Not err = 0 Then
                        MSG_ERR(ERROR_GENERAL, True)
                        Exit Sub
                    End If
                End If
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _rbFattImmediata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbFattImmediata.Click
        Dim err As Short

        Try

            'setto il documentType
            _documentType = ValueDocumentType.CASHINVOICE
            _fattRic = 0

            'nel caso sia in modalita inserimento ricaricho nuovamente
            'l'anagrafica e ricarico le configurazioni del mio documento
            If _modalitaInserimento Then

                'setto l'esito positivo della chiamata al metodo
                err = 0

                '-----------------------------------------------------------------
                'Calcolo la parte di testa del documento e la mostro
                'che normalmente ha tutti i campi di default campi è un documento Nuovo
                'cioè non ancora creato
                '-----------------------------------------------------------------
                _documentoCorrente = GetAnaDocumentoNew(err)
                If err <> 0 Then
                    MSG_ERR(ERROR_GENERAL, True)
                    Exit Sub
                End If
                ShowAnaDocument()

                'leggo e preparo l'anagrafica del cliente associato al documento
                If Not _codCliente.Equals("") Then
                    Call ShowAnaCliente(err)
                    If Not err = 0 Then
                        MSG_ERR(ERROR_GENERAL, True)
                        Exit Sub
                    End If
                End If
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _rbPatentino_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbPatentino.Click
        Dim err As Short
        Try

            'setto il documentType
            _documentType = ValueDocumentType.PATENTINO
            _fattRic = 0

            'nel caso sia in modalita inserimento ricaricho nuovamente
            'l'anagrafica e ricarico le configurazioni del mio documento
            If _modalitaInserimento Then

                'setto l'esito positivo della chiamata al metodo
                err = 0

                '-----------------------------------------------------------------
                'Calcolo la parte di testa del documento e la mostro
                'che normalmente ha tutti i campi di default campi è un documento Nuovo
                'cioè non ancora creato
                '-----------------------------------------------------------------
                _documentoCorrente = GetAnaDocumentoNew(err)
                If err <> 0 Then
                    MSG_ERR(ERROR_GENERAL, True)
                    Exit Sub
                End If
                ShowAnaDocument()

                'leggo e preparo l'anagrafica del cliente associato al documento
                If Not _codCliente.Equals("") Then
                    Call ShowAnaCliente(err)
                    If Not err = 0 Then
                        MSG_ERR(ERROR_GENERAL, True)

                        Exit Sub
                    End If
                End If
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Lets a caller force the unpaid-sale type. It sets Checked and calls the handler without
    ''' checking Enabled. So it also works in modify mode, where the button is disabled; there the
    ''' handler only stores the type.
    ''' </summary>
    Public Sub settaCNRImmediato()
        _rbNonRiscosso.Checked = True
        _rbNonRiscosso_Click(Nothing, Nothing)
    End Sub

    Private Sub _rbNonRiscosso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbNonRiscosso.Click
        Dim err As Short
        Try

            'setto il documentType
            _documentType = ValueDocumentType.NONRISCOSSO
            _fattRic = 0

            'nel caso sia in modalita inserimento ricaricho nuovamente
            'l'anagrafica e ricarico le configurazioni del mio documento
            If _modalitaInserimento Then

                'setto l'esito positivo della chiamata al metodo
                err = 0

                '-----------------------------------------------------------------
                'Calcolo la parte di testa del documento e la mostro
                'che normalmente ha tutti i campi di default campi è un documento Nuovo
                'cioè non ancora creato
                '-----------------------------------------------------------------
                _documentoCorrente = GetAnaDocumentoNew(err)
                If err <> 0 Then
                    MSG_ERR(ERROR_GENERAL, True)
                    Exit Sub
                End If
                ShowAnaDocument()

                'leggo e preparo l'anagrafica del cliente associato al documento
                If Not _codCliente.Equals("") Then
                    Call ShowAnaCliente(err)
                    If Not err = 0 Then
                        MSG_ERR(ERROR_GENERAL, True)

                        Exit Sub
                    End If
                End If
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _rbRicevuta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbRicevuta.Click
        Dim err As Short
        Try

            'setto il documentType
            _documentType = ValueDocumentType.TICKET
            _fattRic = 0

            'nel caso sia in modalita inserimento ricaricho nuovamente
            'l'anagrafica e ricarico le configurazioni del mio documento
            If _modalitaInserimento Then

                'setto l'esito positivo della chiamata al metodo
                err = 0

                '-----------------------------------------------------------------
                'Calcolo la parte di testa del documento e la mostro
                'che normalmente ha tutti i campi di default campi è un documento Nuovo
                'cioè non ancora creato
                '-----------------------------------------------------------------
                _documentoCorrente = GetAnaDocumentoNew(err)
                If err <> 0 Then
                    MSG_ERR(ERROR_GENERAL, True)
                    Exit Sub
                End If
                ShowAnaDocument()

                'leggo e preparo l'anagrafica del cliente associato al documento
                If Not _codCliente.Equals("") Then
                    Call ShowAnaCliente(err)
                    If Not err = 0 Then
                        MSG_ERR(ERROR_GENERAL, True)

                        Exit Sub
                    End If
                End If
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _rbCarteValori_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbCarteValori.Click
        Dim err As Short
        Try

            'setto il documentType
            _documentType = ValueDocumentType.CARTEVALORI
            _fattRic = 0

            'nel caso sia in modalita inserimento ricaricho nuovamente
            'l'anagrafica e ricarico le configurazioni del mio documento
            If _modalitaInserimento Then

                'setto l'esito positivo della chiamata al metodo
                err = 0

                '-----------------------------------------------------------------
                'Calcolo la parte di testa del documento e la mostro
                'che normalmente ha tutti i campi di default campi è un documento Nuovo
                'cioè non ancora creato
                '-----------------------------------------------------------------
                _documentoCorrente = GetAnaDocumentoNew(err)
                If err <> 0 Then
                    MSG_ERR(ERROR_GENERAL, True)
                    Exit Sub
                End If
                ShowAnaDocument()

                'leggo e preparo l'anagrafica del cliente associato al documento
                If Not _codCliente.Equals("") Then
                    Call ShowAnaCliente(err)
                    If Not err = 0 Then
                        MSG_ERR(ERROR_GENERAL, True)

                        Exit Sub
                    End If
                End If
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _rbAttestatoVendita_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rbAttestatoVendita.Click
        Dim err As Short
        Try

            'setto il documentType
            _documentType = ValueDocumentType.ATTESTATOVENDITA
            _fattRic = 0

            'nel caso sia in modalita inserimento ricaricho nuovamente
            'l'anagrafica e ricarico le configurazioni del mio documento
            If _modalitaInserimento Then

                'setto l'esito positivo della chiamata al metodo
                err = 0

                '-----------------------------------------------------------------
                'Calcolo la parte di testa del documento e la mostro
                'che normalmente ha tutti i campi di default campi è un documento Nuovo
                'cioè non ancora creato
                '-----------------------------------------------------------------
                _documentoCorrente = GetAnaDocumentoNew(err)
                If err <> 0 Then
                    MSG_ERR(ERROR_GENERAL, True)
                    Exit Sub
                End If
                ShowAnaDocument()

                'leggo e preparo l'anagrafica del cliente associato al documento
                If Not _codCliente.Equals("") Then
                    Call ShowAnaCliente(err)
                    If Not err = 0 Then
                        MSG_ERR(ERROR_GENERAL, True)

                        Exit Sub
                    End If
                End If
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as _rbFattura_Click, plus _fattRic = 1 at the end.
    ''' </summary>
    Private Sub _rbFattA42_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rbFattA42.Click
        Dim err As Short
        Try

            'setto il documentType
            _documentType = ValueDocumentType.INVOICE

            'nel caso sia in modalita inserimento ricaricho nuovamente
            'l'anagrafica e ricarico le configurazioni del mio documento
            If _modalitaInserimento Then

                'setto l'esito positivo della chiamata al metodo
                err = 0

                '-----------------------------------------------------------------
                'Calcolo la parte di testa del documento e la mostro
                'che normalmente ha tutti i campi di default campi è un documento Nuovo
                'cioè non ancora creato
                '-----------------------------------------------------------------
                _documentoCorrente = GetAnaDocumentoNew(err)
                If err <> 0 Then
                    MSG_ERR(ERROR_GENERAL, True)
                    Exit Sub
                End If
                ShowAnaDocument()

                'leggo e preparo l'anagrafica del cliente associato al documento
                If Not _codCliente.Equals("") Then
                    Call ShowAnaCliente(err)
                    If Not err = 0 Then
                        MSG_ERR(ERROR_GENERAL, True)

                        Exit Sub
                    End If
                End If
            End If
            ' Reached only when no step above exited early, so a failure loading the header or the
            ' customer leaves _fattRic unchanged. Otherwise it becomes 1, in insert and modify
            ' mode alike. Setting _fattRic is the only thing that separates this handler from
            ' _rbFattura_Click, which stores the same INVOICE type. The constructor starts
            ' _fattRic at 0.
            _fattRic = 1

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

End Class
