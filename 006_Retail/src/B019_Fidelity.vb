''' <summary>
''' Looks up a fidelity card by barcode against a bill total supplied by the caller and fills the
''' form with the card's figures according to its type and unit. The operator can then move value on
''' the card through the keypad, hand the card back to the calling A012_Scontrino as a payment,
''' print a coupon, or print a report and then clear the card. datiFidelity is the hub: it fills the
''' private fields (_codiceFidelity, _idTipo, _idUnita, _okCardForSell and the text boxes) that the
''' buttons read later. It runs again after each successful keypad movement to refresh them. The
''' receipt, document and coupon buttons and the keypad are enabled only after a lookup returns 1.
''' </summary>
Public Class B019_Fidelity
    ''' <summary>
    ''' Resizing helper built in the constructor from the form and its 580x410 design size;
    ''' FormClosed disposes it and sets it back to Nothing.
    ''' </summary>
    Private _CLSrescaleForm As ElriTor.GestioneRidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "B019_Fidelity" '10
    ''' <summary>
    ''' Every text key passed to _DG in this class begins with these same four characters.
    ''' </summary>
    Private Const MSGPREFX As String = "0031"          '4
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing
    ''' <summary>
    ''' Added to the title-height and border-width values given to the resize helper; both offsets
    ''' are forced to 0 when the form has no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    ''' <summary>
    ''' Holds the printer-configuration and coupon-text tables filled by InviaStampaDatiFidelity;
    ''' each fill clears its named table first, so repeated prints do not append rows.
    ''' </summary>
    Private _ds As DataSet
    Private _da As SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Connection shared by datiFidelity and movimentoFidelity, created on first use; each call
    ''' resets its connection string, opens it and hands it to CheckConnection in its Finally block.
    ''' </summary>
    Private _conn As SqlClient.SqlConnection
    ''' <summary>
    ''' Card code read by the last successful lookup; movements and the clear procedure are keyed on
    ''' it, and the charge path refuses to continue while it is empty.
    ''' </summary>
    Private _codiceFidelity As String = ""
    Private _valoreDopoRicarica As Decimal
    ''' <summary>
    ''' Working bill total used for every card figure; for point cards datiFidelity replaces it with
    ''' the converted value, while _totaleContoEuro keeps the original amount.
    ''' </summary>
    Private _totaleContoPassato As Decimal
    Private _totaleContoEuro As Decimal
    ''' <summary>
    ''' Barcode accepted by the last successful lookup; cleared when a lookup fails, and used to
    ''' refresh the card after movements and to filter the report queries.
    ''' </summary>
    Private _barcodeFidelity As String = ""
    Private _codiceCliente As String = ""
    Private _denominazioneCliente As String = ""
    ''' <summary>
    ''' Computed per card type in datiFidelity and passed unchanged to the caller when the card is
    ''' charged.
    ''' </summary>
    Private _okCardForSell As Boolean = False
    Private _stampaFidelity As Boolean = True
    ''' <summary>
    ''' Card type taken from IDTIPOLOGIA, in the range 1 to 5, with type 6 folded into 1; it decides
    ''' the message built for the caller and what the coupon prints.
    ''' </summary>
    Private _idTipo As Integer = 1
    Private _idUnita As Integer = 1
    ''' <summary>
    ''' Kept as text; only type 2 cards fill it, and the coupon button prints it for that type.
    ''' </summary>
    Private _residuoCorrente As String = ""
    ''' <summary>
    ''' Chooses the operation code sent by the keypad OK key: True (the default) sends 2, False
    ''' sends 5; the Carica and Scarica buttons toggle it.
    ''' </summary>
    Private _modeCaricaTastierinoFidelity As Boolean = True
    Private _IDimpronta As Integer = -1
#Region "Gestione eventi della form"
    ''' <summary>
    ''' Builds the form, attaches it to the MDI container when one is given, and then tries the
    ''' barcode passed in; totaleConto seeds both bill totals before that first lookup.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal totaleConto As Decimal, ByVal barcodeFidelity As String)
        Try
            ' INIZIALIZZAZIONI.
            '___________________________________________________________________
            Me.InitializeComponent()
            ' The charge buttons cast this object to A012_Scontrino, so the caller must be of that
            ' type for them to work.
            _chiamante = chiamante
            ' SETTAGGI per la gestione della form come MDI.
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY
            ' SETTAGGI per il ridimensionamento della form.
            With Me
                .Width = 580
                .Height = 410
                .Font = New System.Drawing.Font(Me.Font.FontFamily, 8.25D, Me.Font.Style)
                .Location = New Point(222, 164)
                ' Without a container the offsets are zeroed here, before the resize helper below
                ' reads them.
                If Not IsNothing(_contenitoreMDI) Then
                    .MdiParent = _contenitoreMDI
                Else
                    _offsetMDIX = 0
                    _offsetMDIY = 0
                End If
            End With
            ' The last two arguments repeat the 580x410 size set just above, so change both places
            ' together.
            _CLSrescaleForm = New ElriTor.GestioneRidimensionamentoForm( _
                Me, _
                1024, _
                768, _
                ElriTor.Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                ElriTor.Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                ElriTor.Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, _
                ElriTor.Libreria_Impostazioni._VG_SCALING_offsetFonts, _
                ElriTor.Libreria_Impostazioni._VG_SCALING_antisbordo, _
                580, _
                410)
            ' CARICAMENTO delle immagini.
            '___________________________________________________________________
            CaricaImmagini()
            ' CARICAMENTO dei testi.
            '___________________________________________________________________
            CaricaTesti()
            ' Stato dell'errore della Form
            '___________________________________________________________________
            If ElriTor.Libreria_Impostazioni._VG_errMode = &H90 Then
            End If
            ' When this setting is False the clear-card button is both disabled and hidden, so the
            ' report-and-clear path cannot be reached.
            If ElriTor.Libreria_Impostazioni._VG_CLEAR_FIDELITY_VISIBLE = False Then
                _bn_clear_Card.Enabled = False
                _bn_clear_Card.Visible = False
            End If
            ' INIZIALIZZAZIONE delle variabili della form.
            '___________________________________________________________________
            _ds = New DataSet
            ' Binds the keypad to _txtRicarica; tastoOkPressed later parses that box with
            ' Decimal.Parse.
            _ctrlTastierino.Valore = _txtRicarica
            ' Both totals must be set before datiFidelity runs below, because it converts from
            ' _totaleContoEuro and computes every figure from _totaleContoPassato.
            _totaleContoPassato = totaleConto
            _totaleContoEuro = totaleConto
            _codiceFidelity = ""
            _txtBarcode.Text = barcodeFidelity
            _barcodeFidelity = barcodeFidelity
            ' A barcode is accepted only when datiFidelity returns 1, which happens when the
            ' procedure returned at least one row without an exception. And evaluates both
            ' operands, so an empty barcode still runs the lookup, but the empty check rejects it
            ' anyway.
            If _barcodeFidelity <> "" And datiFidelity(_barcodeFidelity) = 1 Then
                _txtBarcode.ReadOnly = True
                _bnAddebitaScontrino.Enabled = True
                _bnAddebitaDocumento.Enabled = True
                _bnStampaTagliando.Enabled = True
                _ctrlTastierino.Enabled = True
            Else
                ' On failure the barcode is wiped and the card controls are locked, and focus goes
                ' to the barcode box so the operator can scan again.
                _barcodeFidelity = ""
                _txtBarcode.Text = ""
                _bnAddebitaScontrino.Enabled = False
                _bnAddebitaDocumento.Enabled = False
                _bnStampaTagliando.Enabled = False
                _ctrlTastierino.Enabled = False
                _txtBarcode.Focus()
            End If
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Sets the title and each caption from _DG with keys 00310001 to 00310019; the title gets
    ''' three leading spaces in front of its text.
    ''' </summary>
    Private Sub CaricaTesti()
        Try
            With Me
                .Text = "   " + ElriTor.Libreria_Impostazioni._DG("00310001")
                ._bnStampaTagliando.Text = ElriTor.Libreria_Impostazioni._DG("00310002")
                ._bnAddebitaDocumento.Text = ElriTor.Libreria_Impostazioni._DG("00310003")
                ._bnAddebitaScontrino.Text = ElriTor.Libreria_Impostazioni._DG("00310004")
                ._bnAnnulla.Text = ElriTor.Libreria_Impostazioni._DG("00310005")
                ._grbFidelity.Text = ElriTor.Libreria_Impostazioni._DG("00310006")
                ._grbRicarica.Text = ElriTor.Libreria_Impostazioni._DG("00310007")
                ._lblResiduoRossaFidelity.Text = ElriTor.Libreria_Impostazioni._DG("00310008")
                ._lblBarcode.Text = ElriTor.Libreria_Impostazioni._DG("00310009")
                ._lblFidoMassimo.Text = ElriTor.Libreria_Impostazioni._DG("00310010")
                ._lblNuovoValore.Text = ElriTor.Libreria_Impostazioni._DG("00310011")
                ._lblCliente.Text = ElriTor.Libreria_Impostazioni._DG("00310012")
                ._lblValoreCorrente.Text = ElriTor.Libreria_Impostazioni._DG("00310013")
                ._lblTipologia.Text = ElriTor.Libreria_Impostazioni._DG("00310014")
                ._lblUnitaMisura.Text = ElriTor.Libreria_Impostazioni._DG("00310015")
                ' This box is the keypad value that tastoOkPressed parses; it is reset to "0"
                ' after each movement attempt that gets past parsing.
                ._txtRicarica.Text = ElriTor.Libreria_Impostazioni._DG("00310016")
                ._bnCarica.Text = ElriTor.Libreria_Impostazioni._DG("00310017")
                ._bnScarica.Text = ElriTor.Libreria_Impostazioni._DG("00310018")
                ._bnAddebitaCNR.Text = ElriTor.Libreria_Impostazioni._DG("00310019")
            End With
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Disposes the resize helper and then runs Clean_GC; a False result is turned into an
    ''' exception so that it reaches the same error display.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' DISTRUZIONE della gestione del ridimensionamento.
            '___________________________________________________________________
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            ' PULIZIA della memoria dopo la chiusura della maschera.
            '___________________________________________________________________
            If Not ElriTor.GestioneMemoria.Clean_GC() Then Throw New Exception(ElriTor.Libreria_Impostazioni.ERROR_CLEAR_HM)
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
#End Region
#Region "Gestione eventi e controlli"
    Private Sub _bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            ' Chiusura maschera.
            '___________________________________________________________________
            Me.Close()
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Enter in a non-empty barcode box runs the same lookup and enable/disable logic as the
    ''' constructor, so a card can be read after the form has opened.
    ''' </summary>
    Private Sub _txtCodice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtBarcode.KeyPress
        Try
            ' Gestione del tasto Invio... esegue lo stesso comando del puntuale.
            '___________________________________________________________________
            If e.KeyChar = ChrW(Keys.Enter) And Not _txtBarcode.Text.Equals("") Then
                ' Marks the Enter key as handled so the character is not processed any further by
                ' the text box.
                e.Handled = True
                _barcodeFidelity = _txtBarcode.Text
                If _barcodeFidelity <> "" And datiFidelity(_barcodeFidelity) = 1 Then
                    _txtBarcode.ReadOnly = True
                    _bnAddebitaScontrino.Enabled = True
                    _bnAddebitaDocumento.Enabled = True
                    _bnStampaTagliando.Enabled = True
                    _ctrlTastierino.Enabled = True
                Else
                    ' Unlike the constructor, this failure path does not move focus; the box is
                    ' simply emptied for a new scan.
                    _barcodeFidelity = ""
                    _txtBarcode.Text = ""
                    _bnAddebitaScontrino.Enabled = False
                    _bnAddebitaDocumento.Enabled = False
                    _bnStampaTagliando.Enabled = False
                    _ctrlTastierino.Enabled = False
                End If
            End If
        Catch ex As Exception
            ' Errors here are only traced and not shown to the operator, so a failed lookup that
            ' throws just leaves the controls as they were.
            ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode)
        End Try
    End Sub
    ''' <summary>
    ''' Posts the keypad amount as a movement on the current card, with operation 2 or 5 depending
    ''' on _modeCaricaTastierinoFidelity, not in euro, with no receipt code and mode False. A
    ''' non-zero result is shown through codificaErroreMovimentoFidelity, while 0 re-runs
    ''' datiFidelity so the on-screen figures show the updated card.
    ''' </summary>
    Private Sub _ctrlTastierino_tastoOkPressed() Handles _ctrlTastierino.tastoOkPressed
        Try
            Dim esito As Integer
            If _modeCaricaTastierinoFidelity = True Then
                ' If _txtRicarica does not parse as a Decimal, the exception skips the movement
                ' and the reset below and is only traced.
                esito = movimentoFidelity(_codiceFidelity, Decimal.Parse(_txtRicarica.Text), False, 2, "", False)
                If esito <> 0 Then
                    ElriTor.VisualizzazioneMessaggi.MSG_ERR(codificaErroreMovimentoFidelity(esito), True)
                Else
                    datiFidelity(_barcodeFidelity)
                End If
            Else
                esito = movimentoFidelity(_codiceFidelity, Decimal.Parse(_txtRicarica.Text), False, 5, "", False)
                If esito <> 0 Then
                    ElriTor.VisualizzazioneMessaggi.MSG_ERR(codificaErroreMovimentoFidelity(esito), True)
                Else
                    datiFidelity(_barcodeFidelity)
                End If
            End If
            ' Resets the amount after either outcome, so a failed movement still clears what the
            ' operator typed.
            _txtRicarica.Text = "0"
        Catch ex As Exception
            ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode)
        End Try
    End Sub
    ''' <summary>
    ''' Reads SP_SELECT_DATI_FIDELITY_BYBARCODE and returns 1 when at least one row came back, or -1
    ''' when none did or anything threw. Each row overwrites the fields and the form, so with
    ''' several rows the last one wins. okRead is set only after a row is fully processed, so a
    ''' failure mid-row returns -1 even though some fields have already changed.
    ''' </summary>
    Private Function datiFidelity(ByVal barcodeFidelity As String) As Integer
        Dim ret As Integer = -1
        Dim com As SqlClient.SqlCommand = Nothing
        Try
            ' Recupero dei dati di fidelity.
            '_______________________________

            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            ' The connection string is reassigned on every call, before Open, because the shared
            ' connection is handed to CheckConnection at the end of each use.
            _conn.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Retail)
            _conn.Open()
            com = _conn.CreateCommand
            With com
                .CommandText = "SP_SELECT_DATI_FIDELITY_BYBARCODE"
                .CommandType = CommandType.StoredProcedure
                ElriTor.OLD_FUNCTION.AddParameter(com, "@barcode", ParameterDirection.Input, barcodeFidelity, SqlDbType.NChar, 16)
            End With
            Dim dr As SqlClient.SqlDataReader = com.ExecuteReader
            Dim okRead As Boolean = False
            Do While dr.Read
                _codiceFidelity = dr.Item("CODICEFIDELITY")
                _txtCliente.Text = dr.Item("DENOMINAZIONECLIENTE")
                _denominazioneCliente = dr.Item("DENOMINAZIONECLIENTE")
                _codiceCliente = dr.Item("CODICECLIENTE")
                _txtTipologia.Text = dr.Item("DESCRIZIONETIPOLOGIA")
                _txtUnitaMisura.Text = dr.Item("DESCRIZIONEUNITA")
                _txtValoreCorrente.Text = dr.Item("VALORECORRENTE")
                _txtFidoMassimo.Text = dr.Item("FIDOMASSIMO")
                ' Boolean.Parse needs the column to read as True or False; any other content
                ' throws, and the lookup then returns -1.
                _stampaFidelity = Boolean.Parse(dr.Item("STAMPATAGLIANDO"))
                If dr.Item("IDUNITA") = 2 Then
                    _idUnita = 2
                    ' For cards counted in points (IDUNITA = 2) the bill is converted before any
                    ' other figure is computed: total * PUNTI / EURO, rounded by stdRND. With
                    ' total 25.00, PUNTI 1 and EURO 5 the form works with 5 points. The result
                    ' replaces _totaleContoPassato, so every later figure on this form is in
                    ' points. It is taken from the bill in euro, so a card read again after a
                    ' recharge is not converted twice.
                    _totaleContoPassato = ElriTor.GestioneMatematica.stdRND((_totaleContoEuro * dr.Item("PUNTI")) / dr.Item("EURO"))
                Else
                    ' Unit 1 cards keep _totaleContoPassato as it is and do not reset it from the
                    ' euro total.
                    _idUnita = 1
                End If
                ' Types 1 and 6 share this branch and both become _idTipo 1. The new value is the
                ' current value minus the bill, and the card is sellable while that stays at or
                ' above 0: for example, current 50 and bill 20 give 30.000 and sellable, while
                ' bill 60 gives -10.000 and not sellable.
                If dr.Item("IDTIPOLOGIA").ToString = "1" Or dr.Item("IDTIPOLOGIA").ToString = "6" Then  'FIDELITY A VALORE / DA BUONI
                    _idTipo = 1
                    _lblFidoMassimo.Text = ElriTor.Libreria_Impostazioni._DG("00310504")    ' "Valore iniziale"
                    ' Parses the text just copied from VALORECORRENTE, so the parse follows how
                    ' that column converts to a string.
                    _txtNuovoValore.Text = Format(Decimal.Parse(_txtValoreCorrente.Text) - _totaleContoPassato, "0.000")
                    _lblFidoMassimo.Visible = False
                    _txtFidoMassimo.Visible = False
                    _lblResiduoRossaFidelity.Visible = False
                    _txtResiduoRossaFidelity.Visible = False
                    _lblValoreCorrente.Visible = True
                    _txtValoreCorrente.Visible = True
                    _lblNuovoValore.Visible = True
                    _txtNuovoValore.Visible = True
                    _lblResiduoRossaFidelity.Text = ""
                    ' The residual box is hidden for this type but still receives the new value,
                    ' because impostaPagamentoFidelityNelloScontrino adds its text to the message.
                    _txtResiduoRossaFidelity.Text = _txtNuovoValore.Text
                    If Decimal.Parse(_txtValoreCorrente.Text) - _totaleContoPassato >= 0 Then
                        _okCardForSell = True
                    Else
                        _okCardForSell = False
                    End If
                    gestioneLed(0)
                    _grbRicarica.Enabled = True    ' SE LA TIPOLOGIA PERMETTE LA RICARICA RIAPRO LA PARTE DI TASTIERINO DELLA FORM PER PERMETTERE TALE OPERAZIONE 
                    _pcbLogoCard.Visible = False
                ElseIf dr.Item("IDTIPOLOGIA").ToString = "2" Then                              'FIDELITY A BONUS SU EURO FISSO
                    ' Type 2 counts up towards FIDOMASSIMO. The new value is current plus bill,
                    ' and the card is sellable while that sum does not exceed FIDOMASSIMO: for
                    ' example, max 100, current 70 and bill 25 give 95, sellable, with a residual
                    ' of 5.000; a bill of 35 gives 105, not sellable, with a residual of -5.000.
                    _idTipo = 2
                    _lblFidoMassimo.Text = ElriTor.Libreria_Impostazioni._DG("00310505")    ' "Importo massimo"
                    _txtNuovoValore.Text = Format(Decimal.Parse(_txtValoreCorrente.Text) + _totaleContoPassato, "0.000")
                    _lblFidoMassimo.Visible = True
                    _txtFidoMassimo.Visible = True
                    _lblResiduoRossaFidelity.Visible = True
                    _txtResiduoRossaFidelity.Visible = True
                    _lblValoreCorrente.Visible = False
                    _txtValoreCorrente.Visible = False
                    _lblNuovoValore.Visible = False
                    _txtNuovoValore.Visible = False
                    _lblResiduoRossaFidelity.Text = ElriTor.Libreria_Impostazioni._DG("00310506")
                    ' The Decimal difference is stored into a String without the 0.000 format and
                    ' without subtracting the bill, so in the example above it holds 30 while the
                    ' box shows 5.000; the coupon prints this value.
                    _residuoCorrente = Decimal.Parse(dr.Item("FIDOMASSIMO")) - Decimal.Parse(dr.Item("VALORECORRENTE"))
                    _txtResiduoRossaFidelity.Text = Format(Decimal.Parse(dr.Item("FIDOMASSIMO")) - Decimal.Parse(dr.Item("VALORECORRENTE")) - _totaleContoPassato, "0.000")
                    If Decimal.Parse(_txtValoreCorrente.Text) + _totaleContoPassato > Decimal.Parse(dr.Item("FIDOMASSIMO")) Then ' Importo massimo della card
                        _okCardForSell = False
                    Else
                        _okCardForSell = True
                    End If
                    gestioneLed(0)
                    _grbRicarica.Enabled = True
                    _pcbLogoCard.Visible = False
                ElseIf dr.Item("IDTIPOLOGIA").ToString = "3" Then
                    ' Type 3 adds the bill to the current value and is sellable in every case;
                    ' FIDOMASSIMO is not checked here.
                    _idTipo = 3
                    _lblFidoMassimo.Text = ElriTor.Libreria_Impostazioni._DG("00310507")    'Emessi
                    _txtNuovoValore.Text = Format(Decimal.Parse(_txtValoreCorrente.Text) + _totaleContoPassato, "0.000")
                    _lblFidoMassimo.Visible = False
                    _txtFidoMassimo.Visible = False
                    _lblResiduoRossaFidelity.Visible = False
                    _txtResiduoRossaFidelity.Visible = False
                    _lblValoreCorrente.Visible = True
                    _txtValoreCorrente.Visible = True
                    _lblNuovoValore.Visible = True
                    _txtNuovoValore.Visible = True
                    _lblResiduoRossaFidelity.Text = ""
                    _txtResiduoRossaFidelity.Text = _txtNuovoValore.Text
                    _okCardForSell = True
                    gestioneLed(0)
                    _grbRicarica.Enabled = True
                    _pcbLogoCard.Visible = False
                ElseIf dr.Item("IDTIPOLOGIA").ToString = "4" Then                           ' SE FIDELITY  A SCATTI  E NON HA ANCORA EMESSO IN DATA ODIERNA SCATTI SBLOCCO LINEA F ALTRIMENTI SBLOCCO LINEA VERDE PER NUOVO ACQUISTO
                    ' Type 4 shows 0 as the current value and FIDOMASSIMO minus the bill as the
                    ' residual: for example, 10 and 1 give 9.000. The card is sellable only when
                    ' USATAOGGI is False; the green LED shows when it is sellable and the red LED
                    ' otherwise. Recharging is disabled for this type.
                    _idTipo = 4
                    _lblFidoMassimo.Text = ElriTor.Libreria_Impostazioni._DG("00310508")    ' "Fido massimo Card"
                    _lblFidoMassimo.Visible = True
                    _txtFidoMassimo.Visible = True
                    _lblResiduoRossaFidelity.Visible = True
                    _txtResiduoRossaFidelity.Visible = True
                    _lblValoreCorrente.Visible = True
                    _txtValoreCorrente.Visible = True
                    _lblNuovoValore.Visible = False
                    _txtNuovoValore.Visible = False
                    _txtValoreCorrente.Text = 0
                    _lblResiduoRossaFidelity.Text = ElriTor.Libreria_Impostazioni._DG("00310509")    ' "Visite effettuabili"
                    _txtResiduoRossaFidelity.Text = Format(Decimal.Parse(dr.Item("FIDOMASSIMO")) - _totaleContoPassato, "0.000")
                    _okCardForSell = Not Boolean.Parse(dr.Item("USATAOGGI"))
                    If _okCardForSell = True Then
                        gestioneLed(2)
                    Else
                        gestioneLed(1)
                    End If
                    _grbRicarica.Enabled = False
                    _pcbLogoCard.Visible = True
                ElseIf dr.Item("IDTIPOLOGIA").ToString = "5" Then                           ' SE FIDELITY A SCONTO E CAMBI DELLA LINEA E ROSSA VERDE               
                    ' Type 5 uses the same residual formula as type 4 but is sellable in every
                    ' case, with the green LED on and recharging disabled.
                    _idTipo = 5
                    _lblFidoMassimo.Text = ElriTor.Libreria_Impostazioni._DG("00310510")    ' "Utilizzo totale effettuato max"
                    _lblFidoMassimo.Visible = True
                    _txtFidoMassimo.Visible = True
                    _lblResiduoRossaFidelity.Visible = True
                    _txtResiduoRossaFidelity.Visible = True
                    _lblValoreCorrente.Visible = True
                    _txtValoreCorrente.Visible = True
                    _lblNuovoValore.Visible = False
                    _txtNuovoValore.Visible = False
                    _txtValoreCorrente.Text = 0
                    _lblResiduoRossaFidelity.Text = ElriTor.Libreria_Impostazioni._DG("00310511")    ' "Limite residuo usufruibile"
                    _txtResiduoRossaFidelity.Text = Format(Decimal.Parse(dr.Item("FIDOMASSIMO")) - _totaleContoPassato, "0.000")
                    _okCardForSell = True
                    gestioneLed(2)
                    _grbRicarica.Enabled = False
                    _pcbLogoCard.Visible = True
                End If
                ' A row with an IDTIPOLOGIA outside 1 to 6 leaves the layout as it was, but still
                ' counts as read, so the lookup returns 1.
                okRead = True
            Loop
            ' The reader is closed here on the normal path; the Finally block below deals only
            ' with the connection.
            dr.Close()
            If okRead Then
                ret = 1
            End If
        Catch ex As Exception
            ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode)
        Finally
            If Not IsNothing(_conn) Then
                ElriTor.OLD_FUNCTION.CheckConnection(_conn)
            End If
        End Try
        Return ret
    End Function
    ''' <summary>
    ''' Mode 0 hides both LEDs, and any other value shows them; 1 lights red with green dimmed, 2
    ''' dims red and lights green, and other non-zero values keep the previous colours.
    ''' </summary>
    Private Sub gestioneLed(ByVal mode As Int32)
        If mode = 0 Then
            _lblRedLed.Visible = False
            _lblGreenLed.Visible = False
        Else
            _lblRedLed.Visible = True
            _lblGreenLed.Visible = True
        End If
        Select Case mode
            Case 1
                _lblRedLed.BackColor = Color.Red
                _lblGreenLed.BackColor = Color.FromArgb(255, 0, 64, 0)
            Case 2
                _lblRedLed.BackColor = Color.FromArgb(255, 64, 0, 0)
                _lblGreenLed.BackColor = Color.Lime
        End Select
    End Sub
    Private Function movimentoFidelity(ByVal codiceFidelity As String, ByVal variazione As Decimal, ByVal variazioneInEuro As Boolean, ByVal tipoOperazione As Integer, ByVal codiceScontrino As String, ByVal mode As Boolean) As Integer
        Dim ret As Integer = -1
        Dim com As SqlClient.SqlCommand = Nothing
        ' These four are replaced by the parameters that AddParameter returns, so their Value can
        ' be read once ExecuteNonQuery has run.
        Dim ESITO As New SqlClient.SqlParameter
        Dim NUOVOVALORE As New SqlClient.SqlParameter
        Dim RESIDUO As New SqlClient.SqlParameter
        Dim scattibonus As New SqlClient.SqlParameter
        Try
            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Retail)
            _conn.Open()
            com = _conn.CreateCommand
            With com
                .CommandText = "SP_INSERT_MOVIMENTI_FIDELITY" ' Nome della stored procedure.
                .CommandType = CommandType.StoredProcedure
                ' Root and company codes are upper-cased before being sent; the company code goes
                ' both in @keyaz (3 characters) and @codAzienda (16 characters).
                ElriTor.OLD_FUNCTION.AddParameter(com, "@key", ParameterDirection.Input, ElriTor.AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
                ElriTor.OLD_FUNCTION.AddParameter(com, "@keyaz", ParameterDirection.Input, ElriTor.AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                ElriTor.OLD_FUNCTION.AddParameter(com, "@code", ParameterDirection.Input, codiceFidelity, SqlDbType.NChar, 16)
                ElriTor.OLD_FUNCTION.AddParameter(com, "@variazione", ParameterDirection.Input, variazione, SqlDbType.Float, 0)
                ElriTor.OLD_FUNCTION.AddParameter(com, "@variazioneInEuro", ParameterDirection.Input, variazioneInEuro, SqlDbType.Bit, 0)
                ElriTor.OLD_FUNCTION.AddParameter(com, "@tipoOperazione", ParameterDirection.Input, tipoOperazione, SqlDbType.TinyInt, 0)
                ElriTor.OLD_FUNCTION.AddParameter(com, "@codScontrino", ParameterDirection.Input, codiceScontrino, SqlDbType.NChar, 16)
                ElriTor.OLD_FUNCTION.AddParameter(com, "@mode", ParameterDirection.Input, mode, SqlDbType.Bit, 0)
                ElriTor.OLD_FUNCTION.AddParameter(com, "@codAzienda", ParameterDirection.Input, ElriTor.AppParameters.Azienda.ToUpper, SqlDbType.NChar, 16)
                ESITO = ElriTor.OLD_FUNCTION.AddParameter(com, "@esito", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                NUOVOVALORE = ElriTor.OLD_FUNCTION.AddParameter(com, "@nuovoValoreCorrente", ParameterDirection.Output, 0, SqlDbType.Float, 0)
                RESIDUO = ElriTor.OLD_FUNCTION.AddParameter(com, "@residuo", ParameterDirection.Output, 0, SqlDbType.Float, 0)
                scattibonus = ElriTor.OLD_FUNCTION.AddParameter(com, "@scattiBonus", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                ElriTor.OLD_FUNCTION.AddParameter(com, "@utente", ParameterDirection.Input, ElriTor.Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
                ElriTor.OLD_FUNCTION.AddParameter(com, "@codPostazione", ParameterDirection.Input, ElriTor.AppParameters.Postazione, SqlDbType.NChar, 10)
                com.ExecuteNonQuery()
            End With
            If Not IsDBNull(ESITO.Value) Then
                ret = ESITO.Value
            End If
            If Not IsDBNull(NUOVOVALORE.Value) Then
                _valoreDopoRicarica = NUOVOVALORE.Value
            Else
                _valoreDopoRicarica = 0
            End If
            ' A bonus message appears whenever @scattiBonus is positive. With esito 1 a fixed
            ' one-bonus text is shown; otherwise the count comes first, for example 3 gives "3"
            ' followed by the 00310513 text. Esito 1 is non-zero, so tastoOkPressed then also
            ' shows the generic error text.
            If Not IsDBNull(scattibonus.Value) AndAlso scattibonus.Value > 0 Then
                If ESITO.Value = 1 Then
                    ElriTor.VisualizzazioneMessaggi.MSG_INFO("1 Bonus ottenuto!!!" + ElriTor.Libreria_Impostazioni._DG("00310512"), True)
                Else
                    ElriTor.VisualizzazioneMessaggi.MSG_INFO(scattibonus.Value.ToString + ElriTor.Libreria_Impostazioni._DG("00310513"), True)
                End If
            End If
        Catch ex As Exception
            ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode)
        Finally
            If Not IsNothing(_conn) Then
                ElriTor.OLD_FUNCTION.CheckConnection(_conn)
            End If
        End Try
        Return ret
    End Function
    ''' <summary>
    ''' Maps movement codes to message texts; any code not listed, including -1 and 1, keeps the
    ''' generic text from key 00310515.
    ''' </summary>
    Private Function codificaErroreMovimentoFidelity(ByVal codiceErrore As Integer) As String
        Dim ritorno As String = ElriTor.Libreria_Impostazioni._DG("00310515") '"Errore Generico Durante il Movimento"
        Select Case codiceErrore
            Case 2 ' PREGRESSO
                ritorno = ElriTor.Libreria_Impostazioni._DG("00310516")    ' "Fidelity card già utilizzata durante Giornata Pregressa"
            Case 5 ' PREGRESSO
                ritorno = ElriTor.Libreria_Impostazioni._DG("00310517")    '"Fidelity card già utilizzata Oggi"
            Case 10 ' FIDO
                ritorno = ElriTor.Libreria_Impostazioni._DG("00310518")    ' "Superamento Val. Fido Massimo"
            Case 20 ' FIDO
                ritorno = ElriTor.Libreria_Impostazioni._DG("00310519")    '"Superamento Giorni Validità"
            Case 40 ' FIDO
                ritorno = ElriTor.Libreria_Impostazioni._DG("00310520")    ' "Fidelity in scadenza"
            Case 50 ' FIDO
                ritorno = ElriTor.Libreria_Impostazioni._DG("00310521")    '"Fidelity in stato scaduta"
            Case 100 ' FIDO
                ritorno = ElriTor.Libreria_Impostazioni._DG("00310522")    ' "Ricarica limitabile SOLO TRAMITE CASSA"
            Case 110 ' FIDO
                ritorno = ElriTor.Libreria_Impostazioni._DG("00310523")     ' "Architettura Integrata Fidelity Card a Disposizione"
            Case 120 ' FIDO
                ritorno = ElriTor.Libreria_Impostazioni._DG("00310524")
            Case 200 ' FIDO
                ritorno = ElriTor.Libreria_Impostazioni._DG("00310525")
            Case 250 ' FIDO
                ritorno = ElriTor.Libreria_Impostazioni._DG("00310526")
        End Select
        Return ritorno
    End Function
    ''' <summary>
    ''' The three charge buttons differ only in their flags: receipt passes False/False, document
    ''' passes True/False and the CNR button passes True/True.
    ''' </summary>
    Private Sub _bnAddebitaScontrino_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAddebitaScontrino.Click
        impostaPagamentoFidelityNelloScontrino(False, False)
    End Sub
    Private Sub _bnAddebitaDocumento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAddebitaDocumento.Click
        impostaPagamentoFidelityNelloScontrino(True, False)
    End Sub
    Private Sub _bnAddebitaCNR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAddebitaCNR.Click
        impostaPagamentoFidelityNelloScontrino(True, True)
    End Sub
    ''' <summary>
    ''' Hands the card to the calling A012_Scontrino and closes the form, but only when a card code
    ''' is loaded; otherwise it shows the 00310530 message and stays open. The message combines the
    ''' current value text and the residual text. Types 4 and 5 replace it with a residual-only
    ''' message and also send the residual as a number; other types send 0.
    ''' </summary>
    Private Sub impostaPagamentoFidelityNelloScontrino(ByVal emettiDocumento As Boolean, Optional ByVal CNRImmediato As Boolean = False)
        If _codiceFidelity <> "" Then
            Dim messaggio As String = ElriTor.Libreria_Impostazioni._DG("00310527") _
                                    + _txtValoreCorrente.Text _
                                    + ElriTor.Libreria_Impostazioni._DG("00310528") + _txtResiduoRossaFidelity.Text
            Dim residuoDecimal As Decimal = 0
            If _idTipo = 4 Or _idTipo = 5 Then
                messaggio = ElriTor.Libreria_Impostazioni._DG("00310529") _
                            + _txtResiduoRossaFidelity.Text
                ' Parses back the 0.000-formatted residual that datiFidelity wrote, so "9.000"
                ' becomes 9.
                residuoDecimal = Decimal.Parse(_txtResiduoRossaFidelity.Text)
            End If
            CType(_chiamante, A012_Scontrino).impostaPagamentoFidelityInScontrino(_codiceFidelity, _codiceCliente, _denominazioneCliente, emettiDocumento, messaggio, _okCardForSell, _stampaFidelity, _idTipo, _idUnita, _barcodeFidelity, residuoDecimal, CNRImmediato)
            ' Closes only after the caller has received the card data, so the caller can continue
            ' with the payment.
            Close()
        Else
            ElriTor.VisualizzazioneMessaggi.MSG_INFO(ElriTor.Libreria_Impostazioni._DG("00310530"), True)
        End If
    End Sub
    ''' <summary>
    ''' Types 1 and 3 print the current value text, and type 2 prints _residuoCorrente; types 4 and
    ''' 5 print nothing. The text is converted implicitly to the Decimal parameter.
    ''' </summary>
    Private Sub _bnStampaTagliando_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnStampaTagliando.Click
        If _idTipo = 1 Or _idTipo = 3 Then
            InviaStampaDatiFidelity(ElriTor.AppParameters.Postazione, _txtCliente.Text, _txtBarcode.Text, _idUnita, _idTipo, _txtValoreCorrente.Text)
            ' "Valore iniziale"
        ElseIf _idTipo = 2 Then
            ' "Importo massimo"
            InviaStampaDatiFidelity(ElriTor.AppParameters.Postazione, _txtCliente.Text, _txtBarcode.Text, _idUnita, _idTipo, _residuoCorrente.ToString)
        End If
    End Sub
    ''' <summary>
    ''' Works in two steps on one command: it first fills the default printer configuration for the
    ''' station, then reuses the command for the coupon text. It then waits until the printer check
    ''' reports 0 and sends both tables to _StampaLibera. Any exception is shown to the operator,
    ''' and the local connection is handed to CheckConnection in Finally.
    ''' </summary>
    Private Sub InviaStampaDatiFidelity(ByVal CodPostazione As String, ByVal denominazioneCliente As String, ByVal barcode As String, ByVal idUnita As Integer, ByVal idTipo As Integer, ByVal valore As Decimal)
        Dim conn As SqlClient.SqlConnection = Nothing
        Dim com As SqlClient.SqlCommand = Nothing
        Try
            If IsNothing(conn) Then conn = New SqlClient.SqlConnection
            conn.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Retail)
            conn.Open()
            Dim rulloParam As SqlClient.SqlParameter = Nothing
            com = conn.CreateCommand
            With com
                .CommandType = CommandType.StoredProcedure
                ElriTor.OLD_FUNCTION.AddParameter(com, "@CODPOSTAZIONE", ParameterDirection.Input, CodPostazione, SqlDbType.NChar, 10)
                rulloParam = ElriTor.OLD_FUNCTION.AddParameter(com, "@MINRULLO", ParameterDirection.Output, 0, SqlDbType.Int, 0)
            End With
            ' The adapter wraps this command object itself, so changing CommandText and the
            ' parameters afterwards retargets the second Fill as well.
            _da = New SqlClient.SqlDataAdapter(com)
            com.CommandText = "SP_REGISTRATORI_MISCONF_DEFAULT"
            If _ds.Tables.Contains("TabellaRegistratoreDefault") Then _ds.Tables("TabellaRegistratoreDefault").Clear()
            _da.Fill(_ds, "TabellaRegistratoreDefault")
            ' Fill adds the table only when the procedure returns a result set; without one, the
            ' method returns before any text is fetched or printed.
            If Not _ds.Tables.Contains("TabellaRegistratoreDefault") Then
                Exit Sub
            Else
                com.CommandText = "SP_SELECT_STAMPA_TAGLIANDO_FIDELITY"
                com.CommandTimeout = 0
                ' Clearing the parameters keeps @CODPOSTAZIONE and @MINRULLO from being sent to
                ' the coupon procedure.
                com.Parameters.Clear()
                ElriTor.OLD_FUNCTION.AddParameter(com, "@denominazioneCliente", ParameterDirection.Input, denominazioneCliente, SqlDbType.VarChar, 100)
                ElriTor.OLD_FUNCTION.AddParameter(com, "@barcode", ParameterDirection.Input, barcode, SqlDbType.NVarChar, 50)
                ElriTor.OLD_FUNCTION.AddParameter(com, "@idUnita", ParameterDirection.Input, idUnita, SqlDbType.TinyInt, 0)
                ElriTor.OLD_FUNCTION.AddParameter(com, "@idTipo", ParameterDirection.Input, idTipo, SqlDbType.TinyInt, 0)
                ElriTor.OLD_FUNCTION.AddParameter(com, "@valore", ParameterDirection.Input, valore, SqlDbType.Float, 0)
                ElriTor.OLD_FUNCTION.AddParameter(com, "@variazione", ParameterDirection.Input, 0, SqlDbType.Decimal, 0)
                ElriTor.OLD_FUNCTION.AddParameter(com, "@motivostampa", ParameterDirection.Input, 0, SqlDbType.TinyInt, 0)
                If _ds.Tables.Contains("TabellaStringhe") Then _ds.Tables("TabellaStringhe").Clear()
                _da.Fill(_ds, "TabellaStringhe")
                Dim stampaerr As Integer
                Dim MessageErrStmpante As String
                ' Repeats the printer check and shows each error it decodes; the loop ends only on
                ' a 0 result or an exception.
                Do
                    stampaerr = LibreriaRegistratori.Plancia._Controllo(_ds.Tables("TabellaRegistratoreDefault"), True)
                    If stampaerr > 0 Then
                        MessageErrStmpante = LibreriaRegistratori.Plancia._DecodeERR(stampaerr)   ' MESSAGGIO DI ERRORE IN TEMPO REALE
                        ElriTor.VisualizzazioneMessaggi.MSG_ERR(MessageErrStmpante, True)
                    End If
                Loop Until stampaerr = 0
                LibreriaRegistratori.Plancia._StampaLibera(_ds.Tables("TabellaRegistratoreDefault"), _ds.Tables("TabellaStringhe"))
                _ds.Tables("TabellaRegistratoreDefault").Dispose()
                _ds.Tables("TabellaStringhe").Dispose()
            End If
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        Finally
            ElriTor.OLD_FUNCTION.CheckConnection(conn)
        End Try
    End Sub
    ''' <summary>
    ''' Switches the keypad to operation 5 and swaps which of the two buttons is visible, so the
    ''' visible button is always the one that switches back.
    ''' </summary>
    Private Sub _bnCarica_Click(sender As System.Object, e As System.EventArgs) Handles _bnCarica.Click
        _modeCaricaTastierinoFidelity = False
        _bnCarica.Visible = False
        _bnScarica.Visible = True
    End Sub
    ''' <summary>
    ''' Restores operation 2, the default set at construction.
    ''' </summary>
    Private Sub _bnScarica_Click(sender As System.Object, e As System.EventArgs) Handles _bnScarica.Click
        _modeCaricaTastierinoFidelity = True
        _bnCarica.Visible = True
        _bnScarica.Visible = False
    End Sub

    ''' <summary>
    ''' Clearing needs a barcode, a customer code and a card code, all loaded by a successful
    ''' lookup. It prints the report first, asks the operator to confirm that it printed, and closes
    ''' the form only when ClearFidelity returns True. Exceptions from both steps are shown here.
    ''' </summary>
    Private Sub _bn_clear_Card_Click(sender As System.Object, e As System.EventArgs) Handles _bn_clear_Card.Click
        Try

            If _barcodeFidelity <> "" And _codiceCliente <> "" And _codiceFidelity <> "" Then
                StampaForClearFidelity()

                If MessageBox.Show("Il Documento è stato Stampato correttamente?", "", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    If ClearFidelity() Then
                        Me.Close()
                    End If
                End If
            Else
                ElriTor.VisualizzazioneMessaggi.MSG_INFO("Nessuna Card Selezionata!", True)
            End If
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Makes sure the station's secondary database is attached, attaching it here if needed and
    ''' remembering that with attachDone. It then builds the report parameters and header from the
    ''' card's history from 1900-01-01 to the end of today, and loads the detail table. It detaches
    ''' only what it attached itself and shows the report modally. Exceptions are rethrown to the
    ''' click handler.
    ''' </summary>
    Private Sub StampaForClearFidelity()

        Dim attachMain As Boolean = False
        Dim attachDone As Boolean = False

        Try
            If ElriTor.GestioneDBSecondario.getAttachState(ElriTor.AppParameters.Postazione) Then
                attachMain = True
            ElseIf ElriTor.GestioneDBSecondario.setAttachDetach(ElriTor.AppParameters.Postazione) Then
                attachDone = True
            End If
            If ElriTor.GestioneDBSecondario.getAttachState(ElriTor.AppParameters.Postazione) Then
                Dim dataIni As Date = New Date(1900, 1, 1, 0, 0, 0)
                Dim dataFin As Date = New Date(Now.Year, Now.Month, Now.Day, 23, 59, 59)

                ' The upper bound 8 gives nine slots, 0 to 8, one for each parameter filled below.
                Dim lista(8) As ElriTor.Values.ParametroReport
                lista(0).NomeCampo = "dataFine"
                lista(0).Valore = dataFin.ToString

                lista(1).NomeCampo = "nomeRagioneSociale"
                lista(1).Valore = ElriTor.AppParameters.Proprietario

                ' The header query runs twice, once for the count and once for the loop; slots 2
                ' to 8 are filled only when it returns exactly one row, and are otherwise left at
                ' their defaults.
                If GetDatiForIntestazioneStampaClearFidelity(dataIni, dataFin).Rows.Count = 1 Then
                    For Each r As DataRow In GetDatiForIntestazioneStampaClearFidelity(dataIni, dataFin).Rows
                        lista(2).NomeCampo = "DENOMINAZIONE"
                        lista(2).Valore = r.Item("DENOMINAZIONE")

                        lista(3).NomeCampo = "BARCODE"
                        lista(3).Valore = r.Item("BARCODE")

                        lista(4).NomeCampo = "VALORECORRENTE"
                        lista(4).Valore = r.Item("VALORECORRENTE")

                        lista(5).NomeCampo = "FIDOMASSIMO"
                        lista(5).Valore = r.Item("FIDOMASSIMO")

                        lista(6).NomeCampo = "UNITA"
                        lista(6).Valore = r.Item("UNITA")

                        lista(7).NomeCampo = "TIPO"
                        lista(7).Valore = r.Item("TIPO")

                        lista(8).NomeCampo = "TOTALEACQUISTI"
                        lista(8).Valore = r.Item("TOTALEACQUISTI")
                    Next
                End If

                ' SETTAGGIO delle variabili locali.
                '------------------------------------------------------------------
                Dim ds As New DataSet("SETDATI")
                ds.Tables.Add(GetDatiForStampaClearFidelity(dataIni, dataFin))
                ' Detaches only when this method did the attaching, so an attach that was already
                ' in place stays; the detail data is already held in ds at this point.
                If attachDone Then
                    Dim detach As Boolean = ElriTor.GestioneDBSecondario.setAttachDetach(ElriTor.AppParameters.Postazione)
                End If
                Dim ReportToView As New NuovaReportViewer
                Dim reportEX = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\STAMPE_FIDELITY Templates\" + "ReportForClearfidelity.rpt"
                ReportToView.VisualizzaReport(reportEX, lista, ds, "")
                ' The viewer is modal, so the print-confirmation question in the click handler
                ' appears only after it closes.
                ReportToView.ShowDialog(Me)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Function GetDatiForStampaClearFidelity(ByVal dataIni As Date, ByVal dataFin As Date) As DataTable
        Dim conn As New SqlClient.SqlConnection
        Dim com As SqlClient.SqlCommand = Nothing
        Dim tmp As SqlClient.SqlDataAdapter = Nothing
        Dim dt As New DataTable("RPT_CLEAR_FIDELITY")
        Try
            If IsNothing(conn) Then conn = New SqlClient.SqlConnection
            conn.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Retail)
            conn.Open()
            com = conn.CreateCommand
            With com
                .CommandTimeout = 0
                .CommandText = "SP_STAT_VENDITE_WITH_FIDELITY_FROM_SCONTRINO"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
                ElriTor.OLD_FUNCTION.AddParameter(com, "@initdate", ParameterDirection.Input, dataIni, SqlDbType.SmallDateTime, 0)
                ElriTor.OLD_FUNCTION.AddParameter(com, "@enddate", ParameterDirection.Input, dataFin, SqlDbType.SmallDateTime, 0)
                ' This filter uses the barcode, whereas ClearFidelity identifies the card by
                ' _codiceFidelity.
                ElriTor.OLD_FUNCTION.AddParameter(com, "@codFidelity", ParameterDirection.Input, _barcodeFidelity, SqlDbType.NChar, 16)
                ElriTor.OLD_FUNCTION.AddParameter(com, "@idImpronta", ParameterDirection.Input, -1, SqlDbType.Int, 0)
            End With
            tmp = New SqlClient.SqlDataAdapter(com)
            tmp.Fill(dt)
        Catch ex As Exception
            Throw ex
        Finally
            ElriTor.GestioneDB.DestroyConnection(conn)
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Fills the report header table for the loaded customer code and barcode within the dates,
    ''' using its own connection, which is destroyed in Finally.
    ''' </summary>
    Private Function GetDatiForIntestazioneStampaClearFidelity(ByVal dataIni As Date, ByVal dataFin As Date) As DataTable
        Dim conn As New SqlClient.SqlConnection
        Dim com As SqlClient.SqlCommand = Nothing
        Dim tmp As SqlClient.SqlDataAdapter = Nothing
        Dim dt As New DataTable("TABELLA")
        Try
            If IsNothing(conn) Then conn = New SqlClient.SqlConnection
            conn.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Retail)
            conn.Open()
            com = conn.CreateCommand
            With com
                .CommandTimeout = 0
                .CommandText = "SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FROM_SCONTRINO"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
                ElriTor.OLD_FUNCTION.AddParameter(com, "@initdate", ParameterDirection.Input, dataIni, SqlDbType.SmallDateTime, 0)
                ElriTor.OLD_FUNCTION.AddParameter(com, "@enddate", ParameterDirection.Input, dataFin, SqlDbType.SmallDateTime, 0)
                ElriTor.OLD_FUNCTION.AddParameter(com, "@codCliente", ParameterDirection.Input, _codiceCliente, SqlDbType.NChar, 16)
                ElriTor.OLD_FUNCTION.AddParameter(com, "@codFidelity", ParameterDirection.Input, _barcodeFidelity, SqlDbType.NChar, 16)
            End With
            tmp = New SqlClient.SqlDataAdapter(com)
            tmp.Fill(dt)
        Catch ex As Exception
            Throw ex
        Finally
            ElriTor.GestioneDB.DestroyConnection(conn)
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Clears the card with SP_CLEAR_FIDELITY_FROM_SCONTRINO, keyed on _codiceFidelity, after the
    ''' same attach check as the report. It returns True only once the procedure has run; exceptions
    ''' are rethrown after the connection is destroyed.
    ''' </summary>
    Private Function ClearFidelity() As Boolean
        Dim attachMain As Boolean = False
        Dim attachDone As Boolean = False

        If ElriTor.GestioneDBSecondario.getAttachState(ElriTor.AppParameters.Postazione) Then
            attachMain = True
        ElseIf ElriTor.GestioneDBSecondario.setAttachDetach(ElriTor.AppParameters.Postazione) Then
            attachDone = True
        End If

        If ElriTor.GestioneDBSecondario.getAttachState(ElriTor.AppParameters.Postazione) Then

            Dim conn As New SqlClient.SqlConnection
            Dim com As SqlClient.SqlCommand = Nothing
            Dim tmp As SqlClient.SqlDataAdapter = Nothing
            Dim errEX As Boolean = False
            Try
                If IsNothing(conn) Then conn = New SqlClient.SqlConnection
                conn.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Retail)
                conn.Open()
                com = conn.CreateCommand
                With com
                    .CommandTimeout = 0
                    .CommandText = "SP_CLEAR_FIDELITY_FROM_SCONTRINO"
                    .CommandType = CommandType.StoredProcedure
                    .Parameters.Clear()
                    ElriTor.OLD_FUNCTION.AddParameter(com, "@codFidelity", ParameterDirection.Input, _codiceFidelity, SqlDbType.NChar, 16)
                    .ExecuteNonQuery()
                End With
                ' Set only after ExecuteNonQuery has returned, so True means the procedure
                ' completed.
                errEX = True
            Catch ex As Exception
                Throw ex
            Finally
                ElriTor.GestioneDB.DestroyConnection(conn)
                ' Detaches in Finally, so an attach made here is undone whether or not the clear
                ' succeeded.
                If attachDone Then ElriTor.GestioneDBSecondario.setAttachDetach(ElriTor.AppParameters.Postazione)
            End Try
            Return errEX
        Else
            ' Nothing converts to False in a Boolean function, so when the database cannot be
            ' attached the click handler keeps the form open.
            Return Nothing
        End If

    End Function
#End Region

End Class
