' Backs an operator-editing form. It loads an operator's record into the controls and lists that
' operator's bonuses, each set on either an article or a category, as text lines in _lstCompensi.
' It also keeps a running total of a cash float from per-denomination counts. The Operatore setter
' fills the fields and calls AggiornaListaAgevolazioni once per stored procedure. After that the
' list box itself is the working store: _bnAggiungi_Click builds new lines,
' ControlloRidondanzaLista replaces an earlier line for the same target, and the parsing helpers
' read lines back by character offsets, so they depend on the line layout built here. Each query
' opens the shared _conn and hands it to CheckConnection afterwards, and errors are reported
' through MSG_ERR instead of being thrown.
Imports System.Data.SqlClient


Imports ElriTor
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneErrori
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.GestioneDB
Imports ElriTor.Values


Partial Public Class A023_Operatori
    Inherits System.Windows.Forms.Form

#Region "Inizializzazioni Maschera"

    ''' <summary>
    ''' Copies every field of the given operator into its control, then rebuilds the bonus list from
    ''' the database for value.codice. A Nothing value fails at the first field access after
    ''' _artOperatore is stored, and the error is reported with the form only partly filled.
    ''' </summary>
    Public WriteOnly Property Operatore() As Operatore
        Set(ByVal value As Operatore)
            Try
                _artOperatore = value

                WriteTextValue(_txtCodOperatore, value.codice)
                WriteTextValue(_txtDenominazione, value.denominazione)
                WriteTextValue(_txtCognome, value.cognome)
                WriteTextValue(_txtNome, value.nome)
                WriteTextValue(_txtVia, value.via)
                WriteOnComboBoxValue(_cmbComune, value.comune)
                WriteTextValue(_txtTelefono, value.telefono)
                WriteTextValue(_txtFax, value.fax)
                WriteTextValue(_txtCellulare, value.cellulare)
                WriteTextValue(_txtMail, value.mail)
                WriteTextValue(_txtWeb, value.web)
                WriteTextValue(_txtCodFiscale, value.codiceFiscale)
                WriteTextValue(_txtIva, value.iva)
                WriteTextValue(_txtBarcode, value.barcode)
                ' The company code has no control of its own, so it is only kept in the field.
                _codiceAzienda = value.codiceAzienda

                WriteOnComboBoxValue(_cmbTipologiaOperatore, value.tipologiaoperatore)

                ' These fifteen boxes hold how many of each denomination there are, from 500 euro
                ' notes down to 1 cent coins, and they are the inputs that CalcolaTotali sums.
                WriteTextValue(_txt500E, value.fc500e)
                WriteTextValue(_txt200E, value.fc200e)
                WriteTextValue(_txt100E, value.fc100e)
                WriteTextValue(_txt50E, value.fc50e)
                WriteTextValue(_txt20E, value.fc20e)
                WriteTextValue(_txt10E, value.fc10e)
                WriteTextValue(_txt5E, value.fc5e)
                WriteTextValue(_txt2E, value.fc2e)
                WriteTextValue(_txt1E, value.fc1e)
                WriteTextValue(_txt05E, value.fc50c)
                WriteTextValue(_txt02E, value.fc20c)
                WriteTextValue(_txt01E, value.fc10c)
                WriteTextValue(_txt005E, value.fc5c)
                WriteTextValue(_txt002E, value.fc2c)
                WriteTextValue(_txt001E, value.fc1c)

                WriteTextValue(_txtUtente, value.utente)
                WriteTextValue(_txtPwd, value.password)
                ' The password goes into both boxes so the password and its confirmation match as
                ' soon as an operator is loaded.
                WriteTextValue(_txtConfermaPwd, value.password)
                _dtpInizioPwd.Value = value.dataInizioPwd
                _dtpFinePwd.Value = value.dataFinePwd
                _chkPwdNoScad.Checked = value.noScadenzaPwd
                WriteTextValue(_txtImpronteBiometriche, value.improntaBiometrica)

                ' The list is cleared once, before both loads, so lines from a previously shown
                ' operator do not remain; category lines come first, then article lines, in the
                ' same list.
                _lstCompensi.Items.Clear()
                AggiornaListaAgevolazioni(value.codice, "SP_SELECT_OPERATORI_CATEGORIE_BYCODE")
                AggiornaListaAgevolazioni(value.codice, "SP_SELECT_OPERATORI_ARTICOLI_BYCODE")

                ' Button captions come from _DG text keys, not from literals.
                _bnInserisce.Text = _DG("00440517")
                _bnAnnulla.Text = _DG("00440518")

            Catch Err As Exception

                 MSG_ERR(TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True)

            End Try
        End Set
    End Property

    ''' <summary>
    ''' Puts the given article text into _txtArticolo; any error is reported rather than passed to
    ''' the caller.
    ''' </summary>
    Public WriteOnly Property ArticoloSelezionato() As String
        Set(ByVal value As String)
            Try
                WriteTextValue(_txtArticolo, value)

            Catch Err As Exception
                 MSG_ERR(TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True)
            End Try
        End Set
    End Property

    Private Function GetTipologiaOperatore(ByVal pConn As SqlConnection, ByVal denominazione As String) As String
        Dim Comm As SqlCommand = pConn.CreateCommand

        Dim pDen As New SqlParameter
        Dim pValue As New SqlParameter

        Try
            With Comm
                .CommandText = "SP_SELECT_TIPOLOGIAOPERATORE_FROM_DENOMINAZIONE"
                .CommandType = CommandType.StoredProcedure
                pDen = AddParameter(Comm, "@denominazione", ParameterDirection.Input, denominazione, SqlDbType.VarChar, 50)
                pValue = AddParameter(Comm, "@value", ParameterDirection.Output, 0, SqlDbType.TinyInt, 0)

                .ExecuteNonQuery()

            End With
        Catch Err As Exception
            MSG_ERR(TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True)
            Return String.Empty
        End Try

        ' A NULL output parameter holds DBNull, whose ToString is an empty string.
        Return pValue.Value.ToString
    End Function


    Private Sub AggiornaListaAgevolazioni(ByVal Codice As String, ByVal Interrogazione As String)
        Dim ConnStr As String
        Dim Comm As SqlCommand = Nothing
        Dim Rd As SqlDataReader
        Dim appoString As String

        Try
            If IsNothing(_conn) Then _conn = New SqlConnection

            ConnStr = getStringConnection(Applicativo.Retail)
            _conn.ConnectionString = ConnStr
            ' Open is called on every run, so _conn must already be closed by an earlier
            ' CheckConnection; if it is not, Open throws and the error is reported.
            _conn.Open()

            Comm = _conn.CreateCommand()
            With Comm
                .CommandText = Interrogazione

                .CommandType = CommandType.StoredProcedure

                AddParameter(Comm, "@CODICE", ParameterDirection.Input, Codice, SqlDbType.NChar, 16)

                Rd = .ExecuteReader

                While Rd.Read()
                    appoString = ""
                    Select Case Interrogazione
                        Case "SP_SELECT_OPERATORI_CATEGORIE_BYCODE"
                            ' ALIQBONUS is tested after BONUS, so when both are nonzero only the
                            ' ALIQBONUS text survives. When both are zero the line stays empty and
                            ' is skipped below.
                            If Rd("BONUS") <> "0" Then
                                appoString = _DG("00440522") & Rd("BONUS") & _DG("00440523") & Rd("CATEGORIA")
                            End If
                            If Rd("ALIQBONUS") <> "0" Then
                                appoString = _DG("00440524") & Rd("ALIQBONUS") & _DG("00440525") & Rd("CATEGORIA")
                            End If

                        Case "SP_SELECT_OPERATORI_ARTICOLI_BYCODE"
                            If Rd("BONUS") <> "0" Then
                                appoString = _DG("00440526") & Rd("BONUS") & _DG("00440527") & Rd("ARTICOLO")
                            End If
                            If Rd("ALIQBONUS") <> "0" Then
                                appoString = _DG("00440528") & Rd("ALIQBONUS") & _DG("00440529") & Rd("ARTICOLO")
                            End If
                    End Select
                    If appoString <> "" Then
                        _lstCompensi.Items.Add(appoString)
                    End If
                End While

                Rd.Close()
            End With
        Catch Err As Exception
             MSG_ERR(TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ' Runs after both success and failure, so the shared connection is always handed to
            ' CheckConnection.
            CheckConnection(_conn)
        End Try

    End Sub

#End Region

#Region "Attribuzioni Agevolazioni"

    ''' <summary>
    ''' Focusing either compensation box clears the other, so an entry carries either a percentage
    ''' or a fixed amount, never both.
    ''' </summary>
    Private Sub _txtCompensoPercentuale_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtCompensoPercentuale.GotFocus

        _txtCompensoFisso.Text = ""

    End Sub

    Private Sub _txtCompensoFisso_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtCompensoFisso.GotFocus

        _txtCompensoPercentuale.Text = ""

    End Sub

    ''' <summary>
    ''' The article and the category exclude each other in the same way, through the focus handlers.
    ''' </summary>
    Private Sub _txtArticolo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtArticolo.GotFocus

        _cmbCategoria.Text = ""

    End Sub

    Private Sub _cmbCategoria_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbCategoria.GotFocus

        _txtArticolo.Text = ""

    End Sub

    ''' <summary>
    ''' Clears the category so the chosen article is the only target, then opens the generalized
    ''' search over ARTICOLI as a modal dialog owned by this form and disposes it once it closes.
    ''' </summary>
    Private Sub _bnArticolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnArticolo.Click

        Try
            _cmbCategoria.Text = ""

            Dim FormRic As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "ARTICOLI", ValueCallerToReturned.Operatori, ModalityQuery.IncrementoQuantita, "", Applicativo.Retail)
            FormRic.ShowDialog(Me)
            FormRic.Dispose()

        Catch Err As Exception
             MSG_ERR(TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking an entry drops it from the list. The entry exists only in the list box, so
    ''' that is the whole removal.
    ''' </summary>
    Private Sub _lstCompensi_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lstCompensi.DoubleClick

        _lstCompensi.Items.Remove(_lstCompensi.SelectedItem)

    End Sub


    ''' <summary>
    ''' Adds a line only when there is an amount (fixed or percent) and a target (article or
    ''' category); otherwise it does nothing. The article wins over the category and the percentage
    ''' wins over the fixed amount. For example, article ABC at 10 percent first removes any earlier
    ''' ABC article line, then adds _DG("00440534") &amp; "10" &amp; _DG("00440535") &amp; "ABC".
    ''' </summary>
    Private Sub _bnAggiungi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnAggiungi.Click

        Dim EUnArticolo As Boolean = True

        Try
            If (((_txtCompensoFisso.Text <> "") Or (_txtCompensoPercentuale.Text <> "")) And ((_txtArticolo.Text <> "") Or (_cmbCategoria.Text <> ""))) Then

                Dim RigaElenco As String = ""

                ' This local Boolean hides the EUnArticolo(indice) function for the rest of the
                ' method.
                EUnArticolo = (_txtArticolo.Text <> "")

                If EUnArticolo Then
                    ControlloRidondanzaLista(EUnArticolo, _txtArticolo.Text)
                Else
                    ControlloRidondanzaLista(EUnArticolo, _cmbCategoria.Text)
                End If

                If EUnArticolo = False Then
                    If (_txtCompensoPercentuale.Text <> "") Then
                        RigaElenco = _DG("00440530") + _txtCompensoPercentuale.Text + _DG("00440531") + _cmbCategoria.Text
                    Else
                        RigaElenco = _DG("00440532") + _txtCompensoFisso.Text + _DG("00440533") + _cmbCategoria.Text
                    End If
                ElseIf EUnArticolo = EUnArticolo Then
                    If (_txtCompensoPercentuale.Text <> "") Then
                        RigaElenco = _DG("00440534") + _txtCompensoPercentuale.Text + _DG("00440535") + _txtArticolo.Text
                    Else
                        RigaElenco = _DG("00440536") + _txtCompensoFisso.Text + _DG("00440537") + _txtArticolo.Text
                    End If
                End If

                If RigaElenco <> "" Then
                    _lstCompensi.Items.Add(RigaElenco)
                End If

            End If


        Catch Err As Exception
             MSG_ERR(TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub


    ''' <summary>
    ''' Finds the first line with the same kind (article or category) and the same name, removes it,
    ''' and stops, so at most one line goes per call. Exit For is required because RemoveAt shifts
    ''' later lines down while the loop bound stays fixed.
    ''' </summary>
    Private Sub ControlloRidondanzaLista(ByVal isArticolo As Boolean, ByVal Descrizione As String)
        Dim Indice As Integer

        Try
            For Indice = 0 To _lstCompensi.Items.Count - 1
                If (EUnArticolo(Indice) = isArticolo) And (ritornaDescrizione(Indice) = Descrizione) Then
                    _lstCompensi.Items.RemoveAt(Indice)
                    Exit For
                End If
            Next

        Catch Err As Exception
             MSG_ERR(TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' The compensation boxes are enabled only while an article is entered; the category handler
    ''' below does the same for the category, so whichever of the two changed last decides the
    ''' state.
    ''' </summary>
    Private Sub _txtArticolo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtArticolo.TextChanged

        Try

            If _txtArticolo.Text <> "" Then
                _txtCompensoFisso.Enabled = True
                _txtCompensoPercentuale.Enabled = True
            Else
                _txtCompensoFisso.Enabled = False
                _txtCompensoPercentuale.Enabled = False
            End If

        Catch Err As Exception
             MSG_ERR(TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    Private Sub _cmbCategoria_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbCategoria.TextChanged

        Try
            If _cmbCategoria.Text <> "" Then
                _txtCompensoFisso.Enabled = True
                _txtCompensoPercentuale.Enabled = True
            Else
                _txtCompensoFisso.Enabled = False
                _txtCompensoPercentuale.Enabled = False
            End If

        Catch Err As Exception
             MSG_ERR(TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the rest of the line after the position TrovaFineParolaN gives for 5, which is where
    ''' the add and load routines place the article or category name. It therefore depends on the
    ''' exact line layout.
    ''' </summary>
    Private Function ritornaDescrizione(ByVal indice As Integer) As String
        Dim descrizione As String

        descrizione = Mid(_lstCompensi.Items(indice), TrovaFineParolaN(_lstCompensi.Items(indice), 5) + 1)

        Return descrizione
    End Function

    ''' <summary>
    ''' Extracts part of the line with CatturaStringaFinoASpazio from offset 14, so like the other
    ''' parsers it depends on the line layout.
    ''' </summary>
    Private Function ritornaAgevolazione(ByVal indice As Integer) As String
        Dim agevolazione As String

        agevolazione = CatturaStringaFinoASpazio(_lstCompensi.Items(indice), 14)

        Return agevolazione
    End Function

    ''' <summary>
    ''' Fills the combo with column 0 of each row the procedure returns. It runs on every DropDown,
    ''' so the list is reread from the database each time it opens.
    ''' </summary>
    Private Sub PopolaComboBox(ByVal Combo As ComboBox, ByVal Interrogazione As String)

        Dim cmd As SqlCommand = Nothing
        Dim rd As SqlDataReader
        Dim ConnStr As String

        Try
            If IsNothing(_conn) Then _conn = New SqlConnection

            ConnStr = getStringConnection(Applicativo.Retail)
            _conn.ConnectionString = ConnStr
            _conn.Open()

            cmd = _conn.CreateCommand()
            With cmd
                .CommandText = Interrogazione
                .CommandType = CommandType.StoredProcedure
                rd = .ExecuteReader

                ' The leading blank item lets the user pick no value.
                Combo.Items.Clear()
                Combo.Items.Add("")
                While rd.Read()
                    WriteOnComboBox(Combo, rd(0))
                End While

                rd.Close()
            End With
        Catch Err As Exception
            MSG_ERR(TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try

    End Sub

    ''' <summary>
    ''' A line counts as a percentage entry when the single character right after the position
    ''' TrovaFineParolaN gives for 2 is "%".
    ''' </summary>
    Private Function EInPercentuale(ByVal indice As Integer) As Boolean
        Dim carattereMod As String

        carattereMod = Mid(_lstCompensi.Items(indice), TrovaFineParolaN(_lstCompensi.Items(indice), 2) + 1, 1)

        If carattereMod = "%" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The category list is reloaded every time the combo opens.
    ''' </summary>
    Private Sub _cmbCategoria_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbCategoria.DropDown
        Try
            PopolaComboBox(_cmbCategoria, "SP_SELECT_DENOMINAZIONE_CATEGORIE")
        Catch Err As Exception
             MSG_ERR(TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _cmbComune_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbComune.DropDown
        Try
            PopolaComboBox(_cmbComune, "SP_SELECT_COMUNE")
        Catch Err As Exception
             MSG_ERR(TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _cmbTipologiaOperatore_DropDown1(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbTipologiaOperatore.DropDown
        Try
            PopolaComboBox(_cmbTipologiaOperatore, "SP_SELECT_DENOMINAZIONE_TIPOLOGIEOPERATORI")
        Catch Err As Exception
             MSG_ERR(TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes notes, coins and the whole float whenever any denomination count changes. For
    ''' example, 2 in the 50 box and 3 in the 0.50 box give notes 100, coins 1.5 and a float of
    ''' 101.5.
    ''' </summary>
    Private Sub CalcolaTotali(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles _txt500E.TextChanged, _
            _txt200E.TextChanged, _
            _txt100E.TextChanged, _
             _txt50E.TextChanged, _
             _txt20E.TextChanged, _
             _txt10E.TextChanged, _
              _txt5E.TextChanged, _
              _txt2E.TextChanged, _
              _txt1E.TextChanged, _
            _txt05E.TextChanged, _
            _txt02E.TextChanged, _
            _txt01E.TextChanged, _
           _txt005E.TextChanged, _
           _txt002E.TextChanged, _
           _txt001E.TextChanged

        Dim TotBanc As Single
        Dim TotMonete As Single
        Dim TotFondo As Single

        Try

            ' Notes run from 500 down to 5; the 2 and 1 euro pieces are counted with the coins
            ' below.
            TotBanc = (ConvertiOggettoinSingle(_txt500E.Text) * 500) + _
                (ConvertiOggettoinSingle(_txt200E.Text) * 200) + _
                (ConvertiOggettoinSingle(_txt100E.Text) * 100) + _
                (ConvertiOggettoinSingle(_txt50E.Text) * 50) + _
                (ConvertiOggettoinSingle(_txt20E.Text) * 20) + _
                (ConvertiOggettoinSingle(_txt10E.Text) * 10) + _
                (ConvertiOggettoinSingle(_txt5E.Text) * 5)

            TotMonete = (ConvertiOggettoinSingle(_txt2E.Text) * 2) + _
                (ConvertiOggettoinSingle(_txt1E.Text) * 1) + _
                (ConvertiOggettoinSingle(_txt05E.Text) * 0.5) + _
                (ConvertiOggettoinSingle(_txt02E.Text) * 0.2) + _
                (ConvertiOggettoinSingle(_txt01E.Text) * 0.1) + _
                (ConvertiOggettoinSingle(_txt005E.Text) * 0.05) + _
                (ConvertiOggettoinSingle(_txt002E.Text) * 0.02) + _
                (ConvertiOggettoinSingle(_txt001E.Text) * 0.01)

            TotFondo = TotMonete + TotBanc

            _txtTotBanconote.Text = CStr(TotBanc)
            _txtTotMonete.Text = CStr(TotMonete)
            _txtTotFondo.Text = CStr(TotFondo)

        Catch Err As Exception
             MSG_ERR(TraceErr(Err, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Turns a count box's text into a Single. Nothing and non-numeric text, including an empty
    ''' box, count as 0, so a half-typed value never raises an error.
    ''' </summary>
    Private Function ConvertiOggettoinSingle(ByVal Campo As Object) As Single

        If IsNothing(Campo) Then
            Return 0
        End If

        If IsNumeric(Campo) Then
            Return CType(Campo, Single)
        End If

        Return 0

    End Function

    ''' <summary>
    ''' A line counts as an article entry when the character right after the position
    ''' TrovaFineParolaN gives for 4 is "a"; ControlloRidondanzaLista uses this to tell article
    ''' lines from category lines.
    ''' </summary>
    Private Function EUnArticolo(ByVal indice As Integer) As Boolean
        Dim carattereMod As String

        carattereMod = Mid(_lstCompensi.Items(indice), TrovaFineParolaN(_lstCompensi.Items(indice), 4) + 1, 1)

        If carattereMod = "a" Then
            Return True
        Else
            Return False
        End If
    End Function

#End Region

End Class
