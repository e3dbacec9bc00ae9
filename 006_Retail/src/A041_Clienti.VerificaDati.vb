' Manages the customer form: it fills the fields from a customer record, resets them, lets the
' user pick a bank and agency, and validates the input. Assigning the Cliente property copies the
' record into the controls and reloads the customer's treatment history and fidelity cards. The
' fidelity cards are read from a stored procedure into the shared _matriceFidelity array. Bank and
' agency reach the form through the Banca and Agenzia properties, and an agency can be searched
' only after a bank is shown. The Check functions return True when a rule is broken, after showing
' a message and calling Clear on the offending control.
Imports ElriTor
Imports ElriTor.Values
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.GestioneErrori
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneDB
Imports ElriTor.CKFiles
Imports ElriTor.ExcelManagement
Imports ElriTor.Libreria_Impostazioni


Imports Retail.Funzioni_Retail
Imports Retail.A003_Prodotti
Imports Retail.GestionePagamenti
Imports Retail.Stampa_documenti
Imports Retail.GestioneDB_Retail
Imports Retail.ScontrinoFiscale


Imports System.Data.SqlClient
Imports System.Windows.Forms

Partial Public Class A041_Clienti
    Inherits System.Windows.Forms.Form
    'Form che gestisce l'inserimento/modifica di un cliente'

    Private Sub clearClientiField()
        'imposta a vuoto tutti i campi relativi al cliente

        _txtCodCliente.Text = ""
        ' Setting the combo boxes' Text only blanks the displayed value; their item lists stay
        ' loaded.
        _cmbTipologiaCliente.Text = ""
        _txtDenominazione.Text = ""
        _txtCognome.Text = ""
        _txtNome.Text = ""
        _txtNomeBreve.Text = ""
        _txtVia.Text = ""
        _cmbComune.Text = ""
        _txtTelefono.Text = ""
        _txtFax.Text = ""
        _txtCellulare.Text = ""
        _txtMail.Text = ""
        _txtWeb.Text = ""
        _txtBanca.Text = ""
        _txtAbi.Text = ""
        _txtIBan.Text = ""
        _txtBBan.Text = ""
        _txtAgenzia.Text = ""
        _txtConto.Text = ""
        _txtCin.Text = ""
        _txtCab.Text = ""
        _txtFrazione.Text = ""
        _txtIva.Text = ""
        _txtCodFiscale.Text = ""
        _cmbPagamenti.Text = ""
        _txtSconto.Text = ""
        _txtAliqSconto.Text = ""
        _txtMaggiorazione.Text = ""
        _txtAliqMaggiorazione.Text = ""
        _chkInRiordino.Checked = False
        _chkNonInAutomatico.Checked = False
        _txtNoteSensibili.Text = String.Empty
        ' A DateTimePicker cannot hold an empty value, so the birth date is reset to today's date
        ' without a time part.
        _dtpDataDiNascita.Value = Now.Date
        ' The treatment history list is emptied here and is refilled only by
        ' AggiornaCronologiaTrattamenti when a customer is assigned.
        _lswCronologiaTrattamenti.Items.Clear()

    End Sub
    ''' <summary>
    ''' Proprieta' WRITE-ONLY che rappresenta il valore del cliente visualizzato
    ''' </summary>
    WriteOnly Property Cliente() As Cliente
        Set(ByVal value As Cliente)
            ' An exception at any step leaves the fields written so far on screen, the rest
            ' unchanged, and shows the error through MSG_ERR.
            Try
                'Carico il cliente in memoria per eventuale restore
                _artCliente = value
                'Memorizzo il codice corrente
                _codCliente = value.codice
                'Imposto i campi della form
                WriteTextValue(_txtCodCliente, value.codice)
                ' The company name is trimmed before display; the other text values are written as
                ' they arrive.
                WriteTextValue(_txtDenominazione, value.denominazione.Trim)
                WriteTextValue(_txtCognome, value.cognome)
                WriteTextValue(_txtNome, value.nome)
                WriteTextValue(_txtVia, value.via)
                'Carico comuni e imposto campi di testo
                CaricaListaComuni(_cmbComune)
                ' The commune list is loaded on the line before so that the combo already holds
                ' its items when the customer's commune is selected.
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
                WriteTextValue(_txtSconto, value.Sconto)
                WriteTextValue(_txtMaggiorazione, value.Maggiorazione)
                WriteTextValue(_txtAliqSconto, value.AliqSconto)
                WriteTextValue(_txtAliqMaggiorazione, value.AliqMaggiorazione)
                WriteOnComboBoxValue(_cmbTipologiaCliente, value.tipologiacliente)
                _chkInRiordino.Checked = value.inordine
                _chkNonInAutomatico.Checked = value.nonInAutomatico
                WriteTextValue(_txtNoteSensibili, value.note)
                _dtpDataDiNascita.Value = value.dataDiNascita
                ' The history is looked up by the code just written into _txtCodCliente, so this
                ' call must stay after that field is set.
                AggiornaCronologiaTrattamenti(_txtCodCliente.Text)

                ' The button captions come from _DG lookups keyed by these codes.
                _bnInserisce.Text = _DG("00150501")
                _bnAnnulla.Text = _DG("00150502")

                'CLIENTI FIDELITY
                _matriceFidelity = Nothing
                ' The previous customer's fidelity state is cleared first, because
                ' recuperoFidelityAssociate adds cards onto the existing _matriceFidelity rather
                ' than replacing it, and cards would otherwise pile up across customers.
                _codFidelity = ""
                _matriceFidelityToRemove = Nothing
                clearFidelityField()
                'C.3.16 GESTIONE PIU' CARTE FEDELTA' PER "CLIENTE": fare una ricerca delle carte fedeltà associate al cliente
                recuperoFidelityAssociate(value.codice)
                'visualizza card assegnate senza conteggio
                aggiornaVisualizzazioneListaCards()
                'carica lista con le categorie gia' escluse per questo cliente
                selectCategorieEscluseForFidelity()
                ' Excluded categories can be edited only once a customer is loaded, so the grid
                ' and the category combo are enabled here.
                _dgv_categorieEscluse.Enabled = True
                _cmb_categorie.Text = ""
                _cmb_categorie.Enabled = True
            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Reads every fidelity card linked to the customer code through SP_SELECT_FIDELITY_BYCLIENTE
    ''' and adds each one to _matriceFidelity. The caller clears the array first.
    ''' </summary>
    Private Sub recuperoFidelityAssociate(ByVal codiceCliente As String)
        'prendere tutte le carte fedeltà associate al cliente
        Dim _conn As SqlConnection = Nothing

        Try
            ' _conn is a local variable declared as Nothing just above, so a new connection is
            ' always created here.
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = _
                GestioneDB.getStringConnection(Applicativo.Gestionale)
            _conn.Open()

            Dim cmd As SqlCommand

            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_FIDELITY_BYCLIENTE"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
                ' The customer code is the only parameter of the stored procedure.
                .Parameters.Add(New SqlParameter("@code", codiceCliente))
            End With
            Dim dr As SqlDataReader
            dr = cmd.ExecuteReader

            While dr.Read
                Dim fideAgg As Fidelity
                ' Rows with an empty CODICE are skipped, so they add no slot to the array.
                If dr.Item("CODICE").ToString <> "" Then
                    'aggiunge l'elemento in matriceFidelity
                    aggiungiElementoMatriceFidelity(_matriceFidelity)


                    fideAgg = New Fidelity

                    fideAgg.codice = dr.Item("CODICE").ToString
                    ' The numeric, boolean and date columns are passed straight to Parse. A NULL
                    ' or badly formatted value throws, which ends the loop in the Catch block, and
                    ' the cards read so far stay in the array.
                    fideAgg.euro = Decimal.Parse(dr.Item("EURO"))
                    fideAgg.punti = Decimal.Parse(dr.Item("PUNTI"))
                    fideAgg.valoreCorrente = Decimal.Parse(dr.Item("VALORECORRENTE"))
                    fideAgg.fidoMassimo = Decimal.Parse(dr.Item("FIDOMASSIMO"))
                    fideAgg.validitaPeriodica = Boolean.Parse(dr.Item("VALIDITAPERIODICA"))
                    ' Date.Parse reads the validity dates with the current culture's format rules.
                    fideAgg.inizioValidita = Date.Parse(dr.Item("INIZIOVALIDITA"))
                    fideAgg.fineValidita = Date.Parse(dr.Item("FINEVALIDITA"))
                    fideAgg.idTipologia = Integer.Parse(dr.Item("IDTIPOLOGIA"))
                    fideAgg.idUnita = Integer.Parse(dr.Item("IDUNITA"))
                    fideAgg.immagine = dr.Item("IMMAGINE").ToString
                    fideAgg.bonus = Decimal.Parse(dr.Item("BONUS"))
                    fideAgg.sogliaBonus = Decimal.Parse(dr.Item("SOGLIABONUS"))
                    fideAgg.ripetitivo = Boolean.Parse(dr.Item("RIPETITIVO"))
                    fideAgg.stampaTagliando = Boolean.Parse(dr.Item("STAMPATAGLIANDO"))
                    fideAgg.barcode = dr.Item("BARCODE").ToString
                    ' The card is written into the last slot of _matriceFidelity, so it depends on
                    ' the aggiungiElementoMatriceFidelity call above having made room for it.
                    fideAgg.barcode2D = dr.Item("BARCODE2D").ToString
                    'C.3.18 GESTIONE CARTE ACQUISITE PER BIOMETRIA:
                    'aggiunto valore per improntaBiometrica 
                    fideAgg.improntaBiometrica = dr.Item("IMPRONTABIOMETRICA").ToString

                    'memorizzo in matriceFidelity
                    _matriceFidelity(UBound(_matriceFidelity)) = fideAgg
                End If
            End While

            ' The reader is closed only on the normal path; on an exception the Finally block
            ' calls CheckConnection on the connection.
            dr.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            'CHIUSURA CONNESSIONE
            CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the chosen bank and shows only its name and ABI. The agency fields are left as they
    ''' are.
    ''' </summary>
    WriteOnly Property Banca() As Banca
        Set(ByVal value As Banca)
            Try
                _banca = value
                WriteTextValue(_txtBanca, value.denominazione)
                WriteTextValue(_txtAbi, value.abi)
            Catch ex As Exception
                MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            End Try
        End Set
    End Property


    Private Sub _bnBanca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnBanca.Click
        'Aperura della form di ricerca delle banche se premuto il _bnBanca

        Try
            ' Opens the shared search form on the "BANCHE" table with ValueCallerToReturned.banche
            ' and this form as caller. It is modal, so the click handler waits until the search is
            ' closed.
            Dim fRicercaBanca As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "BANCHE", ValueCallerToReturned.banche, ModalityQuery.IncrementoQuantita, "", Applicativo.Gestionale)
            fRicercaBanca.ShowDialog(Me)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub
    ''' <summary>
    ''' Looks up the bank named "BANCA GENERICA" and then its agency "AGENZIA GENERICA". The form's
    ''' bank and agency are set only when both are found, so a generic bank is never shown without
    ''' its agency.
    ''' </summary>
    Private Sub CaricaBancaAgenziaIniziale()
        'Carica la banca e agenzia iniziale (BANCA GENERICA + AGENZIA GENERICA)

        Try


            ' The search form is created here only to use its lookup methods. It is never shown,
            ' which is why the table name and the filter are empty.
            Dim r As Z010_RicercaGeneralizzata = New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "", ValueCallerToReturned.NotDefined, ModalityQuery.SingleSelection, "", Applicativo.Gestionale)
            Dim BancaGeneric As Banca = r.getfullbancabycode("", "BANCA GENERICA")
            Dim agenziaGeneric As Agenzia

            ' An empty codice is how the lookup reports that no bank was found; the same check is
            ' applied to the agency below.
            If BancaGeneric.codice <> String.Empty Then
                'carica BANCA GENERICA:
                agenziaGeneric = r.getfullagenziabycode("", BancaGeneric.codice, "AGENZIA GENERICA")

                If agenziaGeneric.codice <> String.Empty Then

                    Banca = BancaGeneric
                    Agenzia = agenziaGeneric

                End If

            End If

            ' After the lookups, the reference is set to Nothing and the search form is never
            ' shown; the bank and agency already applied stay on the form.
            r = Nothing


        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub


    ''' <summary>
    ''' Stores the chosen agency and shows its name, CAB and frazione.
    ''' </summary>
    WriteOnly Property Agenzia() As Agenzia
        Set(ByVal value As Agenzia)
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

    Private Sub _bnAgenzia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAgenzia.Click
        'Apertura della form di ricerca delle agenzie se premuto il _bnAgenzia
        'Occorre selezionare prima la banca 

        Dim cmd As SqlCommand = Nothing


        Try
            ' Unlike recuperoFidelityAssociate, this handler uses the form's _conn field, so the
            ' same connection object is reused across clicks.
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = _
                GestioneDB.getStringConnection(Applicativo.Gestionale)
            _conn.Open()

            ' An agency search makes sense only within a bank. With no bank shown, the user gets a
            ' warning and no dialog opens.
            If _txtBanca.Text <> "" Then
                'apertura della finestra su ricerca generica: ritorno a _txtAgenzia

                Dim fRicercaAgenzie As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "AGENZIE", ValueCallerToReturned.agenzie, ModalityQuery.IncrementoQuantita, GetCodBanca(_conn, _txtBanca.Text), Applicativo.Gestionale)
                ' GetCodBanca turns the displayed bank name back into its code through the open
                ' connection, and the search form filters agencies with that code.
                fRicercaAgenzie.ShowDialog(Me)

            Else
                MSG_INFO(WARNING_ON_ISTITUTO_BANCARIO_IN_FORM_CLIENTI, True)
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ' CheckConnection runs on both paths, including when only the warning was shown.
            CheckConnection(_conn)
        End Try

    End Sub

    ''' <summary>
    ''' Scans the controls placed directly on the form, plus those one level down inside a GroupBox,
    ''' for any non-empty TextBox or ComboBox. Controls nested deeper are not reached. On an
    ''' exception the function returns the default False.
    ''' </summary>
    Private Function CheckSomeTextIsNotEmpty() As Boolean
        'Ritorna vero se almeno un controllo TextBox o Combobox non è vuoto
        Try

            ' Types are compared by their full name, so a control derived from TextBox or ComboBox
            ' does not match.
            For Each item As Control In Me.Controls

                'Caso particolare per GroupBox:
                'In Questo caso eseguo un ciclo aggiuntivo
                'per testare se la Textbox non è vuota

                If item.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                    For Each grpitem As Control In item.Controls
                        If grpitem.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or grpitem.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            'Check: se controllo non e' vuoto
                            If grpitem.Text <> "" Then
                                ' Inside group boxes, a value in the customer type or payment
                                ' combo alone does not count as entered data.
                                If Not grpitem.Name = "_cmbTipologiaCliente" And Not grpitem.Name = "_cmbPagamenti" Then
                                    Return True
                                End If
                            End If

                        End If
                    Next
                Else
                    ' For any top-level control that is not a GroupBox, every TextBox and ComboBox
                    ' on the form is rechecked without the two combo exclusions. A value in those
                    ' combos counts as data here.
                    For Each frmitem As Control In Me.Controls
                        If frmitem.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or frmitem.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            'Check: se controllo non e' vuoto
                            If frmitem.Text <> "" Then
                                Return True
                            End If
                        End If
                    Next
                End If

            Next

            ' Reached only when no control checked above returned True.
            Return False

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Function

    ''' <summary>
    ''' Returns True after an information message when no customer code is shown. Otherwise
    ''' execution reaches End Function, and the function returns the default False.
    ''' </summary>
    Private Function CheckIsEmptyForDelete() As Boolean
        'Controlla che il textbox del codice cliente non sia vuoto
        'ed in caso visualizza una finestra informativa

        Try

            If _txtCodCliente.Text.Equals("") Then

                ' The message is built from two _DG lookups joined by a line break.
                MSG_INFO(_DG("00150506") + vbCrLf & _DG("00150507"), True)
                Return True
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Function

    ''' <summary>
    ''' Checks the required fields inside the group boxes of the _tbpAnagrafica page and stops at
    ''' the first empty one, in the order the controls appear. It then requires a VAT number or a
    ''' fiscal code. Returns True as soon as a rule fails.
    ''' </summary>
    Private Function CheckIsEmpty() As Boolean
        'Ritorna vero se uno dei campi nella selezione N.1 è vuoto

        Try


            ' Only controls inside a GroupBox on this tab page are examined. A required field
            ' placed directly on the page is not checked.
            For Each item As Control In Me._tbpAnagrafica.Controls

                'Caso particolare per GroupBox:
                'In Questo caso eseguo un ciclo aggiuntivo
                'per testare se la Textbox è vuota e agire di conseguenza

                If item.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then

                    'Aggiungo a ciclo tutti i controlli
                    For Each grpitem As Control In item.Controls

                        If grpitem.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or grpitem.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then

                            'Check: se controllo e' vuoto
                            If grpitem.Text = "" Then
                                ' Each required control has its own message. Empty controls not
                                ' listed here, such as telephone or mail, pass.
                                Select Case grpitem.Name
                                    Case "_cmbTipologiaCliente"
                                        MSG_INFO(_DG("00150509"), True)
                                        Clear(grpitem, False)
                                        Return True
                                    Case "_txtDenominazione"
                                        MSG_INFO(_DG("00150511"), True)
                                        Clear(grpitem, False)
                                        Return True

                                    Case "_txtVia"
                                        MSG_INFO(_DG("00150513"), True)
                                        Clear(grpitem, False)
                                        Return True

                                    Case "_cmbComune"
                                        MSG_INFO(_DG("00150515"), True)
                                        Clear(grpitem, False)
                                        Return True

                                    Case "_cmbPagamenti"
                                        MSG_INFO(_DG("00150521"), True)
                                        Clear(grpitem, False)
                                        Return True

                                    Case "_txtBanca"
                                        MSG_INFO(_DG("00150523"), True)
                                        Clear(grpitem, False)
                                        Return True

                                    Case "_txtAgenzia"
                                        MSG_INFO(_DG("00150525"), True)
                                        Clear(grpitem, False)
                                        Return True
                                End Select
                            End If
                        End If
                    Next
                End If
            Next

            ' Either code is enough. An empty VAT field with a filled fiscal code passes, and only
            ' when both are empty is the VAT field handed to Clear.
            If _txtIva.Text = "" And _txtCodFiscale.Text = "" Then
                MSG_INFO(_DG("00150527"), True)
                Clear(_txtIva, False)
                Return True
            End If

            ' On an exception the Catch block is followed by End Function, so the result is the
            ' default False and the save is not blocked.
            Return False

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Function

    ''' <summary>
    ''' Checks that the discount, surcharge and their two rate fields hold numbers, when they are
    ''' filled. Returns True at the first failing field.
    ''' </summary>
    Private Function CheckIsNotNumeric() As Boolean
        'Ritorna vero se il campo non è numerico

        Try

            ' Only GroupBoxes placed directly on the form are searched, one level deep.
            For Each item As Control In Me.Controls

                'Caso particolare per GroupBox:
                'In Questo caso eseguo un ciclo aggiuntivo
                'per testare se la Textbox non è numerica e agire di conseguenza

                If item.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                    For Each grpitem As Control In item.Controls

                        If grpitem.GetType.ToString.Equals("System.Windows.Forms.TextBox") Or grpitem.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                            'Check: se controllo non vuoto e non numerico
                            If Not IsNumeric(grpitem.Text) And grpitem.Text <> "" Then
                                Select Case grpitem.Name
                                    Case "_txtSconto"
                                        MSG_INFO(_DG("00150529"), True)
                                        Clear(grpitem, False)
                                        Return True

                                    Case "_txtMaggiorazione"
                                        MSG_INFO(_DG("00150531"), True)
                                        Clear(grpitem, False)
                                        Return True

                                    Case "_txtAliqSconto"
                                        MSG_INFO(_DG("00150533"), True)
                                        Clear(grpitem, False)
                                        Return True

                                    Case "_txtAliqMaggiorazione"
                                        MSG_INFO(_DG("00150535"), True)
                                        Clear(grpitem, False)
                                        Return True

                                End Select
                            End If
                        End If
                    Next
                End If
            Next

            ' False means every one of the four fields is empty or numeric; an exception also ends
            ' here with the default False.
            Return False

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Function

End Class
