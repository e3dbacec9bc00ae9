' Builds a document on the document-entry form and loads its header data from the Retail database.
' The header data covers a new document number, the client with its comune and payment type, a
' carrier and a bank. Each lookup opens its own connection and runs one stored procedure. It
' copies the result into a record, and on failure it traces the exception, sets the ByRef errCode
' to -1 and still returns whatever was filled; the callers shown zero errCode first and test it
' afterwards. The Show methods copy the form's current records (_documentoCorrente,
' _clienteCorrente, _banca, _vettoreCorrente) into the controls. _documentType must be set before
' any procedure name is resolved, as the receipt choice does first.
Imports System.Data.SqlClient
Imports ElriTor
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.Values
Imports ElriTor.Entita_Cliente
Imports ElriTor.GestioneErrori
Imports ElriTor.GestioneDB
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.AppParameters
Imports ElriTor.UtilitiesGestioneConto

Partial Public Class A130_Documentistica
    Inherits Form

#Region "Variables"
#End Region

    ''' <summary>
    ''' Seleziona il documento associato a ricevuta fiscale
    ''' per RTDoc
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _rbRica42_Click(ByVal sender As Object, _
                                            ByVal e As System.EventArgs) Handles _rbRica42.Click
        ' c carries the ByRef error code of the helpers: zero means success and -1 means the
        ' helper caught an exception.
        Dim c As Short
        Try
            'Setto l'eventuale ricevuta fiscale e vado a verificare
            'se devo inizializzare alcuni controlli con dati di testata.
            Me._documentType = CType(ValueDocumentType.Ricevuta, Short)

            ' The document type is already set at this point, because GetAnaDocumentoNew resolves
            ' its stored procedure from _documentType. Outside insert mode only the type and
            ' _fattRic change, and no new number is fetched.
            If Me._modalitaInserimento Then

                ' c is cleared before the call because GetAnaDocumentoNew writes it only on
                ' failure, so a non-zero value afterwards can only come from that call.
                c = 0
                ' Recupero l'anagrafica nuova per il documento che sto
                ' inserendo
                Me._documentoCorrente = GetAnaDocumentoNew(c)
                ' On failure GetAnaDocumentoNew has already shown its traced error; the general
                ' error follows, and the method leaves before _fattRic is set.
                If c <> 0 Then
                    'Ho avuto un problema
                    VisualizzazioneMessaggi.MSG_ERR(ERROR_GENERAL, True)
                    Exit Sub
                End If
                'Visualizzo i dati sulla formo
                ShowAnaDocument()


                'Se il cliente è presente sulla testata, carico le informazioni
                If Not Me._codCliente.Equals(String.Empty) Then
                    'Richiamo la subroutine per caricare i
                    'dati del cliente
                    ShowAnaCliente(c)
                    ' c is still zero here, and ShowAnaCliente sets it to -1 only when its display
                    ' code throws. The client shown is the _clienteCorrente already in memory, not
                    ' one re-read from the database.
                    If c <> 0 Then
                        'Ho avuto un problema
                        VisualizzazioneMessaggi.MSG_ERR(ERROR_GENERAL, True)
                        Exit Sub
                    End If
                End If
            End If

            ' Reached on every path that does not exit early, in insert mode or not, so the
            ' receipt choice always leaves _fattRic at 2.
            Me._fattRic = 2
        Catch ex As Exception
            ' TraceErr's result is shown to the user here, while the data helpers below only trace
            ' and leave the message to their caller.
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Recupera una nuova anagrafica documento valida.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetAnaDocumentoNew(ByRef errCode As Short) As AnaDocumento
        ' Starts empty; on failure it is returned with only the fields assigned before the
        ' exception.
        Dim myAnaDocumento As New AnaDocumento
        Dim sqlConnect As SqlConnection = Nothing
        Dim sqlCommand As SqlCommand = Nothing

        Try
            If IsNothing(sqlConnect) Then
                sqlConnect = New SqlConnection()
            End If
            ' Every helper in this file opens its own connection to the Retail database rather
            ' than sharing one.
            sqlConnect.ConnectionString = getStringConnection(Applicativo.Retail)
            sqlConnect.Open()

            sqlCommand = sqlConnect.CreateCommand

            Dim outNumDocumento As SqlParameter = Nothing

            With sqlCommand
                ' The next-number procedure depends on _documentType, e.g. Ricevuta gives
                ' SP_SELECT_NEXT_ID_FOR_RICEVUTEFISCALI; an unmatched type gives an empty name,
                ' which makes ExecuteNonQuery throw into the catch.
                .CommandText = OttieniProcedura(ModalityDocumentistica.NextInsert)
                .CommandType = CommandType.StoredProcedure

                ' Company code from the application parameters, sent as NChar(16).
                AddParameter(sqlCommand, "@codAzienda",
                            ParameterDirection.Input,
                            ElriTor.AppParameters.Azienda, SqlDbType.NChar, 16)

                ' Output parameter that receives the next number; its reference is kept so the
                ' value can be read once the procedure has run.
                outNumDocumento = AddParameter(sqlCommand,
                                              "@nextId",
                                              ParameterDirection.Output, _
                                              0, SqlDbType.Int, 0)

                .ExecuteNonQuery()
            End With

            ' Read only after ExecuteNonQuery, when the output value has been filled; the Object
            ' value is converted implicitly to the type of Numero.
            myAnaDocumento.Numero = outNumDocumento.Value
            ' The date is taken from the form's date picker, not from the database, so
            ' ShowAnaDocument writes the same date back.
            myAnaDocumento.Data = Me._dtpDataDoc.Value
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            ' errCode is written only here, so the caller must clear it before the call to tell
            ' success from failure.
            errCode = -1
        Finally
            ' CheckConnection is reached on success and on failure alike, including when Open
            ' itself threw.
            CheckConnection(sqlConnect)
        End Try

        Return myAnaDocumento
    End Function

    ''' <summary>
    ''' Recupera le informazioni del cliente in base
    ''' alla sua informazione.
    ''' </summary>
    ''' <param name="code">Codide del cliente</param>
    ''' <param name="errCode">[output] Variabile che conterrà l'eventuale codice errore.</param>
    ''' <returns>Il cliente cercato. Nothing se non trovato</returns>
    ''' <remarks></remarks>
    Private Function GetClienteByCodeForDocumentistica(ByVal code As String, ByRef errCode As Short) As ClienteForDocumentistica
        ' Filled field by field from the reader. If the procedure yields several rows, each
        ' overwrites the previous one, so the last row wins.
        Dim myCliente As ClienteForDocumentistica
        Dim sqlConnect As SqlConnection = Nothing
        Dim sqlCommand As SqlCommand = Nothing
        Dim sqlReader As SqlDataReader

        Try
            If IsNothing(sqlConnect) Then
                sqlConnect = New SqlConnection()
            End If
            sqlConnect.ConnectionString = getStringConnection(Applicativo.Retail)
            sqlConnect.Open()

            sqlCommand = sqlConnect.CreateCommand

            With sqlCommand
                ' Fixed procedure name: the client lookup does not depend on the document type.
                .CommandText = "SP_SELECT_FULL_CLIENTE_FROM_CODICE"
                .CommandType = CommandType.StoredProcedure

                AddParameter(sqlCommand,
                             "@code",
                             ParameterDirection.Input,
                             code, _
                             SqlDbType.NChar,
                             16)

            End With

            ' A reader is needed here because the client row has many columns, unlike the payment
            ' lookups, which return one output parameter.
            sqlReader = sqlCommand.ExecuteReader()
            Dim mComune As Comune

            While sqlReader.Read()
                ' The code is taken from the argument, not from the row.
                myCliente.codice = code
                myCliente.denominazione = sqlReader("DENOMINAZIONE")
                myCliente.cognome = sqlReader("COGNOME")
                myCliente.nome = sqlReader("NOME")

                myCliente.nomebreve = sqlReader("NOMEBREVE")
                myCliente.codfisc = sqlReader("CODICEFISCALE")
                myCliente.mail = sqlReader("INDIRIZZOMAIL")
                ' Nested lookup on its own connection, so this reader stays open meanwhile. It
                ' shares errCode, so a comune failure leaves -1 while the loop goes on with a
                ' partly filled Comune.
                mComune = GetFullComuneByCode(sqlReader("CODICECOMUNE"), errCode)
                myCliente.nomecomune = mComune.Descrizione
                myCliente.Provincia = mComune.Provincia
                myCliente.Cap = mComune.CAP
                myCliente.piva = sqlReader("PIVA")

                ' The stored payment code is turned into its description here. ShowAnaCliente puts
                ' that description in the payment combo, and _cmbDenPagamento_SelectedValueChanged
                ' maps it back to a code.
                myCliente.TipologiaPagamento = GetTipologiaPagamentoByCode(sqlReader("CODICEPAGAMENTO"), errCode)

                myCliente.via = sqlReader("VIA")
                myCliente.frazione = sqlReader("FRAZIONE")
                myCliente.Sconto = sqlReader("SCONTO")
                myCliente.Maggiorazione = sqlReader("MAGGIORAZIONE")
                myCliente.AliqSconto = sqlReader("ALIQSCONTO")
                myCliente.AliqMaggiorazione = sqlReader("ALIQMAGGIORAZIONE")
                myCliente.Annotazioni = sqlReader("NOTE")
            End While

            sqlReader.Close()
        Catch ex As Exception
            ' Traced but not shown to the user; the caller decides what to display from errCode.
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        Finally
            CheckConnection(sqlConnect)
        End Try

        Return myCliente

    End Function

    ''' <summary>
    ''' Loads a comune by code and returns it with the code, description, CAP, province and prefix
    ''' taken from the last row read. On failure errCode becomes -1 and the partly filled record is
    ''' returned.
    ''' </summary>
    Private Function GetFullComuneByCode(ByVal code As String, ByRef errCode As Short) As Comune
        Dim myComune As New Comune
        Dim sqlConnect As SqlConnection = Nothing
        Dim sqlCommand As SqlCommand = Nothing
        Dim sqlReader As SqlDataReader

        Try
            If IsNothing(sqlConnect) Then
                sqlConnect = New SqlConnection()
            End If
            sqlConnect.ConnectionString = getStringConnection(Applicativo.Retail)
            sqlConnect.Open()

            sqlCommand = sqlConnect.CreateCommand
            sqlReader = Nothing

            With sqlCommand
                .CommandText = "SP_SELECT_FULL_COMUNE_FROM_CODICE"
                .CommandType = CommandType.StoredProcedure

                ' The comune code is sent as NChar(10), shorter than the 16 used for client,
                ' payment and bank codes.
                AddParameter(sqlCommand,
                             "@code",
                             ParameterDirection.Input,
                             code, _
                             SqlDbType.NChar,
                             10)

                sqlReader = .ExecuteReader
            End With

            While sqlReader.Read()
                ' As with the client, the code is echoed from the argument rather than read from
                ' the row.
                myComune.Codice = code
                myComune.Descrizione = sqlReader("DESCRIZIONE")
                myComune.CAP = sqlReader("CAP")
                myComune.Provincia = sqlReader("PROV")
                myComune.Prefisso = sqlReader("PREF")
            End While

            sqlReader.Close()
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        Finally

            CheckConnection(sqlConnect)
        End Try

        Return myComune
    End Function


    ''' <summary>
    ''' Recupera la tipologia di pagamento del cliente in base
    ''' alla sua codice.
    ''' </summary>
    ''' <param name="code">Codice della tipologia pagamento</param>
    ''' <param name="errCode">[output] Variabile che conterrà l'eventuale codice errore.</param>
    ''' <returns>La tipologia di pagamento cercata. Nothing se non trovato</returns>
    ''' <remarks></remarks>
    Private Function GetTipologiaPagamentoByCode(ByVal code As String,
                                                 ByRef errCode As Short) As String
        ' Replaced by the parameter that AddParameter returns, so the value read at the end is the
        ' procedure's output.
        Dim myVal As New System.Data.SqlClient.SqlParameter
        Dim sqlConnect As SqlConnection = Nothing
        Dim sqlCommand As SqlCommand = Nothing

        Try
            If IsNothing(sqlConnect) Then
                sqlConnect = New SqlConnection()
            End If
            sqlConnect.ConnectionString = getStringConnection(Applicativo.Retail)
            sqlConnect.Open()

            sqlCommand = sqlConnect.CreateCommand

            With sqlCommand
                .CommandText = "SP_SELECT_TIPOLOGIAPAGAMENTO_BY_CODE"
                .CommandType = CommandType.StoredProcedure

                AddParameter(sqlCommand,
                             "@code",
                             ParameterDirection.Input,
                             code, _
                             SqlDbType.NChar,
                             16)

                ' Output parameter for the payment description, VarChar(50); nothing is read from
                ' a result set, only this value after ExecuteNonQuery.
                myVal = AddParameter(sqlCommand,
                              "@value",
                              ParameterDirection.Output,
                              "",
                              SqlDbType.VarChar, 50)

                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        Finally
            CheckConnection(sqlConnect)
        End Try

        ' The parameter's Object value is converted implicitly to String on return.
        Return myVal.Value
    End Function


    ''' <summary>
    ''' Works in the opposite direction to GetTipologiaPagamentoByCode. It sends a payment
    ''' description as NVarChar(100) and returns the code that the procedure puts in its NChar(16)
    ''' output parameter; errCode becomes -1 only on failure.
    ''' </summary>
    Private Function GetCodeTipologiaPagamentoByDenominazione(ByVal denominazione As String,
                                                              ByRef errCode As Short) As String
        Dim myVal As New System.Data.SqlClient.SqlParameter
        Dim sqlConnect As SqlConnection = Nothing
        Dim sqlCommand As SqlCommand = Nothing

        Try
            If IsNothing(sqlConnect) Then
                sqlConnect = New SqlConnection()
            End If
            sqlConnect.ConnectionString = getStringConnection(Applicativo.Retail)
            sqlConnect.Open()

            sqlCommand = sqlConnect.CreateCommand

            With sqlCommand
                .CommandText = "SP_GET_CODEPAGAMENTO_FROM_DESCRIZIONE"
                .CommandType = CommandType.StoredProcedure

                AddParameter(sqlCommand,
                             "@descrizione",
                             ParameterDirection.Input,
                             denominazione, _
                             SqlDbType.NVarChar,
                             100)

                ' The returned code comes from this output parameter, read after the procedure has
                ' run.
                myVal = AddParameter(sqlCommand,
                              "@code",
                              ParameterDirection.Output,
                              "",
                              SqlDbType.NChar,
                              16)

                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        Finally
            CheckConnection(sqlConnect)
        End Try

        Return myVal.Value
    End Function

    ''' <summary>
    ''' Recupera le informazioni del vettore in base
    ''' alla sua denominazione
    ''' </summary>
    ''' <param name="denominazione">Denominazione del vettore</param>
    ''' <param name="errCode">[output] Variabile che conterrà l'eventuale codice errore.</param>
    ''' <returns>Il vettore cercato</returns>
    ''' <remarks></remarks>
    Private Function GetFullVettoreByDenominazione(ByVal denominazione As String, ByRef errCode As Short) As Vettore
        ' The carrier is looked up by name rather than by code, so Codice comes from the row while
        ' Denominazione is echoed from the argument.
        Dim myvettore As New Vettore
        Dim sqlConnect As SqlConnection = Nothing
        Dim sqlCommand As SqlCommand = Nothing
        Dim sqlReader As SqlDataReader

        Try

            If IsNothing(sqlConnect) Then
                sqlConnect = New SqlConnection()
            End If
            sqlConnect.ConnectionString = getStringConnection(Applicativo.Retail)
            sqlConnect.Open()

            sqlCommand = sqlConnect.CreateCommand
            sqlReader = Nothing

            With sqlCommand
                .CommandText = "SP_SELECT_FULL_VETTORE_FROM_DENOMINAZIONE"
                .CommandType = CommandType.StoredProcedure

                ' Sent as VarChar(100), while the payment description lookup sends NVarChar(100).
                AddParameter(sqlCommand,
                             "@denominazione",
                             ParameterDirection.Input,
                             denominazione, _
                             SqlDbType.VarChar,
                             100)

                sqlReader = .ExecuteReader()
            End With



            ' The last row read wins; if no row comes back the carrier keeps its initial values.
            While sqlReader.Read()
                myvettore.Codice = sqlReader("CODVETTORE")
                myvettore.Denominazione = denominazione
                myvettore.cognome = sqlReader("COGNOME")
                myvettore.nome = sqlReader("NOME")
                myvettore.tariffavettore = sqlReader("TARIFFAVETTORE")
            End While

            sqlReader.Close()
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        Finally
            CheckConnection(sqlConnect)
        End Try

        Return myvettore
    End Function


    ''' <summary>
    ''' Loads the bank name and IBAN for the given code. The last row read wins, and errCode becomes
    ''' -1 only on failure.
    ''' </summary>
    Private Function GetBancaDefaultForDocumentistica(ByVal code As String, ByRef errCode As Short) As BancaForDocumentistica
        Dim myBanca As New BancaForDocumentistica
        Dim sqlConnect As SqlConnection = Nothing
        Dim sqlCommand As SqlCommand = Nothing
        Dim sqlReader As SqlDataReader

        Try
            If IsNothing(sqlConnect) Then
                sqlConnect = New SqlConnection()
            End If
            sqlConnect.ConnectionString = getStringConnection(Applicativo.Retail)
            sqlConnect.Open()

            sqlCommand = sqlConnect.CreateCommand
            sqlReader = Nothing

            With sqlCommand
                .CommandText = "SP_SELECT_BANCA_FOR_DOCUMENTISTICA"
                .CommandType = CommandType.StoredProcedure

                AddParameter(sqlCommand,
                             "@code",
                             ParameterDirection.Input,
                             code, _
                             SqlDbType.NChar,
                             16)

                sqlReader = .ExecuteReader()
            End With

            While sqlReader.Read()
                myBanca.Denominazione = sqlReader("DENOMINAZIONE")
                myBanca.Iban = sqlReader("IBAN")
            End While

            sqlReader.Close()
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        Finally
            CheckConnection(sqlConnect)
        End Try

        Return myBanca
    End Function

    ''' <summary>
    ''' Maps the current _documentType and the requested step to a stored procedure name. Fattura
    ''' and FatturaSemplificata share the invoice procedures, and any other type gives an empty
    ''' name.
    ''' </summary>
    Private Function OttieniProcedura(ByVal modality As ModalityDocumentistica) As String
        Select Case Me._documentType
            Case ValueDocumentType.CorrispettivoNonRiscosso
                Return ExtractForCorrispettivoNonRiscosso(modality)
            Case ValueDocumentType.DDT
                Return ExtractForDDT(modality)
            Case ValueDocumentType.Fattura
                Return ExtractForFattura(modality)
            Case ValueDocumentType.Ricevuta
                Return ExtractForRicevuta(modality)
            Case ValueDocumentType.U88_PAT
                Return ExtractForU88_PAT(modality)
            Case ValueDocumentType.AttestatoVendita
                Return ExtractForAttestatoVendita(modality)
            Case ValueDocumentType.FatturaSemplificata
                ' The simplified invoice deliberately reuses ExtractForFattura, so both types draw
                ' numbers from the same invoice procedures.
                Return ExtractForFattura(modality)
            Case ValueDocumentType.VenditaCarteValori
                Return ExtractForVenditaCarteValori(modality)
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' Each ExtractFor function follows one pattern. Import names the counter insert, Documento the
    ''' document insert, Progressivo the progressive-id select and NextInsert the next-id select;
    ''' any other modality gives an empty string.
    ''' </summary>
    Private Function ExtractForCorrispettivoNonRiscosso(ByVal modality As ModalityDocumentistica) As String
        ' modality.Import reaches the enum member through the instance, which is the same as
        ' writing ModalityDocumentistica.Import as some later branches do.
        If modality = modality.Import Then
            Return "SP_INSERT_CONTATORECORRISPETTIVINONRISCOSSI"
        ElseIf modality = modality.Documento Then
            Return "SP_INSERT_CORRISPETTIVINONRISCOSSI"
        ElseIf modality = modality.Progressivo Then
            Return "SP_SELECT_PROGID_CORRISPETTIVINONRISCOSSI"
        ElseIf modality = modality.NextInsert Then
            Return "SP_SELECT_NEXT_ID_FOR_CORRISPETTIVINONRISCOSSI"
        End If

        Return ""
    End Function

    Private Function ExtractForDDT(ByVal modality As ModalityDocumentistica) As String
        If modality = modality.Import Then
            Return "SP_INSERT_CONTATOREDDT_EMESSI"
        ElseIf modality = modality.Documento Then
            Return "SP_INSERT_DDT_EMESSI"
        ElseIf modality = modality.Progressivo Then
            Return "SP_SELECT_PROGID_DDT_EMESSI"
        ElseIf modality = modality.NextInsert Then
            Return "SP_SELECT_NEXT_ID_FOR_DDT"
        End If

        Return ""
    End Function

    Private Function ExtractForFattura(ByVal modality As ModalityDocumentistica) As String

        If modality = modality.Import Then
            Return "SP_INSERT_CONTATOREFATTURE_EMESSE"
        ElseIf modality = modality.Documento Then
            Return "SP_INSERT_FATTURE_EMESSE"
        ElseIf modality = modality.Progressivo Then
            Return "SP_SELECT_PROGID_FATTURE_EMESSE"
        ElseIf modality = ModalityDocumentistica.NextInsert Then
            Return "SP_SELECT_NEXT_ID_FOR_FATTURE_EMESSE"
        End If

        Return ""
    End Function

    Private Function ExtractForRicevuta(ByVal modality As ModalityDocumentistica) As String

        If modality = modality.Import Then
            Return "SP_INSERT_CONTATORERICEVUTEFISCALI"
        ElseIf modality = modality.Documento Then
            Return "SP_INSERT_RICEVUTEFISCALI"
        ElseIf modality = modality.Progressivo Then
            Return "SP_SELECT_PROGID_RICEVUTEFISCALI"
        ElseIf modality = ModalityDocumentistica.NextInsert Then
            Return "SP_SELECT_NEXT_ID_FOR_RICEVUTEFISCALI"
        End If

        Return ""
    End Function

    Private Function ExtractForU88_PAT(ByVal modality As ModalityDocumentistica) As String

        If modality = modality.Import Then
            Return "SP_INSERT_CONTATOREU88PATENTINO"
        ElseIf modality = modality.Documento Then
            Return "SP_INSERT_U88PATENTINO"
        ElseIf modality = modality.Progressivo Then
            Return "SP_SELECT_PROGID_U88PATENTINO"
        ElseIf modality = ModalityDocumentistica.NextInsert Then
            Return "SP_SELECT_NEXT_ID_FOR_U88PATENTINO"
        End If

        Return ""
    End Function

    Private Function ExtractForVenditaCarteValori(ByVal modality As ModalityDocumentistica) As String

        If modality = modality.Import Then
            Return "SP_INSERT_CONTATOREVENDITECARTEVALORI"
        ElseIf modality = modality.Documento Then
            Return "SP_INSERT_VENDITECARTEVALORI"
        ElseIf modality = modality.Progressivo Then
            Return "SP_SELECT_PROGID_VENDITECARTEVALORI"
        ElseIf modality = modality.NextInsert Then
            Return "SP_SELECT_NEXT_ID_FOR_VENDITECARTEVALORI"
        End If

        Return ""
    End Function
    ''' <summary>
    ''' These names do not follow the plural pattern throughout: the counter has an underscore and
    ''' the next-id procedure uses ATTESTATOVENDITA, so they cannot be derived from the others.
    ''' </summary>
    Private Function ExtractForAttestatoVendita(ByVal modality As ModalityDocumentistica) As String

        If modality = modality.Import Then
            Return "SP_INSERT_CONTATORE_ATTESTATIVENDITA"
        ElseIf modality = modality.Documento Then
            Return "SP_INSERT_ATTESTATIVENDITA"
        ElseIf modality = modality.Progressivo Then
            Return "SP_SELECT_PROGID_ATTESTATIVENDITA"
        ElseIf modality = modality.NextInsert Then
            Return "SP_SELECT_NEXT_ID_FOR_ATTESTATOVENDITA"
        End If

        Return ""
    End Function

    ''' <summary>
    ''' Copies the current document's number and date into the form, only when a number is present.
    ''' </summary>
    Private Sub ShowAnaDocument()
        If Not IsNothing(Me._documentoCorrente.Numero) Then
            Me._txtNumeroDoc.Text = Me._documentoCorrente.Numero
            Me._dtpDataDoc.Value = Me._documentoCorrente.Data
        End If
    End Sub

    ''' <summary>
    ''' The bank name is added to the combo first if missing, so setting Text shows an existing item
    ''' and repeated calls add no duplicates.
    ''' </summary>
    Private Sub ShowAnaBanca()
        If Not IsNothing(Me._banca.Denominazione) Then
            If Not Me._cmbBanca.Items.Contains(Me._banca.Denominazione) Then
                Me._cmbBanca.Items.Add(Me._banca.Denominazione)
            End If
            Me._cmbBanca.Text = Me._banca.Denominazione
            Me._txtIban.Text = Me._banca.Iban
        End If

    End Sub

    ''' <summary>
    ''' Visualizza le informazioni del cliente.
    ''' Richiamato sia da aggancio cliente che
    ''' da aggancio testata ( se esiste )
    ''' </summary>
    ''' <param name="errCode">[output] Variabile che indica 
    ''' l'eventuale errore</param>
    ''' <remarks></remarks>
    Private Sub ShowAnaCliente(ByRef errCode As Short)
        Try
            ' Nothing is displayed unless the current client has a code.
            If Not IsNothing(Me._clienteCorrente.codice) Then
                Me._txtCodCliente.Text = Me._clienteCorrente.codice
                Me._txtDenominazione.Text = Me._clienteCorrente.denominazione
                Me._txtIva.Text = Me._clienteCorrente.piva
                Me._txtCodFiscale.Text = Me._clienteCorrente.codfisc
                Me._txtVia.Text = Me._clienteCorrente.via
                Me._txtComune.Text = Me._clienteCorrente.nomecomune
                Me._txtProvincia.Text = Me._clienteCorrente.Provincia
                Me._txtCap.Text = Me._clienteCorrente.Cap

                ' Effettuo il calcolo della variazione
                Me._txtVariazione.Text = String.Empty
                ' The field is cleared and reset to white first, so a previous client's variation
                ' does not stay on screen if the calculation below fails.
                Me._txtVariazione.BackColor = Color.White

                Try

                    Dim clienteOp As ElriTor.Entita_Cliente

                    ' Builds the client entity from the current code and asks it for the variation
                    ' on the undiscounted total. _variazione and operazione are handed to the
                    ' call, and the text shows whatever operazione holds afterwards.
                    clienteOp = New Entita_Cliente(Me._clienteCorrente.codice, True)
                    Dim operazione As String = String.Empty
                    clienteOp.CalcolaVariazioneClienteSuValore(Me._totaleNonScontato, Me._variazione, operazione)
                    Me._txtVariazione.Text = operazione
                    clienteOp = Nothing
                Catch ex As Exception
                    ' A failed calculation only shows an information message; errCode is not set
                    ' and the display continues.
                    VisualizzazioneMessaggi.MSG_INFO(_DG("00230501"), True)
                End Try


                'controllo su conto del cliente,
                'l'operazione deve essere un accredito e mdeve superare lo scoperto
                'risultante

                Try
                    ' Checks the variation against the active account and passes whether the
                    ' document is U88_PAT. If the check fails the variation drops to 0, though the
                    ' text field keeps its content; if it passes the field turns yellow.
                    If Not ControlloVariazioneSuTotaleConto(Me._totaleNonScontato, _
                                                            Me._contoAttivo, _
                                                            Me._variazione, _
                                                            Me._documentType = ValueDocumentType.U88_PAT,
                                                            True) Then
                        Me._variazione = 0
                    Else
                        Me._txtVariazione.BackColor = Color.Yellow
                    End If
                Catch ex As Exception
                    ' Any error in the check also drops the variation to 0 and is traced without a
                    ' message.
                    Me._variazione = 0
                    TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
                End Try

                'Visualizzo la tipologia pagamento del cliente
                If Not Me._cmbDenPagamento.Items.Contains(Me._clienteCorrente.TipologiaPagamento) Then
                    Me._cmbDenPagamento.Items.Add(Me._clienteCorrente.TipologiaPagamento)
                End If
                Me._cmbDenPagamento.Text = Me._clienteCorrente.TipologiaPagamento
            End If


        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            ' Only an exception reaching this outer catch sets errCode, because the inner catches
            ' let the display go on.
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Shows the carrier's code and tariff only when the current carrier has a code; the carrier's
    ''' name is not written here.
    ''' </summary>
    Private Sub ShowAnaVettore()
        If Not IsNothing(Me._vettoreCorrente.Codice) Then
            Me._txtCodVettore.Text = Me._vettoreCorrente.Codice
            Me._txtTariffaVettore.Text = Me._vettoreCorrente.tariffavettore
        End If


    End Sub


    ''' <summary>
    ''' Quando cambio la denominazione pagamento, ricavo
    ''' il corrispettivo codice
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _cmbDenPagamento_SelectedValueChanged(ByVal sender As Object, _
                                                      ByVal e As System.EventArgs) Handles _cmbDenPagamento.SelectedValueChanged
        Dim errCode As Short
        Dim myCodPagamento As String
        Try

            ' Empty text clears the code field without a database call.
            If Not Me._cmbDenPagamento.Text.Equals("") Then
                ' Cleared first because the lookup writes errCode only on failure.
                errCode = 0
                myCodPagamento = GetCodeTipologiaPagamentoByDenominazione(Me._cmbDenPagamento.Text, errCode)

                ' On failure the code field keeps its previous value.
                If errCode <> 0 Then
                    'Ho avuto un problema
                    VisualizzazioneMessaggi.MSG_ERR(ERROR_GENERAL, True)
                    Exit Sub
                End If

                Me._txtCodPagamento.Text = myCodPagamento
            Else
                Me._txtCodPagamento.Text = ""
            End If

        Catch ex As Exception
            ' Unexpected errors are traced and shown, and the code field is left as it was.
            VisualizzazioneMessaggi.MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

End Class
