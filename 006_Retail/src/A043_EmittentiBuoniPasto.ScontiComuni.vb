' Form logic for the discount and surcharge tab, loading an issuer record into the fields, bank
' and agency selection, and the municipality combo box. Assigning EmittenteBuoniPasto stores the
' code in _codEmittente, runs the two list loaders and fills every field, and a repeat of the same
' code does nothing. Key-up handlers pass their box name to ResetTextOnScontoTextBox.
' CheckScontisticaIsNumeric returns False on the first non-numeric box. The municipality list is
' reloaded from SP_SELECT_COMUNE through the shared _conn, using the typed text as a prefix.
Option Explicit On
Imports ElriTor
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.GestioneDB
Imports ElriTor.Values
Imports ElriTor.GestioneErrori
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.VisualizzazioneMessaggi
Imports System.Data.SqlClient
Partial Public Class A043_EmittentiBuoniPasto
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every key release, but only while the box holds text, so deleting the whole value
    ''' never calls ResetTextOnScontoTextBox.
    ''' </summary>
    Private Sub _txtAliqSconto_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtAliqSconto.KeyUp
        Try
            If _txtAliqSconto.Text.Length > 0 Then
                ResetTextOnScontoTextBox(_txtAliqSconto.Name)
            End If
        Catch ex As Exception
            ' Exceptions are traced and shown to the user here and not passed on to the caller, as
            ' in every handler of this form.
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    Private Sub _txtAliqMaggiorazione_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtAliqMaggiorazione.KeyUp
        Try
            If _txtAliqMaggiorazione.Text.Length > 0 Then
                ResetTextOnScontoTextBox(_txtAliqMaggiorazione.Name)
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    Private Sub _txtMaggiorazione_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtMaggiorazione.KeyUp
        Try
            If _txtMaggiorazione.Text.Length > 0 Then
                ResetTextOnScontoTextBox(_txtMaggiorazione.Name)
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


    ''' <summary>
    ''' Controlla che nei Text Box di Sconti e Maggiorazioni ci siano solo numeri
    ''' </summary>
    Private Function CheckScontisticaIsNumeric() As Boolean
        Dim cn As Control

        ' Only direct children of _gbSconti are checked, so a text box inside a nested container
        ' is never validated.
        For Each cn In _gbSconti.Controls
            ' The full type name is compared exactly, so a control derived from TextBox does not
            ' match and is skipped.
            If cn.GetType.ToString.Equals("System.Windows.Forms.TextBox") Then
                ' Empty boxes pass, so "" is valid and "abc" fails. IsNumeric follows the current
                ' culture's number format.
                If cn.Text.Length > 0 And Not IsNumeric(cn.Text) Then
                    ' Stops at the first invalid box in the container's control order. Switching
                    ' to tab 2 fires _tabAnagrafica_SelectedIndexChanged, which focuses
                    ' _txtSconto, but only if another tab was showing. An invalid box whose name
                    ' is not listed is passed over and the loop goes on.
                    Select Case cn.Name
                        Case "_txtSconto"
                            MSG_INFO(_DG("00250530"), True)
                            _tabAnagrafica.SelectedIndex = 2
                            Clear(_txtSconto, False)
                            Return False
                        Case "_txtMaggiorazione"
                            MSG_INFO(_DG("00250531"), True)
                            _tabAnagrafica.SelectedIndex = 2
                            Clear(_txtMaggiorazione, False)
                            Return False
                        Case "_txtAliqSconto"
                            MSG_INFO(_DG("00250532"), True)
                            _tabAnagrafica.SelectedIndex = 2
                            Clear(_txtAliqSconto, False)
                            Return False
                        Case "_txtAliqMaggiorazione"
                            MSG_INFO(_DG("00250533"), True)
                            _tabAnagrafica.SelectedIndex = 2
                            Clear(_txtAliqMaggiorazione, False)
                            Return False
                    End Select
                End If
            End If
        Next cn

        ' Reached only when every non-empty listed text box holds a number.
        Return True
    End Function

#Region "STRUCT EMITTENTE"

    Public WriteOnly Property EmittenteBuoniPasto() As ElriTor.Values.EmittenteBuoniPasto
        Set(ByVal value As ElriTor.Values.EmittenteBuoniPasto)
            Try
                ' For a String, VB treats comparison with Nothing as comparison with "", so an
                ' empty code is ignored the same way as a missing one.
                If value.codice <> Nothing Then
                    ' Assigning the issuer already shown does nothing, so the lists are not
                    ' reloaded.
                    If Not value.codice.Equals(_codEmittente) Then
                        ' The same err variable goes to both loaders by reference, so a nonzero
                        ' value left by either one makes the check below fail.
                        Dim err As Short = 0
                        _codEmittente = value.codice

                        'Carica la listbox delle tipologie di buoni pasto
                        LoadListBoxAnaTagli(err)

                        'seleziona i tagli che ha gia inserito
                        LoadListBoxTagliEmittente(err)

                        ' On failure the code is reset to "" so that assigning the same issuer
                        ' again retries the load, and _structEmittente keeps its previous value.
                        If err <> 0 Then
                            MSG_ERR(ERROR_GENERAL, True)
                            _codEmittente = ""
                            Clear(_txtDenominazione, True)
                            _lstTagli.Items.Clear()
                            Exit Property
                        End If

                        _structEmittente = value

                        WriteTextValue(_txtCodCliente, value.codice)
                        WriteTextValue(_txtDenominazione, value.denominazione)
                        WriteTextValue(_txtCognome, value.cognome)
                        WriteTextValue(_txtNome, value.nome)
                        WriteTextValue(_txtVia, value.via)
                        WriteOnComboBoxValue(_cmbComune, value.nomecomune)
                        WriteTextValue(_txtTelefono, value.telefono)
                        WriteOnComboBoxValue(_cmbPagamenti, value.TipologiaPagamento)
                        WriteTextValue(_txtFax, value.fax)
                        WriteTextValue(_txtCellulare, value.cellulare)
                        WriteTextValue(_txtMail, value.mail)
                        WriteTextValue(_txtCodFiscale, value.codfisc)
                        WriteTextValue(_txtIva, value.piva)
                        WriteTextValue(_txtNomeBreve, value.nomebreve)
                        WriteTextValue(_txtBanca, value.banca)
                        WriteTextValue(_txtAgenzia, value.agenzia)
                        WriteTextValue(_txtConto, value.contocorrente)
                        WriteTextValue(_txtCin, value.cin)
                        WriteTextValue(_txtAbi, value.abi)
                        WriteTextValue(_txtCab, value.cab)
                        WriteTextValue(_txtFrazione, value.frazione)
                        WriteTextValue(_txtBBan, value.bban)
                        WriteTextValue(_txtIBan, value.iban)
                        WriteTextValue(_txtWeb, value.web)

                        ' A stored "0" is shown as an empty box. A value such as "0.00" differs
                        ' from "0" and is written as it is.
                        If Not value.Sconto.Equals("0") Then
                            WriteTextValue(_txtSconto, value.Sconto)
                        Else
                            WriteTextValue(_txtSconto, "")
                        End If
                        If Not value.Maggiorazione.Equals("0") Then
                            WriteTextValue(_txtMaggiorazione, value.Maggiorazione)
                        Else
                            WriteTextValue(_txtMaggiorazione, "")
                        End If
                        If Not value.AliqSconto.Equals("0") Then
                            WriteTextValue(_txtAliqSconto, value.AliqSconto)
                        Else
                            WriteTextValue(_txtAliqSconto, "")
                        End If
                        If Not value.AliqMaggiorazione.Equals("0") Then
                            WriteTextValue(_txtAliqMaggiorazione, value.AliqMaggiorazione)
                        Else
                            WriteTextValue(_txtAliqMaggiorazione, "")
                        End If

                        'Se chiamato da tabAnagrafica devo cambiare il testo del pulsante
                        _bnInserisce.Text = _DG("00250534")
                        _bnAnnulla.Text = _DG("00250535")

                    End If
                End If
            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            End Try

        End Set
    End Property

    ''' <summary>
    ''' Keeps the whole record in _banca, but the form shows only its name and ABI.
    ''' </summary>
    Public WriteOnly Property Banca() As ElriTor.Values.Banca
        Set(ByVal value As ElriTor.Values.Banca)
            Try
                _banca = value
                WriteTextValue(_txtBanca, value.denominazione)
                WriteTextValue(_txtAbi, value.abi)
            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            End Try

        End Set
    End Property

    ''' <summary>
    ''' Keeps the record in _agenzia and fills the agency name, CAB and frazione boxes.
    ''' </summary>
    Public WriteOnly Property Agenzia() As ElriTor.Values.Agenzia
        Set(ByVal value As ElriTor.Values.Agenzia)
            Try
                _agenzia = value
                WriteTextValue(_txtAgenzia, value.denominazione)
                WriteTextValue(_txtCab, value.cab)
                WriteTextValue(_txtFrazione, value.frazione)
            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            End Try

        End Set
    End Property


#End Region

    ''' <summary>
    ''' Captions depend on which fields are filled. If the municipality and the code are both set,
    ''' the first pair applies. If only the municipality is set, the second pair applies. If the
    ''' municipality and the name are both empty, the third pair applies. With an empty municipality
    ''' and a filled code and name, no branch matches and the captions stay as they were.
    ''' </summary>
    Private Sub _cmbComune_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _cmbComune.SelectedValueChanged
        If Not (_cmbComune.Text.Equals("") Or _txtCodCliente.Text.Equals("")) Then
            _bnInserisce.Text = _DG("00250536")
            _bnAnnulla.Text = _DG("00250537")
        ElseIf Not _cmbComune.Text.Equals("") And _txtCodCliente.Text.Equals("") Then
            _bnInserisce.Text = _DG("00250538")
            _bnAnnulla.Text = _DG("00250539")
        ElseIf _cmbComune.Text.Equals("") And _txtDenominazione.Text.Equals("") Then
            _bnInserisce.Text = _DG("00250540")
            _bnAnnulla.Text = _DG("00250541")
        End If
    End Sub

    ''' <summary>
    ''' Reloads the list each time it opens, filtered by whatever is typed at that moment.
    ''' </summary>
    Private Sub _cmbComune_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles _cmbComune.DropDown
        CaricaListaComuni(_cmbComune)
    End Sub
    ''' <summary>
    ''' Closes the list and then turns the typed prefix into the first match. For example, typing
    ''' "Ro" reloads the list and puts Items(1) in the box. Items(0) is always the blank entry, so a
    ''' count of 1 means no match and the text is cleared.
    ''' </summary>
    Private Sub _cmbComune_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles _cmbComune.LostFocus
        _cmbComune.DroppedDown = False

        If Not _cmbComune.Text = "" Then
            CaricaListaComuni(_cmbComune)

            If _cmbComune.Items.Count > 1 Then
                _cmbComune.Text = _cmbComune.Items(1)
            Else
                _cmbComune.Text = ""
            End If
        End If
    End Sub

    Private Sub CaricaListaComuni(ByRef cmbLista As ComboBox)

        Dim cmdCmb As SqlClient.SqlCommand = Nothing
        Dim dr As SqlDataReader

        Try
            ' The form-level connection is created on first use and reused afterwards, and its
            ' connection string is set again before each Open.
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = getStringConnection()
            _conn.Open()

            cmdCmb = _conn.CreateCommand

            With cmdCmb
                .CommandText = "SP_SELECT_COMUNE"
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmdCmb, "@prefx", ParameterDirection.Input, cmbLista.Text, SqlDbType.NVarChar, 100)

                dr = .ExecuteReader

                cmbLista.Items.Clear()

                ' The blank first entry lets the user choose "no municipality", and the LostFocus
                ' handler skips it by reading index 1.
                cmbLista.Items.Add("")

                While dr.Read()
                    WriteOnComboBox(cmbLista, dr(0))
                End While

                dr.Close()

            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ' Runs on success and on error, so CheckConnection always gets the connection opened
            ' above.
            CheckConnection(_conn)
        End Try

    End Sub

    Private Sub _cmbComune_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles _cmbComune.GotFocus
    End Sub

    ''' <summary>
    ''' Moves focus to the first field of each tab. Index 2 is the discount tab that
    ''' CheckScontisticaIsNumeric switches to.
    ''' </summary>
    Private Sub _tabAnagrafica_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _tabAnagrafica.SelectedIndexChanged
        Select Case _tabAnagrafica.SelectedIndex
            Case 0
                _txtDenominazione.Focus()
            Case 1
                _txtImportoTaglio.Focus()
            Case 2
                _txtSconto.Focus()
        End Select
    End Sub
End Class
