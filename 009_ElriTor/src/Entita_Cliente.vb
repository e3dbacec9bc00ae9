' Holds one customer record loaded from the Retail database by its code, and derives the price
' adjustment that applies to that customer. The constructor stores the code, gives every other
' field a default through ResetOggetto and, unless told not to, fills the fields through
' ValorizzaEntitaDaDB. CalcolaVariazioneClienteSuValore and GetDescrizioneVariazioneCliente check
' the four adjustment fields in the same order and use only the first non-zero one.
Imports System.Data.SqlClient
Public Class Entita_Cliente

    Public _codice As String
    Public _inOrdine As Boolean
    Public _nonInAutomatico As Boolean
    Public _denominazione As String
    Public _cognome As String
    Public _nome As String
    Public _via As String
    Public _codiceComune As String
    Public _telefono As String
    Public _codicePagamento As String
    Public _fax As String
    Public _cellulare As String
    Public _mail As String
    Public _codiceFiscale As String
    Public _partitaIva As String
    Public _nomeBreve As String
    Public _contoCorrente As String
    Public _cin As String
    Public _iban As String
    Public _web As String
    ''' <summary>
    ''' Only one of these four adjustments takes effect: the calculation methods test _sconto,
    ''' _aliquotaSconto, _maggiorazione and _aliquotaMaggiorazione in that order, and a value of
    ''' zero counts as unset.
    ''' </summary>
    Public _sconto As Decimal
    Public _maggiorazione As Decimal
    Public _aliquotaSconto As Decimal
    Public _aliquotaMaggiorazione As Decimal
    Public _bban As String
    Public _codiceAgenzia As String
    Public _abi As String
    Public _codiceBanca As String
    Public _cab As String
    Public _frazione As String
    Public _denominazioneTipologia As String
    Public _note As String
    ''' <summary>
    ''' Holds the default Date value, which is Nothing for a Date, when the stored birth date is
    ''' missing or is not a valid date.
    ''' </summary>
    Public _dataDiNascita As Date

    ''' <summary>
    ''' With recupera set to False, no database access occurs. The object keeps the given code,
    ''' which ResetOggetto does not touch, plus the blank defaults.
    ''' </summary>
    Public Sub New(ByVal codice As String, Optional ByVal recupera As Boolean = True)
        Try
            Me._codice = codice
            Me.ResetOggetto()
            If recupera Then
                Me.ValorizzaEntitaDaDB()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Sets text fields to empty strings and flags to False. Assigning Nothing to a Decimal gives
    ''' zero, so all adjustments start unset, and assigning it to the Date gives the minimum Date
    ''' value.
    ''' </summary>
    Private Sub ResetOggetto()
        Try
            Me._inOrdine = False
            Me._nonInAutomatico = False
            Me._denominazione = ""
            Me._cognome = ""
            Me._nome = ""
            Me._via = ""
            Me._codiceComune = ""
            Me._telefono = ""
            Me._codicePagamento = ""
            Me._fax = ""
            Me._cellulare = ""
            Me._mail = ""
            Me._codiceFiscale = ""
            Me._partitaIva = ""
            Me._nomeBreve = ""
            Me._contoCorrente = ""
            Me._cin = ""
            Me._iban = ""
            Me._web = ""
            Me._sconto = Nothing
            Me._maggiorazione = Nothing
            Me._aliquotaSconto = Nothing
            Me._aliquotaMaggiorazione = Nothing
            Me._bban = ""
            Me._codiceAgenzia = ""
            Me._abi = ""
            Me._codiceBanca = ""
            Me._cab = ""
            Me._frazione = ""
            Me._denominazioneTipologia = ""
            Me._note = ""
            Me._dataDiNascita = Nothing
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub ValorizzaEntitaDaDB()

        Dim cn As New SqlConnection
        Dim dr As SqlDataReader = Nothing
        Try
            ' Each load opens its own connection, and the Finally block passes it to
            ' DestroyConnection both on success and on every exception.
            cn.ConnectionString = getStringConnection(Applicativo.Retail)
            cn.Open()

            Dim par(0) As SqlParameter
            par(0) = GetPar__IN("@code", Me._codice, SqlDbType.NChar, 16)

            ' Runs the procedure with no transaction, and the lines below read dr, so dr must hold
            ' the resulting reader after this call.
            Call FillReaderBySPInTransazione(cn, Nothing, _
                                                     "SP_SELECT_FULL_CLIENTE_FROM_CODICE", _
                                                     par, dr)

            If dr.HasRows Then
                ' If the procedure returns several rows, each row overwrites the fields, so the
                ' last row wins. Text and flag columns are assigned without a null check, so they
                ' must come back non-null; otherwise a conversion error is raised and rethrown.
                While dr.Read
                    With Me
                        ._inOrdine = dr.Item("INORDINE")
                        ._nonInAutomatico = dr.Item("NONINAUTOMATICO")
                        ._denominazione = dr.Item("DENOMINAZIONE")
                        ._cognome = dr.Item("COGNOME")
                        ._nome = dr.Item("NOME")
                        ._via = dr.Item("VIA")
                        ._codiceComune = dr.Item("CODICECOMUNE")
                        ._telefono = dr.Item("TELEFONO")
                        ._codicePagamento = dr.Item("CODICEPAGAMENTO")
                        ._fax = dr.Item("FAX")
                        ._cellulare = dr.Item("NUMEROCELLULARE")
                        ._mail = dr.Item("INDIRIZZOMAIL")
                        ._codiceFiscale = dr.Item("CODICEFISCALE")
                        ._partitaIva = dr.Item("PIVA")
                        ._nomeBreve = dr.Item("NOMEBREVE")
                        ._contoCorrente = dr.Item("CONTOCORRENTE")
                        ._cin = dr.Item("CIN")
                        ._iban = dr.Item("IBAN")
                        ._web = dr.Item("WEB")
                        ' Non-numeric values, including DBNull, become zero, and the adjustment
                        ' methods treat zero as no adjustment.
                        ._sconto = IIf(IsNumeric(dr.Item("SCONTO")), _
                                            dr.Item("SCONTO"), _
                                            0)
                        ._maggiorazione = IIf(IsNumeric(dr.Item("MAGGIORAZIONE")), _
                                              dr.Item("MAGGIORAZIONE"), _
                                              0)
                        ._aliquotaSconto = IIf(IsNumeric(dr.Item("ALIQSCONTO")), _
                                               dr.Item("ALIQSCONTO"), _
                                               0)
                        ._aliquotaMaggiorazione = IIf(IsNumeric(dr.Item("ALIQMAGGIORAZIONE")), _
                                                      dr.Item("ALIQMAGGIORAZIONE"), _
                                                      0)
                        ._bban = dr.Item("BBAN")
                        ._codiceAgenzia = dr.Item("CODAGENZIA")
                        ._abi = dr.Item("ABI")
                        ._codiceBanca = dr.Item("CODBANCA")
                        ._cab = dr.Item("CAB")
                        ._frazione = dr.Item("FRAZIONE")
                        ._denominazioneTipologia = dr.Item("TIPOLOGIECLIENTI")
                        ._note = dr.Item("NOTE")
                        ._dataDiNascita = IIf(IsDate(dr.Item("DATADINASCITA")), _
                                              dr.Item("DATADINASCITA"), Nothing)
                    End With
                End While
            Else
                ' An unknown code is an error rather than an empty customer. The exception message
                ' carries the code, and the Catch block rethrows it to the caller.
                Throw New SystemException("Recupero Cliente con codice (" & Me._codice & ") da DB non riuscito")
            End If

            dr.Dispose()

        Catch ex As Exception
            Throw ex
        Finally
            DestroyConnection(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Works out how much the customer's adjustment changes valore and builds a text label for it,
    ''' returning both through the ByRef parameters. Example: with _sconto = 0 and _aliquotaSconto =
    ''' 10, a valore of 200 gives variazione = -stdRND(20), and the label is "-" plus the formatted
    ''' 10 plus "%".
    ''' </summary>
    Public Sub CalcolaVariazioneClienteSuValore(ByVal valore As Decimal, _
                                                ByRef variazione As Decimal, _
                                                ByRef descrizione As String)
        ' If every adjustment is zero, the caller receives a variazione of 0 and the label "0".
        variazione = Nothing
        descrizione = "0"
        Try
            ' Comparing a Decimal with Nothing compares it with zero, so this branch runs for any
            ' non-zero fixed discount. That amount is negated and returned whatever valore is.
            If Me._sconto <> Nothing Then
                variazione = -Me._sconto
                descrizione = "-" & stdFRM(Me._sconto)
                Exit Sub
            End If

            If Me._aliquotaSconto <> Nothing Then
                ' Rates are applied to valore as percentages. Math.Abs makes the sign of the
                ' stored rate irrelevant, because the branch sets the sign of the result, which is
                ' negative for discounts.
                variazione = -stdRND(valore * Math.Abs(Me._aliquotaSconto) / 100)
                descrizione = "-" & stdFRM(Me._aliquotaSconto) & "%"
                Exit Sub
            End If

            If Me._maggiorazione <> Nothing Then
                variazione = Me._maggiorazione
                descrizione = stdFRM(Me._maggiorazione)
                Exit Sub
            End If

            If Me._aliquotaMaggiorazione <> Nothing Then
                variazione = stdRND(valore * Math.Abs(Me._aliquotaMaggiorazione) / 100)
                descrizione = stdFRM(Me._aliquotaMaggiorazione) & "%"
                Exit Sub
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Builds the same label as CalcolaVariazioneClienteSuValore, using the same priority order,
    ''' but needs no base value. When no adjustment is set it returns an empty string instead of
    ''' "0".
    ''' </summary>
    Public Function GetDescrizioneVariazioneCliente() As String
        GetDescrizioneVariazioneCliente = ""
        Try
            If Me._sconto <> Nothing Then
                GetDescrizioneVariazioneCliente = "-" & stdFRM(Me._sconto)
                Exit Function
            End If

            If Me._aliquotaSconto <> Nothing Then
                GetDescrizioneVariazioneCliente = "-" & stdFRM(Me._aliquotaSconto) & "%"
                Exit Function
            End If

            If Me._maggiorazione <> Nothing Then
                GetDescrizioneVariazioneCliente = stdFRM(Me._maggiorazione)
                Exit Function
            End If

            If Me._aliquotaMaggiorazione <> Nothing Then
                GetDescrizioneVariazioneCliente = stdFRM(Me._aliquotaMaggiorazione) & "%"
                Exit Function
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Function
End Class
