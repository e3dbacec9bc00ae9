' Lets a user pick an article or a package through a search dialog, then add or remove barcodes
' linked to it by calling stored procedures on SQL Server. The public write-only properties
' Articolo, Confezione and CodiceBarre are the only members here that receive a selection. They
' fill the text boxes and set _codArticolo or _codConfezione, which every later query reads to
' decide which code and package flag to send. Insert runs a presence check and then the insert on
' one shared command and connection, while delete runs a single procedure. Both report failures
' through an Int16 error code passed by reference. Cancel, close and the Enter key depend partly
' on whether an input box still holds text.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Windows.Forms
Imports ElriTor
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.GestioneDB
Imports ElriTor.GestioneErrori
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.Values
Imports ElriTor.VisualizzazioneMessaggi

''' <summary>
''' The code sent to the database lives only in _codArticolo or _codConfezione, not in the text
''' boxes, which show supplier codes. An empty string means no selection. Where both are filled,
''' every query sends the article code because it is tested first.
''' </summary>
Public Class A033_GestioneBarcodes

#Region "Dichiarazione variabili"

    ''' <summary>
    ''' Ridimensionamento Form
    ''' </summary>
    ''' <remarks></remarks>
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing

    Private Const NOMEFORM As String = "A033_GestioneBarcodes"
    ''' <summary>
    ''' Matches the leading four digits of every _DG text key read in this class.
    ''' </summary>
    Private Const MSGPREFX As String = "0013"

    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing

    ''' <summary>
    ''' Assigning Nothing to a Decimal yields 0. The constructor then stores the caller's offsets,
    ''' or forces 0 when there is no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing

    Private _barCode As CodiceABarre

    Private _ds As DataSet

    Private _da As SqlDataAdapter
    Private _conn As SqlConnection
    ''' <summary>
    ''' Article code passed to the stored procedures. It is set only by the Articolo property and
    ''' emptied after a successful insert, a successful delete or a confirmed cancel.
    ''' </summary>
    Private _codArticolo As String
    ''' <summary>
    ''' Package code, filled only by the Confezione property. That property also empties
    ''' _codArticolo, so the package is the code that gets sent.
    ''' </summary>
    Private _codConfezione As String
#End Region

#Region "Inizializzazione -> Costruttori / Init"

#Region "Costruttore"
    ''' <summary>
    ''' Size and font are fixed before the rescaler is created, because the rescaler receives 540 x
    ''' 309 as the design size. Changing Width or Height here also means changing the last two
    ''' rescaler arguments. Any exception is shown through MSG_ERR and leaves the form partly
    ''' initialised.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, _
                    ByVal contenitoreMDI As Form, _
                    ByVal offsetMDIX As Decimal, _
                    ByVal offsetMDIY As Decimal)
        Try
            InitializeComponent()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                '-- Dimensione	Finestra
                .Width = 540
                .Height = 309

                '-- Dimensione	Font
                Dim FONTSIZE As Decimal = 8.25
                ' The Font constructor takes a Single size, hence the conversion. Family and style
                ' are kept from the designer font.
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(FONTSIZE), .Font.Style)

                '-- Posizione
                .Location = New Point(0, 0)

                '-- Ridimensionamento Form
                If Not IsNothing(._contenitoreMDI) Then
                    ' As an MDI child the form is shown inside the container, and the rescaler
                    ' gets the caller's offsets added to the title height and border width.
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Without a container, the title and border values passed to the rescaler
                    ' reduce to the plain global values.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If

            End With

            ' The vertical offset is added to the title height and the horizontal offset to the
            ' border width. With offsets of 0 the global scaling values are used unchanged.
            _CLSrescaleForm = New GestioneRidimensionamentoForm( _
                Me, _
                1024, _
                768, _
                (_VG_SCALING_titoloHeightFTW + _offsetMDIY), _
                (_VG_SCALING_bordoWidthFTW + _offsetMDIX), _
                _VG_SCALING_bordoHeightFTW, _
                _VG_SCALING_offsetFonts, _
                _VG_SCALING_antisbordo, _
                540, _
                309 _
            )

            '-- Carica immagini
            CaricaImmagini()

            '-- Carica testi errore
            CaricaTesti()

            _ds = New DataSet

            ' Both codes must start as empty strings rather than Nothing, because the properties
            ' and the queries call Trim and Equals on them, which would throw on Nothing.
            _codArticolo = ""
            _codConfezione = ""

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)

        End Try

    End Sub
#End Region

#Region "Gestione immagini"

    Private Sub CaricaImmagini()
        Try
            With Me

            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)

        End Try
    End Sub

#End Region

#Region "Gestione testi"

    ''' <summary>
    ''' Every caption comes from _DG by key, so the visible text depends on the loaded text table.
    ''' The three leading spaces pad the title bar text.
    ''' </summary>
    Private Sub CaricaTesti()
        Try
            With Me
                '-- Titolo Form
                .Text = "   " + _DG("00130001")
                ._gbProdotto.Text = _DG("00130002")
                ._rbArticoli.Text = _DG("00130003")
                ._rbConfezioni.Text = _DG("00130004")

                ._gbGestBarcodes.Text = _DG("00130005")
                ._lblCodice.Text = _DG("00130006")
                ._lblDenominazione.Text = _DG("00130007")
                ._bnRicProdotto.Text = _DG("00130008")
                ._lblBarcode.Text = _DG("00130009")
                ._lblDescrizione.Text = _DG("00130010")
                ._bnInserisci.Text = _DG("00130011")
                ._bnElimina.Text = _DG("00130012")
                ._bnRicercaBarcode.Text = _DG("00130013")
                ._bnAnnulla.Text = _DG("00130014")

            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)

        End Try
    End Sub
#End Region

#End Region

#Region "Me -> Closing / FormClosed"
    ''' <summary>
    ''' Closing asks for confirmation only while _bnInserisci shows the caption for key 00130501 and
    ''' some box still holds text. Answering no sets e.Cancel and keeps the form open. And evaluates
    ''' both operands, so CheckSomeTextIsNotEmpty runs on every close attempt.
    ''' </summary>
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        Try
            If _bnInserisci.Text = _DG("00130501") And CheckSomeTextIsNotEmpty() Then
                If Not MSG_QUESTION(WARNINGCANCELOPERATIONONCLOSING) Then
                    e.Cancel = True
                End If
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            '-- chiude il Ridimensionatore Finestre
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' A failed memory clean-up is turned into an exception so that it reaches the same
            ' MSG_ERR path as every other error in this handler.
            If Not (GestioneMemoria.Clean_GC()) Then
                Throw New Exception(ERROR_CLEAR_HM)
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
#End Region

#Region "Action Performed"
    ''' <summary>
    ''' Gestisce il comportamento al click del bottone ANNULLA
    ''' </summary>
    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        ' The button has two roles. With any text present it asks to discard the input and, on
        ' confirmation, resets the form to the no-selection state. With every box empty it closes
        ' the form. Refusing the question leaves everything unchanged.
        Try
            If CheckSomeTextIsNotEmpty() Then
                If MSG_QUESTION(WARNINGCANCELOPERATION) Then
                    Clear(_bnRicProdotto)
                    ' Re-enabled here because choosing an existing barcode through CodiceBarre
                    ' disables insertion and locks the barcode box.
                    _bnInserisci.Enabled = True
                    _codArticolo = ""
                    _codConfezione = ""
                    _txtBarcode.ReadOnly = False
                    _txtBarcode.BackColor = Color.White
                End If
            Else
                Close()
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
#End Region

#Region "Clear / Check"

    ''' <summary>
    ''' Pulisce il cotrollo e ne passa il focus
    ''' </summary>
    ''' <param name="startObject">Controllo da pulire</param>
    ''' <remarks></remarks>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)

        ' With clean False only the focus moves. The check methods use this to point at the field
        ' needing attention without losing the rest of the input.
        If clean Then
            ClearInput(Me)
        End If

        ' startObject is typed Object, so Focus is bound at run time. Passing an object without a
        ' Focus method fails only when this line executes.
        startObject.Focus()
    End Sub

    ''' <summary>
    ''' se almeno un contorllo non ha il text vuoto torna true, false altrimenti
    ''' </summary>
    ''' <remarks></remarks>
    Private Function CheckSomeTextIsNotEmpty() As Boolean
        ' The first TextBox or ComboBox with text ends the scan with True. Group boxes are
        ' searched one level down; for any other top-level control, the form's own top-level
        ' controls are scanned. Types are matched by full name, so a subclass of TextBox or
        ' ComboBox is not counted. After an exception, MSG_ERR shows it and the function returns
        ' the Boolean default, False.
        Try
            For Each c As Control In Controls
                If c.GetType.ToString().Equals("System.Windows.Forms.GroupBox") Then
                    For Each c_gb As Control In c.Controls
                        If (c_gb.GetType.ToString().Equals("System.Windows.Forms.TextBox") _
                        Or c_gb.GetType.ToString().Equals("System.Windows.Forms.ComboBox")) _
                        AndAlso Not c_gb.Text = "" Then
                            Return True
                        End If
                    Next
                Else
                    For Each c_gb As Control In Controls
                        If (c_gb.GetType.ToString().Equals("System.Windows.Forms.TextBox") _
                        Or c_gb.GetType.ToString().Equals("System.Windows.Forms.ComboBox")) _
                        AndAlso Not c_gb.Text = "" Then
                            Return True
                        End If
                    Next
                End If
            Next
            Return False
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Function

    ''' <summary>
    ''' _txtCodice and _txtBarcode must both hold text. A missing one produces a two-line message,
    ''' focus moves to the product search button, and True stops the delete. When both are filled no
    ''' Return is reached, so the function yields False and _bnElimina_Click proceeds.
    ''' </summary>
    Private Function CheckIsEmptyForDelete() As Boolean
        Try
            If _txtCodice.Text.Equals("") Then
                MSG_INFO(_DG("00130502") + vbCrLf + _DG("00130503"))
                Clear(_bnRicProdotto, False)
                Return True
            ElseIf _txtBarcode.Text.Equals("") Then
                MSG_INFO(_DG("00130505") + vbCrLf + _DG("00130506"))
                Clear(_bnRicProdotto, False)
                Return True
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Function

    ''' <summary>
    ''' Only an empty _txtDenominazione or _txtBarcode blocks an insert. Any other empty TextBox or
    ''' ComboBox in _gbGestBarcodes is ignored, so an empty description is sent as an empty string.
    ''' When both named boxes are empty, the one met first in the Controls collection is reported
    ''' and focused.
    ''' </summary>
    Private Function CheckIsEmpty() As Boolean
        Try
            For Each c As Control In _gbGestBarcodes.Controls
                If (c.GetType.ToString().Equals("System.Windows.Forms.TextBox") _
                Or c.GetType.ToString().Equals("System.Windows.Forms.ComboBox")) _
                AndAlso c.Text.Equals("") Then
                    Select Case c.Name
                        Case "_txtDenominazione"
                            MSG_INFO(_DG("00130512"))
                            Clear(c, False)
                            Return True
                        Case "_txtBarcode"
                            MSG_INFO(_DG("00130514"))
                            Clear(c, False)
                            Return True
                    End Select
                End If
            Next
            Return False
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Function
#End Region

#Region "Gestione Sfoglia / Ricerca"
    ''' <summary>
    ''' Gestione pulsante analogo all'F2 per la selezione
    ''' articolo dalla ricerca
    ''' </summary>
    Private Sub _bnRicProdotto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRicProdotto.Click
        ' The radio buttons choose which list the search dialog shows. The dialog is modal,
        ' receives this form as its first argument and is disposed as soon as it closes. With
        ' neither radio checked no dialog opens, but focus still moves to the barcode box.
        Try
            If _rbArticoli.Checked Then
                Dim ricerca As Z010_RicercaGeneralizzata = _
                    New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "ARTICOLI", ValueCallerToReturned.Articoli, ModalityQuery.GestioneBarcode, "", Applicativo.ADMIN)

                ricerca.ShowDialog(Me)
                ricerca.Dispose()
            ElseIf _rbConfezioni.Checked Then
                Dim ricerca As Z010_RicercaGeneralizzata = _
                    New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "CONFEZIONI", ValueCallerToReturned.Confezioni, ModalityQuery.GestioneBarcode, "", Applicativo.ADMIN)

                ricerca.ShowDialog(Me)
                ricerca.Dispose()
            End If
            Clear(_txtBarcode, False)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' The barcode search is narrowed by the current selection: the article code when the article
    ''' radio is checked, otherwise the package code, even if the package radio is unchecked too.
    ''' With nothing selected, the filter argument is an empty string.
    ''' </summary>
    Private Sub _bnRicercaBarcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnRicercaBarcode.Click
        Try
            If _rbArticoli.Checked Then
                Dim ricerca As Z010_RicercaGeneralizzata = _
                    New Z010_RicercaGeneralizzata(Me, Nothing, 0.0, 0.0, "BARCODES", ValueCallerToReturned.CodiceABarre, _
                        ModalityQuery.GestioneBarcode, _codArticolo, Applicativo.ADMIN)

                ricerca.ShowDialog(Me)
                ricerca.Dispose()
            Else
                Dim ricerca As Z010_RicercaGeneralizzata = _
                    New Z010_RicercaGeneralizzata(Me, Nothing, 0.0, 0.0, "BARCODES", ValueCallerToReturned.CodiceABarre, _
                        ModalityQuery.GestioneBarcode, _codConfezione, Applicativo.ADMIN)

                ricerca.ShowDialog(Me)
                ricerca.Dispose()
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
#End Region

#Region "Insert / Delete"
    ''' <summary>
    ''' Validation runs first, then one connection and one command serve both the presence check and
    ''' the insert. A barcode already present shows its dedicated error, and an error code from the
    ''' check shows the general error without inserting. Only a clean check leads to InsertBarcode.
    ''' Example: if GetIsAlreadyPresent throws, it returns False with errCode set to GENERALERROR,
    ''' so the first Case fires and nothing is inserted.
    ''' </summary>
    Private Sub _bnInserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisci.Click
        If Not CheckIsEmpty() Then
            Dim cmd As SqlCommand = Nothing
            Try

                If IsNothing(_conn) Then
                    _conn = New SqlConnection
                End If

                'imposto stringa Connessione
                _conn.ConnectionString = GestioneDB.getStringConnection(Applicativo.ADMIN)
                ' ConnectionString can be assigned only on a closed SqlConnection. Reusing _conn
                ' across clicks therefore relies on it being closed after each attempt.
                _conn.Open()
                'imposto command
                cmd = _conn.CreateCommand()

                Dim errCode As Int16 = 0

                If GetIsAlreadyPresent(cmd, errCode) Then
                    MSG_ERR(ERROR_ON_INSERT_ARTICOLI_TAB_BARCODE_ESISTENTE)
                Else
                    Select Case errCode
                        Case Is <> GestioneDB.ErrorCode.NO_ERR

                            MSG_ERR(ERROR_GENERAL)

                        Case GestioneDB.ErrorCode.NO_ERR
                            InsertBarcode(cmd, errCode)

                            Select Case errCode
                                Case Is <> GestioneDB.ErrorCode.NO_ERR
                                    MSG_ERR(ERROR_GENERAL)
                            End Select
                    End Select
                End If
            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
            Finally
                ' Placed in Finally so the connection reaches CheckConnection whether the insert
                ' succeeded, failed or threw.
                CheckConnection(_conn)
            End Try
        End If
    End Sub

    Private Sub InsertBarcode(ByVal cmd As SqlCommand, ByRef errCode As Int16)
        Try

            Dim sqlCmd As SqlCommand = cmd
            ' The command still carries the presence-check parameters, including an output one.
            ' Without clearing them, the insert procedure would receive both sets.
            sqlCmd.Parameters.Clear()
            sqlCmd.CommandText = "SP_INSERT_BARCODES"
            sqlCmd.CommandType = CommandType.StoredProcedure


            '-- Parametri Input

            AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
            AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)

            ' If both codes are empty, neither @codArticolo nor @isConfezione is added, and the
            ' procedure receives only the remaining parameters.
            If Not _codArticolo.Equals("") Then
                AddParameter(cmd, "@codArticolo", ParameterDirection.Input, _codArticolo, SqlDbType.NChar, 16)
                AddParameter(cmd, "@isConfezione", ParameterDirection.Input, False, SqlDbType.Bit, 1)

            ElseIf Not _codConfezione.Equals("") Then
                AddParameter(cmd, "@codArticolo", ParameterDirection.Input, _codConfezione, SqlDbType.NChar, 16)
                AddParameter(cmd, "@isConfezione", ParameterDirection.Input, True, SqlDbType.Bit, 1)

            End If

            AddParameter(cmd, "@barcode", ParameterDirection.Input, _txtBarcode.Text, SqlDbType.NChar, 20)
            AddParameter(cmd, "@denominazione", ParameterDirection.Input, _txtDescrizione.Text, SqlDbType.VarChar, 255)

            ' A positive row count resets the form to the no-selection state, ready for the next
            ' product. SystemColors.Window restores the normal background after a read-only state.
            If sqlCmd.ExecuteNonQuery > 0 Then

                Clear(_bnRicProdotto)
                _bnInserisci.Enabled = True
                _codArticolo = ""
                _codConfezione = ""
                _txtBarcode.ReadOnly = False
                _txtBarcode.BackColor = SystemColors.Window
            Else
                MSG_ERR(ERRORINSERTONTABLE + " BARCODES")
            End If

            sqlCmd = Nothing
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode)

            errCode = GestioneDB.ErrorCode.GENERALERROR

        End Try

    End Sub

    Private Function GetIsAlreadyPresent(ByVal cmd As SqlCommand, ByRef errCode As Int16) As Boolean
        Dim isPresent As Boolean = False

        Try
            Dim isPresentPr As SqlParameter = Nothing

            With cmd
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_SELECT_IS_PRESENT_CODEBARCODE"


                '-- Parametri input
                If Not _codArticolo.Equals("") Then
                    AddParameter(cmd, "@codArticolo", ParameterDirection.Input, _codArticolo, SqlDbType.NChar, 16)
                ElseIf Not _codConfezione.Equals("") Then
                    AddParameter(cmd, "@codArticolo", ParameterDirection.Input, _codConfezione, SqlDbType.NChar, 16)
                End If

                AddParameter(cmd, "@barcode", ParameterDirection.Input, _txtBarcode.Text, SqlDbType.NChar, 20)
                ' @isArticoliTab is always sent as False here, regardless of the radio buttons.
                AddParameter(cmd, "@isArticoliTab", ParameterDirection.Input, False, SqlDbType.Bit, 1)

                '-- Parametri Output
                isPresentPr = AddParameter(cmd, "@isPresent", ParameterDirection.Output, False, SqlDbType.Bit, 1)

                '-- Parametri Extra
                AddParameter(cmd, "@VENDITA_A_PESO_ON", ParameterDirection.Input, _VG_leggi_bilance, SqlDbType.Bit, 0)

            End With


            cmd.ExecuteNonQuery()

            isPresent = CType(isPresentPr.Value, Boolean)


        Catch ex As Exception

            TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode)

            errCode = GestioneDB.ErrorCode.GENERALERROR

        End Try
        Return isPresent
    End Function

    ''' <summary>
    ''' CheckIsEmptyForDelete runs before any connection is touched. The connection handling mirrors
    ''' the insert, but there is no presence check.
    ''' </summary>
    Private Sub _bnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnElimina.Click
        If Not CheckIsEmptyForDelete() Then
            Dim cmd As SqlCommand = Nothing
            Try

                If IsNothing(_conn) Then
                    _conn = New SqlConnection
                End If

                'imposto stringa Connessione
                _conn.ConnectionString = GestioneDB.getStringConnection(Applicativo.ADMIN)
                _conn.Open()
                'imposto command
                cmd = _conn.CreateCommand()

                Dim errCode As Int16 = 0

                ' Failures inside DeleteBarcode come back only through errCode, so this Select is
                ' the only place the user hears of them.
                DeleteBarcode(cmd, errCode)


                Select Case errCode
                    Case Is <> GestioneDB.ErrorCode.NO_ERR
                        MSG_ERR(ERROR_GENERAL)
                End Select
            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
            Finally
                CheckConnection(_conn)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Deletes by barcode plus product code and package flag. When at least one row is removed, the
    ''' form returns to the no-selection state and two buttons get new captions from keys 00130516
    ''' and 00130517. If no row is affected, nothing changes and no message appears.
    ''' </summary>
    Private Sub DeleteBarcode(ByVal cmd As SqlCommand, ByRef errCode As Int16)
        Try

            With cmd
                .CommandText = "SP_DELETE_CODICEABARRE"
                .CommandType = CommandType.StoredProcedure


                AddParameter(cmd, "@code", ParameterDirection.Input, _txtBarcode.Text, SqlDbType.NChar, 20)
                If Not _codArticolo.Equals("") Then
                    AddParameter(cmd, "@codArticolo", ParameterDirection.Input, _codArticolo, SqlDbType.NChar, 16)
                    AddParameter(cmd, "@isConfezione", ParameterDirection.Input, False, SqlDbType.Bit, 1)
                ElseIf Not _codConfezione.Equals("") Then
                    AddParameter(cmd, "@codArticolo", ParameterDirection.Input, _codConfezione, SqlDbType.NChar, 16)
                    AddParameter(cmd, "@isConfezione", ParameterDirection.Input, True, SqlDbType.Bit, 1)
                End If


                If .ExecuteNonQuery >= 1 Then
                    Clear(_bnRicProdotto)
                    ' Me_Closing compares this button's caption with key 00130501, so the caption
                    ' set here also decides whether closing asks for confirmation.
                    _bnInserisci.Text = _DG("00130516")
                    _bnAnnulla.Text = _DG("00130517")
                    _bnInserisci.Enabled = True
                    _codArticolo = ""
                    _codConfezione = ""
                    _txtBarcode.ReadOnly = False
                    _txtBarcode.BackColor = SystemColors.Window
                End If
            End With

        Catch ex As Exception

            TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode)

            errCode = GestioneDB.ErrorCode.GENERALERROR

        End Try


    End Sub
#End Region

#Region "Proprieta"
    ''' <summary>
    ''' Proprietà che prende l'articolo e inizializza i text delle confezioni e del codice articolo, passato dalla form di 
    ''' ricerca dopo la visualizzazione
    ''' </summary>
    ''' <value>Articolo</value>
    ''' <remarks></remarks>
    Public WriteOnly Property Articolo() As ElriTor.Values.Article
        Set(ByVal value As ElriTor.Values.Article)
            ' Re-selecting the same article, compared after trimming both sides, changes nothing,
            ' so a barcode already typed survives. A new article replaces the code, shows its
            ' supplier code and name, and empties and unlocks the barcode fields. The package code
            ' is not cleared here, but the queries test the article code first. A Nothing value
            ' throws on value.Codice and is reported through MSG_ERR.
            Try
                If Not IsNothing(value.Codice) Then
                    If Not _codArticolo.Trim.Equals(value.Codice.Trim) Then
                        _codArticolo = value.Codice
                        WriteTextValue(_txtCodice, value.CodeArtFornitore)
                        WriteTextValue(_txtDenominazione, value.Denominazione)
                        _txtBarcode.Text = ""
                        _txtDescrizione.Text = ""
                        _txtBarcode.ReadOnly = False
                        _txtBarcode.BackColor = SystemColors.Window
                    End If
                End If
            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
            End Try
        End Set
    End Property

    Public WriteOnly Property Confezione() As ElriTor.Values.Confezione
        Set(ByVal value As ElriTor.Values.Confezione)
            ' Works like Articolo for packages, except the article code is emptied too. The
            ' queries then send this package code with @isConfezione True.
            Try
                If Not IsNothing(value.Codice) Then
                    If Not _codConfezione.Trim().Equals(value.Codice.Trim) Then
                        _codConfezione = value.Codice
                        _codArticolo = ""
                        WriteTextValue(_txtCodice, value.CodiceConfezioneFornitore)
                        WriteTextValue(_txtDenominazione, value.Denominazione)
                        _txtBarcode.Text = ""
                        _txtDescrizione.Text = ""
                        _txtBarcode.ReadOnly = False
                        _txtBarcode.BackColor = SystemColors.Window
                    End If
                End If
            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Proprietà che prende il CodiceABarre e inizializza i text dei codici a barre e della descrizione, poi disattiva
    ''' il pulsante di inserimento e rende la textBox del barcode in sola lettura
    ''' </summary>
    ''' <value>CodiceABarre</value>
    ''' <remarks></remarks>
    Public WriteOnly Property CodiceBarre() As ElriTor.Values.CodiceABarre
        Set(ByVal value As ElriTor.Values.CodiceABarre)
            ' Choosing an existing barcode switches the form to delete mode: insert is disabled
            ' and the barcode box is locked. A new product selection only unlocks the box;
            ' insertion stays disabled until Annulla or a successful delete re-enables it. The
            ' product code is not checked here.
            Try
                If Not IsNothing(value.Codice) Then
                    WriteTextValue(_txtBarcode, value.Codice)
                    WriteTextValue(_txtDescrizione, value.Denominazione)
                    _bnInserisci.Enabled = False
                    _txtBarcode.ReadOnly = True
                    _txtBarcode.BackColor = SystemColors.Window

                End If
            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
            End Try
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Pressing Enter runs the product search while the barcode box is empty, and the insert as
    ''' soon as the box holds text.
    ''' </summary>
    Private Sub _txtBarcode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtBarcode.TextChanged
        If _txtBarcode.Text = "" Then
            Me.AcceptButton = _bnRicProdotto
        Else
            Me.AcceptButton = _bnInserisci
        End If
    End Sub


End Class
