' Holds the order parameters of one article, keyed by article code, and moves them to and from the
' Retail database through three stored procedures. The first constructor sets the code and name,
' zeroes the parameters through ResetOggetto and, by default, loads them with ValorizzaEntitaDaDB.
' The copy constructor and CopiaOggetto duplicate another instance field by field. Each database
' method does nothing when the code is empty, and each opens and destroys its own connection. The
' name is kept only in memory, because no procedure call reads or writes it.
Imports System.Data.SqlClient

Public Class Entita_StrutturaRiordinoArticolo

    Public _codice As String
    Public _denominazione As String
    Public _lottoMinimo As Decimal
    Public _tipoCalcolo As Integer
    Public _quantitaFissa As Decimal
    Public _livelloGiacenza As Decimal
    Public _quantitaFissaLivello As Decimal
    Public _scorta As Decimal
    Public _giorniScorta As Decimal

    Public Sub New(ByVal codice As String, ByVal denominazione As String, Optional ByVal recupera As Boolean = True)
        Try
            ' Nothing becomes an empty string, so the empty-code checks in the database methods
            ' also cover a missing code.
            Me._codice = IIf(IsNothing(codice), "", codice)
            Me._denominazione = IIf(IsNothing(denominazione), "", denominazione)

            ' Runs after the code and name are set and leaves both unchanged; it only zeroes the
            ' numeric parameters.
            Me.ResetOggetto()
            If recupera Then
                Me.ValorizzaEntitaDaDB()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Performs the same field-by-field copy as CopiaOggetto, but into a new instance and without
    ''' any database access.
    ''' </summary>
    Public Sub New(ByVal sorgente As Entita_StrutturaRiordinoArticolo)
        Try
            With Me
                ._codice = sorgente._codice
                ._denominazione = sorgente._denominazione

                ._lottoMinimo = sorgente._lottoMinimo
                ._tipoCalcolo = sorgente._tipoCalcolo
                ._quantitaFissa = sorgente._quantitaFissa
                ._livelloGiacenza = sorgente._livelloGiacenza
                ._quantitaFissaLivello = sorgente._quantitaFissaLivello
                ._scorta = sorgente._scorta
                ._giorniScorta = sorgente._giorniScorta
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Overwrites every field of this instance, code and name included, with the values from
    ''' sorgente. The Decimal and Integer fields are copied as values.
    ''' </summary>
    Public Sub CopiaOggetto(ByVal sorgente As Entita_StrutturaRiordinoArticolo)
        Try
            With Me
                ._codice = sorgente._codice
                ._denominazione = sorgente._denominazione

                ._lottoMinimo = sorgente._lottoMinimo
                ._tipoCalcolo = sorgente._tipoCalcolo
                ._quantitaFissa = sorgente._quantitaFissa
                ._livelloGiacenza = sorgente._livelloGiacenza
                ._quantitaFissaLivello = sorgente._quantitaFissaLivello
                ._scorta = sorgente._scorta
                ._giorniScorta = sorgente._giorniScorta
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub ResetOggetto()
        Try
            With Me
                ._lottoMinimo = Nothing
                ._tipoCalcolo = 0
                ._quantitaFissa = Nothing
                ._livelloGiacenza = Nothing
                ._quantitaFissaLivello = Nothing
                ._scorta = Nothing
                ._giorniScorta = Nothing
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub ValorizzaEntitaDaDB()

        ' With an empty code the parameters keep whatever they held, which is the zeros from
        ' ResetOggetto when this is called from the constructor.
        If Me._codice = "" Then
            Exit Sub
        End If

        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = getStringConnection(Applicativo.Retail)
            cn.Open()

            Dim par(7) As SqlParameter
            par(0) = GetPar__IN("@codarticolo", Me._codice, SqlDbType.NChar, 16)
            ' The seven parameters come back as output parameters initialised to 0. On assignment
            ' below, the Float values are converted to Decimal and the TinyInt value to Integer.
            par(1) = GetPar_OUT("@lottominimo", 0, SqlDbType.Float)
            par(2) = GetPar_OUT("@tipocalcolo", 0, SqlDbType.TinyInt)
            par(3) = GetPar_OUT("@qtafissa", 0, SqlDbType.Float)
            par(4) = GetPar_OUT("@livellogiac", 0, SqlDbType.Float)
            par(5) = GetPar_OUT("@qtafissalivello", 0, SqlDbType.Float)
            par(6) = GetPar_OUT("@scorta", 0, SqlDbType.Float)
            par(7) = GetPar_OUT("@ggscorta", 0, SqlDbType.Float)

            Call EseguiSPInTransazione(cn, Nothing, _
                                       "SP_SELECT_PARAMETRI_ORDINE_ARTICOLO", _
                                       par)

            With Me
                ' Any output that comes back as DBNull becomes 0 instead of raising a conversion
                ' error.
                ._lottoMinimo = IIf(IsDBNull(par(1).Value), 0, par(1).Value)
                ._tipoCalcolo = IIf(IsDBNull(par(2).Value), 0, par(2).Value)
                ._quantitaFissa = IIf(IsDBNull(par(3).Value), 0, par(3).Value)
                ._livelloGiacenza = IIf(IsDBNull(par(4).Value), 0, par(4).Value)
                ._quantitaFissaLivello = IIf(IsDBNull(par(5).Value), 0, par(5).Value)
                ._scorta = IIf(IsDBNull(par(6).Value), 0, par(6).Value)
                ._giorniScorta = IIf(IsDBNull(par(7).Value), 0, par(7).Value)
            End With

        Catch ex As Exception
            Throw ex
        Finally
            DestroyConnection(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Sends the current in-memory values as input parameters whose names and SQL types mirror the
    ''' outputs read by ValorizzaEntitaDaDB; the name field is not sent.
    ''' </summary>
    Public Sub InserisciEntitaNelDB()

        If Me._codice = "" Then
            Exit Sub
        End If

        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = getStringConnection(Applicativo.Retail)
            cn.Open()

            Dim par(7) As SqlParameter
            par(0) = GetPar__IN("@codarticolo", Me._codice, SqlDbType.NChar, 16)
            par(1) = GetPar__IN("@lottominimo", Me._lottoMinimo, SqlDbType.Float)
            ' Because _tipoCalcolo goes out as TinyInt, its value must fit the TinyInt range of 0
            ' to 255.
            par(2) = GetPar__IN("@tipocalcolo", Me._tipoCalcolo, SqlDbType.TinyInt)
            par(3) = GetPar__IN("@qtafissa", Me._quantitaFissa, SqlDbType.Float)
            par(4) = GetPar__IN("@livellogiac", Me._livelloGiacenza, SqlDbType.Float)
            par(5) = GetPar__IN("@qtafissalivello", Me._quantitaFissaLivello, SqlDbType.Float)
            par(6) = GetPar__IN("@scorta", Me._scorta, SqlDbType.Float)
            par(7) = GetPar__IN("@ggscorta", Me._giorniScorta, SqlDbType.Float)

            Call EseguiSPInTransazione(cn, Nothing, _
                                       "SP_INSERT_PARAMETRI_ORDINE_ARTICOLO", _
                                       par)

        Catch ex As Exception
            Throw ex
        Finally
            DestroyConnection(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the stored parameters using the article code alone and leaves the in-memory fields
    ''' unchanged.
    ''' </summary>
    Public Sub EliminaEntitaDalDB()

        If Me._codice = "" Then
            Exit Sub
        End If

        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = getStringConnection(Applicativo.Retail)
            cn.Open()

            Dim par(0) As SqlParameter
            par(0) = GetPar__IN("@codarticolo", Me._codice, SqlDbType.NChar, 16)

            Call EseguiSPInTransazione(cn, Nothing, _
                                       "SP_DELETE_PARAMETRI_ORDINE_ARTICOLO", _
                                       par)

        Catch ex As Exception
            Throw ex
        Finally
            DestroyConnection(cn)
        End Try
    End Sub
End Class
