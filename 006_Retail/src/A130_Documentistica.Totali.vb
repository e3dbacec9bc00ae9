' Computes a document's totals for the A130_Documentistica form and opens PDF documents already
' saved in folders. FindTotalsForReports runs a stored procedure for _contoAttivo and stores the
' taxable amounts, the VAT per band and the goods total as formatted strings in _structTotali and
' _totaleMerce. The Get* functions parse those strings back and build on one another: taxable,
' plus bank charges, plus VAT, minus the advance rebate. The stored procedure must therefore run
' before any of them. The write-only document properties pass a DocumentoForRicerca to
' ShowReportFromFolder, which picks folders by _documentType, while NextNumeroScontrino asks the
' point-of-sale database for the next receipt number.
Imports System.Math
Imports System.IO
Imports ElriTor
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.Libreria_Impostazioni

Partial Public Class A130_Documentistica
    Inherits System.Windows.Forms.Form

#Region "*** COSTANTI ***"

    'RETAIL ---> PERCORSO DOVE SONO SALVATI I SINGOLI UNIONE IN PDF
#End Region

#Region "*** VARIABILI ***"

    '' per gestire in una funzione di registro la stampa del documento

    'stuct per report FATTURA_IMMEDIATA in documentistica
#End Region

#Region " funzioni "

    ''' <summary>
    ''' Returns the taxable amount of the ImpVenti band plus _speseBancarie as text. It reads
    ''' _structTotali.ImpVenti as filled by FindTotalsForReports. If that field cannot be parsed,
    ''' the error is logged, errCode becomes -1 and "0" is returned.
    ''' </summary>
    Private Function GetTotImpVenti(ByRef errCode As Short) As String
        Dim RetVal As Decimal = 0
        Try
            RetVal = Decimal.Add(Decimal.Parse(_structTotali.ImpVenti), _speseBancarie)
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try
        Return RetVal.ToString
    End Function

    ''' <summary>
    ''' Amount due: the full document total minus _abbuonoAnticipo. For example, a document total of
    ''' 167.00 with an advance of 20 gives 147.00. errCode is passed down the whole chain, so a
    ''' parse failure at any level sets it to -1 even though this function still returns a number.
    ''' </summary>
    Private Function GetTotDaPagare(ByRef errCode As Short) As String
        Dim RetVal As Decimal = 0
        Try
            ' GetTotaleDocumento returns text, so its result is parsed again here. When an inner
            ' step fails it yields "0" rather than throwing, and the subtraction still runs on
            ' that zero.
            RetVal = Decimal.Subtract(Decimal.Parse(GetTotaleDocumento(errCode)), _abbuonoAnticipo)
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try
        Return RetVal.ToString
    End Function

    ''' <summary>
    ''' Document total: taxable plus bank charges, added to the total VAT. For example, taxable
    ''' 150.00 plus charges 2 gives 152, and VAT of 15.00 brings it to 167.00.
    ''' </summary>
    Private Function GetTotaleDocumento(ByRef errCode As Short) As String
        Dim RetVal As Decimal = 0
        Try
            ' The two inner calls share errCode, so either one can flag the failure while this sum
            ' goes on with a "0" in its place.
            RetVal = Decimal.Add(Decimal.Parse(GetNettoConSpeseBancarie(errCode)), Decimal.Parse(GetTotaleIva(errCode)))
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try
        Return RetVal.ToString
    End Function

    ''' <summary>
    ''' Total VAT is the sum of the four VAT fields of _structTotali (Dieci, Esente, Quattro,
    ''' Venti). For example, 5.00 + 0.00 + 0.00 + 10.00 gives 15.00.
    ''' </summary>
    Private Function GetTotaleIva(ByRef errCode As Short) As String
        Dim RetVal As Decimal = 0
        Try
            RetVal = Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(_structTotali.IvaDieci), Decimal.Parse(_structTotali.IvaEsente)), Decimal.Parse(_structTotali.IvaQuattro)), Decimal.Parse(_structTotali.IvaVenti))
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try
        Return RetVal.ToString
    End Function

    ''' <summary>
    ''' Adds _speseBancarie to the taxable total, so bank charges count toward the document total
    ''' but never enter the VAT sum.
    ''' </summary>
    Private Function GetNettoConSpeseBancarie(ByRef errCode As Short) As String
        Dim RetVal As Decimal = 0
        Try
            RetVal = Decimal.Add(Decimal.Parse(GetTotaleImponibile(errCode)), _speseBancarie)
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try
        Return RetVal.ToString
    End Function

    ''' <summary>
    ''' Taxable total is the sum of the four Imp fields of _structTotali. For example, 100.00 + 0.00
    ''' + 0.00 + 50.00 gives 150.00. The fields are strings written by FindTotalsForReports in the
    ''' current number format, and Decimal.Parse reads them back in that same format.
    ''' </summary>
    Private Function GetTotaleImponibile(ByRef errCode As Short) As String
        Dim RetVal As Decimal = 0
        Try
            RetVal = Decimal.Add(Decimal.Add(Decimal.Add(Decimal.Parse(_structTotali.ImpDieci), Decimal.Parse(_structTotali.ImpEsente)), Decimal.Parse(_structTotali.ImpQuattro)), Decimal.Parse(_structTotali.ImpVenti))
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try
        Return RetVal.ToString
    End Function

    Private Function GetNettoMerce(ByRef errCode As Short) As String
        Dim retVal As Decimal = 0
        Try
            retVal = Decimal.Add(Decimal.Add(Decimal.Parse(_totaleMerce), _variazione), _variazionePrec)
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try
        Return retVal.ToString
    End Function

    'funzione che mi calcola i totali di un documento, valorizza una struttura
    Private Sub FindTotalsForReports(ByVal cmd As SqlClient.SqlCommand, ByRef trans As SqlClient.SqlTransaction, ByRef errCode As Short)

        Try
            ' The caller's command and transaction are reused. The parameter collection is not
            ' cleared here, so any parameters cmd already holds are sent to the procedure as well.
            With cmd
                .CommandText = "SP_CALCOLO_TOTALI_BY_CONTOATTIVO"
                .CommandType = CommandType.StoredProcedure
                .Transaction = trans

                AddParameter(cmd, "@contoAttivo", ParameterDirection.Input, _contoAttivo, SqlDbType.BigInt)
                AddParameter(cmd, "@codOperatore", ParameterDirection.Input, Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)

                ' For the U88_To_PAT document type the exempt mode is always on; every other type
                ' takes it from the sales setting.
                If DocType = Values.ValueDocumentType.U88_To_PAT Then
                    AddParameter(cmd, "@modalityEsente", ParameterDirection.Input, True, SqlDbType.Bit)
                Else
                    AddParameter(cmd, "@modalityEsente", ParameterDirection.Input, Libreria_Impostazioni._VG_vendita_variazioneArticoliEsenti, SqlDbType.Bit)
                End If

                ' The rounding sent to the procedure (4 or 2 decimals) follows the same setting as
                ' the format string used to store the results below, so both agree.
                Dim decimali As Integer = IIf(Libreria_Impostazioni._VG_PRECISIONEPREZZI_Attivo, 4, 2)
                AddParameter(cmd, "@decimali", ParameterDirection.Input, decimali, SqlDbType.TinyInt)

                ' The procedure receives the previous and the new variation already summed into
                ' one value.
                cmd.Parameters.Add(GestioneDB.GetParDecimal__IN("@variazioneTotale", _variazionePrec + _variazione, 18, 9, 0))
                Dim out As SqlClient.SqlParameter
                out = GestioneDB.GetParDecimal_OUT("@imponibileEsente", Decimal.Zero, 18, 9, 0)
                cmd.Parameters.Add(out)

                Dim outI As SqlClient.SqlParameter
                outI = GestioneDB.GetParDecimal_OUT("@ivaEsente", Decimal.Zero, 18, 9, 0)
                cmd.Parameters.Add(outI)

                Dim out2 As SqlClient.SqlParameter
                out2 = GestioneDB.GetParDecimal_OUT("@imponibileDieci", Decimal.Zero, 18, 9, 0)
                cmd.Parameters.Add(out2)

                Dim out4 As SqlClient.SqlParameter
                out4 = GestioneDB.GetParDecimal_OUT("@ivaDieci", Decimal.Zero, 18, 9, 0)
                cmd.Parameters.Add(out4)

                Dim outV As SqlClient.SqlParameter
                outV = GestioneDB.GetParDecimal_OUT("@imponibileVenti", Decimal.Zero, 18, 9, 0)
                cmd.Parameters.Add(outV)

                Dim outIV As SqlClient.SqlParameter
                outIV = GestioneDB.GetParDecimal_OUT("@ivaVenti", Decimal.Zero, 18, 9, 0)
                cmd.Parameters.Add(outIV)

                Dim out3 As SqlClient.SqlParameter
                out3 = GestioneDB.GetParDecimal_OUT("@imponibileQuattro", Decimal.Zero, 18, 9, 0)
                cmd.Parameters.Add(out3)

                Dim outIQ As SqlClient.SqlParameter
                outIQ = GestioneDB.GetParDecimal_OUT("@ivaQuattro", Decimal.Zero, 18, 9, 0)
                cmd.Parameters.Add(outIQ)

                Dim out5 As SqlClient.SqlParameter
                out5 = GestioneDB.GetParDecimal_OUT("@totaleMerce", Decimal.Zero, 18, 9, 0)
                cmd.Parameters.Add(out5)

                ' The nine output parameters are read only after ExecuteNonQuery, once the
                ' procedure has filled them.
                .ExecuteNonQuery()

                ' Results are stored as text. For example, an output of 12.5 becomes "12.50" with
                ' two decimals, or "12.5000" when price precision is active. An exception anywhere
                ' above leaves _structTotali with whatever it held before.
                Dim formato As String = IIf(Libreria_Impostazioni._VG_PRECISIONEPREZZI_Attivo, "0.0000", "0.00")

                _structTotali.ImpDieci = Format(out2.Value, formato)
                _structTotali.ImpEsente = Format(out.Value, formato)
                _structTotali.ImpQuattro = Format(out3.Value, formato)
                _structTotali.ImpVenti = Format(outV.Value, formato)

                _structTotali.IvaDieci = Format(out4.Value, formato)
                _structTotali.IvaEsente = Format(outI.Value, formato)
                _structTotali.IvaQuattro = Format(outIQ.Value, formato)
                _structTotali.IvaVenti = Format(outIV.Value, formato)

                _totaleMerce = Format(out5.Value, formato)
            End With

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try

    End Sub

    ''' <summary>
    ''' Opens the saved PDF for a document, looking in folders chosen by _documentType and not by
    ''' the property that called it. Where a type has several folders, they are tried in order until
    ''' one opens a file.
    ''' </summary>
    Private Sub ShowReportFromFolder(ByVal value As Values.DocumentoForRicerca)
        Dim resultOpenFile As Boolean
        Dim errCode As Short = 0

        Try

            Select Case _documentType

                ' CLIENTI and ORDINI have no folder, so resultOpenFile stays False and the
                ' not-found message is shown.
                Case Values.ValueDocumentType.CLIENTI
                Case Values.ValueDocumentType.DDT
                    resultOpenFile = OpenFile(PATH_DDT_EMESSI, value, errCode)
                ' Invoices are looked for first among issued invoices, then among simplified
                ' deferred ones, then among detailed deferred ones.
                Case Values.ValueDocumentType.FATTURE
                    resultOpenFile = OpenFile(PATH_FATTURE_EMESSE, value, errCode)
                    If resultOpenFile = False Then
                        resultOpenFile = OpenFile(PATH_FATTURE_DIFFERITE_SEMPLIFICATE, value, errCode)
                        If resultOpenFile = False Then
                            resultOpenFile = OpenFile(PATH_FATTURE_DIFFERITE_DETTAGLIATE, value, errCode)
                        End If
                    End If
                Case Values.ValueDocumentType.ATTESTATO
                    resultOpenFile = OpenFile(PATH_ATTESTATI_EMESSI_DETTAGLIATI, value, errCode)
                    If resultOpenFile = False Then
                        resultOpenFile = OpenFile(PATH_ATTESTATI_EMESSI_SEMPLIFICATI, value, errCode)
                    End If
                Case Values.ValueDocumentType.RICEVUTE
                    resultOpenFile = OpenFile(PATH_RICEVUTE_EMESSE, value, errCode)
                Case Values.ValueDocumentType.ORDINI
                Case Values.ValueDocumentType.U88_To_PAT
                    resultOpenFile = OpenFile(PATH_U88_PAT, value, errCode)
                Case Values.ValueDocumentType.CARTE_VALORI
                    resultOpenFile = OpenFile(PATH_VENDITE_CARTE_VALORI, value, errCode)

            End Select

            ' Both checks run independently: a missing file shows the not-found message, and a
            ' nonzero errCode also shows the general error. errCode is not reset between fallback
            ' attempts, so a failure in an early folder still triggers the general error even if a
            ' later folder succeeds.
            If Not resultOpenFile Then
                VisualizzazioneMessaggi.MSG_ERR(ERROR_FILE_NOT_FOUND_ON_DOCUMENTISTICAFORM, True)
            End If

            Select Case errCode
                Case 0

                Case Else
                    VisualizzazioneMessaggi.MSG_ERR(ERROR_GENERAL, True)
            End Select

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Opens every file in nameFolder whose bare name equals Numero_Data.pdf and returns True if at
    ''' least one was opened. An empty folder returns False at once. A missing folder shows its own
    ''' message and also returns False, so the caller then shows the not-found message too.
    ''' </summary>
    Private Function OpenFile(ByVal nameFolder As String, ByRef valuesDoc As Values.DocumentoForRicerca, ByRef errCode As Short) As Boolean
        Dim result As Boolean
        Try

            If System.IO.Directory.Exists(nameFolder) Then
                Dim FileCollection As String() = System.IO.Directory.GetFiles(nameFolder)
                If FileCollection.Length <= 0 Then
                    Exit Function
                End If

                result = False
                Dim i As Integer
                Dim curFileInDirectory As String
                Dim fileToFind As String
                fileToFind = GetNameDocToFound(valuesDoc)
                ' The loop does not stop at the first match: every file with that name is handed
                ' to the associated program. The comparison uses String.Equals and is therefore
                ' case-sensitive.
                For i = 0 To FileCollection.Length - 1
                    curFileInDirectory = OttieniNomeFile(FileCollection(i).ToString.Trim)
                    If curFileInDirectory.ToString.Trim.Equals(fileToFind.Trim) Then
                        GestioneFiles.ApriConProgrammaAssociato(FileCollection(i).ToString())
                        result = True
                    End If
                Next

            Else
                VisualizzazioneMessaggi.MSG_ERR(ERROR_PATH_NOT_FOUND_DOCUMENTISTICAFORM, True)
            End If

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Returns the text after the last backslash or the system's own separator (the one
    ''' Directory.GetFiles joins the folder and the name with). Example: "D:\pdf\15_x.pdf" gives
    ''' "15_x.pdf". A string with no separator comes back whole, and an empty one gives "".
    ''' </summary>
    Private Function OttieniNomeFile(ByVal percorso As String) As String
        Dim Cont As Integer
        Dim NomeFile As String
        NomeFile = ""
        ' The name is built by walking from the last character back to the first, prepending each
        ' character until the first separator met from the right.
        For Cont = Len(percorso) To 1 Step -1
            If Mid(percorso, Cont, 1) = "\" Or Mid(percorso, Cont, 1) = IO.Path.DirectorySeparatorChar Then
                Exit For
            Else
                NomeFile = Mid(percorso, Cont, 1) + NomeFile
            End If
        Next
        Return NomeFile
    End Function

    ''' <summary>
    ''' Builds the searched file name from Numero and Data joined by an underscore. For example,
    ''' Numero "15" and Data "D" give "15_D.pdf".
    ''' </summary>
    Private Function GetNameDocToFound(ByRef value As Values.DocumentoForRicerca)
        Return value.Numero + "_" + value.Data + ".pdf"
    End Function

#End Region

#Region "*** PROPRIETA' ***"

    ''' <summary>
    ''' proprieta' da settare con il codice del cliente
    ''' </summary>
    Public Property CodCliente() As String
        Get
            Return _codCliente
        End Get
        Set(ByVal value As String)
            _codCliente = value
        End Set
    End Property

    ''' <summary>
    ''' proprieta' setta il contoAttivo sul quale lavorare
    ''' </summary>
    Public WriteOnly Property ContoAttivo() As Integer
        Set(ByVal value As Integer)
            _contoAttivo = value
        End Set
    End Property

    ''' <summary>
    ''' proprieta' ritorna true o false nel caso sia stato effettuato un documento fiscale o meno
    ''' </summary>
    Public ReadOnly Property IsMakeDocument() As Boolean
        Get
            Return _isBeenMakeDocument
        End Get
    End Property

    ''' <summary>
    ''' proprieta' ritorna il codicePagamento
    ''' </summary>
    Public ReadOnly Property CodPagamento() As String
        Get
            Return _txtCodPagamento.Text
        End Get
    End Property

    ''' <summary>
    ''' proprieta' ritorna il codice del documento impostato precedentemente dalla startSendDocument
    ''' </summary>
    Public ReadOnly Property CodDocumento() As String
        Get
            Return _codDocumento
        End Get
    End Property

    ''' <summary>
    ''' setta la variazione del prodotto precedente
    ''' </summary>
    Public WriteOnly Property VariazionePrecendente() As Decimal
        Set(ByVal value As Decimal)
            _variazionePrec = value
        End Set
    End Property

    ''' <summary>
    ''' setta il flag sulla variazione del prezzo cliente o no che e'
    ''' </summary>
    Public WriteOnly Property VariazioneClienteGiaApplicata() As Boolean
        Set(ByVal value As Boolean)
            _variazioneClienteGiaApplicata = value
        End Set
    End Property

    ''' <summary>
    ''' ritorna la nuova variazione
    ''' </summary>
    Public ReadOnly Property VariazioneNuova() As Decimal
        Get
            Return _variazione
        End Get
    End Property

    ''' <summary>
    ''' setta il totale non scontato precedente
    ''' </summary>
    Public WriteOnly Property TotaleScontatoPrecedente() As Decimal
        Set(ByVal value As Decimal)
            _totaleNonScontato = value
        End Set
    End Property

    ''' <summary>
    ''' ritorna il documentType
    ''' </summary>
    Public ReadOnly Property DocType() As Values.ValueDocumentType
        Get
            Return _documentType
        End Get
    End Property

    ''' <summary>
    ''' proprieta' per gestire il form retail in automatico quando richiamato da vbplaya pos
    ''' setta la struttura di DocumentoForRicerca in modo da selezionare in automatico il documento
    ''' </summary>
    Public WriteOnly Property DdtEmessi() As Values.DocumentoForRicerca
        Set(ByVal value As Values.DocumentoForRicerca)
            ' Setting this property opens the document immediately. A structure whose Numero is
            ' Nothing is ignored, and the folder searched depends on _documentType.
            If Not IsNothing(value.Numero) Then
                ShowReportFromFolder(value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' proprieta' per gestire il form retail in automatico quando richiamato da vbplaya pos
    ''' setta la struttura di DocumentoForRicerca in modo da selezionare in automatico il documento
    ''' </summary>
    Public WriteOnly Property FattureEmesse() As Values.DocumentoForRicerca
        Set(ByVal value As Values.DocumentoForRicerca)
            ' Same behaviour as DdtEmessi: the opened document depends on _documentType, not on
            ' this property's name.
            If Not IsNothing(value.Numero) Then
                ShowReportFromFolder(value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' proprieta' per gestire il form retail in automatico quando richiamato da vbplaya pos
    ''' setta la struttura di DocumentoForRicerca in modo da selezionare in automatico il documento
    ''' </summary>
    Public WriteOnly Property AttestatiEmessi() As Values.DocumentoForRicerca
        Set(ByVal value As Values.DocumentoForRicerca)
            If Not IsNothing(value.Numero) Then
                ShowReportFromFolder(value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' proprieta' per gestire il form retail in automatico quando richiamato da vbplaya pos
    ''' setta la struttura di DocumentoForRicerca in modo da selezionare in automatico il documento
    ''' </summary>
    Public WriteOnly Property RicevuteEmesse() As Values.DocumentoForRicerca
        Set(ByVal value As Values.DocumentoForRicerca)
            If Not IsNothing(value.Numero) Then
                ShowReportFromFolder(value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' proprieta' per gestire il form retail in automatico quando richiamato da vbplaya pos
    ''' setta la struttura di DocumentoForRicerca in modo da selezionare in automatico il documento
    ''' </summary>
    Public WriteOnly Property U88Pat() As Values.DocumentoForRicerca
        Set(ByVal value As Values.DocumentoForRicerca)
            If Not IsNothing(value.Numero) Then
                ShowReportFromFolder(value)
            End If
        End Set
    End Property


    ''' <summary>
    ''' proprieta' per gestire il form retail in automatico quando richiamato da vbplaya pos
    ''' setta la struttura di DocumentoForRicerca in modo da selezionare in automatico il documento
    ''' </summary>
    Public WriteOnly Property CarteValori() As Values.DocumentoForRicerca
        Set(ByVal value As Values.DocumentoForRicerca)
            If Not IsNothing(value.Numero) Then
                ShowReportFromFolder(value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' stampa pdf da documentistca per vb ixnedor
    ''' </summary>
    Public ReadOnly Property FatturaImmediata() As ElriTor.Values.DatiReportFATTURE_EMESSE
        Get
            Return _structFattImm
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Returns the next receipt number for the account, or "" when no fiscal receipt rows exist,
    ''' when the non-fiscal query returns any rows, or when an error occurs. It opens its own
    ''' connection to the point-of-sale database and closes it in the Finally block.
    ''' </summary>
    Private Function NextNumeroScontrino(ByVal IDConto As Long, _
                                         ByVal CodOperatore As String, _
                                         ByVal CodPostazione As String) As String
        Dim NumeroScontrino As String = ""
        'verifico se ho delle stampanti fiscali attive
        Dim mycn As SqlClient.SqlConnection = Nothing
        Dim mycmd As SqlClient.SqlCommand = Nothing
        Dim myPar As SqlClient.SqlParameter = Nothing
        Dim Controllo As Integer = 0
        Dim CodiceErrore As Integer = 0
        Dim TabellaScontrino As DataTable = New DataTable("SCONTRINO")

        'Variabile per controllare se non ci sono conti
        Dim ContoNonFiscale As DataTable = New DataTable("SCONTRINONONFISC")
        Try
            If IsNothing(mycn) Then
                mycn = New SqlClient.SqlConnection
            End If
            mycn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.PuntoCassa)
            mycn.Open()
            mycmd = mycn.CreateCommand

            With mycmd
                .Parameters.Clear()
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_REGISTRATORI_SELECT_CONTISCONTRINO_FOR_SCONTRINO"

                AddParameter(mycmd, "@idConto", ParameterDirection.Input, IDConto, SqlDbType.BigInt)
                AddParameter(mycmd, "@codOperatore", ParameterDirection.Input, CodOperatore, SqlDbType.NChar, 16)
                AddParameter(mycmd, "@codPostazione", ParameterDirection.Input, CodPostazione, SqlDbType.NChar, 10)
                AddParameter(mycmd, "@cnr", ParameterDirection.Input, 0, SqlDbType.Bit)

                .Parameters.Add(GestioneDB.GetParDecimal__IN("@restoTicket", Decimal.Zero, 18, 9, 0))
                .Parameters.Add(GestioneDB.GetParDecimal__IN("@restoConto", Decimal.Zero, 18, 9, 0))

                ' The output flag is kept in myPar, so its value can be read after the first Fill.
                myPar = AddParameter(mycmd, "@ultimoScontrinoSet", ParameterDirection.Output, 0, SqlDbType.Bit)

            End With

            ' The adapter keeps a reference to mycmd, so the second Fill runs whatever text and
            ' parameters the command holds at that moment.
            Dim mydat As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(mycmd)
            Dim UltimoScontrino As Boolean = False

            mydat.Fill(TabellaScontrino)

            'Parametro relativo al ricevimento dell'ultimo scontrino del carrello
            If Not IsDBNull(myPar.Value) Then
                UltimoScontrino = Boolean.Parse(myPar.Value)
            End If

            ' The parameter collection is cleared and rebuilt because the second procedure takes
            ' @ultimoScontrinoSet as input and adds @nonFiscaleOnDemand.
            With mycmd
                .Parameters.Clear()
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_REGISTRATORI_SELECT_CONTISCONTRINO_FOR_SCONTRINO_NON_FISCALE"

                AddParameter(mycmd, "@idConto", ParameterDirection.Input, IDConto, SqlDbType.BigInt)
                AddParameter(mycmd, "@codOperatore", ParameterDirection.Input, CodOperatore, SqlDbType.NChar, 16)
                AddParameter(mycmd, "@codPostazione", ParameterDirection.Input, CodPostazione, SqlDbType.NChar, 10)
                AddParameter(mycmd, "@cnr", ParameterDirection.Input, 0, SqlDbType.Bit)
                .Parameters.Add(GestioneDB.GetParDecimal__IN("@restoTicket", Decimal.Zero, 18, 9, 0))
                .Parameters.Add(GestioneDB.GetParDecimal__IN("@restoConto", Decimal.Zero, 18, 9, 0))

                AddParameter(mycmd, "@ultimoScontrinoSet", ParameterDirection.Input, UltimoScontrino, SqlDbType.Bit)
                AddParameter(mycmd, "@nonFiscaleOnDemand", ParameterDirection.Input, 0, SqlDbType.Bit)
            End With

            mydat.Fill(ContoNonFiscale)

            If TabellaScontrino.Rows.Count > 0 Then

                ' The check is repeated until it returns 0. A positive code shows its decoded
                ' message before retrying; any other nonzero code retries with no message.
                Do
                    CodiceErrore = LibreriaRegistratori.Plancia._Controllo(TabellaScontrino, True)
                    If CodiceErrore > 0 Then
                        Dim msgErrore As String = LibreriaRegistratori.Plancia._DecodeERR(CodiceErrore)
                        VisualizzazioneMessaggi.MSG_ERR(msgErrore, True)
                    End If
                Loop Until CodiceErrore = 0


                NumeroScontrino = LibreriaRegistratori.Plancia._NProssimoScontrino(TabellaScontrino)
            End If

            ' Any row in the non-fiscal result discards the number found above, so this check
            ' takes priority over the fiscal one.
            If ContoNonFiscale.Rows.Count > 0 Then
                NumeroScontrino = ""
            End If

            TabellaScontrino.Dispose()
            ContoNonFiscale.Dispose()

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            ' mycn is assigned before the first statement that can fail, so it is never Nothing
            ' here; the connection is closed only if it was actually opened.
            If mycn.State = ConnectionState.Open Then
                mycn.Close()
            End If
        End Try
        Return NumeroScontrino
    End Function

End Class
