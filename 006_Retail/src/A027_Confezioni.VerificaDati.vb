' Helpers for the form that edits one package of an article. They check the form's text boxes
' before a save or delete, re-attach the TextChanged handlers that drive the discount, surcharge
' and price recalculation, load an article or package into the fields, and fetch a progressive id
' from the database. Each check walks the form's Controls collection and matches controls by exact
' type name and by control Name. On the first failure it shows a localized message, moves focus to
' that box through Clear and returns True. Every Try block here reports its exception through
' MSG_ERR instead of throwing, so a failing check returns False; only GetProgIdForCode lets
' database errors reach its caller.
#Region " Imports "

Imports System.Data.SqlClient
Imports System.Text
Imports ElriTor

#End Region

Partial Public Class A027_Confezioni
    Inherits System.Windows.Forms.Form

#Region " Private Declarations "

#End Region

#Region " Private Function Declarations "

    ''' <summary>
    ''' Se non ci sono sconti e/o maggiorazioni dichiarate, non me le calcola , qunidi aliq.sconto e mettilo a 0.
    ''' Serve a evitare la chiamata ai calcoli
    ''' </summary>
    ''' <remarks>Ricordarsi a load form di disinserirle e poi reinserirle quando serve calcolare</remarks>
    Private Sub AddEventTextBoxExcept(Optional ByVal sender As Object = Nothing)
        ' AddHandler attaches another delegate even when the same one is already attached. The
        ' handlers must therefore have been removed with RemoveHandler beforehand, or each change
        ' in that box fires its handler once per attachment.
        Try
            ' With no sender, all eleven boxes are wired, including _txtQtaInConfezione, which no
            ' branch with a sender re-attaches.
            If IsNothing(sender) Then
                AddHandler _txtAliqScontoAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                AddHandler _txtMaggAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                AddHandler _txtAliqMaggAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                AddHandler _txtScontoVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                AddHandler _txtAliqScontoVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                AddHandler _txtMaggVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                AddHandler _txtAliqMaggVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                AddHandler _txtPrezzoAcquisto.TextChanged, AddressOf Me.Prezzo_TextChanged
                AddHandler _txtPrezzoVendita.TextChanged, AddressOf Me.Prezzo_TextChanged
                AddHandler _txtScontoAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                AddHandler _txtQtaInConfezione.TextChanged, AddressOf Me._txtQtaInConfezione_TextChanged
            Else
                ' With a sender, that box's own handler is not added, so it stays unwired until a
                ' later call restores it; e.g. sender _txtMaggAcquisto gets handlers back on the
                ' other nine fields. CType throws if the sender is not a TextBox, and the Catch
                ' below reports it.
                Select Case (CType(sender, TextBox).Name)
                    Case Is = "_txtScontoAcquisto"
                        AddHandler _txtAliqScontoAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtMaggAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtAliqMaggAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtScontoVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtAliqScontoVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtMaggVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtAliqMaggVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtPrezzoAcquisto.TextChanged, AddressOf Me.Prezzo_TextChanged
                        AddHandler _txtPrezzoVendita.TextChanged, AddressOf Me.Prezzo_TextChanged
                    Case Is = "_txtAliqScontoAcquisto"
                        AddHandler _txtScontoAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtMaggAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtAliqMaggAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtScontoVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtAliqScontoVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtMaggVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtAliqMaggVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtPrezzoAcquisto.TextChanged, AddressOf Me.Prezzo_TextChanged
                        AddHandler _txtPrezzoVendita.TextChanged, AddressOf Me.Prezzo_TextChanged
                    Case Is = "_txtMaggAcquisto"
                        AddHandler _txtAliqScontoAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtScontoAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtAliqMaggAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtScontoVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtAliqScontoVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtMaggVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtAliqMaggVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtPrezzoAcquisto.TextChanged, AddressOf Me.Prezzo_TextChanged
                        AddHandler _txtPrezzoVendita.TextChanged, AddressOf Me.Prezzo_TextChanged
                    Case Is = "_txtAliqMaggAcquisto"
                        AddHandler _txtAliqScontoAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtMaggAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtScontoAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtScontoVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtAliqScontoVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtMaggVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtAliqMaggVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtPrezzoAcquisto.TextChanged, AddressOf Me.Prezzo_TextChanged
                        AddHandler _txtPrezzoVendita.TextChanged, AddressOf Me.Prezzo_TextChanged
                    Case Is = "_txtScontoVendita"
                        AddHandler _txtAliqScontoAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtMaggAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtAliqMaggAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtScontoAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtAliqScontoVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtMaggVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtAliqMaggVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtPrezzoAcquisto.TextChanged, AddressOf Me.Prezzo_TextChanged
                        AddHandler _txtPrezzoVendita.TextChanged, AddressOf Me.Prezzo_TextChanged
                    Case Is = "_txtAliqScontoVendita"
                        AddHandler _txtAliqScontoAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtMaggAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtAliqMaggAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtScontoVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtScontoAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtMaggVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtAliqMaggVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtPrezzoAcquisto.TextChanged, AddressOf Me.Prezzo_TextChanged
                        AddHandler _txtPrezzoVendita.TextChanged, AddressOf Me.Prezzo_TextChanged
                    Case Is = "_txtMaggVendita"
                        AddHandler _txtAliqScontoAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtMaggAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtAliqMaggAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtScontoVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtAliqScontoVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtScontoAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtAliqMaggVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtPrezzoAcquisto.TextChanged, AddressOf Me.Prezzo_TextChanged
                        AddHandler _txtPrezzoVendita.TextChanged, AddressOf Me.Prezzo_TextChanged
                    Case Is = "_txtAliqMaggVendita"
                        AddHandler _txtAliqScontoAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtMaggAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtAliqMaggAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtScontoVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtAliqScontoVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtMaggVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtScontoAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtPrezzoAcquisto.TextChanged, AddressOf Me.Prezzo_TextChanged
                        AddHandler _txtPrezzoVendita.TextChanged, AddressOf Me.Prezzo_TextChanged
                    ' The two price boxes follow the same rule: Prezzo_TextChanged goes back only
                    ' on the price box that is not the sender.
                    Case Is = "_txtPrezzoAcquisto"
                        AddHandler _txtAliqScontoAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtMaggAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtAliqMaggAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtScontoVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtAliqScontoVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtMaggVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtScontoAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtPrezzoVendita.TextChanged, AddressOf Me.Prezzo_TextChanged
                        AddHandler _txtAliqMaggVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                    Case Is = "_txtPrezzoVendita"
                        AddHandler _txtAliqScontoAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtMaggAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtAliqMaggAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtScontoVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtAliqScontoVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtMaggVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtScontoAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtPrezzoAcquisto.TextChanged, AddressOf Me.Prezzo_TextChanged
                        AddHandler _txtAliqMaggVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                    ' Any other sender name gets all ten discount, surcharge and price handlers
                    ' back, but still not the one on _txtQtaInConfezione.
                    Case Else
                        AddHandler _txtAliqScontoAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtMaggAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtAliqMaggAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtScontoVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtAliqScontoVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtMaggVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtScontoAcquisto.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                        AddHandler _txtPrezzoAcquisto.TextChanged, AddressOf Me.Prezzo_TextChanged
                        AddHandler _txtPrezzoVendita.TextChanged, AddressOf Me.Prezzo_TextChanged
                        AddHandler _txtAliqMaggVendita.TextChanged, AddressOf Me.ScontiMaggiorazioni_TextChanged
                End Select
            End If
        Catch ex As Exception
            ' The error is shown and not rethrown, so a failure part-way leaves attached only the
            ' handlers added before it.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Moves focus to startObject, which is late bound as Object and must expose Focus. With clean
    ''' left True the whole form is first passed to OLD_FUNCTION.ClearInput; the validators pass
    ''' False so the user's input is kept.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
        If clean Then OLD_FUNCTION.ClearInput(Me)
        startObject.Focus()
    End Sub

    ''' <summary>
    ''' Reports whether the form holds anything worth keeping: True as soon as the barcode box is
    ''' non-empty, or any TextBox or ComboBox other than _txtConfezione holds a number that is not
    ''' the literal text "0".
    ''' </summary>
    Private Function CheckSomeTextIsNotEmpty() As Boolean
        Try
            For Each ctl As Control In Me.Controls
                ' Matching on the full type name finds only plain GroupBox, TextBox and ComboBox
                ' instances; derived control types are skipped.
                If ctl.GetType().ToString().Equals("System.Windows.Forms.GroupBox") Then
                    For Each gbx As Control In ctl.Controls
                        If gbx.GetType().ToString().Equals("System.Windows.Forms.TextBox") Or gbx.GetType().ToString().Equals("System.Windows.Forms.ComboBox") Then
                            ' Example: an empty barcode falls to the numeric test, where
                            ' IsNumeric("") is False, so it does not count; a box holding "00" is
                            ' numeric and not exactly "0", so the function returns True.
                            If gbx.Name.Equals("_txtCodiceABarre") And Not gbx.Text.Equals("") Then
                                Return True
                            Else
                                If Not gbx.Text.Equals("0") Then
                                    If IsNumeric(gbx.Text) And Not gbx.Name.Equals("_txtConfezione") Then Return True
                                End If
                            End If
                        End If
                    Next
                Else
                    ' For each top-level control that is not a GroupBox, the whole top-level
                    ' collection is scanned again. The result is the same; the scan just repeats
                    ' once per such control.
                    For Each gbx As Control In Me.Controls
                        If gbx.GetType().ToString().Equals("System.Windows.Forms.TextBox") Or gbx.GetType().ToString().Equals("System.Windows.Forms.ComboBox") Then
                            If gbx.Name.Equals("_txtCodiceABarre") And Not gbx.Text.Equals("") Then
                                Return True
                            ElseIf Not gbx.Text.Equals("0") Then
                                If IsNumeric(gbx.Text) And Not gbx.Name.Equals("_txtConfezione") Then Return True
                            End If
                        End If
                    Next
                End If
            Next
            ' Reached when no box qualifies, including on a form whose boxes are all empty or "0".
            Return False
        Catch ex As Exception
            ' After the message the function ends without a Return, so the caller gets False.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Function

#End Region

#Region " Public Function Declarations "

    ''' <summary>
    ''' Exposes the barcode box itself, so a caller can read or set its text and give it focus.
    ''' </summary>
    Public ReadOnly Property Barre() As TextBox
        Get
            Return _txtCodiceABarre
        End Get
    End Property

    ''' <summary>
    ''' Returns True and blocks the delete when no package code is loaded, after a warning and after
    ''' moving focus to the quantity box without clearing it. If _codeConfezione is Nothing, Equals
    ''' throws, and the Catch makes the function return False.
    ''' </summary>
    Private Function CheckIsEmptyForDelete() As Boolean
        Try
            If _codeConfezione.Equals("") Then
                VisualizzazioneMessaggi.MSG_ERR(Libreria_Impostazioni._DG("00170502") + vbNewLine + Libreria_Impostazioni._DG("00170503"), True)
                Clear(_txtQtaInConfezione, False)
                Return True
            End If
            Return False
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Function

    ''' <summary>
    ''' Checks the required fields for emptiness, but only among controls placed directly on the
    ''' form, not inside GroupBoxes. The first empty one in Controls order wins, not the order of
    ''' the cases below.
    ''' </summary>
    Private Function CheckIsEmpty() As Boolean
        Try
            For Each ctl As Control In Me.Controls
                If ctl.GetType().ToString().Equals("System.Windows.Forms.TextBox") Or ctl.GetType().ToString().Equals("System.Windows.Forms.ComboBox") Then
                    ' Only the exact empty string counts; a box holding spaces passes, and names
                    ' not listed below may stay empty.
                    If ctl.Text = "" Then
                        Select Case ctl.Name
                            Case "_txtConfezione"
                                VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni._DG("00170505"), True)
                                Clear(ctl, False)
                                Return True
                            Case "_txtCodConfFornitore"
                                VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni._DG("00170507"), True)
                                Clear(ctl, False)
                                Return True
                            Case "_txtQtaInConfezione"
                                VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni._DG("00170509"), True)
                                Clear(ctl, False)
                                Return True
                            Case "_txtGiacenza"
                                VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni._DG("00170511"), True)
                                Clear(ctl, False)
                                Return True
                            Case "_txtCodiceABarre"
                                VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni._DG("00170513"), True)
                                Clear(ctl, False)
                                Return True
                            Case "_txtPrezzoAcquisto"
                                VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni._DG("00170515"), True)
                                Clear(ctl, False)
                                Return True
                            Case "_txtPrezzoVendita"
                                VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni._DG("00170517"), True)
                                Clear(ctl, False)
                                Return True
                        End Select
                    End If
                End If
            Next
            Return False
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Function

    'Recupero il giusto prog id per inserire la confezione temporanea.
    Private Sub GetProgIdForCode(ByVal cConn As SqlConnection, ByVal trans As SqlTransaction)
        ' Needs an open connection and a transaction belonging to it, so the id is read inside the
        ' same transaction as the work that uses it. There is no Try, so a database error reaches
        ' the caller, which can roll back.
        Dim cmdMyCommand As SqlCommand = cConn.CreateCommand()
        Dim pmtId As New SqlParameter
        With cmdMyCommand
            .CommandText = "SP_SELECT_PROGID_CONFEZIONITEMPORANEE"
            .CommandType = CommandType.StoredProcedure
            .Transaction = trans
            ' @progid is an Int output parameter filled by the stored procedure; ExecuteNonQuery
            ' reads no rows.
            pmtId = OLD_FUNCTION.AddParameter(cmdMyCommand, "@progid", ParameterDirection.Output, 0, SqlDbType.Int, 0)
            .ExecuteNonQuery()
        End With
        ' The id is kept in the shared field _iCount rather than returned.
        _iCount = pmtId.Value
    End Sub

    ''' <summary>
    ''' Unlike CheckIsEmpty, this looks only inside GroupBoxes. Empty text is also non-numeric, so
    ''' an empty quantity, stock or price box inside a GroupBox is reported here as well; returns
    ''' True on the first one found.
    ''' </summary>
    Private Function CheckIsNotNumeric() As Boolean
        Try
            For Each ctl As Control In Me.Controls
                If ctl.GetType().ToString().Equals("System.Windows.Forms.GroupBox") Then
                    For Each gbx As Control In ctl.Controls
                        If gbx.GetType().ToString().Equals("System.Windows.Forms.TextBox") Or gbx.GetType().ToString().Equals("System.Windows.Forms.ComboBox") Then
                            If Not IsNumeric(gbx.Text) Then
                                Select Case (gbx.Name())
                                    Case Is = "_txtQtaInConfezione"
                                        VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni._DG("00170519"), True)
                                        Clear(gbx, False)
                                        Return True
                                    Case Is = "_txtGiacenza"
                                        VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni._DG("00170521"), True)
                                        Clear(gbx, False)
                                        Return True
                                    Case Is = "_txtPrezzoAcquisto"
                                        VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni._DG("00170523"), True)
                                        Clear(gbx, False)
                                        Return True
                                    Case Is = "_txtPrezzoVendita"
                                        VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni._DG("00170525"), True)
                                        Clear(gbx, False)
                                        Return True
                                End Select
                            End If
                        End If
                    Next
                End If
            Next
            Return False
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Function

    ''' <summary>
    ''' Loads the article the package belongs to and remembers its current prices as the old ones.
    ''' Double.Parse uses the current culture and throws on non-numeric text. _artSingolo is already
    ''' replaced when it throws: if the sale price fails both old prices keep their earlier values,
    ''' and if only the purchase price fails the sale price is already updated.
    ''' </summary>
    Private WriteOnly Property Articolo() As ElriTor.Values.ArticoloInFormConfezione
        Set(ByVal value As ElriTor.Values.ArticoloInFormConfezione)
            Try
                _artSingolo = value
                _prezzoOldVendita = Double.Parse(_artSingolo.PrezzoVendita)
                _prezzoOldAcquisto = Double.Parse(_artSingolo.PrezzoAcquisto)
                ' The supplier is copied from the article only while the insert button shows the
                ' text of key 00170527. The Confezione setter switches that button to key
                ' 00170528, so once a package is loaded its own supplier is kept, unless both keys
                ' give the same text.
                If _bnInserisce.Text = Libreria_Impostazioni._DG("00170527") Then _txtFornitore.Text = _artSingolo.Fornitore
            Catch ex As Exception
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Fills the form from an existing package and relabels the insert and cancel buttons. Each
    ''' string is trimmed first, so a Nothing value throws; the Catch reports it, leaving the fields
    ''' before it written and the button labels unchanged.
    ''' </summary>
    Public WriteOnly Property Confezione() As ElriTor.Values.Confezione
        Set(ByVal value As ElriTor.Values.Confezione)
            Try
                _confezione = value
                OLD_FUNCTION.WriteTextValue(_txtCodConfFornitore, value.CodiceConfezioneFornitore.Trim)
                OLD_FUNCTION.WriteTextValue(_txtCodiceABarre, value.CodiceBarre.Trim)
                ' isdefault goes straight into the checkbox, while the text values pass through
                ' OLD_FUNCTION.WriteTextValue.
                _chkConfDefault.Checked = value.isdefault
                OLD_FUNCTION.WriteTextValue(_txtGiacenza, value.QuantitaConfezioni.Trim)
                OLD_FUNCTION.WriteTextValue(_txtQtaInConfezione, value.Quantita.Trim)
                OLD_FUNCTION.WriteTextValue(_txtFornitore, value.fornitore.Trim)
                _bnInserisce.Text = Libreria_Impostazioni._DG("00170528")
                _bnAnnulla.Text = Libreria_Impostazioni._DG("00170529")
            Catch ex As Exception
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
            End Try
        End Set
    End Property

    '-------------------------------------------------------------------------------------------------------------------
    'Serve a creare il codice art fornitore della confezione
    'gli passo come parametro il cod artcolo fornitore poi gli appendo "CONF"
    Private Function CreateCodConfFornitore(ByVal codArtFornitore As String)
        ' Returns the StringBuilder itself, and the function has no As clause, so the result is
        ' typed Object and callers need ToString to get text. Example: " ab12 " becomes
        ' "AB12CONF".
        Dim codArticoloFornitoreConfezione As New StringBuilder("")
        Try
            codArticoloFornitoreConfezione.Append(codArtFornitore.Trim.ToUpper + "CONF")
        Catch ex As Exception
            ' If codArtFornitore is Nothing, Trim throws; after the message an empty builder is
            ' returned.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        End Try
        Return codArticoloFornitoreConfezione
    End Function

#End Region

End Class
