' Shows and settles the bill for one beach booking in a Windows Forms window. The caller builds
' the form, then assigns PrenotazioneSpiaggia. That loads the booking's rows into the grid, reads
' the client's convention and the deposit already paid, and recomputes total, balance and combined
' total. Buttons then take a deposit, a discount or surcharge, or the change due; closing the bill
' prints the receipt, writes a movement and closes the form. Layout, images, tooltips and enabled
' states come from an XML file scaled to the screen resolution, and every database step reuses the
' single _conn field.
Imports System
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Data

Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Xml
Imports ElriTor
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.VisualizzazioneMessaggi

Public Class SpiaggiaChiudiConto
    ''' <summary>
    ''' Value that Init and RidisegnaForm leave in their ByRef error code on success; any failure
    ''' they catch sets it to -1 instead.
    ''' </summary>
    Private Const NESSUN_ERRORE As Integer = 0

    'COSTANTI PER LA GESTIONE DEGLI ERRORI
    Private Const MSGPREFX As String = "0603"

    'GESTIONE FILE XML
    Private _handFileXml As ElriTor.SostitutoHandlerXml

    'GESTIONE MULTI RISOLUZIONE
    Friend WithEvents _schermo As ElriTor.Schermo
    ''' <summary>
    ''' One ToolTip shared by every control that ConfiguraControllo sets up, so a redraw replaces
    ''' each control's tooltip text rather than stacking new ToolTip objects.
    ''' </summary>
    Private _tpControlli As New ToolTip

    ''' <summary>
    ''' Set by SetForms; when it is not Nothing the form is made its MDI child and shown.
    ''' </summary>
    Private _mdiContainer As A010_Principale

    ''' <summary>
    ''' Calling form; Button1_Click and proceduraDiChiusuraDelConto cast it to A010_Principale, so a
    ''' caller of another type makes those casts throw into their Catch blocks.
    ''' </summary>
    Private _formCaller As Form

    'DATASET PER ELEMENTI IN TABELLA
    Private _ds As DataSet
    ''' <summary>
    ''' Adapter that fills the CONTOSPIAGGIA table of _ds; a new one is created on every load.
    ''' </summary>
    Private _da As SqlClient.SqlDataAdapter
    'IL SOLO OGGETTO CONNECTION PER TUTTA LA CLASSE
    Private _conn As SqlConnection
    'INIZIALIZZATO DA PARAMETRO
    Private _modOperate As ElriTor.Values.Modality

    Private _iCount As Integer

    ''' <summary>
    ''' Set once FormatGridSpiaggia has installed the table style, so later bookings on the same
    ''' form instance reuse it.
    ''' </summary>
    Private _grigliaSpiaggiaFormattata As Boolean
    Private _grigliaBarFormattata As Boolean

    'STRUCT IMPEGNO
    Private _structIMPEGNO As ElriTor.CostantiSpiaggia.Prenotazione_Spiaggia

    'PER IL CALCOLO DEI TOTALI IN TEMPO REALE
    Private _totaleSpiaggia As Decimal = 0
    ''' <summary>
    ''' Bar total, added to the balance for the combined figure and for the amount passed to the
    ''' change dialog.
    ''' </summary>
    Private _totaleBar As Decimal = 0


    'OGGETTI PER LA STAMPA
    Private _Font_01 As Font = New Font("Arial Narrow", 12)
    Private _Font_02 As Font = New Font("Arial Narrow", 12, FontStyle.Bold)
    ''' <summary>
    ''' X offset where receipt lines draw their amount column; descriptions always start at x 0.
    ''' </summary>
    Private _tabulazione As Integer = 175
    ''' <summary>
    ''' Pages per print job; the PrintPage handlers count _pagineRimaste down and stop asking for
    ''' pages once it is no longer above zero.
    ''' </summary>
    Private _pagineDaStampare As Integer = 1
    Private _pagineRimaste As Integer = _pagineDaStampare

    'PER LA STAMPA
    Private _nomeBagno As String
    ''' <summary>
    ''' Header fields for both receipts, filled by ritornaDatiIntestazione just before each print.
    ''' </summary>
    Private _citta As String
    Private _provincia As String
    Private _bagnino As String
    Private _telefono As String

    'DATI CONVENZIONE CLIENTE
    Private _convDescrizione As String
    ''' <summary>
    ''' Convention values loaded by ritornaDatiConvenzione, which resets them all to zero first, so
    ''' a client with no convention applies nothing.
    ''' </summary>
    Private _convSconto As Decimal
    Private _convAliquotaSconto As Decimal
    Private _convMaggiorazione As Decimal
    Private _convAliquotaMaggiorazione As Decimal
    Private _convPacchetto As Decimal
    ''' <summary>
    ''' Signed effect of the convention: negative for discounts, positive for surcharges, and for a
    ''' package the package price itself. It is printed on the receipt and stored with the movement.
    ''' </summary>
    Private _convenzioneApplicata As Decimal

    'DATI CONTO
    Private _totaleSpiaggiaSenzaConvenzione As Decimal
    ''' <summary>
    ''' Deposit already recorded for the booking, read by ricavaAccontoImpegno; it stays 0 when that
    ''' read fails.
    ''' </summary>
    Private _acconto As Decimal
    ''' <summary>
    ''' Amount still due: spiaggia total after convention, minus deposit, plus _scontoMaggiorazione.
    ''' </summary>
    Private _saldo As Decimal
    ''' <summary>
    ''' Manual adjustment from the keypad, added to the balance as it stands, so its sign decides
    ''' whether it lowers or raises the amount due.
    ''' </summary>
    Private _scontoMaggiorazione As Decimal
    ''' <summary>
    ''' Change and cash handed over, taken from the change dialog only when both come back numeric.
    ''' </summary>
    Private _resto As Decimal
    Private _contante As Decimal

    'DUPLICECOPIA
    Private _dupliceCopia As Boolean = True

    ''' <summary>
    ''' Amount of the deposit just taken, read only by the deposit receipt.
    ''' </summary>
    Private _accontoVersato As Decimal
#Region "[-- INIZIALIZZAZIONE PARAMETRI DA CHIAMANTE --]"
    'SETTATO DA CHIAMANTE
    Public WriteOnly Property PrenotazioneSpiaggia() As ElriTor.CostantiSpiaggia.Prenotazione_Spiaggia
        Set(ByVal value As ElriTor.CostantiSpiaggia.Prenotazione_Spiaggia)
            ' Nothing happens when the booking has no Codice. Order matters: the grid load sums
            ' _totaleSpiaggia, and AggiornaDatiForm then applies the convention and the deposit to
            ' that sum.
            Try
                If Not IsNothing(value.Codice) Then
                    _structIMPEGNO = value
                    CaricaGrigliaSpiaggia(_structIMPEGNO.Codice)
                    ' The table style is built only once per form instance.
                    If Not _grigliaSpiaggiaFormattata Then
                        FormatGridSpiaggia()
                    End If
                    AggiornaDatiForm()
                End If
            Catch ex As Exception
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            End Try
        End Set
    End Property

#End Region
#Region "[-- GRIGLIA --]"
    ''' <summary>
    ''' Builds the DataGrid table style for the bill rows. Its MappingName equals the DataTable name
    ''' used by CaricaGrigliaSpiaggia, which is how the DataGrid picks the style; each column's
    ''' MappingName must match a column returned by the stored procedure.
    ''' </summary>
    Private Sub FormatGridSpiaggia()
        Try
            Dim tsContoSpiaggia As New DataGridTableStyle
            tsContoSpiaggia.MappingName = "CONTOSPIAGGIA"
            tsContoSpiaggia.AlternatingBackColor = Color.LightBlue

            'DESCRIZIONE
            Dim CodeTextColumn As New DataGridTextBoxColumn
            With CodeTextColumn
                .MappingName = "DESCRIZIONE"
                'modifica per risoluzione
                .HeaderText = Libreria_Impostazioni._DG("06030501")
                ' Widths are design values rescaled by adattaPerRisoluzione for the current screen
                ' resolution; header texts come from Libreria_Impostazioni._DG by key.
                .Width = OLD_FUNCTION.adattaPerRisoluzione(140, _schermo.Schermo)
            End With
            tsContoSpiaggia.GridColumnStyles.Add(CodeTextColumn)

            Dim PrezzoTextColumn As New DataGridTextBoxColumn
            With PrezzoTextColumn
                .MappingName = "PREZZO"
                .HeaderText = Libreria_Impostazioni._DG("06030502")
                .Width = OLD_FUNCTION.adattaPerRisoluzione(55, _schermo.Schermo)
            End With
            tsContoSpiaggia.GridColumnStyles.Add(PrezzoTextColumn)

            Dim QuantitaTextColumn As New DataGridTextBoxColumn
            With QuantitaTextColumn
                .MappingName = "QUANTITA"
                .HeaderText = Libreria_Impostazioni._DG("06030503")
                .Width = OLD_FUNCTION.adattaPerRisoluzione(30, _schermo.Schermo)
            End With
            tsContoSpiaggia.GridColumnStyles.Add(QuantitaTextColumn)

            Dim DurataTextColumn As New DataGridTextBoxColumn
            With DurataTextColumn
                .MappingName = "DURATA"
                .HeaderText = Libreria_Impostazioni._DG("06030504")
                .Width = OLD_FUNCTION.adattaPerRisoluzione(80, _schermo.Schermo)
            End With
            tsContoSpiaggia.GridColumnStyles.Add(DurataTextColumn)

            Dim TotaleTextColumn As New DataGridTextBoxColumn
            With TotaleTextColumn
                .MappingName = "TOTALERIGA"
                .HeaderText = Libreria_Impostazioni._DG("06030505")
                .Width = OLD_FUNCTION.adattaPerRisoluzione(50, _schermo.Schermo)
            End With
            tsContoSpiaggia.GridColumnStyles.Add(TotaleTextColumn)

            ' Clearing first keeps a single style for CONTOSPIAGGIA, because the style collection
            ' rejects a second style with the same MappingName.
            _gridRiepilogoSpiaggia.TableStyles.Clear()
            _gridRiepilogoSpiaggia.TableStyles.Add(tsContoSpiaggia)

            _grigliaSpiaggiaFormattata = True
        Catch ex As Exception
            ' Rethrown so the property setter's Catch reports it; _grigliaSpiaggiaFormattata stays
            ' False and the next booking tries to build the style again.
            Throw ex
        End Try

    End Sub
    'CONTO SPIAGGIA
    Private Sub CaricaGrigliaSpiaggia(ByVal codiceImpegno As String)
        ' Rebuilds the CONTOSPIAGGIA table from SP_SELECT_DATI_CONTO_BYCODIMPEGNO and binds it to
        ' the grid. Clearing the tables and adding an empty one first means Fill writes into a
        ' fresh table rather than onto rows from an earlier booking.
        Try
            _ds.Tables.Clear()
            _ds.Tables.Add(New DataTable("CONTOSPIAGGIA"))
            'CONNESSIONE AL DATABASE
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If

            Dim cm As SqlCommand
            ' ConnectionString can only be changed while a connection is closed, so this relies on
            ' the previous user of _conn having left it closed.
            _conn.ConnectionString = GestioneDB.getStringConnection()
            _conn.Open()
            cm = _conn.CreateCommand
            cm.CommandType = CommandType.StoredProcedure
            cm.CommandText = "SP_SELECT_DATI_CONTO_BYCODIMPEGNO"
            ' Booking code is sent as a 16-character NChar input.
            OLD_FUNCTION.AddParameter(cm, "@codiceimpegno", ParameterDirection.Input, codiceImpegno, SqlDbType.NChar, 16)
            _da = New SqlDataAdapter(cm)
            _da.Fill(_ds, "CONTOSPIAGGIA")
            _gridRiepilogoSpiaggia.DataSource = _ds.Tables("CONTOSPIAGGIA")


            For Each row As DataRow In _ds.Tables("CONTOSPIAGGIA").Rows
                ' Example: rows with TOTALERIGA 10.00 and 15.50 add 25.50 to _totaleSpiaggia. A
                ' null TOTALERIGA makes CDec throw, which lands in the Catch below.
                _totaleSpiaggia += CDec(row("TOTALERIGA"))
            Next


        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            ' Runs on success and on failure alike, after the grid has been bound.
            OLD_FUNCTION.CheckConnection(_conn)
        End Try
    End Sub
#End Region
#Region "[-- GESTIONE RICALCOLO AUTOMATICO DI TOTALI, SCONTI ED ACCONTI --]"
    ''' <summary>
    ''' Recomputes every displayed amount. The convention is read before
    ''' _totaleSpiaggiaSenzaConvenzione is captured, and that capture comes before the convention is
    ''' applied, so the receipt's TOTALE and any later recomputation start from the raw sum.
    ''' Example: raw 100, 10% convention discount, deposit 20, adjustment 0 give total 90 and
    ''' balance 70.
    ''' </summary>
    Private Sub AggiornaDatiForm()
        ritornaDatiConvenzione(_structIMPEGNO.Cliente.Codice)
        _totaleSpiaggiaSenzaConvenzione = _totaleSpiaggia
        applicaConvenzioneAlTotaleSpiaggia()
        ricavaAccontoImpegno(_structIMPEGNO.Codice)
        ' Text boxes are filled from Decimals by implicit conversion, so they follow the current
        ' culture's number format.
        _txtAcconto.Text = _acconto
        _saldo = _totaleSpiaggia - _acconto + _scontoMaggiorazione
        _txtSaldo.Text = _saldo

        _txtTotaleSpiaggia.Text = _totaleSpiaggia.ToString
        _txtTotaleBar.Text = _totaleBar.ToString
        ' The combined figure is the balance plus the bar total, not the sum of the gross totals.
        _txtTotaleSpiaggiaBar.Text = (_saldo + _totaleBar).ToString
    End Sub
    ''' <summary>
    ''' Applies at most one convention rule, checked in this order: package, fixed discount, fixed
    ''' surcharge, percentage discount, percentage surcharge. The first positive value wins and the
    ''' rest are ignored.
    ''' </summary>
    Private Sub applicaConvenzioneAlTotaleSpiaggia()
        _convenzioneApplicata = 0
        If _convPacchetto > 0 Then
            _txtConvenzione.Text = _convPacchetto & " " & _convDescrizione
            ' A package replaces the total with the package price whatever the rows add up to;
            ' _convenzioneApplicata then holds the package price, not the difference.
            _totaleSpiaggia = _convPacchetto
            _convenzioneApplicata = _convPacchetto
        ElseIf _convSconto > 0 Then
            _txtConvenzione.Text = _convDescrizione & " -" & _convSconto
            _totaleSpiaggia -= _convSconto
            _convenzioneApplicata = _convSconto * -1
        ElseIf _convMaggiorazione > 0 Then
            _txtConvenzione.Text = _convDescrizione & " +" & _convMaggiorazione
            _totaleSpiaggia += _convMaggiorazione
            _convenzioneApplicata = _convMaggiorazione
        ElseIf _convAliquotaSconto > 0 Then
            _txtConvenzione.Text = _convDescrizione & " -" & _convAliquotaSconto & "%"
            ' The amount is taken from the total before it is reduced. Example: total 80 and 25%
            ' give _convenzioneApplicata -20 and total 60.
            _convenzioneApplicata = (_totaleSpiaggia * (_convAliquotaSconto / 100)) * -1
            _totaleSpiaggia *= (100 - _convAliquotaSconto) / 100
        ElseIf _convAliquotaMaggiorazione > 0 Then
            _txtConvenzione.Text = _convDescrizione & " +" & _convAliquotaMaggiorazione & "%"
            _convenzioneApplicata = (_totaleSpiaggia * (_convAliquotaMaggiorazione / 100))
            ' Example: total 80 and a 10% surcharge give _convenzioneApplicata 8 and total 88.
            _totaleSpiaggia *= (100 + _convAliquotaMaggiorazione) / 100
        End If

        'CONTROLLO PER RIMANENZE
        If _totaleSpiaggia < 0 Then
            ' A fixed discount larger than the total clamps it to zero. Example: total 30 and
            ' discount 50 give 0, while _convenzioneApplicata keeps -50.
            _totaleSpiaggia = 0
        End If
    End Sub
#End Region
#Region "[-- DA ELIMINARE --]"
    ''' <summary>
    ''' Forces a collection and waits for finalizers; perrCode becomes -1 only when that throws and
    ''' is otherwise left as the caller passed it.
    ''' </summary>
    Private Sub CleanGC(ByRef perrCode As Short)
        Try
            GC.Collect()
            GC.WaitForPendingFinalizers()
        Catch ex As Exception
            perrCode = -1
        End Try
    End Sub
    'PULISCE INPUT CONTROLS E DA FOCUS
    'passa un oggetto da mettere a fuoco quando pulisce
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
        ' startObject is late bound, so it must expose a Focus method; passing clean as False only
        ' moves the focus.
        If clean Then OLD_FUNCTION.ClearInput(Me)
        startObject.Focus()
    End Sub

#End Region
#Region "[-- CARICAMENTO INIZIALE DELLE FORM --]"
    'ASSEGNA IL FORM CHIAMANTE
    Private Sub SetForms(ByVal caller As Form, ByVal fcontainer As Form)
        ' Stores the caller and the container. With a container the form becomes its MDI child and
        ' is shown here; without one it stays hidden until the caller shows it.
        Try
            _formCaller = caller
            'SETTA LE PROPERITES DEL FORM
            _mdiContainer = fcontainer
            'SI LO SO CHE NON SEMBRA, MA E' PER
            'L'EREDITARIETà' IN PARTE DA UN VECCHIO OGGETTO
            If Not IsNothing(_mdiContainer) Then
                Me.MdiParent = _mdiContainer
                Me.Visible = True
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub
    ''' <summary>
    ''' Applies the XML settings for one control, looked up by its nome attribute: position and size
    ''' rescaled for the screen, an optional image, tooltip and enabled state. A non-empty image is
    ''' handled only for PictureBox and Button; any other control type fails the Button cast.
    ''' </summary>
    Private Sub ConfiguraControllo(ByVal controllo As Control, ByVal nome As String, ByVal immagine As String)

        Dim TP As ToolTip = _tpControlli
        ' Each coordinate goes through Double.Parse, so a missing or non-numeric value throws to
        ' the caller.
        controllo.Location = New Point(OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/x/text()")), _schermo.Schermo), OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/y/text()")), _schermo.Schermo))
        controllo.Size = New Size(OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/width/text()")), _schermo.Schermo), OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/height/text()")), _schermo.Schermo))
        If Not immagine.Equals("") Then
            If controllo.GetType.Equals(GetType(PictureBox)) Then
                Dim vecchiaImmagine As Image = CType(controllo, PictureBox).Image
                CType(controllo, PictureBox).Image = Image.FromFile(OLD_FUNCTION.MakePathForImage(immagine, _schermo.Schermo))
                ' The previous image is disposed only after the new one is assigned;
                ' Image.FromFile keeps its file open until disposal, so skipping this would keep
                ' old image files locked across redraws.
                If Not IsNothing(vecchiaImmagine) Then vecchiaImmagine.Dispose()
            Else
                Dim vecchiaImmagine As Image = CType(controllo, Button).Image
                CType(controllo, Button).Image = Image.FromFile(OLD_FUNCTION.MakePathForImage(immagine, _schermo.Schermo))
                If Not IsNothing(vecchiaImmagine) Then vecchiaImmagine.Dispose()
            End If

        End If
        TP.SetToolTip(controllo, _handFileXml.GetValue("//parametri/controlli/controllo[@nome='" & nome & "']/tooltip/text()"))
        ' The valid attribute must be text that CBool accepts, such as True or False.
        controllo.Enabled = CBool(_handFileXml.GetValue("//controllo[@nome='" & nome & "']/@valid"))


    End Sub
    ''' <summary>
    ''' Sizes and centers the form, then lays out every control from the XML between SuspendLayout
    ''' and ResumeLayout so the form is not re-laid out once per control. Failures are traced but
    ''' not shown here; errCode -1 tells the caller to display the message.
    ''' </summary>
    Private Sub RidisegnaForm(ByRef errCode As Short, ByVal resolution As ElriTor.Values.Risoluzione)
        Try
            Me.Size = New Size(OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/visuali[@nome='SpiaggiaChiudiConto']/width/text()")), _schermo.Schermo), OLD_FUNCTION.adattaPerRisoluzione(Double.Parse(_handFileXml.GetValue("//parametri/visuali[@nome='SpiaggiaChiudiConto']/height/text()")), _schermo.Schermo))
            Me.CenterToScreen()
            Me.SuspendLayout()
            ConfiguraControllo(_bnAnnulla, "_bnAnnulla", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnAnnulla']/image/text()"))
            ConfiguraControllo(_pbSaldoSpiaggia, "_pbSaldoSpiaggia", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pbSaldoSpiaggia']/image/text()"))
            ConfiguraControllo(_pbResto, "_pbResto", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pbResto']/image/text()"))
            ConfiguraControllo(_txtResto, "_txtResto", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtResto']/image/text()"))

            ConfiguraControllo(_lblBar, "_lblBar", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblBar']/image/text()"))
            ConfiguraControllo(_lblSpiaggia, "_lblSpiaggia", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblSpiaggia']/image/text()"))
            ConfiguraControllo(_pbTotale, "_pbTotale", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pbTotale']/image/text()"))
            ConfiguraControllo(_pbTotaleBar, "_pbTotaleBar", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pbTotaleBar']/image/text()"))
            ConfiguraControllo(_pbTotaleSpiaggia, "_pbTotaleSpiaggia", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_pbTotaleSpiaggia']/image/text()"))
            ConfiguraControllo(_gridRiepilogoBar, "_gridRiepilogoBar", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_gridRiepilogoBar']/image/text()"))
            ConfiguraControllo(_txtTotaleBar, "_txtTotaleBar", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtTotaleBar']/image/text()"))
            ConfiguraControllo(_txtTotaleSpiaggiaBar, "_txtTotaleSpiaggiaBar", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtTotaleSpiaggiaBar']/image/text()"))

            ConfiguraControllo(_lblConvenzione, "_lblConvenzione", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblConvenzione']/image/text()"))
            ConfiguraControllo(_bnAcconto, "_bnAcconto", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnAcconto']/image/text()"))
            ConfiguraControllo(_txtTotaleSpiaggia, "_txtTotaleSpiaggia", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtTotaleSpiaggia']/image/text()"))
            ConfiguraControllo(_txtConvenzione, "_txtConvenzione", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtConvenzione']/image/text()"))
            ConfiguraControllo(_txtSaldo, "_txtSaldo", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtSaldo']/image/text()"))
            ConfiguraControllo(_txtScontoMaggiorazione, "_txtScontoMaggiorazione", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtScontoMaggiorazione']/image/text()"))
            ConfiguraControllo(_lblScontoMaggiorazione, "_lblScontoMaggiorazione", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblScontoMaggiorazione']/image/text()"))


            ConfiguraControllo(_txtAcconto, "_txtAcconto", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_txtAcconto']/image/text()"))
            ConfiguraControllo(_lblAcconto, "_lblAcconto", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_lblAcconto']/image/text()"))

            ConfiguraControllo(_bnResto, "_bnResto", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnResto']/image/text()"))
            ConfiguraControllo(_bnMaggiorazione, "_bnMaggiorazione", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnMaggiorazione']/image/text()"))
            ConfiguraControllo(_bnSconto, "_bnSconto", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnSconto']/image/text()"))
            ConfiguraControllo(_bnChiudiConto, "_bnChiudiConto", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnChiudiConto']/image/text()"))
            ConfiguraControllo(_gridRiepilogoSpiaggia, "_gridRiepilogoSpiaggia", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_gridRiepilogoSpiaggia']/image/text()"))

            ' The duplicate-copy button shows the imagedc image when two copies are on and the
            ' imagecs image when off.
            If _dupliceCopia Then
                ConfiguraControllo(_bnDupliceCopia, "_bnDupliceCopia", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnDupliceCopia']/imagedc/text()"))
            Else
                ConfiguraControllo(_bnDupliceCopia, "_bnDupliceCopia", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnDupliceCopia']/imagecs/text()"))
            End If

            Me.ResumeLayout()

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try
    End Sub
    'costruttore di base richiamato da tutti
    Public Sub New(ByVal caller As Form, Optional ByVal fcontainer As Form = Nothing)

        ' Construction order: the dataset, screen helper and XML handler must exist before Init,
        ' RidisegnaForm and CaricaTesti read them.
        Dim errCode As Short = 0
        Try

            _ds = New DataSet
            _schermo = New ElriTor.Schermo
            _handFileXml = New ElriTor.SostitutoHandlerXml("..\..\Configs\SpiaggiaChiudiConto.xml")

            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()
            ' The bar grid is never filled: it shows an empty table with no new row (Mono's DataGrid bound to nothing throws when it loses the focus)
            If Type.GetType("Mono.Runtime") IsNot Nothing Then _gridRiepilogoBar.DataSource = New DataView(New DataTable) With {.AllowNew = False}
            ' An Init failure shows a message and skips SetForms, so the form is neither attached
            ' to the container nor shown, but construction goes on.
            Init(errCode)
            Select Case errCode
                Case NESSUN_ERRORE
                    SetForms(caller, fcontainer)
                Case Else
                    VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni._DG("06030506"), True)
            End Select

            _schermo.getRisoluzioneSchermo()
            ' Reset so that an Init failure is not reported a second time as a redraw error.
            errCode = NESSUN_ERRORE
            RidisegnaForm(errCode, _schermo.Schermo)

            Select Case errCode
                Case NESSUN_ERRORE
                Case Else
                    VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni.ERROR_ON_RIDISEGNA_FORM, True)
            End Select
            ' Puts the fixed texts into labels and text boxes; the amount boxes are overwritten
            ' later by AggiornaDatiForm once a booking is assigned.
            CaricaTesti()

            'CARICAMENTO DA VARIABILE DI SESSIONE
            _dupliceCopia = Libreria_Impostazioni._VG_IXNEDOR_DupliceCopia


            ' RidisegnaForm ran with the field default True, so the button image is set again now
            ' that the session value is known.
            If _dupliceCopia Then
                ConfiguraControllo(_bnDupliceCopia, "_bnDupliceCopia", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnDupliceCopia']/imagedc/text()"))
            Else
                ConfiguraControllo(_bnDupliceCopia, "_bnDupliceCopia", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnDupliceCopia']/imagecs/text()"))
            End If


        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
            With Me
                ' Texts are looked up through Libreria_Impostazioni._DG by key. Setting
                ' _txtScontoMaggiorazione.Text below fires its TextChanged handler, which
                ' recomputes _saldo from fields that are still zero at this point.
                .Text = Libreria_Impostazioni._DG("06030001")
                ._txtResto.Text = Libreria_Impostazioni._DG("06030002")
                ._lblBar.Text = Libreria_Impostazioni._DG("06030003")
                ._lblSpiaggia.Text = Libreria_Impostazioni._DG("06030004")
                ._txtTotaleBar.Text = Libreria_Impostazioni._DG("06030005")
                ._txtTotaleSpiaggiaBar.Text = Libreria_Impostazioni._DG("06030006")
                ._lblConvenzione.Text = Libreria_Impostazioni._DG("06030007")
                ._txtTotaleSpiaggia.Text = Libreria_Impostazioni._DG("06030008")
                ._txtConvenzione.Text = Libreria_Impostazioni._DG("06030009")
                ._txtSaldo.Text = Libreria_Impostazioni._DG("06030010")
                ._txtScontoMaggiorazione.Text = Libreria_Impostazioni._DG("06030011")
                ._lblScontoMaggiorazione.Text = Libreria_Impostazioni._DG("06030012")
                ._txtAcconto.Text = Libreria_Impostazioni._DG("06030013")
                ._lblAcconto.Text = Libreria_Impostazioni._DG("06030014")
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    'COSTRUTTORE DATO: CHIAMANTE - MODALITA' VISUALIZZAZIONE
    Public Sub New(ByVal caller As Form, ByVal container As Form, ByVal use As ElriTor.Values.Modality)
        ' Must be the first statement: the base constructor, with layout and texts, runs fully
        ' before the mode is stored.
        Me.New(caller, container)
        Try
            _modOperate = use
            Select Case _modOperate
                Case ElriTor.Values.Modality.GESTIONEFULL
                Case ElriTor.Values.Modality.NOGENERAZIONEMOVIMENTI
                Case ElriTor.Values.Modality.NOGENERAZIONEMOVIMENTI_NOCARRELLO
                Case ElriTor.Values.Modality.PAGAMENTOELASCIATORNANELOSTATOCUISEIENTRATO
                Case ElriTor.Values.Modality.ESCIDOPOAVERFATTOOPERAZIONE
            End Select

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Reads the resizable attribute of the form's XML entry; False gives a fixed tool-window
    ''' border. A missing or non-boolean value makes Boolean.Parse throw, which is traced and
    ''' reported as errCode -1.
    ''' </summary>
    Private Sub Init(ByRef errCode As Short)
        Try
            If Not Boolean.Parse(_handFileXml.GetValue("//parametri/visuali[@nome='SpiaggiaChiudiConto']/@resizable")) Then
                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
            End If


        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try
    End Sub
#Region "[-- GESTIONE RISOLUZIONI DINAMICHE --]"
    ''' <summary>
    ''' Stores the new resolution first, because RidisegnaForm and ConfiguraControllo scale every
    ''' size from _schermo.Schermo.
    ''' </summary>
    Private Sub _schermo_ChangedScreenResolution(ByVal sender As Object, ByVal args As ElriTor.ChangedScreenResolutionEventArgs) Handles _schermo.ChangedScreenResolution
        Dim errCode As Short = 0
        Try
            _schermo.Schermo = args.NewResolution
            RidisegnaForm(errCode, _schermo.Schermo)
            Select Case errCode
                Case NESSUN_ERRORE
                Case Else
                    MSG_ERR(Libreria_Impostazioni.ERROR_ON_RIDISEGNA_FORM, True)
            End Select
        Catch ex As Exception
            MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    Private Sub orologio_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles orologio.Tick
        ' Each tick asks _schermo to read the current resolution again; redrawing happens only in
        ' the ChangedScreenResolution handler.
        _schermo.getRisoluzioneSchermo()
    End Sub
#End Region
#Region "Gestione eventi chiusura - apertura Form"
    Private Sub SpiaggiaChiudiConto_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    'SUBITO DOPO AVER CHIUSO IL FORM
    Private Sub SpiaggiaChiudiConto_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            If Not _mdiContainer Is Nothing Then
            End If

            ' Collects garbage after the form closes; a failure is turned into an exception so it
            ' goes through the same trace and message path as other errors.
            Dim PErr As Short = 0
            CleanGC(PErr)
            If PErr <> 0 Then
                Throw New Exception(Libreria_Impostazioni.ERROR_CLEAR_HM)
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
#End Region
#Region "[-- Procedure --]"
    ''' <summary>I campi incrementabili sono piu' di uno, si deve verificare<br/>
    ''' che almeno per uno di essi ci sia un input</summary>
    Private Function CheckSomeTextIsNotEmpty() As Boolean
        ' Scans the top-level controls. For a GroupBox it checks the TextBox and ComboBox
        ' children; for any other top-level control it rescans all top-level controls for those
        ' types. Types are compared by full name, so subclasses do not match. The first non-empty
        ' text returns True; after a caught exception the function returns its default, False.
        Try
            For Each ctrlParent As Control In Me.Controls
                If ctrlParent.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                    For Each ctrlChild As Control In ctrlParent.Controls
                        If ctrlChild.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or _
                        ctrlChild.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If ctrlChild.Text <> "" Then Return True
                        End If
                    Next
                Else
                    For Each ctrl As Control In Me.Controls
                        If ctrl.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or _
                        ctrl.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            If ctrl.Text <> "" Then Return True
                        End If
                    Next
                End If
            Next
            Return False
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Uses the same path as the public procedure, so closing from code and closing from the button
    ''' behave alike.
    ''' </summary>
    Private Sub _bnChiudiConto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnChiudiConto.Click
        proceduraDiChiusuraDelConto()
    End Sub
    ''' <summary>
    ''' Closes the bill like proceduraDiChiusuraDelConto, but printing is also skipped when
    ''' _VG_IXNEDOR_InibisciStampaSuPasBar is set, and after closing the balance is handed to the
    ''' caller as a free sale.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            'MANDO LA STAMPA DEL PAS
            If _VG_IXNEDOR_Printer <> "" And Not (_VG_IXNEDOR_InibisciStampaSuPasBar) Then
                If VERIFICA_STAMPANTE_DI_SISTEMA_PRESENTE(_VG_IXNEDOR_Printer) Then
                    _documentoDaStampare.PrinterSettings.PrinterName = _VG_IXNEDOR_Printer
                    _pagineDaStampare = 1
                    _pagineRimaste = _pagineDaStampare
                    ' Header fields must be loaded before Print, because PrintPage reads them.
                    ritornaDatiIntestazione()
                    ' Print raises PrintPage before it returns; with _pagineRimaste at 1 the
                    ' handler draws one page and counts it down to 0.
                    _documentoDaStampare.Print()
                    If _dupliceCopia Then
                        _pagineDaStampare = 1
                        ' _pagineRimaste is not reset for the copy, so the handler counts it down
                        ' to -1; HasMorePages is False again and the copy is also one page.
                        _documentoDaStampare.Print()
                    End If
                Else
                    VisualizzazioneMessaggi.MSG_INFO("Stampante " & _VG_IXNEDOR_Printer & " non presente", True)
                End If
            End If

            ' The movement is inserted whether or not a printer was found.
            inserisciMovimento()

            CType(_formCaller, A010_Principale).aggiornaControlliIxnedor()

            ' The balance is kept in a local before Close and passed below to
            ' A017_VenditaLibera1_richiestaVendita together with _VG_IXNEDOR_CodiceArticolo.
            Dim tmpSaldo As Decimal = _saldo

            Me.Close()

            CType(_formCaller, A010_Principale)._pbp_X02_ClickPlus(Nothing, Nothing, False)
            CType(_formCaller, A010_Principale).A017_VenditaLibera1_richiestaVendita(tmpSaldo, 1, _VG_IXNEDOR_CodiceArticolo, False)
            CType(_formCaller, A010_Principale).A017_VenditaLibera1_restituisciFocus()
            ' Sends a Tab keystroke to whichever control holds the focus after the caller has
            ' taken it back.
            SendKeys.Send("{TAB}")
        Catch ex As Exception
            ' Only the exception message is shown here, without tracing.
            VisualizzazioneMessaggi.MSG_ERR(ex.Message, True)
        End Try
    End Sub
    ''' <summary>
    ''' Public entry point for closing the bill: print the receipt, plus a copy when enabled, if the
    ''' configured printer is installed; insert the movement; refresh the caller's controls; then
    ''' close. An empty printer name skips printing silently, and an unknown one shows a notice and
    ''' carries on.
    ''' </summary>
    Public Sub proceduraDiChiusuraDelConto()
        Try
            'MANDO LA STAMPA DEL PAS
            If _VG_IXNEDOR_Printer <> "" Then
                If VERIFICA_STAMPANTE_DI_SISTEMA_PRESENTE(_VG_IXNEDOR_Printer) Then
                    _documentoDaStampare.PrinterSettings.PrinterName = _VG_IXNEDOR_Printer
                    _pagineDaStampare = 1
                    _pagineRimaste = _pagineDaStampare
                    ritornaDatiIntestazione()
                    _documentoDaStampare.Print()
                    If _dupliceCopia Then
                        _pagineDaStampare = 1
                        _documentoDaStampare.Print()
                    End If
                Else
                    VisualizzazioneMessaggi.MSG_INFO("Stampante " & _VG_IXNEDOR_Printer & " non presente", True)
                End If
            End If

            inserisciMovimento()

            CType(_formCaller, A010_Principale).aggiornaControlliIxnedor()

            Me.Close()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(ex.Message, True)
        End Try
    End Sub

    ''' <summary>
    ''' Draws the closing receipt. Each line sits at _Font_01.Height times the row index,
    ''' descriptions at x 0 and amounts at _tabulazione; a step of 2 in riga leaves one blank line.
    ''' </summary>
    Private Sub _documentoDaStampare_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles _documentoDaStampare.PrintPage
        Try
            Dim pImporto As Point = New Point(0, 0)
            Dim pPrezzo As Point
            pPrezzo = New Point(_tabulazione, 0)
            Dim riga As Integer = 0
            pImporto.Y = _Font_01.Height * riga
            e.Graphics.DrawString("----------------------------------------------------", _Font_01, Brushes.Black, pImporto)
            riga += 1

            pImporto.Y = _Font_01.Height * riga
            e.Graphics.DrawString(_nomeBagno, _Font_02, Brushes.Black, pImporto)
            riga += 1
            pImporto.Y = _Font_01.Height * riga
            e.Graphics.DrawString(_citta & " - " & _provincia, _Font_02, Brushes.Black, pImporto)
            riga += 1
            pImporto.Y = _Font_01.Height * riga
            e.Graphics.DrawString(_bagnino & " " & _telefono, _Font_02, Brushes.Black, pImporto)
            riga += 2

            ' One line per bill row showing TOTALERIGA; the rows come from the same table the grid
            ' shows.
            For Each row As DataRow In _ds.Tables("CONTOSPIAGGIA").Rows
                pImporto.Y = _Font_01.Height * riga
                pPrezzo.Y = _Font_01.Height * riga
                e.Graphics.DrawString(row("DESCRIZIONE").ToString, _Font_01, Brushes.Black, pImporto)
                e.Graphics.DrawString("€ " & getPrezzoFormattato(CDec(row("TOTALERIGA"))), _Font_01, Brushes.Black, pPrezzo)
                riga += 1
            Next

            riga += 1
            pImporto.Y = _Font_01.Height * riga
            e.Graphics.DrawString("----------------------------------------------------", _Font_01, Brushes.Black, pImporto)
            riga += 1
            pImporto.Y = _Font_01.Height * riga
            pPrezzo.Y = _Font_01.Height * riga
            e.Graphics.DrawString("TOTALE", _Font_02, Brushes.Black, pImporto)
            ' TOTALE prints the raw sum before the convention, so the convention only shows up in
            ' the block below.
            e.Graphics.DrawString("€ " & getPrezzoFormattato(_totaleSpiaggiaSenzaConvenzione), _Font_02, Brushes.Black, pPrezzo)
            riga += 2

            ' The breakdown is printed only when there is an adjustment, a convention effect or a
            ' deposit. Example: raw 100, convention -10, deposit 20, adjustment 0 print ACCONTO
            ' 20, SCONTISTICA 0, CONVENZIONE -10, RIMANENTE 70.
            If _scontoMaggiorazione <> 0 Or _convenzioneApplicata <> 0 Or _acconto <> 0 Then
                pImporto.Y = _Font_01.Height * riga
                pPrezzo.Y = _Font_01.Height * riga
                e.Graphics.DrawString("ACCONTO", _Font_01, Brushes.Black, pImporto)
                e.Graphics.DrawString("€ " & getPrezzoFormattato(_acconto), _Font_01, Brushes.Black, pPrezzo)
                riga += 1
                pImporto.Y = _Font_01.Height * riga
                pPrezzo.Y = _Font_01.Height * riga
                e.Graphics.DrawString("SCONTISTICA", _Font_01, Brushes.Black, pImporto)
                e.Graphics.DrawString("€ " & getPrezzoFormattato(_scontoMaggiorazione), _Font_01, Brushes.Black, pPrezzo)
                riga += 1
                pImporto.Y = _Font_01.Height * riga
                pPrezzo.Y = _Font_01.Height * riga
                e.Graphics.DrawString("CONVENZIONE", _Font_01, Brushes.Black, pImporto)
                e.Graphics.DrawString("€ " & getPrezzoFormattato(_convenzioneApplicata), _Font_01, Brushes.Black, pPrezzo)
                riga += 2
                pImporto.Y = _Font_01.Height * riga
                pPrezzo.Y = _Font_01.Height * riga
                e.Graphics.DrawString("RIMANENTE", _Font_02, Brushes.Black, pImporto)
                e.Graphics.DrawString("€ " & getPrezzoFormattato(_saldo), _Font_02, Brushes.Black, pPrezzo)
                riga += 2
            End If

            pImporto.Y = _Font_01.Height * riga
            pPrezzo.Y = _Font_01.Height * riga
            e.Graphics.DrawString("Grazie e arrivederci!!", _Font_01, Brushes.Black, pImporto)
            riga += 1
            pImporto.Y = _Font_01.Height * riga
            pPrezzo.Y = _Font_01.Height * riga
            e.Graphics.DrawString("Thank you!! See you soon!!", _Font_01, Brushes.Black, pImporto)
            riga += 2
            pImporto.Y = _Font_01.Height * riga
            e.Graphics.DrawString("----------------------------------------------------", _Font_01, Brushes.Black, pImporto)
            riga += 1

            _pagineRimaste -= 1
            ' With one page requested, the first call brings _pagineRimaste to 0 and ends the job.
            e.HasMorePages = (_pagineRimaste > 0)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Draws the deposit receipt: the header, the client's name and document from the booking, the
    ''' deposit just taken and what remains after it.
    ''' </summary>
    Private Sub _accontoDaStampare_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles _accontoDaStampare.PrintPage
        Try
            Dim pImporto As Point = New Point(0, 0)
            Dim pPrezzo As Point
            pPrezzo = New Point(_tabulazione, 0)
            Dim riga As Integer = 0

            pImporto.Y = _Font_01.Height * riga
            e.Graphics.DrawString(_nomeBagno, _Font_02, Brushes.Black, pImporto)
            riga += 1
            pImporto.Y = _Font_01.Height * riga
            e.Graphics.DrawString(_citta & " - " & _provincia, _Font_02, Brushes.Black, pImporto)
            riga += 1
            pImporto.Y = _Font_01.Height * riga
            e.Graphics.DrawString(_bagnino & " " & _telefono, _Font_02, Brushes.Black, pImporto)
            riga += 2

            pImporto.Y = _Font_01.Height * riga
            pPrezzo.Y = _Font_01.Height * riga
            e.Graphics.DrawString("CLIENTE : " & _structIMPEGNO.Cliente.Ragsoc, _Font_02, Brushes.Black, pImporto)
            riga += 1
            pImporto.Y = _Font_01.Height * riga
            pPrezzo.Y = _Font_01.Height * riga
            e.Graphics.DrawString("DOC : " & _structIMPEGNO.Cliente.Documento, _Font_01, Brushes.Black, pImporto)
            riga += 2

            pImporto.Y = _Font_01.Height * riga
            e.Graphics.DrawString("----------------------------------------------------", _Font_01, Brushes.Black, pImporto)
            riga += 1
            pImporto.Y = _Font_01.Height * riga
            pPrezzo.Y = _Font_01.Height * riga
            e.Graphics.DrawString("ACCONTO", _Font_02, Brushes.Black, pImporto)
            e.Graphics.DrawString("€ " & getPrezzoFormattato(_accontoVersato), _Font_02, Brushes.Black, pPrezzo)
            riga += 2

            pImporto.Y = _Font_01.Height * riga
            pPrezzo.Y = _Font_01.Height * riga
            e.Graphics.DrawString("RIMANENTE", _Font_01, Brushes.Black, pImporto)
            ' _saldo still holds the balance from before this deposit, because AggiornaDatiForm
            ' runs after printing. Example: balance 90 and deposit 30 print RIMANENTE 60.
            e.Graphics.DrawString("€ " & getPrezzoFormattato(_saldo - _accontoVersato), _Font_01, Brushes.Black, pPrezzo)
            riga += 2

            pImporto.Y = _Font_01.Height * riga
            pPrezzo.Y = _Font_01.Height * riga
            e.Graphics.DrawString("FIRMA     .............................", _Font_01, Brushes.Black, pImporto)
            riga += 2

            pImporto.Y = _Font_01.Height * riga
            e.Graphics.DrawString("----------------------------------------------------", _Font_01, Brushes.Black, pImporto)
            riga += 1

            _pagineRimaste -= 1
            e.HasMorePages = (_pagineRimaste > 0)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub

    'INTESTAZIONI
    Private Sub ritornaDatiIntestazione()
        ' Reads the header data from SP_GET_INTESTAZIONI_SPIAGGIA; with several rows the last one
        ' wins, and with none the fields keep their previous values.
        Dim cm As SqlCommand = Nothing
        Dim dr As SqlDataReader
        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection()
            _conn.Open()

            cm = _conn.CreateCommand
            With cm
                .CommandText = "SP_GET_INTESTAZIONI_SPIAGGIA"
                .CommandType = CommandType.StoredProcedure
                dr = .ExecuteReader
                While dr.Read
                    _nomeBagno = dr.Item("NOMEBAGNO").ToString
                    _citta = dr.Item("CITTA").ToString
                    _provincia = dr.Item("PROVINCIA").ToString
                    _bagnino = dr.Item("BAGNINO").ToString
                    _telefono = dr.Item("TELEFONO").ToString
                End While
                dr.Close()
            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            OLD_FUNCTION.CheckConnection(_conn)
        End Try
    End Sub
    'CONVENZIONE
    Private Sub ritornaDatiConvenzione(ByVal code As String)
        ' Loads the client's convention by client code.
        Dim cm As SqlCommand = Nothing
        Dim dr As SqlDataReader

        ' Reset before the query, so a client without a convention row, or a failed query, leaves
        ' every rule at zero and applies nothing.
        _convDescrizione = ""
        _convSconto = 0
        _convAliquotaSconto = 0
        _convMaggiorazione = 0
        _convAliquotaMaggiorazione = 0
        _convPacchetto = 0

        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection()
            _conn.Open()

            cm = _conn.CreateCommand
            With cm
                .CommandText = "SP_SELECT_FULL_CONVENZIONE_BYCODECLIENTE"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlParameter("@code", code))
                dr = .ExecuteReader
                While dr.Read
                    ' With more than one row the values of the last row are kept.
                    _convDescrizione = dr.Item("DESCRIZIONE")
                    ' Values are read as Decimal, keeping cents and fractional percentages.
                    _convSconto = CDec(dr.Item("SCONTO"))
                    _convAliquotaSconto = CDec(dr.Item("ALIQSCONTO"))
                    _convMaggiorazione = CDec(dr.Item("MAGGIORAZIONE"))
                    _convAliquotaMaggiorazione = CDec(dr.Item("ALIQMAGGIORAZIONE"))
                    _convPacchetto = CDec(dr.Item("PACCHETTO"))
                End While
                dr.Close()
            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            OLD_FUNCTION.CheckConnection(_conn)
        End Try
    End Sub
    'MOVIMENTI
    Private Sub inserisciMovimento()
        ' Records the closed bill: gets the next progressive id, inserts the movement with the
        ' post-convention total, the adjustment, the convention effect and the package price, then
        ' stores the counter.
        Dim cm As SqlCommand = Nothing
        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection
            _conn.Open()

            cm = _conn.CreateCommand
            With cm
                .CommandText = "SP_INSERT_MOVIMENTI"
                .CommandType = CommandType.StoredProcedure

                OLD_FUNCTION.AddParameter(cm, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper(), SqlDbType.NChar, 3)
                OLD_FUNCTION.AddParameter(cm, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                ' GetProgIdForCode runs here, while the arguments are evaluated, on the same open
                ' connection and before the insert; it also sets _iCount, which the counter step
                ' below depends on.
                OLD_FUNCTION.AddParameter(cm, "@progid", ParameterDirection.Input, GetProgIdForCode(_conn), SqlDbType.NChar, 8)
                OLD_FUNCTION.AddParameter(cm, "@data", ParameterDirection.Input, Now, SqlDbType.DateTime, 0)
                ' The payment argument is the fixed text "1".
                OLD_FUNCTION.AddParameter(cm, "@pagamento", ParameterDirection.Input, "1", SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cm, "@importo", ParameterDirection.Input, _totaleSpiaggia, SqlDbType.Float, 0)
                OLD_FUNCTION.AddParameter(cm, "@impegno", ParameterDirection.Input, _structIMPEGNO.Codice, SqlDbType.NVarChar, 250)
                OLD_FUNCTION.AddParameter(cm, "@codice", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cm, "@sco_mag", ParameterDirection.Input, _scontoMaggiorazione, SqlDbType.Float, 0)
                OLD_FUNCTION.AddParameter(cm, "@convenzione", ParameterDirection.Input, _convenzioneApplicata, SqlDbType.Float, 0)
                OLD_FUNCTION.AddParameter(cm, "@pacchetto", ParameterDirection.Input, _convPacchetto, SqlDbType.Float, 0)

                ' ExecuteNonQuery returns rows affected, or -1 when the procedure suppresses row
                ' counts; only a positive count writes the counter, anything else shows the insert
                ' error.
                If .ExecuteNonQuery > 0 Then
                    ' Parameters are cleared so the same command can run the counter procedure
                    ' with only @count.
                    .Parameters.Clear()
                    .CommandText = "SP_INSERT_CONTATORE_MOVIMENTI"
                    OLD_FUNCTION.AddParameter(cm, "@count", ParameterDirection.Input, _iCount.ToString(), SqlDbType.Int, 0)
                    .ExecuteNonQuery()
                Else
                    VisualizzazioneMessaggi.MSG_ERR(ERRORINSERTONTABLE & " MOVIMENTI", True)
                End If
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            OLD_FUNCTION.CheckConnection(_conn)
        End Try
    End Sub
    Private Function GetProgIdForCode(ByVal pConn As SqlConnection) As String
        Dim cm As SqlCommand = pConn.CreateCommand
        Dim p As New SqlParameter
        Try
            With cm
                .CommandText = "SP_SELECT_PROGID_MOVIMENTI"
                .CommandType = CommandType.StoredProcedure
                p = OLD_FUNCTION.AddParameter(cm, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            Throw
        End Try
        ' _iCount is set from the output value by implicit conversion, which throws if the
        ' procedure leaves it null; that exception reaches the caller.
        _iCount = p.Value
        Return p.Value.ToString()
    End Function
    'ACCONTO
    Private Sub ricavaAccontoImpegno(ByVal codiceImpegno As String)
        ' Reads the booking's deposit through an output parameter. valore starts at 0 and _acconto
        ' is set after the Finally, so any failure leaves the deposit at 0.
        Dim cm As SqlCommand = Nothing
        Dim valore As Decimal = 0
        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection()
            _conn.Open()

            cm = _conn.CreateCommand
            With cm
                .CommandText = "SP_GET_ACCONTO_BYCODIMPEGNO"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlParameter("@codiceimpegno", codiceImpegno))
                Dim stored As SqlParameter = OLD_FUNCTION.AddParameter(cm, "@acconto", ParameterDirection.Output, 0, SqlDbType.Float, 0)
                .ExecuteNonQuery()
                ' A null output comes back as DBNull, not Nothing, so CDec throws and the Catch
                ' leaves valore at 0.
                If Not IsNothing(stored.Value) Then
                    valore = CDec(stored.Value)
                End If
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            OLD_FUNCTION.CheckConnection(_conn)
        End Try
        _acconto = valore
    End Sub
    ''' <summary>
    ''' Writes the booking's deposit as the full amount given, not as an increment; _bnAcconto_Click
    ''' passes the new amount plus the existing deposit.
    ''' </summary>
    Private Sub inserisciAccontoImpegno(ByVal codiceImpegno As String, ByVal valoreAcconto As Decimal)
        Dim cm As SqlCommand = Nothing
        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.getStringConnection()
            _conn.Open()
            cm = _conn.CreateCommand
            With cm
                .CommandText = "SP_SET_ACCONTO_BYCODIMPEGNO"
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(cm, "@codiceimpegno", ParameterDirection.Input, codiceImpegno, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cm, "@acconto", ParameterDirection.Input, valoreAcconto, SqlDbType.Float, 0)
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            OLD_FUNCTION.CheckConnection(_conn)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the change dialog only when something is due, that is when balance plus bar total is
    ''' above 0.
    ''' </summary>
    Private Sub _bnResto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnResto.Click
        Try
            ' With implicit conversions on, the Decimal sum is turned into a string and parsed
            ' back before the comparison.
            If Decimal.Parse(_saldo + _totaleBar) > 0 Then
                Dim imp As B013_ImpostazioneResto = New B013_ImpostazioneResto(Me, _
                                                                                Nothing, _
                                                                                0, _
                                                                                0, _
                                                                                Single.Parse(_saldo + _totaleBar), _
                                                                                _txtResto, _
                                                                                _pbResto)
                With imp
                    .Importo = Double.Parse(_saldo + _totaleBar)
                    ' _txtResto is handed to the dialog and its text is read back after ShowDialog
                    ' returns.
                    .Resto(_txtResto)
                    .ShowDialog(Me)
                End With
                ' Change and cash are stored only when both values are numeric; otherwise the
                ' previous values are kept.
                If IsNumeric(_txtResto.Text) And IsNumeric(imp.Contante) Then
                    _resto = Decimal.Parse(_txtResto.Text)
                    _contante = Decimal.Parse(imp.Contante)
                End If
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Asks for a discount on the current balance and stores it as the adjustment.
    ''' _scontoMaggiorazione must be set before the text, because the TextChanged handler recomputes
    ''' _saldo from it. A cancelled or zero entry yields 0 and clears any earlier adjustment.
    ''' </summary>
    Private Sub _bnSconto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnSconto.Click
        Try
            Dim _sconto As Decimal = VARIAZIONIProceduraCalcoloControlloInserimento(_saldo, True)
            _scontoMaggiorazione = _sconto
            _txtScontoMaggiorazione.Text = GestioneMatematica.stdFRM(_sconto)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Same as the discount button, but the keypad opens with the surcharge prompt; the value
    ''' returned is stored and added to the balance the same way.
    ''' </summary>
    Private Sub _bnMaggiorazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnMaggiorazione.Click
        Try
            Dim _sconto As Decimal = VARIAZIONIProceduraCalcoloControlloInserimento(_saldo, False)
            _scontoMaggiorazione = _sconto
            _txtScontoMaggiorazione.Text = GestioneMatematica.stdFRM(_sconto)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
#Region "[-- GESTIONE TASTIERINO NUMERICO --]"
    ''' <summary>
    ''' A new keypad is created for each request; its events fill the buffer fields below.
    ''' </summary>
    Friend WithEvents _tastNum As ElriTor.TastierinoNumericoNEW
    ''' <summary>
    ''' Buffers written by the keypad handlers while ShowDialog runs and read after it returns.
    ''' </summary>
    Dim _bufferTastierino As Decimal
    Dim _bufferAnnulloTastierino As Boolean
    Dim _bufferInPercentualeTastierino As Boolean
    Dim _bufferSuSingoloTastierino As Boolean
    ''' <summary>Handler in ascolto sull'evento lanciato
    ''' quando un valore è confermato
    ''' </summary>
    ''' <param name="valore"></param>
    ''' <remarks></remarks>
    Public Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato
        ' Stores the confirmed value and its flags for
        ' VARIAZIONIProceduraCalcoloControlloInserimento to read once the dialog closes.
        Try
            _bufferTastierino = valore
            _bufferInPercentualeTastierino = inPercentuale
            _bufferSuSingoloTastierino = suSingolo
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    ''' <summary>Handler in ascolto sull'evento lanciato
    ''' quando il vallore cambia
    ''' </summary>
    ''' <param name="valore"></param>
    ''' <remarks></remarks>
    Public Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato
        Try

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    ''' <summary>Handler in ascolto sull'evento lanciato
    ''' quando l'immissione viene annullata
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try
            ' A cancel makes the calling function return 0 whatever value was typed.
            _bufferAnnulloTastierino = True
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    'PROCEDURA DI GESTIONE DALLA CHIAMATA PER IL CAMBIO PREZZO E PER LE VARIE MODIFICHE QUANTITA Più e -
    Private Function VARIAZIONIProceduraCalcoloControlloInserimento(ByVal totaleNonScontato As Decimal, ByVal sconto As Boolean) As Decimal
        ' Default result when the entry is cancelled, zero or fails.
        VARIAZIONIProceduraCalcoloControlloInserimento = 0
        Try

            ' Buffers are reset so values from a previous keypad cannot leak into this one.
            _bufferTastierino = 0
            _bufferInPercentualeTastierino = False
            _bufferSuSingoloTastierino = False
            _bufferAnnulloTastierino = False

            'ATTIVA IL TASTIERINO NUMERICO
            If sconto Then
                ' Both keypads take the same options except the prompt text key and the eighth
                ' argument, which is True only for a discount.
                _tastNum = New ElriTor.TastierinoNumericoNEW(Me.ParentForm, _
                     Libreria_Impostazioni._DG("06030511"), _
                        0, False, True, True, 2, True, False, 0, False, True, False)


            Else
                _tastNum = New ElriTor.TastierinoNumericoNEW(Me.ParentForm, _
                     Libreria_Impostazioni._DG("06030512"), _
                        0, False, True, True, 2, False, False, 0, False, True, False)
            End If


            _tastNum.ShowDialog()

            ' Setting a WithEvents field to Nothing detaches its handlers, so the closed keypad no
            ' longer reaches this form.
            _tastNum = Nothing

            If _bufferAnnulloTastierino OrElse _
            _bufferTastierino = 0 Then Exit Function

            If _bufferInPercentualeTastierino Then
                ' A percentage is turned into an amount of the base and rounded by stdRND.
                ' Example: base 90 and 10 percent give 9.
                _bufferTastierino = GestioneMatematica.stdRND((totaleNonScontato * _bufferTastierino) / 100)
            End If

            Return _bufferTastierino

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Swaps the shared spot between combined total and change: True shows _txtResto and _pbResto,
    ''' False shows _txtTotaleSpiaggiaBar and _pbTotale.
    ''' </summary>
    Private Sub restoTotaleShifter(ByVal visualizzaResto As Boolean)
        If visualizzaResto Then
            _txtTotaleSpiaggiaBar.Visible = False
            _txtResto.Visible = True
            _pbTotale.Visible = False
            _pbResto.Visible = True
        Else
            _txtTotaleSpiaggiaBar.Visible = True
            _txtResto.Visible = False
            _pbTotale.Visible = True
            _pbResto.Visible = False
        End If
    End Sub

    Private Sub _pbResto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pbResto.Click
        ' Clicking the change icon goes back to the total; clicking the total icon, below, shows
        ' the change.
        restoTotaleShifter(False)
    End Sub

    Private Sub _pbTotale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _pbTotale.Click
        restoTotaleShifter(True)
    End Sub

    ''' <summary>
    ''' Recomputes balance and combined total from the fields, not from the typed text; the box only
    ''' triggers the update. Example: total 90, deposit 20, adjustment -5 give 65.
    ''' </summary>
    Private Sub _txtScontoMaggiorazione_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtScontoMaggiorazione.TextChanged
        _saldo = _totaleSpiaggia - _acconto + _scontoMaggiorazione
        _txtSaldo.Text = _saldo

        _txtTotaleSpiaggiaBar.Text = CStr(_saldo + _totaleBar)
    End Sub

    ''' <summary>
    ''' Takes a new deposit: a change dialog bound to a throwaway TextBox collects the amount. That
    ''' amount is capped at the current balance, added to the stored deposit and saved; then a
    ''' deposit receipt is printed and all amounts are recomputed.
    ''' </summary>
    Private Sub _bnAcconto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAcconto.Click
        Try
            Dim dataGiriccio As TextBox = New TextBox
            Dim impRicab As B013_ImpostazioneResto = New B013_ImpostazioneResto(Me, Nothing, 0, 0, 0, dataGiriccio, Nothing)
            With impRicab
                .ShowDialog(Me)
            End With

            Dim importoAcconto As Decimal = 0

            If IsNumeric(dataGiriccio.Text) Then
                ' Non-numeric or empty input leaves 0, and then nothing is saved or printed.
                importoAcconto = Decimal.Parse(dataGiriccio.Text)
            End If

            If importoAcconto > 0 Then
                If importoAcconto > _saldo Then
                    ' Example: balance 50 with 70 typed saves a new deposit of 50.
                    importoAcconto = _saldo
                End If
                ' The stored deposit is cumulative. Example: 20 already paid plus 30 new saves 50.
                inserisciAccontoImpegno(_structIMPEGNO.Codice, importoAcconto + _acconto)
                'MANDO LA STAMPA DEL PAS
                If _VG_IXNEDOR_Printer <> "" Then
                    If VERIFICA_STAMPANTE_DI_SISTEMA_PRESENTE(_VG_IXNEDOR_Printer) Then
                        _accontoDaStampare.PrinterSettings.PrinterName = _VG_IXNEDOR_Printer
                        _pagineDaStampare = 1
                        ' The header, _pagineRimaste and _accontoVersato must all be set before
                        ' Print, because the PrintPage handler reads all three.
                        ritornaDatiIntestazione()
                        _pagineRimaste = _pagineDaStampare
                        _accontoVersato = importoAcconto
                        _accontoDaStampare.Print()
                        If _dupliceCopia Then
                            _pagineDaStampare = 1
                            _accontoDaStampare.Print()
                        End If
                    Else
                        VisualizzazioneMessaggi.MSG_INFO("Stampante " & _VG_IXNEDOR_Printer & " non presente", True)
                    End If
                End If

                ' Restoring the raw sum before AggiornaDatiForm keeps the convention from being
                ' applied a second time on top of the already reduced total.
                _totaleSpiaggia = _totaleSpiaggiaSenzaConvenzione
                AggiornaDatiForm()
            End If

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        ' Closes without printing or writing a movement.
        Me.Close()
    End Sub

    Private Sub _bnDupliceCopia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnDupliceCopia.Click
        ' Toggles the session setting, so the choice carries over to later code reading
        ' _VG_IXNEDOR_DupliceCopia. The button image follows it.
        _VG_IXNEDOR_DupliceCopia_SET(Not _VG_IXNEDOR_DupliceCopia)
        _dupliceCopia = _VG_IXNEDOR_DupliceCopia
        If _dupliceCopia Then
            ConfiguraControllo(_bnDupliceCopia, "_bnDupliceCopia", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnDupliceCopia']/imagedc/text()"))
        Else
            ConfiguraControllo(_bnDupliceCopia, "_bnDupliceCopia", _handFileXml.GetValue("//parametri/controlli/controllo[@nome='_bnDupliceCopia']/imagecs/text()"))
        End If
    End Sub
#Region "FUNZIONI NECESSARIE"
    ''' <summary>
    ''' Formats a price with two decimals, right-aligned in 8 characters. Example: 12.5 gives "
    ''' 12.50".
    ''' </summary>
    Private Function getPrezzoFormattato(ByVal prezzo As Decimal) As String
        Return UniformaStringa(Format(prezzo, "0.00"), 8, False)
    End Function
    'utilizzata per le stampe
    Private Function UniformaStringa(ByVal str As String, ByVal lun As Integer, Optional ByVal allSin As Boolean = True) As String
        ' Pads to lun characters with spaces on the right when allSin is True and on the left
        ' otherwise; longer strings are cut to their first lun characters. Example: "123456.78"
        ' with lun 8 becomes "123456.7".
        Dim s As String = ""
        Try
            If Len(str) >= lun Then
                s = Mid(str, 1, lun)
            Else
                If allSin Then
                    s = str & Space(lun - Len(str))
                Else
                    s = Space(lun - Len(str)) & str
                End If
            End If

            Return s
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when nomeStampante equals the name of an installed printer; an empty
    ''' printer list gives False.
    ''' </summary>
    Private Function VERIFICA_STAMPANTE_DI_SISTEMA_PRESENTE(ByVal nomeStampante As String) As Boolean
        Dim P As Integer
        Dim Pstr As String
        VERIFICA_STAMPANTE_DI_SISTEMA_PRESENTE = False
        Try
            ' Reset per il primo giro
            For P = 0 To System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
                ' Ciclo per tutte le stampanti in rete (hardware e pdf)
                Pstr = System.Drawing.Printing.PrinterSettings.InstalledPrinters.Item(P).ToString
                If Pstr = nomeStampante Then
                    ' La stampante e' stata trovata nella lista
                    Return True
                End If
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region


End Class
