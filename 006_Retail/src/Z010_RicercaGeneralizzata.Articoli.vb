' Loads single records by code from the Retail database and maps them into Article,
' Articolo_Edicola, CodiceABarre, ConfezioneQuantita, Confezione, Agenziaexist and
' TipologiePagamenti objects. Each method follows one pattern on the shared _conn field. It points
' the connection at the Retail connection string from GestioneDB and opens it. It then runs a
' stored procedure with an @code parameter, plus @denominazioneFornitore in the supplier variants,
' and copies reader columns into a new object. Finally it closes the reader and passes the
' connection to CheckConnection. Only the newsstand lookup catches exceptions; the others let them
' reach the caller.
Imports System.Data.SqlClient
Imports ElriTor
Imports ElriTor.Values
Partial Public Class Z010_RicercaGeneralizzata
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns an Article filled from SP_SELECT_ARTICOLI_BYCODE. Codice is copied from the argument
    ''' only inside the read loop, so when no row matches, the returned Article has no code set.
    ''' </summary>
    Public Function GetArticoloFromCode(ByVal code As String) As Article
        Dim art As New Article
        ' _conn is shared by every method here and is created lazily on first use. The connection
        ' string is reassigned on every call, which SqlConnection allows only while the connection
        ' is closed, so _conn must be closed when any of these lookups starts.
        If IsNothing(_conn) Then _conn = New SqlConnection
        _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
        _conn.Open()
        Dim COMM As SqlCommand = _conn.CreateCommand
        With COMM
            .CommandText = "SP_SELECT_ARTICOLI_BYCODE" : .CommandType = CommandType.StoredProcedure
            .Parameters.Add(New SqlParameter("@code", code))
        End With
        Dim rdr As SqlDataReader = COMM.ExecuteReader
        Try
        art = New Article
        ' Each Read overwrites the same fields. If the procedure returns rows R1 and R2, the
        ' Article carries R2's values; with zero rows the loop never runs and the object stays as
        ' constructed.
        While rdr.Read
            art.Codice = code
            art.Denominazione = rdr("DENOMINAZIONE")
            art.InPromozione = rdr("INPROMOZIONE")
            ' Marca, Gruppo, Categoria and Fornitore are resolved into objects by separate lookups
            ' on their stored codes while this reader is still open on _conn. The raw code columns
            ' themselves are not kept on the Article.
            art.Marca = GetMarcaByCode(rdr("CODMARCA"))
            art.Gruppo = GetGruppoByCode(rdr("CODGRUPPO"))
            art.Categoria = GetCategoriaByCode(rdr("CODCATEGORIA"))
            art.Fornitore = GetFornitoreByCode(rdr("CODFORNITORE"))
            ' Barcode is trimmed here, removing padding from the column;
            ' GetArticoloFromCodeAndFornitore stores the same column untrimmed.
            art.Barcode = Trim(rdr("CODEBARCODE"))
            art.InConfezione = rdr("INCONFEZIONE")
            art.DescrizioneTouchScreen = rdr("DESCRIZIONETUCH")
            art.Image = rdr("IMAGE")
            art.Notes = rdr("ANNOTAZIONI")
            art.CodeArtFornitore = rdr("CODARTFORNITORE")
            art.PrezzoVendita = rdr("PREZZOVENDITA")
            art.PrezzoAcquisto = rdr("PREZZO")
            art.Agio = rdr("AGIO")
            art.UnitiesInVendita = rdr("MODEVENDITA")
            art.UnitiesInAcquisto = rdr("MODEACQUISTO")
            art.UnitiesInRiordino = rdr("UDMRIORDINO")
            art.Peso = rdr("PESO")
            art.VenditaLibera = rdr("VENDITALIBERA")
            art.ArticoloComposto = rdr("ARTICOLOCOMPOSTO")
            art.GiacenzaImpostabileComposto = rdr("GIACENZAIMPOSTABILECOMPOSTO")
            art.DataUltimoAggiornamento = rdr("DATAULTIMOAGGIORNAMENTO")
            art.VisualizzazaSuStatistica = rdr("VISUALIZZASUSTATISTICA")
        End While
        Finally
        rdr.Close()
        ' The reader is closed before the connection is handed to CheckConnection, and the State
        ' test skips that call when the connection is not open.
        If _conn.State = ConnectionState.Open Then CheckConnection(_conn)
        End Try
        Return art
    End Function
    ''' <summary>
    ''' Newsstand variant reading SP_SELECT_ARTICOLI_EDICOLA_BYCODE into an Articolo_Edicola. Here
    ''' the whole sequence, including opening the connection, sits inside Try. Any failure is
    ''' reported through MSG_ERR and TraceErr using the Libreria_Impostazioni settings, and the
    ''' method still returns the object, whether empty or partly filled.
    ''' </summary>
    Public Function GetArticolo_EdicolaFromCode(ByVal code As String) As Articolo_Edicola
        Dim art As New Articolo_Edicola
        art = New Articolo_Edicola
        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            _conn.Open()
            Dim COMM As SqlCommand = _conn.CreateCommand
            With COMM
                .CommandText = "SP_SELECT_ARTICOLI_EDICOLA_BYCODE" : .CommandType = CommandType.StoredProcedure
                .Parameters.Add(New SqlParameter("@code", code))
            End With
            Dim rdr As SqlDataReader = COMM.ExecuteReader
            ' The code argument is not copied onto the result; CodiceArticolo comes from the row,
            ' so an empty result leaves it unset.
            While rdr.Read
                art.PrezzoVendita = rdr("PREZZOVENDITA")
                art.Titolo = rdr("TITOLO")
                art.Sottotitolo = rdr("SOTTOTITOLO")
                art.Ubicazione = rdr("UBICAZIONE")
                art.Permanenza = rdr("PERMANENZA")
                art.Barcode = rdr("BARCODE")
                art.BarcodeUscita = rdr("BARCODEUSCITA")
                art.CodiceInforete = rdr("CODICEINFORETE")
                art.ImmagineArticolo = rdr("IMMAGINE")
                art.IdFormato = rdr("IDFORMATO")
                art.CodiceTestata = rdr("CODICETESTATA")
                art.PrezzoVendita = rdr("PREZZOVENDITA")
                art.PrezzoAcquisto = rdr("PREZZOACQUISTO")
                art.DataPubblicazione = rdr("DATAPUBBLICAZIONE")
                art.GiacenzaIniziale = rdr("GIACENZAINIZIALE")
                art.GiacenzaAttuale = rdr("GIACENZAATTUALE")
                art.Annotazione = rdr("ANNOTAZIONI")
                art.CodiceArticolo = rdr("CODICEARTICOLO")
            End While
            rdr.Close()
            ' CheckConnection runs here on the success path, and the Finally block calls it again
            ' only if the connection still reports Open.
            CheckConnection(_conn)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        Finally
            If Not IsNothing(_conn) Then
                If _conn.State = ConnectionState.Open Then
                    CheckConnection(_conn)
                End If
            End If

        End Try
        Return art
    End Function
    Private Function GetArticoloFromCodeAndFornitore(ByVal code As String, ByVal fornitore As String) As Article
        Dim art As New Article

        If IsNothing(_conn) Then _conn = New SqlConnection
        _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
        _conn.Open()
        Dim COMM As SqlCommand = _conn.CreateCommand
        With COMM
            .CommandText = "SP_SELECT_ARTICOLI_BYCODE_AND_FORNITORE" : .CommandType = CommandType.StoredProcedure
            .Parameters.Add(New SqlParameter("@code", code))
            .Parameters.Add(New SqlParameter("@denominazioneFornitore", fornitore))
        End With
        Dim rdr As SqlDataReader = COMM.ExecuteReader
        Try
        art = New Article
        While rdr.Read
            art.Codice = code
            art.Denominazione = rdr("DENOMINAZIONE")
            art.InPromozione = rdr("INPROMOZIONE")
            art.Marca = GetMarcaByCode(rdr("CODMARCA"))
            art.Gruppo = GetGruppoByCode(rdr("CODGRUPPO"))
            art.Categoria = GetCategoriaByCode(rdr("CODCATEGORIA"))
            art.Fornitore = GetFornitoreByCode(rdr("CODFORNITORE"))
            art.Barcode = rdr("CODEBARCODE")
            art.InConfezione = rdr("INCONFEZIONE")
            art.DescrizioneTouchScreen = rdr("DESCRIZIONETUCH")
            art.Image = rdr("IMAGE")
            art.Notes = rdr("ANNOTAZIONI")
            art.CodeArtFornitore = rdr("CODARTFORNITORE")
            art.PrezzoVendita = rdr("PREZZOVENDITA")
            art.PrezzoAcquisto = rdr("PREZZO")
            art.Agio = rdr("AGIO")
            art.UnitiesInVendita = rdr("MODEVENDITA")
            art.UnitiesInAcquisto = rdr("MODEACQUISTO")
            art.UnitiesInRiordino = rdr("UDMRIORDINO")
            art.Peso = rdr("PESO")
        End While
        Finally
        rdr.Close()
        If _conn.State = ConnectionState.Open Then CheckConnection(_conn)
        End Try
        Return art
    End Function

    ''' <summary>
    ''' Returns a CodiceABarre holding just the argument code and the DENOMINAZIONE of the last row
    ''' from SP_SELECT_CODICEABARRE_FROM_CODICE. When no row is returned, the object comes back
    ''' blank.
    ''' </summary>
    Private Function GetFullCodiceABarreByCode(ByVal code As String) As CodiceABarre
        Dim codicebarra As New CodiceABarre
        If IsNothing(_conn) Then _conn = New SqlConnection
        _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
        _conn.Open()
        Dim COMM As SqlCommand = _conn.CreateCommand
        With COMM
            .CommandText = "SP_SELECT_CODICEABARRE_FROM_CODICE" : .CommandType = CommandType.StoredProcedure
            .Parameters.Add(New SqlParameter("@code", code))
        End With
        Dim rdr As SqlDataReader = COMM.ExecuteReader
        Try
        codicebarra = New CodiceABarre
        While rdr.Read
            codicebarra.Codice = code
            codicebarra.Denominazione = rdr("DENOMINAZIONE")
        End While
        Finally
        rdr.Close()
        If _conn.State = ConnectionState.Open Then CheckConnection(_conn)
        End Try
        Return codicebarra
    End Function
    ''' <summary>
    ''' Reads the code, DENOMINAZIONE and QUANTITA from SP_SELECT_CONFEZIONE_BYCODE_FROM_CONFEZIONI,
    ''' the same procedure GetConfezioneByCode uses for its wider Confezione mapping.
    ''' </summary>
    Private Function GetQuantitaForConfezioneByCode(ByVal code As String) As ConfezioneQuantita
        If IsNothing(_conn) Then _conn = New SqlConnection
        _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
        _conn.Open()
        Dim COMM As SqlCommand = _conn.CreateCommand
        With COMM
            .CommandText = "SP_SELECT_CONFEZIONE_BYCODE_FROM_CONFEZIONI" : .CommandType = CommandType.StoredProcedure
            .Parameters.Add(New SqlParameter("@code", code))
        End With
        Dim rdr As SqlDataReader = COMM.ExecuteReader
        Dim cq As New ConfezioneQuantita
        Try
        While rdr.Read
            cq.Codice = code
            cq.Denominazione = rdr("DENOMINAZIONE")
            cq.Quantita = rdr("QUANTITA")
        End While
        Finally
        rdr.Close()
        If _conn.State = ConnectionState.Open Then CheckConnection(_conn)
        End Try
        Return cq
    End Function

    ''' <summary>
    ''' Bank agency lookup through SP_SELECT_AGENZIABANCARIA_BYCODE. Only codice and denominazione
    ''' are filled, and codice stays unset when no row matches.
    ''' </summary>
    Private Function GetAgenziaforlist(ByVal code As String) As Agenziaexist
        If IsNothing(_conn) Then _conn = New SqlConnection
        _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
        _conn.Open()
        Dim COMM As SqlCommand = _conn.CreateCommand
        With COMM
            .CommandText = "SP_SELECT_AGENZIABANCARIA_BYCODE" : .CommandType = CommandType.StoredProcedure
            .Parameters.Add(New SqlParameter("@code", code))
        End With
        Dim rdr As SqlDataReader = COMM.ExecuteReader
        Dim ag As New Agenziaexist
        Try
        While rdr.Read
            ag.codice = code
            ag.denominazione = rdr("DENOMINAZIONE")
        End While
        Finally
        rdr.Close()
        If _conn.State = ConnectionState.Open Then CheckConnection(_conn)
        End Try
        Return ag
    End Function

    ''' <summary>
    ''' Full package record from SP_SELECT_CONFEZIONE_BYCODE, covering prices, supplier, barcode,
    ''' quantities, purchase and sale modes, weight and the default flag. It is the only package
    ''' lookup here declared Public.
    ''' </summary>
    Public Function GetFullConfezioneByCode(ByVal code As String) As Confezione
        If IsNothing(_conn) Then _conn = New SqlConnection
        _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
        _conn.Open()
        Dim COMM As SqlCommand = _conn.CreateCommand
        With COMM
            .CommandText = "SP_SELECT_CONFEZIONE_BYCODE" : .CommandType = CommandType.StoredProcedure
            .Parameters.Add(New SqlParameter("@code", code))
        End With
        Dim rdr As SqlDataReader = COMM.ExecuteReader
        Dim cq As New Confezione
        Try
        While rdr.Read
            cq.Codice = code
            cq.Denominazione = rdr("DENOMINAZIONE")
            ' SCONTO, MAGGIORAZIONE, ALIQSCONTO and ALIQMAGGIORAZIONE each feed both a purchase
            ' (acq) field and a selling (ven) field, so both sides come back equal. Of the
            ' discount and surcharge values, only VALORESCMAGG and VALORESCMAGGVEN are read from
            ' separate columns.
            cq.Scontoacq = rdr("SCONTO")
            cq.Maggiorazioneacq = rdr("MAGGIORAZIONE")
            cq.AliqScontoacq = rdr("ALIQSCONTO")
            cq.AliqMaggiorazioneacq = rdr("ALIQMAGGIORAZIONE")
            cq.PrezzoVen = rdr("PREZZOVENDITA")
            cq.Prezzoacq = rdr("PREZZO")
            cq.Scontoven = rdr("SCONTO")
            cq.Maggiorazioneven = rdr("MAGGIORAZIONE")
            cq.AliqScontoven = rdr("ALIQSCONTO")
            cq.AliqMaggiorazioneven = rdr("ALIQMAGGIORAZIONE")
            ' The supplier is resolved to a full object through GetFornitoreByCode while this
            ' reader is still open on _conn.
            cq.fornitore = GetFornitoreByCode(rdr("CODFORNITORE"))
            cq.Quantita = rdr("QUANTITA")
            cq.CodiceBarre = rdr("CODICEABARRE")
            cq.QuantitaConfezioni = rdr("CONFEZIONI")
            cq.Valorescmagacq = rdr("VALORESCMAGG")
            cq.Valorescmagven = rdr("VALORESCMAGGVEN")
            cq.CodiceArtFornitore = rdr("CODARTFORNITORE")
            cq.InPromozione = rdr("INPROMOZIONE")
            cq.Agio = rdr("AGIO")
            cq.ModeAcquisto = rdr("MODEACQUISTO")
            cq.ModeVendita = rdr("MODEVENDITA")
            cq.Peso = rdr("PESO")
            cq.UdmRiordino = rdr("UDMRIORDINO")
            cq.isdefault = rdr("ISDEFAULT")
        End While
        Finally
        rdr.Close()
        If _conn.State = ConnectionState.Open Then CheckConnection(_conn)
        End Try
        Return cq
    End Function
    Private Function GetFullConfezioneByCodeAndFornitore(ByVal code As String, ByVal fornitore As String) As Confezione
        If IsNothing(_conn) Then _conn = New SqlConnection
        _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
        _conn.Open()
        Dim COMM As SqlCommand = _conn.CreateCommand
        With COMM
            .CommandText = "SP_SELECT_CONFEZIONE_BYCODE_AND_FORNITORE" : .CommandType = CommandType.StoredProcedure
            .Parameters.Add(New SqlParameter("@code", code))
            .Parameters.Add(New SqlParameter("@denominazioneFornitore", fornitore))
        End With
        Dim rdr As SqlDataReader = COMM.ExecuteReader
        Dim cq As New Confezione
        Try
        While rdr.Read
            cq.Codice = code
            cq.Denominazione = rdr("DENOMINAZIONE")
            cq.Scontoacq = rdr("SCONTO")
            cq.Maggiorazioneacq = rdr("MAGGIORAZIONE")
            cq.AliqScontoacq = rdr("ALIQSCONTO")
            cq.AliqMaggiorazioneacq = rdr("ALIQMAGGIORAZIONE")
            cq.PrezzoVen = rdr("PREZZOVENDITA")
            cq.Prezzoacq = rdr("PREZZO")
            cq.Scontoven = rdr("SCONTO")
            cq.Maggiorazioneven = rdr("MAGGIORAZIONE")
            cq.AliqScontoven = rdr("ALIQSCONTO")
            cq.AliqMaggiorazioneven = rdr("ALIQMAGGIORAZIONE")
            cq.fornitore = GetFornitoreByCode(rdr("CODFORNITORE"))
            cq.Quantita = rdr("QUANTITA")
            cq.CodiceBarre = rdr("CODICEABARRE")
            cq.QuantitaConfezioni = rdr("CONFEZIONI")
            cq.Valorescmagacq = rdr("VALORESCMAGG")
            cq.Valorescmagven = rdr("VALORESCMAGGVEN")
            cq.CodiceArtFornitore = rdr("CODARTFORNITORE")
            cq.InPromozione = rdr("INPROMOZIONE")
            cq.Agio = rdr("AGIO")
            cq.ModeAcquisto = rdr("MODEACQUISTO")
            cq.ModeVendita = rdr("MODEVENDITA")
            cq.Peso = rdr("PESO")
            cq.UdmRiordino = rdr("UDMRIORDINO")
            cq.isdefault = rdr("ISDEFAULT")
        End While
        Finally
        rdr.Close()
        If _conn.State = ConnectionState.Open Then CheckConnection(_conn)
        End Try
        Return cq
    End Function
    ''' <summary>
    ''' Narrower package mapping from SP_SELECT_CONFEZIONE_BYCODE_FROM_CONFEZIONI. It adds
    ''' CODCONFFORNITORE, which the Full variants do not read. It skips CODARTFORNITORE,
    ''' INPROMOZIONE, AGIO, PESO, UDMRIORDINO and the purchase and sale modes, which keep their
    ''' initial values.
    ''' </summary>
    Private Function GetConfezioneByCode(ByVal code As String) As Confezione
        If IsNothing(_conn) Then _conn = New SqlConnection
        _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
        _conn.Open()
        Dim COMM As SqlCommand = _conn.CreateCommand
        With COMM
            .CommandText = "SP_SELECT_CONFEZIONE_BYCODE_FROM_CONFEZIONI" : .CommandType = CommandType.StoredProcedure
            .Parameters.Add(New SqlParameter("@code", code))
        End With
        Dim rdr As SqlDataReader = COMM.ExecuteReader
        Dim cq As New Confezione
        Try
        While rdr.Read
            cq.Codice = code
            cq.Denominazione = rdr("DENOMINAZIONE")
            cq.Scontoacq = rdr("SCONTO")
            cq.CodiceConfezioneFornitore = rdr("CODCONFFORNITORE")
            cq.Maggiorazioneacq = rdr("MAGGIORAZIONE")
            cq.AliqScontoacq = rdr("ALIQSCONTO")
            cq.AliqMaggiorazioneacq = rdr("ALIQMAGGIORAZIONE")
            cq.PrezzoVen = rdr("PREZZOVENDITA")
            cq.Prezzoacq = rdr("PREZZO")
            cq.Scontoven = rdr("SCONTO")
            cq.Maggiorazioneven = rdr("MAGGIORAZIONE")
            cq.AliqScontoven = rdr("ALIQSCONTO")
            cq.AliqMaggiorazioneven = rdr("ALIQMAGGIORAZIONE")
            cq.fornitore = GetFornitoreByCode(rdr("CODFORNITORE"))
            cq.Quantita = rdr("QUANTITA")
            cq.CodiceBarre = rdr("CODICEABARRE")
            cq.QuantitaConfezioni = rdr("CONFEZIONI")
            cq.Valorescmagacq = rdr("VALORESCMAGG")
            cq.Valorescmagven = rdr("VALORESCMAGGVEN")
            cq.isdefault = rdr("ISDEFAULT")
        End While
        Finally
        rdr.Close()
        If _conn.State = ConnectionState.Open Then CheckConnection(_conn)
        End Try
        Return cq
    End Function
    ''' <summary>
    ''' Payment type lookup through SP_SELECT_TIPOLOGIAPAGAMENTO_FROM_CODICE. Only codice and
    ''' denominazione are set; codice comes from the argument and is assigned only when a row is
    ''' returned.
    ''' </summary>
    Private Function GetFullTipologiaPagamentoByCode(ByVal code As String) As TipologiePagamenti
        If IsNothing(_conn) Then _conn = New SqlConnection
        _conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
        _conn.Open()
        Dim COMM As SqlCommand = _conn.CreateCommand
        With COMM
            .CommandText = "SP_SELECT_TIPOLOGIAPAGAMENTO_FROM_CODICE" : .CommandType = CommandType.StoredProcedure
            .Parameters.Add(New SqlParameter("@code", code))
        End With
        Dim rdr As SqlDataReader = COMM.ExecuteReader
        Dim cq As New TipologiePagamenti
        Try
        While rdr.Read
            cq.codice = code
            cq.denominazione = rdr("DENOMINAZIONE")
        End While
        Finally
        rdr.Close()
        If _conn.State = ConnectionState.Open Then CheckConnection(_conn)
        End Try
        Return cq
    End Function

End Class
