' Shows a label-printing window for one product. It reads the default printer and a list of label
' formats from an XML file, then fetches the product's description and barcodes through two stored
' procedures. The user picks a barcode, a format, offsets and a label count. Picking a format
' copies its fonts, offsets, orientation and encoding into shared fields, and every edit repaints
' a preview box from those same fields. Printing draws the same barcode text and description once
' per page, counting down until the requested number of pages is reached. For EAN-8 and EAN-13 the
' digits are completed with a check digit when it is missing, then mapped to a character string
' that is drawn with the format's barcode font.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Xml
Imports System.Drawing.Printing
Imports System.Windows.Forms.PrintPreviewDialog

Imports System.IO


Imports ElriTor

''' <summary>
''' Each instance works on one product at a time; assigning codiceProdotto after construction
''' switches the product and reloads its barcodes and description.
''' </summary>
Public Class A035_StampaEtichette
    '
    ' PURPOSE:           form standard di gestione del programma 
    '                    GRAFICA STAMPA ETICHETTE
    '
    ' *****************************************************************************************************************************
    ' VARIABILI DI RIDIMENSIONAMENTO DELLA MAPPA
    ' ***************************************************************************************************************************** 
    Private _CLSrescaleForm As ElriTor.GestioneRidimensionamentoForm = Nothing
    ' FINE VARIABILI DI RIDIMENSIONAMENTO DELLA FORM *** 

    Private Const NOMEFORM As String = "A035_StampaEtichette"
    ''' <summary>
    ''' The message keys read in CaricaTesti all begin with these same four characters.
    ''' </summary>
    Private Const MSGPREFX As String = "0061"
    '--------------------------------------------------------------------------------
    ' Objects and Variables
    '--------------------------------------------------------------------------------
    ' MDI container
    Private _contenitoreMDI As System.Windows.Forms.Form = Nothing
    ' Form chiamante
    Private _chiamante As System.Windows.Forms.Form = Nothing
    ' Margine width x MDI 
    Private _offsetMDIX As Decimal = 0
    ' Margine height x MDI
    Private _offsetMDIY As Decimal = 0

    ''' <summary>
    ''' Relative path, so it resolves against the process's current directory. The printer name, the
    ''' default format ID and the format list are all read from this one file under /impostazioni.
    ''' </summary>
    Private Const fullPathXML As String = "..\..\Configs\FormatiEtichetteBarcode.xml"
    Private _codiceProd As String = ""
    Private _barcode As String = ""
    Private _descrizione As String = ""
    ''' <summary>
    ''' The buttons and the text box keep this at 1 or more.
    ''' </summary>
    Private _pagineDaStampare As Integer = 1
    ''' <summary>
    ''' Countdown used while printing; the print button resets it from _pagineDaStampare before each
    ''' job.
    ''' </summary>
    Private _pagineRimaste As Integer = _pagineDaStampare
    Private _printerName As String = ""
    ''' <summary>
    ''' Paper size that the chosen printer reports as its default, captured when the printer is
    ''' found.
    ''' </summary>
    Private _bufferDefaultPaperSize As PaperSize
    ''' <summary>
    ''' Pre-selected in the combo only when it exactly matches the ID of one of the loaded formats.
    ''' </summary>
    Private _IDFormatoDefault As String = ""

    ''' <summary>
    ''' One record per /impostazioni/formato node. ID comes from the node's attribute; the other
    ''' fields come from its child elements by position, in the order they are declared here.
    ''' </summary>
    Private Structure formatoEtichetta
        Dim ID As String
        Dim barcodeFontName As String
        Dim barcodeFontSize As Decimal
        Dim descrizioneFontName As String
        Dim descrizioneFontSize As Decimal
        Dim barcodeAsterix As Boolean
        Dim barcodeCodifica As String
        Dim orientamentoOrizzontale As Boolean
        Dim psetBarcodeX As Integer
        Dim psetBarcodeY As Integer
        Dim psetDescrizioneX As Integer
        Dim psetDescrizioneY As Integer
    End Structure

    ''' <summary>
    ''' Stays Nothing when the file has no formato nodes; the combo is then left empty.
    ''' </summary>
    Private _matriceFormatiEtichette() As formatoEtichetta = Nothing 'dichiarato vuoto poichè non so quanto è grande.

    ''' <summary>
    ''' These starting values are repeated in the empty-combo branch of setParametriStampa, so the
    ''' two places must be changed together.
    ''' </summary>
    Private _barcodeFont As New Drawing.Font("Arial", 36)
    Private _descrizioneFont As New Drawing.Font("Arial", 6)
    ''' <summary>
    ''' Only used when no encoding is selected; it wraps the barcode in asterisks.
    ''' </summary>
    Private _barcodeASTERIX As Boolean = False
    ''' <summary>
    ''' Mirrors _chbLS: NUP_Refresh copies the checkbox state into this field and into the page's
    ''' Landscape setting.
    ''' </summary>
    Private _ORIZ As Boolean = False
    ''' <summary>
    ''' Offsets are in the drawing surface's units. The preview adds 50 to each; printing uses them
    ''' as they are.
    ''' </summary>
    Private _psetBarcodeX As Integer = 0
    Private _psetBarcodeY As Integer = 0
    Private _psetDescrizioneX As Integer = 12
    Private _psetDescrizioneY As Integer = 68

    ''' <summary>
    ''' Order matters: controls are built first, then size and MDI, then the rescale helper, texts,
    ''' printer check, format list, default format, and finally the product data.
    ''' </summary>
    Public Sub New(ByVal chiamante As System.Windows.Forms.Form, _
                   ByVal contenitoreMDI As System.Windows.Forms.Form, _
                   ByVal offsetMDIX As Decimal, _
                   ByVal offsetMDIY As Decimal, _
                   ByVal codiceProdotto As String)

        Dim i As Integer

        Try
            ' This call is required by the Windows Form Designer.
            InitializeComponent()
            '--------------------------------------------------------------------------------
            ' Objects and Variables
            '-------------------------------------------------------------------------------- 
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            ' Set size
            With Me
                ' These are the same 518 x 495 design dimensions that are passed to the rescale
                ' helper below.
                .Width = 518
                .Height = 495
                .Font = New System.Drawing.Font(.Font.FontFamily, Convert.ToSingle(8.25D), _
                                               .Font.Style)

                ' The Location property is respect to the .MdiParent so if we need to override we may only overrides Me' coordinate
                .Location = New Point(253, 121)
                ' Check if it is a MDI child to set the MDI parent.
                If Not IsNothing(._contenitoreMDI) Then
                    ' The location set above is relative to this MDI parent.
                    .MdiParent = ._contenitoreMDI
                Else
                    ' For a top-level window the MDI margins are zeroed before they feed the
                    ' rescale helper, so they do not shift its calculations.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With


            ' CLASSE PER IL CALCOLO DELLO SCALING E PER IL RIDIMENSIONAMENTO ******************************************************
            _CLSrescaleForm = New ElriTor.GestioneRidimensionamentoForm(Me, _
                                1024, _
                                768, _
                                (Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + _offsetMDIY), _
                                (Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + _offsetMDIX), _
                                Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, _
                                Libreria_Impostazioni._VG_SCALING_offsetFonts, _
                                Libreria_Impostazioni._VG_SCALING_antisbordo, _
                                518, _
                                495)
            ' CARICAMENTO IMMAGINI/TESTI/COMBO/ETC ********************************************************************************
            CaricaImmagini()

            ' Also writes a localized text into _txtNumEtichette; the end of the constructor
            ' overwrites it with the label count.
            CaricaTesti()
            ' ##############################################################################################################
            ' *** GESTIONE DEI PRIVILEGI ASSEGNATI ALL'UTENTE
            ' (individua quali parti della form escludere in base alla gestione dei privilegi...
            If Libreria_Impostazioni._VG_errMode = 144 Then
            End If

            ' *** LETTURA XML PER VERIFICHE PREVENTIVE
            _printerName = GestioneXml.GetValoreXML(fullPathXML, "/impostazioni/nomeStampanteDefault")
            ' The name from the XML must match an installed printer exactly. If it does not, the
            ' user is told and the form is closed, yet the constructor keeps loading.
            If Not verificaPresenzaStampante() Then
                VisualizzazioneMessaggi.MSG_INFO("Stampante " & _printerName & " non trovata, controllare file XML", True)
                ' Close does not leave the constructor; the lines below still run. Under Mono a form closed
                ' before its handle exists is disposed and the caller's ShowDialog then waits forever: it
                ' closes once shown instead.
                If Type.GetType("Mono.Runtime") IsNot Nothing Then AddHandler Me.Shown, Sub() Close() Else Me.Close()
            Else
                ' set stampante di default
                _documentoDaStampare.DefaultPageSettings.PrinterSettings.PrinterName = _printerName
                ' Read only after the printer name has been assigned, so it reflects the chosen
                ' printer.
                _bufferDefaultPaperSize = _documentoDaStampare.DefaultPageSettings.PrinterSettings.DefaultPageSettings.PaperSize
            End If

            ' A malformed format list throws out of GetMatriceFormatiEtichetteFromXML and ends in
            ' this constructor's catch, which closes the form.
            _IDFormatoDefault = GestioneXml.GetValoreXML(fullPathXML, "/impostazioni/idFormatoDefault")
            _matriceFormatiEtichette = GetMatriceFormatiEtichetteFromXML(fullPathXML)

            ' riempimento della combo per la scelta delle etichette
            If Not IsNothing(_matriceFormatiEtichette) Then
                ' IDs are added in file order. setParametriStampa later finds a format by its
                ' text, not by its index.
                For i = 0 To UBound(_matriceFormatiEtichette)
                    _cmbTipo.Items.Add(_matriceFormatiEtichette(i).ID)
                Next
            End If
            Me.Refresh()
            ' Setting SelectedItem raises SelectedIndexChanged, which runs setParametriStampa, so
            ' fonts, offsets and encoding are applied before the product data is loaded. If the ID
            ' is missing, the starting field values stay in force.
            If _cmbTipo.Items.Contains(_IDFormatoDefault) Then
                _cmbTipo.SelectedItem = _IDFormatoDefault
            End If


            ' caricamento descrizione e barcodes dell'articolo nelle apposite collections che poi verranno
            ' utilizzate per la stampa
            Me.codiceProdotto = codiceProdotto
            ' caricamento della descrizione del prodotto
            _descrizione = ritornaDenominazioneProdotto()
            ' Setting the text raises TextChanged, which copies it back into _descrizione and
            ' repaints the preview.
            _txtDescrizione.Text = _descrizione

            ' init texts
            _txtNumEtichette.Text = _pagineDaStampare.ToString

        Catch ex As Exception
            ' Error
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            ' Any failure during construction shows the error and closes the form.
            Me.Close()
        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me
            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
            ' caricamento testi ============================================================================================================
            ' ##############################################################################################################
            ' testi di DEF 
            With Me
                ' Every caption comes from Libreria_Impostazioni._DG by key; the keys run in
                ' sequence after the screen's four-character prefix.
                .Text = "   " + Libreria_Impostazioni._DG("00610001")
                ._lblBarcode.Text = Libreria_Impostazioni._DG("00610002")
                ._lblDescrizione.Text = Libreria_Impostazioni._DG("00610003")
                ._lblTipoEtichetta.Text = Libreria_Impostazioni._DG("00610004")
                ._lblBarcodesDisponibili.Text = Libreria_Impostazioni._DG("00610005")
                ._lblNumEtichette.Text = Libreria_Impostazioni._DG("00610006")
                ._bnMeno.Text = Libreria_Impostazioni._DG("00610007")
                ._txtNumEtichette.Text = Libreria_Impostazioni._DG("00610008")
                ._bnPiu.Text = Libreria_Impostazioni._DG("00610009")
                ._bnStampa.Text = Libreria_Impostazioni._DG("00610010")
                ._bnAnnulla.Text = Libreria_Impostazioni._DG("00610011")
            End With
            ' ##############################################################################################################

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    '#################################################################################################################################
    ' GESTIONE DEL LOAD E DEL FORM CLOSED 
    '#################################################################################################################################

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch exc As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(exc, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Runs after the window has closed and releases what the constructor created.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try

            ' (non si forza, ricercando Ok, in quanto la form potrebbe gia essere stata chiusa -richiamo della sub- ad esempio sul bottone INDIETRO...)
            _CLSrescaleForm.Dispose() ' attenzione: Questo codice elimina la classe.
            ' Cleared so the helper is not used after disposal.
            _CLSrescaleForm = Nothing

            ' A False result is turned into an exception so that it reaches the same error display
            ' as any other failure.
            If Not GestioneMemoria.Clean_GC() Then
                Throw New Exception(Libreria_Impostazioni.ERROR_CLEAR_HM)
            End If

        Catch exc As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(exc, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    '#################################################################################################################################
    ' FINE GESTIONE DEL LOAD E DEL FORM CLOSED 
    '#################################################################################################################################

    ' BOTTONE ANNULLA 
    Private Sub bnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            ' Close raises FormClosed, where the rescale helper is disposed.
            Me.Close()
        Catch exc As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(exc, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Each assignment hits the database twice: once for the barcodes and once for the description.
    ''' </summary>
    Public WriteOnly Property codiceProdotto() As String
        Set(ByVal value As String)
            ' VB treats a Nothing string as equal to "", so both Nothing and an empty value store
            ' "".
            If value = Nothing Then
                _codiceProd = ""
            Else
                _codiceProd = value
            End If
            ' Barcodes are loaded first, which may update _txtBarcode and repaint. The description
            ' follows, then a final repaint shows both.
            ritornaBarcodesProdotto()
            _descrizione = ritornaDenominazioneProdotto()
            _txtDescrizione.Text = _descrizione
            _pictPreview.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Calls a stored procedure that returns the name through an output parameter. On any failure
    ''' the error is shown and "" is returned.
    ''' </summary>
    Private Function ritornaDenominazioneProdotto() As String
        Dim cnString As String = GestioneDB.getStringConnection(Values.Applicativo.Centrale)
        Dim objConnection As SqlConnection = Nothing
        Dim objCommand As SqlCommand = Nothing
        Dim p As SqlParameter
        Dim returnVal As String = ""

        Try
            If IsNothing(objConnection) Then
                objConnection = New SqlConnection()
            End If
            ' imposta la connessione
            objConnection.ConnectionString = cnString
            ' apre la connessione
            objConnection.Open()
            ' prepara il command
            objCommand = objConnection.CreateCommand
            With objCommand
                .CommandText = "SP_GET_DESCRIZIONE_BYARTICONF"
                .CommandType = System.Data.CommandType.StoredProcedure
                ' The code is sent as fixed-length NChar(16).
                OLD_FUNCTION.AddParameter(objCommand, "@codice", Data.ParameterDirection.Input, _codiceProd, SqlDbType.NChar, 16)
                ' The handle to the output parameter is kept so its value can be read once the
                ' command has run.
                p = OLD_FUNCTION.AddParameter(objCommand, "@denominazione", ParameterDirection.Output, "", SqlDbType.NVarChar, 200)
                .ExecuteNonQuery()
            End With
            returnVal = p.Value
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            ' Runs whether or not the call succeeded, so the connection goes through the same
            ' check on every path.
            OLD_FUNCTION.CheckConnection(objConnection)
        End Try

        Return returnVal
    End Function

    ''' <summary>
    ''' Fills _lstBarcodes with the product's barcodes and makes the first one current.
    ''' </summary>
    Private Sub ritornaBarcodesProdotto()
        Dim cnString As String = GestioneDB.getStringConnection(Values.Applicativo.Centrale)
        Dim objConnection As SqlConnection = Nothing
        Dim objCommand As SqlCommand = Nothing
        Dim objReader As SqlDataReader

        Try
            If IsNothing(objConnection) Then
                objConnection = New SqlConnection()
            End If
            ' imposta la connessione
            objConnection.ConnectionString = cnString
            ' apre la connessione
            objConnection.Open()
            ' prepara il command
            objCommand = objConnection.CreateCommand
            With objCommand
                .CommandText = "SP_GET_BARCODES_BYARTICONF"
                .CommandType = System.Data.CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(objCommand, "@codice", Data.ParameterDirection.Input, _codiceProd, SqlDbType.NChar, 16)
                objReader = objCommand.ExecuteReader()
                ' Cleared before reading so that barcodes from the previous product never remain.
                _lstBarcodes.Items.Clear()
                While objReader.Read()
                    ' Trailing padding is removed before the value is listed, so list entries and
                    ' drawn codes carry no trailing spaces.
                    _lstBarcodes.Items.Add(RTrim(CType(objReader("BARCODE"), String)))
                End While
                ' With no rows, _barcode and _txtBarcode keep whatever they held before.
                If _lstBarcodes.Items.Count > 0 Then
                    _barcode = _lstBarcodes.Items(0).ToString
                    ' This raises TextChanged, which reassigns _barcode from the box and repaints
                    ' the preview.
                    _txtBarcode.Text = _barcode
                End If
                objReader.Close()
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            OLD_FUNCTION.CheckConnection(objConnection)
        End Try
    End Sub

    ''' <summary>
    ''' A click that selects nothing leaves the current barcode unchanged.
    ''' </summary>
    Private Sub _lstBarcodes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstBarcodes.Click
        If _lstBarcodes.Text <> "" Then
            _barcode = _lstBarcodes.Text
            _txtBarcode.Text = _barcode
            _pictPreview.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Any text is accepted here; whether it can be encoded is decided only when it is drawn.
    ''' </summary>
    Private Sub _txtBarcode_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtBarcode.TextChanged
        _barcode = _txtBarcode.Text
        _pictPreview.Refresh()
    End Sub

    Private Sub _txtDescrizione_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtDescrizione.TextChanged
        _descrizione = _txtDescrizione.Text
        _pictPreview.Refresh()
    End Sub

    ''' <summary>
    ''' Switching between radio buttons raises this event on both the button being cleared and the
    ''' one being set, so the preview repaints twice.
    ''' </summary>
    Private Sub _rdbNessunaCodifica_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rdbNessunaCodifica.CheckedChanged
        _pictPreview.Refresh()
    End Sub

    Private Sub _rdbEAN8_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rdbEAN8.CheckedChanged
        _pictPreview.Refresh()
    End Sub

    Private Sub _rdbEAN13_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rdbEAN13.CheckedChanged
        _pictPreview.Refresh()
    End Sub

    ''' <summary>
    ''' Keeps the count at 1 or more.
    ''' </summary>
    Private Sub _bnMeno_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnMeno.Click
        If _pagineDaStampare > 1 Then
            _pagineDaStampare -= 1
            _txtNumEtichette.Text = _pagineDaStampare.ToString
        End If
    End Sub

    ''' <summary>
    ''' No upper limit is enforced.
    ''' </summary>
    Private Sub _bnPiu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnPiu.Click
        _pagineDaStampare += 1
        _txtNumEtichette.Text = _pagineDaStampare.ToString
    End Sub

    ''' <summary>
    ''' Accepts only a positive integer and always rewrites the box with the count in effect. For
    ''' example, with 3 labels set, "abc" or "0" puts "3" back, while "5" sets 5.
    ''' </summary>
    Private Sub _txtNumEtichette_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtNumEtichette.LostFocus
        Try
            Dim num As Integer = Integer.Parse(_txtNumEtichette.Text)
            If num > 0 Then
                _pagineDaStampare = num
            End If
        Catch ex As Exception
        Finally
            _txtNumEtichette.Text = _pagineDaStampare.ToString
        End Try
    End Sub

    ''' <summary>
    ''' SelectedIndex is -1 when nothing is selected, and then no format is applied.
    ''' </summary>
    Private Sub _cmbTipo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbTipo.SelectedIndexChanged
        If _cmbTipo.SelectedIndex > -1 Then
            setParametriStampa()
        End If
    End Sub

    ''' <summary>
    ''' Builds one formatoEtichetta per formato node. Returns Nothing when there are none, and
    ''' passes every parsing error on to the caller.
    ''' </summary>
    Private Function GetMatriceFormatiEtichetteFromXML(ByVal xmlDocFullPath As String) As formatoEtichetta()
        Dim returnValue() As formatoEtichetta = Nothing
        Dim xmlDoc As XmlDocument
        Dim ItemList As XmlNodeList
        Dim n As Integer

        Try
            xmlDoc = New XmlDocument()
            ' With no resolver, external DTDs and entities are not fetched while the file loads.
            xmlDoc.XmlResolver = Nothing
            ' open xml
            xmlDoc.Load(xmlDocFullPath)
            ' carica i nodi contenenti formati
            ItemList = xmlDoc.SelectNodes("/impostazioni/formato")
            ' prepara spazio in memoria
            If ItemList.Count > 0 Then
                ' Sized so that UBound equals the node count minus one, matching the loops that
                ' later run to UBound.
                ReDim returnValue(ItemList.Count - 1)
                ' carica informazioni di tutti i formati
                n = 0
                For Each xn As XmlNode In ItemList
                    With returnValue(n)
                        ' If the ID attribute is missing, GetNamedItem gives Nothing and reading
                        ' .Value throws.
                        .ID = xn.Attributes.GetNamedItem("ID").Value
                        ' Children are read by index 0 to 10. An extra element, or an XML comment
                        ' inside a formato, shifts every later field, and fewer than 11 children
                        ' throws.
                        .barcodeFontName = xn.ChildNodes.Item(0).InnerText
                        .barcodeFontSize = CType(xn.ChildNodes.Item(1).InnerText, Decimal)
                        .descrizioneFontName = xn.ChildNodes.Item(2).InnerText
                        .descrizioneFontSize = CType(xn.ChildNodes.Item(3).InnerText, Decimal)
                        ' Converted with VB rules; text that cannot become a Boolean throws.
                        .barcodeAsterix = CType(xn.ChildNodes.Item(4).InnerText, Boolean)
                        .barcodeCodifica = xn.ChildNodes.Item(5).InnerText
                        .orientamentoOrizzontale = CType(xn.ChildNodes.Item(6).InnerText, Boolean)
                        .psetBarcodeX = CType(xn.ChildNodes.Item(7).InnerText, Integer)
                        .psetBarcodeY = CType(xn.ChildNodes.Item(8).InnerText, Integer)
                        .psetDescrizioneX = CType(xn.ChildNodes.Item(9).InnerText, Integer)
                        .psetDescrizioneY = CType(xn.ChildNodes.Item(10).InnerText, Integer)
                    End With
                    n += 1
                Next
            End If
        Catch ex As Exception
            ' Passed upward unchanged, so the constructor's catch reports it and closes the form.
            Throw ex
        End Try

        Return returnValue
    End Function

    ''' <summary>
    ''' True when some installed printer's name equals _printerName.
    ''' </summary>
    Private Function verificaPresenzaStampante() As Boolean
        Dim returnValue As Boolean
        Dim n As Integer
        Dim nomeStampante As String

        Try
            returnValue = False
            ' The loop does not stop at the first match; the result is the same either way.
            For n = 0 To System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
                nomeStampante = System.Drawing.Printing.PrinterSettings.InstalledPrinters(n).ToString
                If nomeStampante = _printerName Then
                    returnValue = True
                End If
            Next

            Return returnValue
        Catch ex As Exception
            ' After the message, the function ends without Return, so it yields False.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Function

    ''' <summary>
    ''' Exact, case-sensitive match of a family name against the fonts installed on the system.
    ''' </summary>
    Private Function verificaPresenzaFonts(ByVal nomeFont As String) As Boolean
        Dim returnValue As Boolean = False

        Try
            For Each font As FontFamily In FontFamily.Families
                If font.Name = nomeFont Then
                    returnValue = True
                    Exit For
                End If
            Next
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try

        Return returnValue
    End Function

    ''' <summary>
    ''' Copies the selected format's settings into the shared fields, sets the encoding radio
    ''' button, and syncs the orientation and the offset spinners.
    ''' </summary>
    Private Sub setParametriStampa()
        Dim i As Integer
        Dim codifica As String

        Try
            ' An empty selection restores the same defaults the fields start with.
            If _cmbTipo.Text = "" Then
                _barcodeFont = New Drawing.Font("Arial", 36)
                _descrizioneFont = New Drawing.Font("Arial", 6)
                _barcodeASTERIX = False
                _ORIZ = False
                _psetBarcodeX = 0
                _psetBarcodeY = 0
                _psetDescrizioneX = 12
                _psetDescrizioneY = 68
                _rdbNessunaCodifica.Checked = True
            Else
                ' Every entry is checked, so if two formats share an ID, the later one wins.
                For i = 0 To UBound(_matriceFormatiEtichette)
                    With _matriceFormatiEtichette(i)
                        If .ID = _cmbTipo.Text Then
                            If verificaPresenzaFonts(.barcodeFontName) Then
                                _barcodeFont = New Drawing.Font(.barcodeFontName, Convert.ToSingle(.barcodeFontSize))
                            Else
                                ' A missing font falls back to Arial at a fixed size; the format's
                                ' own size is not used.
                                VisualizzazioneMessaggi.MSG_INFO("Font " & .barcodeFontName & " non presente nel sistema", True)
                                _barcodeFont = New Drawing.Font("Arial", 36)
                            End If
                            If verificaPresenzaFonts(.descrizioneFontName) Then
                                _descrizioneFont = New Drawing.Font(.descrizioneFontName, Convert.ToSingle(.descrizioneFontSize))
                            Else
                                VisualizzazioneMessaggi.MSG_INFO("Font " & .descrizioneFontName & " non presente nel sistema", True)
                                _descrizioneFont = New Drawing.Font("Arial", 6)
                            End If
                            _barcodeASTERIX = .barcodeAsterix
                            _ORIZ = .orientamentoOrizzontale
                            _psetBarcodeX = .psetBarcodeX
                            _psetBarcodeY = .psetBarcodeY
                            _psetDescrizioneX = .psetDescrizioneX
                            _psetDescrizioneY = .psetDescrizioneY
                            codifica = .barcodeCodifica
                            ' Only the exact strings "EAN8" and "EAN13" select an encoding; any
                            ' other value, including other letter cases, means no encoding.
                            Select Case codifica
                                Case "EAN8"
                                    _rdbEAN8.Checked = True
                                Case "EAN13"
                                    _rdbEAN13.Checked = True
                                Case Else
                                    _rdbNessunaCodifica.Checked = True
                            End Select
                        End If
                    End With
                Next
            End If

            ' The checkbox is synced before NUP_Refresh because NUP_Refresh reads orientation back
            ' from the checkbox; in the other order the new value would be lost.
            _documentoDaStampare.DefaultPageSettings.Landscape = _ORIZ
            If _chbLS.Checked <> _ORIZ Then
                _chbLS.Checked = _ORIZ
            End If
            ' All four offset fields are already updated, so the ValueChanged handlers fired from
            ' inside NUP_Refresh read the new values rather than stale ones.
            NUP_Refresh()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Draws exactly what PrintPage would print, shifted by 50 units and with guide lines marking
    ''' the label's origin.
    ''' </summary>
    Private Sub _pictPreview_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles _pictPreview.Paint
        Dim codePreview As String
        Dim startTabX As Integer
        Dim startTabY As Integer

        Try
            With e.Graphics
                .Clear(_pictPreview.BackColor)
                codePreview = _barcode
                If _rdbNessunaCodifica.Checked Then
                    If _barcodeASTERIX Then
                        codePreview = "*" & codePreview & "*"
                    End If
                ElseIf _rdbEAN8.Checked Then
                    ' A 7-digit code gets its check digit first, and an 8-digit code is encoded as
                    ' it is. Any other length, or a non-digit, makes the encoder return "" and no
                    ' barcode is drawn.
                    If Len(codePreview) = 7 Then
                        codePreview = EAN8_AddChecksum(codePreview)
                    End If
                    codePreview = EAN8_Encode(codePreview)
                ElseIf _rdbEAN13.Checked Then
                    ' Same rule for EAN-13: 12 digits get a check digit, 13 are used as they are,
                    ' and anything else draws nothing.
                    If Len(codePreview) = 12 Then
                        codePreview = EAN13_AddChecksum(codePreview)
                    End If
                    codePreview = EAN13_Encode(codePreview)
                End If


                ' The two blue lines cross at (50,50), which stands for the page origin used when
                ' printing.
                startTabX = 50
                startTabY = 50
                .DrawLine(Pens.Blue, 0, startTabY, _pictPreview.Width, startTabY)
                .DrawLine(Pens.Blue, startTabX, 0, startTabX, _pictPreview.Height)


                ' Offsets are added to the marked origin, so the preview lines up with the printed
                ' positions.
                .DrawString(codePreview, _barcodeFont, Brushes.Black, startTabX + _psetBarcodeX, startTabY + _psetBarcodeY)
                .DrawString(_descrizione, _descrizioneFont, Brushes.Black, startTabX + _psetDescrizioneX, startTabY + _psetDescrizioneY)
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnStampa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnStampa.Click
        Try
            ' Reset here because PrintPage counts this field down; without the reset a second job
            ' would start from 0 and print a single page.
            _pagineRimaste = _pagineDaStampare
            _documentoDaStampare.Print()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Called once per page. It redraws the same label each time until the countdown reaches zero.
    ''' </summary>
    Private Sub _documentoDaStampare_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles _documentoDaStampare.PrintPage
        Try
            Dim codePrint As String

            codePrint = _barcode
            If _rdbNessunaCodifica.Checked Then
                If _barcodeASTERIX Then
                    codePrint = "*" & codePrint & "*"
                End If
            ElseIf _rdbEAN8.Checked Then
                If Len(codePrint) = 7 Then
                    codePrint = EAN8_AddChecksum(codePrint)
                End If
                codePrint = EAN8_Encode(codePrint)
            ElseIf _rdbEAN13.Checked Then
                If Len(codePrint) = 12 Then
                    codePrint = EAN13_AddChecksum(codePrint)
                End If
                codePrint = EAN13_Encode(codePrint)
            End If
            ' Positions are the raw offsets on the page graphics, without the 50-unit preview
            ' shift.
            e.Graphics.DrawString(codePrint, _barcodeFont, Brushes.Black, _psetBarcodeX, _psetBarcodeY)
            e.Graphics.DrawString(_descrizione, _descrizioneFont, Brushes.Black, _psetDescrizioneX, _psetDescrizioneY)
            _pagineRimaste -= 1
            ' For example, with 3 labels the countdown goes 2, 1, 0, so HasMorePages is True twice
            ' and three pages print.
            e.HasMorePages = (_pagineRimaste > 0)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Pushes the offset fields into the spinners and the checkbox state into orientation. Callers
    ''' must set the fields before calling it.
    ''' </summary>
    Private Sub NUP_Refresh()
        Try
            ' Assigning Value raises ValueChanged only when the value differs, which stops the
            ' handlers from recursing. A value outside a spinner's range throws and is passed on.
            _nupX1.Value = _psetBarcodeX
            _nupY1.Value = _psetBarcodeY
            _nupX2.Value = _psetDescrizioneX
            _nupY2.Value = _psetDescrizioneY
            ' The checkbox, not the field, decides orientation from this point on.
            _ORIZ = _chbLS.Checked
            _documentoDaStampare.DefaultPageSettings.Landscape = _ORIZ
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Each spinner writes its own field, resyncs the others, then repaints the preview.
    ''' </summary>
    Private Sub _nupX1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _nupX1.ValueChanged
        Try
            _psetBarcodeX = _nupX1.Value
            NUP_Refresh()
            _pictPreview.Refresh()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub _nupY1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _nupY1.ValueChanged
        Try
            _psetBarcodeY = _nupY1.Value
            NUP_Refresh()
            _pictPreview.Refresh()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub _nupX2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _nupX2.ValueChanged
        Try
            _psetDescrizioneX = _nupX2.Value
            NUP_Refresh()
            _pictPreview.Refresh()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub _nupY2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _nupY2.ValueChanged
        Try
            _psetDescrizioneY = _nupY2.Value
            NUP_Refresh()
            _pictPreview.Refresh()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Toggling the checkbox flips orientation through NUP_Refresh and repaints.
    ''' </summary>
    Private Sub _chbLS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chbLS.CheckedChanged
        Try
            NUP_Refresh()
            _pictPreview.Refresh()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Turns a 13-digit code into a string for the barcode font: the first digit, six left digits,
    ''' "*", six right digits, then "+". For example, "5901234123457" becomes "5JKLCDO*bcdefh+". Any
    ''' other input gives "".
    ''' </summary>
    Private Function EAN13_Encode(ByVal codeToEncode As String) As String
        Dim returnString As String = ""
        Dim lA As Integer
        Dim lC As Integer
        Dim lI As Integer
        Dim i As Integer

        Try
            codeToEncode = codeToEncode.Trim
            If codeToEncode.Length = 13 Then
                ' verifica che tutti gli elementi siano di tipo numerico
                For i = 1 To 13
                    If Not IsNumeric(Mid(codeToEncode, i, 1)) Then
                        Return returnString
                    End If
                Next
                ' Each digit is added to a base character code: 65 gives "A" to "J", 75 gives "K"
                ' to "T", and 97 gives "a" to "j".
                lA = 65
                lC = 75
                lI = 97
                ' The first digit is not drawn as a bar character. It chooses which of digits 2 to
                ' 7 use base lA and which use base lC; with 5 the pattern is A, C, C, A, A, C.
                Select Case Mid(codeToEncode, 1, 1)
                    Case CType(0, String)
                        returnString &= "0" & Chr(CInt(Mid(codeToEncode, 2, 1)) + lA) & Chr(CInt(Mid(codeToEncode, 3, 1)) + _
                        lA) & Chr(CInt(Mid(codeToEncode, 4, 1)) + lA) & Chr(CInt(Mid(codeToEncode, 5, 1)) + lA) & _
                        Chr(CInt(Mid(codeToEncode, 6, 1)) + lA) & Chr(CInt(Mid(codeToEncode, 7, 1)) + lA)
                    Case CType(1, String)
                        returnString &= "1" & Chr(CInt(Mid(codeToEncode, 2, 1)) + lA) & Chr(CInt(Mid(codeToEncode, 3, 1)) + _
                        lA) & Chr(CInt(Mid(codeToEncode, 4, 1)) + lC) & Chr(CInt(Mid(codeToEncode, 5, 1)) + lA) & _
                        Chr(CInt(Mid(codeToEncode, 6, 1)) + lC) & Chr(CInt(Mid(codeToEncode, 7, 1)) + lC)
                    Case CType(2, String)
                        returnString &= "2" & Chr(CInt(Mid(codeToEncode, 2, 1)) + lA) & Chr(CInt(Mid(codeToEncode, 3, 1)) + _
                        lA) & Chr(CInt(Mid(codeToEncode, 4, 1)) + lC) & Chr(CInt(Mid(codeToEncode, 5, 1)) + lC) & _
                        Chr(CInt(Mid(codeToEncode, 6, 1)) + lA) & Chr(CInt(Mid(codeToEncode, 7, 1)) + lC)
                    Case CType(3, String)
                        returnString &= "3" & Chr(CInt(Mid(codeToEncode, 2, 1)) + lA) & Chr(CInt(Mid(codeToEncode, 3, 1)) + _
                        lA) & Chr(CInt(Mid(codeToEncode, 4, 1)) + lC) & Chr(CInt(Mid(codeToEncode, 5, 1)) + lC) & _
                        Chr(CInt(Mid(codeToEncode, 6, 1)) + lC) & Chr(CInt(Mid(codeToEncode, 7, 1)) + lA)
                    Case CType(4, String)
                        returnString &= "4" & Chr(CInt(Mid(codeToEncode, 2, 1)) + lA) & Chr(CInt(Mid(codeToEncode, 3, 1)) + _
                        lC) & Chr(CInt(Mid(codeToEncode, 4, 1)) + lA) & Chr(CInt(Mid(codeToEncode, 5, 1)) + lA) & _
                        Chr(CInt(Mid(codeToEncode, 6, 1)) + lC) & Chr(CInt(Mid(codeToEncode, 7, 1)) + lC)
                    Case CType(5, String)
                        returnString &= "5" & Chr(CInt(Mid(codeToEncode, 2, 1)) + lA) & Chr(CInt(Mid(codeToEncode, 3, 1)) + _
                        lC) & Chr(CInt(Mid(codeToEncode, 4, 1)) + lC) & Chr(CInt(Mid(codeToEncode, 5, 1)) + lA) & _
                        Chr(CInt(Mid(codeToEncode, 6, 1)) + lA) & Chr(CInt(Mid(codeToEncode, 7, 1)) + lC)
                    Case CType(6, String)
                        returnString &= "6" & Chr(CInt(Mid(codeToEncode, 2, 1)) + lA) & Chr(CInt(Mid(codeToEncode, 3, 1)) + _
                        lC) & Chr(CInt(Mid(codeToEncode, 4, 1)) + lC) & Chr(CInt(Mid(codeToEncode, 5, 1)) + lC) & _
                        Chr(CInt(Mid(codeToEncode, 6, 1)) + lA) & Chr(CInt(Mid(codeToEncode, 7, 1)) + lA)
                    Case CType(7, String)
                        returnString &= "7" & Chr(CInt(Mid(codeToEncode, 2, 1)) + lA) & Chr(CInt(Mid(codeToEncode, 3, 1)) + _
                        lC) & Chr(CInt(Mid(codeToEncode, 4, 1)) + lA) & Chr(CInt(Mid(codeToEncode, 5, 1)) + lC) & _
                        Chr(CInt(Mid(codeToEncode, 6, 1)) + lA) & Chr(CInt(Mid(codeToEncode, 7, 1)) + lC)
                    Case CType(8, String)
                        returnString &= "8" & Chr(CInt(Mid(codeToEncode, 2, 1)) + lA) & Chr(CInt(Mid(codeToEncode, 3, 1)) + _
                        lC) & Chr(CInt(Mid(codeToEncode, 4, 1)) + lA) & Chr(CInt(Mid(codeToEncode, 5, 1)) + lC) & _
                        Chr(CInt(Mid(codeToEncode, 6, 1)) + lC) & Chr(CInt(Mid(codeToEncode, 7, 1)) + lA)
                    Case CType(9, String)
                        returnString &= "9" & Chr(CInt(Mid(codeToEncode, 2, 1)) + lA) & Chr(CInt(Mid(codeToEncode, 3, 1)) + _
                        lC) & Chr(CInt(Mid(codeToEncode, 4, 1)) + lC) & Chr(CInt(Mid(codeToEncode, 5, 1)) + lA) & _
                        Chr(CInt(Mid(codeToEncode, 6, 1)) + lC) & Chr(CInt(Mid(codeToEncode, 7, 1)) + lA)
                End Select
                ' Digits 8 to 13 always use base lI, between the "*" and "+" characters.
                returnString &= "*" & Chr(CInt(Mid(codeToEncode, 8, 1)) + lI) & Chr(CInt(Mid(codeToEncode, 9, 1)) + _
                lI) & Chr(CInt(Mid(codeToEncode, 10, 1)) + lI) & Chr(CInt(Mid(codeToEncode, 11, 1)) + lI) & _
                Chr(CInt(Mid(codeToEncode, 12, 1)) + lI) & Chr(CInt(Mid(codeToEncode, 13, 1)) + lI) & "+"
            End If

        Catch ex As Exception
            returnString = ""
        End Try

        Return returnString
    End Function

    ''' <summary>
    ''' Turns an 8-digit code into ":", four characters from base 65, "*", four characters from base
    ''' 97, then "+". For example, "96385074" becomes ":JGDI*faeh+". Any other input gives "".
    ''' </summary>
    Private Function EAN8_Encode(ByVal codeToEncode As String) As String
        Dim returnString As String = ""
        Dim lA As Integer
        Dim lC As Integer
        Dim i As Integer

        Try
            codeToEncode = codeToEncode.Trim
            If codeToEncode.Length = 8 Then
                ' verifica che tutti gli elementi siano di tipo numerico
                For i = 1 To 8
                    If Not IsNumeric(Mid(codeToEncode, i, 1)) Then
                        Return returnString
                    End If
                Next
                lA = 65
                lC = 97
                returnString &= ":" & Chr(CInt(Mid(codeToEncode, 1, 1)) + lA) & Chr(CInt(Mid(codeToEncode, 2, 1)) + lA) & Chr(CInt(Mid(codeToEncode, 3, 1)) + lA) & Chr(CInt(Mid(codeToEncode, 4, 1)) + lA) & "*" & _
                Chr(CInt(Mid(codeToEncode, 5, 1)) + lC) & Chr(CInt(Mid(codeToEncode, 6, 1)) + lC) & Chr(CInt(Mid(codeToEncode, 7, 1)) + lC) & Chr(CInt(Mid(codeToEncode, 8, 1)) + lC) & "+"
            End If

        Catch ex As Exception
            returnString = ""
        End Try

        Return returnString
    End Function

    ''' <summary>
    ''' Appends the EAN-13 check digit to 12 digits; returns "" for any other length or any
    ''' non-digit. For example, "590123412345" gives odd-position sum 17 and even-position sum 22,
    ''' and 17 + 66 = 83, so the check digit is 7.
    ''' </summary>
    Private Function EAN13_AddChecksum(ByVal first12Number As String) As String
        Dim returnString As String = ""
        Dim pari As Integer
        Dim dispari As Integer
        Dim Tot As Integer
        Dim i As Integer

        Try
            first12Number = first12Number.Trim
            If first12Number.Length = 12 Then
                ' verifica che tutti gli elementi siano di tipo numerico
                For i = 1 To 12
                    If Not IsNumeric(Mid(first12Number, i, 1)) Then
                        Return returnString
                    End If
                Next
                dispari = CInt(Mid(first12Number, 1, 1)) + CInt(Mid(first12Number, 3, 1)) + CInt(Mid(first12Number, 5, 1)) + CInt(Mid(first12Number, 7, 1)) + _
                  CInt(Mid(first12Number, 9, 1)) + CInt(Mid(first12Number, 11, 1))
                pari = CInt(Mid(first12Number, 2, 1)) + CInt(Mid(first12Number, 4, 1)) + _
                CInt(Mid(first12Number, 6, 1)) + CInt(Mid(first12Number, 8, 1)) + CInt(Mid(first12Number, 10, 1)) + CInt(Mid(first12Number, 12, 1))
                ' The outer Mod turns a remainder of 0 into a check digit of 0 instead of 10.
                Tot = (10 - ((dispari + (3 * pari)) Mod 10)) Mod 10
                returnString = first12Number & Tot.ToString
            End If

        Catch ex As Exception
            returnString = ""
        End Try

        Return returnString
    End Function

    ''' <summary>
    ''' Appends the EAN-8 check digit to 7 digits, weighting the odd positions by 3. For example,
    ''' "9638507" gives odd-position sum 24 and even-position sum 14, and 14 + 72 = 86, so the check
    ''' digit is 4.
    ''' </summary>
    Private Function EAN8_AddChecksum(ByVal first7Number As String) As String
        Dim returnString As String = ""
        Dim pari As Integer
        Dim dispari As Integer
        Dim Tot As Integer
        Dim i As Integer

        Try
            first7Number = first7Number.Trim
            If first7Number.Length = 7 Then
                ' verifica che tutti gli elementi siano di tipo numerico
                For i = 1 To 7
                    If Not IsNumeric(Mid(first7Number, i, 1)) Then
                        Return returnString
                    End If
                Next
                dispari = CInt(Mid(first7Number, 1, 1)) + CInt(Mid(first7Number, 3, 1)) + CInt(Mid(first7Number, 5, 1)) + CInt(Mid(first7Number, 7, 1))
                pari = CInt(Mid(first7Number, 2, 1)) + CInt(Mid(first7Number, 4, 1)) + CInt(Mid(first7Number, 6, 1))
                ' As in the EAN-13 case, the final Mod maps a remainder of 0 to the digit 0.
                Tot = (10 - ((pari + (3 * dispari)) Mod 10)) Mod 10
                returnString = first7Number & Tot.ToString
            End If

        Catch ex As Exception
            returnString = ""
        End Try

        Return returnString
    End Function

End Class
