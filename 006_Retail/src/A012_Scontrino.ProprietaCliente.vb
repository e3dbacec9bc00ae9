' Manages the active bill's customer on a retail receipt control. SetClienteCorrente chooses
' either the generic customer or a loaded one, writes it to the database through
' InsertClienteConto, and only then updates the bill's entry in _matriceConti and the customer
' text boxes. It refreshes the bill through FillConto unless FillConto is the caller. Setting
' idContoAttuale loads another bill once initialization is done, and the _idCA setter clears the
' current bill's absolute subtotal change when a fidelity code is present. Several flag properties
' just store state for other parts of the class.
Imports System.Data.SqlClient
Imports ElriTor

Partial Public Class A012_Scontrino
    Inherits UserControl

#Region "PROPRIETà"
    Private Property _idCA As Long
        Get
            Return ___idCA
        End Get
        Set(value As Long)
            ' _idCA still reads the old id here, so the reset applies to the bill being left,
            ' before the new id is stored.
            If Not codiceFidelityPassata = "" Then
                _matriceConti(_idCA).VARSUTOTAssoluta = 0
            End If
            ___idCA = value
        End Set
    End Property
#End Region

#Region "Form chiamati"

#End Region

#Region "PROPRIETA'"
    Property TOTCONTO() As Decimal
        Get
            Return _TOTCONTO
        End Get
        Set(value As Decimal)
            _TOTCONTO = value

            ' IIf picks the pattern by the price-precision setting, so 12.5 shows as "12.5000"
            ' with it on and "12.50" with it off.
            _txtTotale.Text = IIf(Libreria_Impostazioni._VG_PRECISIONEPREZZI_Attivo,
                                            Format(value, "0.0000"),
                                            Format(value, "0.00"))
        End Set
    End Property
#End Region

#Region "GESTIONE CONTI"
    ''' <param name="codiceCliente">
    ''' IF codiceCliente = "" THEN RICARICA CUSTOMER GENERICA
    ''' </param>
    Public Sub SetClienteCorrente(Optional codiceCliente As String = "", Optional ricaricaComunque As Boolean = False, Optional ByVal callFromFillConto As Boolean = False)
        Try
            ' The early exit needs an exact match between the stored code and the argument, so
            ' passing ricaricaComunque = True is the only way to reload the same customer.
            If Not ricaricaComunque Then
                If Not IsNothing(_entClienteCorrente) Then
                    If _entClienteCorrente._codice = codiceCliente Then Exit Sub
                End If
            End If
            ' The previous customer is kept so it can be restored if the database write fails.
            Dim clientePrecedente As Entita_Cliente = _entClienteCorrente
            _entClienteCorrente = Nothing

            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            '+ INFO CLIENTE GENERICO: "1ltaua010"
            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            If codiceCliente.Trim = "" Or _
               codiceCliente.Trim = "1LTAUA010" Then
                _entClienteCorrente = New Entita_Cliente("1LTAUA010", False)
                _entClienteCorrente._denominazione = Libreria_Impostazioni._VG_denominazioneClienteGenerico
            Else
                ' If the customer cannot be loaded, the user is told and the bill falls back to
                ' the generic customer instead of aborting.
                Try
                    _entClienteCorrente = New Entita_Cliente(codiceCliente, True)
                Catch ex As Exception
                    VisualizzazioneMessaggi.MSG_INFO(Libreria_Impostazioni._DG("09050501") & Libreria_Impostazioni._DG("09050502"), True)
                    _entClienteCorrente = New Entita_Cliente("1LTAUA010", False)
                    _entClienteCorrente._denominazione = Libreria_Impostazioni._VG_denominazioneClienteGenerico
                End Try
            End If

            ' Errors inside InsertClienteConto are passed back here, so the bill and the display
            ' are only changed once the database write has succeeded. On failure the previous
            ' customer stays, as the database still holds it.
            Try
                InsertClienteConto(_entClienteCorrente._codice)
            Catch
                _entClienteCorrente = clientePrecedente
                Throw
            End Try

            ' The bill's entry in _matriceConti is updated only after the database insert has
            ' succeeded.
            _matriceConti(_idCA).codiceCliente = _entClienteCorrente._codice
            _matriceConti(_idCA).denominazioneCliente = _entClienteCorrente._denominazione

            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            '+ PERSONALIZZAZIONE VISUALIZZATA
            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            If _entClienteCorrente.GetDescrizioneVariazioneCliente <> "" Then
                _txtCodCliente.Text = "(" & _entClienteCorrente.GetDescrizioneVariazioneCliente & ") " & _entClienteCorrente._denominazione.Trim
            Else
                _txtCodCliente.Text = _entClienteCorrente._denominazione.Trim
            End If

            ' VAT and fiscal code are cleared on every customer change; SetClienteGenerico puts
            ' them back when asked.
            _txtPiva.Text = ""
            _txtCodFisc.Text = ""

            ' The customer variation is marked as not yet applied, so it can be applied again for
            ' the new customer.
            _matriceConti(_idCA).VARCLIApplicata = False

            ' When FillConto itself sets the customer, calling it again is skipped to avoid
            ' re-entering it.
            If Not callFromFillConto Then
                FillConto(_idCA, False)
            End If
        Catch ex As Exception
            ' Exceptions rethrown after a failed insert end here and are shown to the user, so
            ' callers do not receive them.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    Public Sub SetClienteGenerico(mantieniPivaCfis As Boolean, Optional ByVal callFromFillConto As Boolean = False)
        Try
            Dim pIVA As String
            Dim cFis As String

            ' The texts are read before the reset because SetClienteCorrente clears both boxes.
            pIVA = _txtPiva.Text
            cFis = _txtCodFisc.Text

            ' The reload is forced so the generic customer is rewritten even if it is already the
            ' current one.
            SetClienteCorrente("", True, callFromFillConto)
            If mantieniPivaCfis Then
                _txtPiva.Text = pIVA
                _txtCodFisc.Text = cFis
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub
#End Region

#Region "GESTIONE CLIENTE A LIVELLO DI SQL"
    Private Sub InsertClienteConto(codiceCliente As String)
        Dim SqlConnection1 As SqlConnection = Nothing     'Dichiaro Oggetto SqlConnection
        Dim SqlCommand1 As SqlCommand = Nothing

        Try
            If IsNothing(SqlConnection1) Then SqlConnection1 = New SqlConnection 'Creo Istanza SqlConnection
            ' The connection string is taken for the Retail application and the connection is
            ' opened before the command is built.
            SqlConnection1.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail) 'Leggo ConnectionString dalle API
            SqlConnection1.Open() 'Apro la Connessione Esplicitamente nel caso devo fare più operazioni sul DB

            '############################################################################################################
            '############ INIZIALIZZAZIONE COMANDI SQL & CONNESSIONE DATABASE
            SqlCommand1 = SqlConnection1.CreateCommand
            With SqlCommand1
                ' The stored procedure links the customer code to the current bill id, together
                ' with the operator and workstation codes.
                .CommandText = "SP_INSERT_CLIENTE_IN_SCONTRINO" 'Scrivo il codice SQL
                .CommandType = CommandType.StoredProcedure 'imposto il tipo del comando
                'PARAMETRI ONLY INPUT
                AddParameter(SqlCommand1, "@idconto", ParameterDirection.Input, _idCA, SqlDbType.Int, 0)
                ' Codes are sent as fixed-length NChar of 16 characters, and the workstation as
                ' 10.
                Dim v_codcliente As SqlParameter = AddParameter(SqlCommand1, "@codcliente", ParameterDirection.Input, codiceCliente, SqlDbType.NChar, 16)
                AddParameter(SqlCommand1, "@codOperatore", ParameterDirection.Input, Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
                AddParameter(SqlCommand1, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
            End With
            '############################################################################################################

            '############################################################################################################
            '############ Esecuzione comando senza ritorno
            SqlCommand1.ExecuteNonQuery()
            '############################################################################################################
        Catch ex As Exception
            ' Failures are passed to the caller, which shows them to the user.
            Throw
        Finally
            '############################################################################################################
            '############ CHIUSURA DELLA CONNESSIONE AL DATABASE
            CheckConnection(SqlConnection1)
        End Try
    End Sub
#End Region

#Region "VENDITA_DA_VENDITA_REPARTI"
    ''' <summary>
    ''' Plain stored flag for the next article; this file only reads and writes it.
    ''' </summary>
    Property nextArticleFreeSell As Boolean
        Get
            Return _nextArticleFreeSell
        End Get
        Set(value As Boolean)
            _nextArticleFreeSell = value
        End Set
    End Property

    ''' <summary>
    ''' Plain stored flag; nothing here reacts to its value.
    ''' </summary>
    Property venditaDaVenditaReparti As Boolean
        Get
            Return _venditaDaVenditaReparti
        End Get
        Set(value As Boolean)
            _venditaDaVenditaReparti = value
        End Set
    End Property
#End Region

#Region "TRIGGER"
    ''' <summary>
    ''' Trigger flags are only stored here; other code decides when they are read.
    ''' </summary>
    Public Property trigger_INIBISCIPROXCOMANDA As Boolean
        Get
            Return _trigger_INIBISCIPROXCOMANDA
        End Get
        Set(value As Boolean)
            _trigger_INIBISCIPROXCOMANDA = value
        End Set
    End Property

    Public Property trigger_RICHIEDIIMPOSTAZIONEPAGAMENTO As Boolean
        Get
            Return _trigger_RICHIEDIIMPOSTAZIONEPAGAMENTO
        End Get
        Set(value As Boolean)
            _trigger_RICHIEDIIMPOSTAZIONEPAGAMENTO = value
        End Set
    End Property


#End Region

#Region "VENDITA_ASPORTO"

#End Region

#Region "GESTIONI PARTICOLARI COME QUELLO DEL TASTO STAMPA COMANDE"
    ''' <summary>
    ''' Write-only: a Nothing value is ignored, any other string is stored as the payment code of
    ''' the current bill.
    ''' </summary>
    Public WriteOnly Property CodicePagamento As String
        Set(value As String)
            Try
                If Not IsNothing(value) Then
                    _matriceConti(_idCA).codicePagamento = value
                End If
            Catch ex As Exception
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' The getter returns the current bill id; the setter does not assign it directly but hands the
    ''' new id to CaricaDatiContoAttivo.
    ''' </summary>
    Public Property idContoAttuale As Long
        Get
            Return _idCA
        End Get
        Set(value As Long)
            Try
                ' Before initialization has finished, setting the id is silently ignored.
                If Not Libreria_Impostazioni._VG_inizializzazioneAvvenuta Then Exit Property

                CaricaDatiContoAttivo(value)
            Catch ex As Exception
                ' Load errors are shown to the user rather than thrown back to the setter's
                ' caller.
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
            End Try
        End Set
    End Property
#End Region

End Class
