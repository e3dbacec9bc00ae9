' Edits the variant list encoded in one product's description string. It loads the product's
' variants into a grid, lets the user raise, lower or toggle each one, and can create a new
' variant from typed text. The working string is kept in _descrizioneProdotto as '§'-separated
' segments: the first holds the base text, and each later one holds a 16-character variant code, a
' sign, a one-digit counter and a five-digit amount in cents. A change always runs in the same
' order: the string is rewritten (ModificaVarianti or AggiungiRimuoviVarianti), the label is
' redrawn from it (VisualizzaDescrizione), and the string is pushed back to the calling form
' (SINCRONIZZA_SCONTRINO). Database work goes through stored procedures, and errors are shown
' through MSG_ERR instead of being propagated, except in InserisciEntitaNelDB.
Imports ElriTor
Imports ElriTor.GestioneErrori
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.GestioneMemoria
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.GestioneDB
Imports System.Data.SqlClient

Public Class B020_SelezioneVariante
    Inherits System.Windows.Forms.Form

    '*** VARIABILI PER LA GESTIONE DEL RIDIMENSIONAMENTO DELLA FORM ***
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing

#Region "COSTANTI"
    Private Const NOMEFORM As String = "B020_SelezioneVariante"
    Private Const MSGPREFX As String = "0905"
#End Region

    ' Riferimento al Form contenitore MDI
    Private _contenitoreMDI As Form = Nothing

    ' Riferimento al Form chiamante
    Private _chiamante As Object = Nothing

    ' Offset MDI
    Private _offsetMDIX As Decimal = Nothing 'posizione orizzontale della form
    ''' <summary>
    ''' Both offsets are added to the title-bar height and border width given to the rescaler. They
    ''' are forced to 0 when the form is not hosted in an MDI container.
    ''' </summary>
    Private _offsetMDIY As Decimal = Nothing 'posizione verticale della form

#Region "ROUTINE DI INIT"
    ''' <summary>
    ''' codiceProdotto chooses which variants the grid lists. descrizioneProdotto is the encoded
    ''' string this form edits and sends back to chiamante, which must be an A012_Scontrino for the
    ''' sync calls to work.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, _
                ByVal contenitoreMDI As Form, _
                ByVal offsetMDIX As Decimal, _
                ByVal offsetMDIY As Decimal, _
                ByVal codiceProdotto As String, _
                ByVal descrizioneProdotto As String)

        ' A failure in any step below is shown through MSG_ERR, and the form stays partly set up
        ' instead of the constructor failing.
        Try
            ' Chiamata richiesta dalla finestra di progettazione.
            InitializeComponent()

            ' valorizzazioni
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me

                ' impostazione dimensioni manuali (da designer)
                .Width = 432
                .Height = 580

                ' impostazione font
                .Font = New Font(.Font.FontFamily, 8.25D, .Font.Style)

                ' impostazione posizione
                .Location = New Point(78, 108)

                ' settaggio nella diretto del parent se chiamato dall'interno dell'MDI
                If Not (IsNothing(._contenitoreMDI)) Then
                    .MdiParent = ._contenitoreMDI
                Else ' altrimenti nessuno scostamento
                    ' Without an MDI parent the offsets are zeroed, so the rescaler does not shift
                    ' the form for a container that is not there.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' The rescaler gets a 1024x768 reference size and the same 432x580 form size set
            ' above, so both pairs must be changed together if the layout is resized.
            _CLSrescaleForm = New GestioneRidimensionamentoForm(Me, _
                                                    1024, _
                                                    768, _
                                                    _VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                                                    _VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                                                    _VG_SCALING_bordoHeightFTW, _
                                                    _VG_SCALING_offsetFonts, _
                                                    _VG_SCALING_antisbordo, _
                                                    432, _
                                                    580)

            ' caricamento immagini
            CaricaImmagini()

            ' caricamento testi
            CaricaTesti()

            ' admin mode
            If _VG_errMode = Values.ErrorMode.DEBUG Then
                ' ADMIN...
            End If

            ' recupero codice prodotto e memorizzato sul form
            With Me
                ' The product code must be stored before FillGrid, which sends it as @code. The
                ' description must be stored before VisualizzaDescrizione, which parses it.
                ._codiceProdotto = codiceProdotto
                ._descrizioneProdotto = descrizioneProdotto

                ._ds = New DataSet

                FillGrid()
                ' Binding after the first fill shows the rows already loaded. Later refills go
                ' into the same table, so the grid follows them without rebinding.
                ._dgvVarianti.DataSource = ._tbVarianti
                ._dgvVarianti.VerticalScrollBarWidthSet(35)

                VisualizzaDescrizione()
            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Carica immagini
    ''' LOAD IMG
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaImmagini()
        Try
            With Me
            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Carica testi (caption, intestazioni campi)
    ''' LOAD SELECT LANG
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaTesti()
        Try
            With Me
                .Text = "   Selezione Varianti..."
            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
#End Region

#Region "EVENTI DELLA FORM"
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Releases the rescaler and calls Clean_GC. A False result is turned into an exception so it
    ''' is reported through MSG_ERR like any other error.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' chiusura elementi form
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' gestione memoria
            If Not Clean_GC() Then
                Throw New Exception(ERROR_CLEAR_HM)
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
#End Region

#Region "EVENTI DEI SINGOLI CONTROLLI"
    ''' <summary>
    ''' annulla la form (CHIUSURA)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub bnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try


            ' Closing raises FormClosed, where the rescaler is disposed.
            Me.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
#End Region

#Region "LOGICA DELLA FORM"
    ''' <summary>
    ''' _descrizioneProdotto is the working copy of the encoded description; every edit replaces it
    ''' as a whole.
    ''' </summary>
    Private _codiceProdotto As String = ""
    Private _descrizioneProdotto As String = ""
    Private _da As SqlDataAdapter
    Private _ds As DataSet
    Private _conn As SqlConnection

    ''' <summary>
    ''' Filled in place by FillGrid and bound to the grid. Because of this it is emptied before each
    ''' reload, or rows would appear twice.
    ''' </summary>
    Private _tbVarianti As New DataTable("RESULT")

    ''' <summary>
    ''' Loads the product's variants through SP_VARIANTI_SELECT_BY_CODPRODOTTO. The shared _conn is
    ''' created once and reused, and its connection string is set again on every call. It is handed
    ''' to CheckConnection in Finally, also when the query fails.
    ''' </summary>
    Private Sub FillGrid()
        Dim cmd As SqlCommand = Nothing

        Try
            ' recupero connessione sulla quale fare le query
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = getStringConnection(Values.Applicativo.Basista)
            _conn.Open()

            ' preparazione command
            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_VARIANTI_SELECT_BY_CODPRODOTTO"
                .CommandType = CommandType.StoredProcedure

                ' imposto eventuali parametri - CODICE
                AddParameter(cmd, "@code", ParameterDirection.Input, _codiceProdotto, SqlDbType.NChar, 16)
            End With

            ' carico i dati
            _da = New SqlDataAdapter(cmd)
            ' DataAdapter.Fill adds rows to what the table already holds, so callers clear
            ' _tbVarianti.Rows before a reload.
            _da.Fill(_tbVarianti)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

    Private Function GetDenominazioneVariante(ByVal codiceVariante As String) As String
        Dim conn As New SqlConnection
        Dim denominazione As String = ""

        Try
            conn.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Basista)
            conn.Open()

            ' preparazione parametri
            Dim sqlPars(1) As SqlParameter
            sqlPars(0) = ElriTor.GestioneDB.GetPar__IN("@codice", codiceVariante, SqlDbType.NChar, 16)
            sqlPars(1) = ElriTor.GestioneDB.GetPar_OUT("@denominazione", "", SqlDbType.VarChar, 200)

            ' chiamata alla SP
            ElriTor.GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_VARIANTI_GET_DENOMINAZIONE_BY_CODICE", sqlPars, 0)

            ' recupero il risultato
            If Not IsDBNull(sqlPars(1).Value) Then
                denominazione = CType(sqlPars(1).Value, String)
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            ElriTor.GestioneDB.DestroyConnection(conn)
        End Try

        Return denominazione
    End Function
    Private Function GetVariazionePositivaVariante(ByVal codiceVariante As String) As Decimal
        Dim conn As New SqlConnection
        Dim variazione As Decimal = 0

        Try
            conn.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Basista)
            conn.Open()

            ' preparazione parametri
            Dim sqlPars(1) As SqlParameter
            sqlPars(0) = ElriTor.GestioneDB.GetPar__IN("@codice", codiceVariante, SqlDbType.NChar, 16)
            sqlPars(1) = ElriTor.GestioneDB.GetPar_OUT("@variazionePOS", 0, SqlDbType.Float, 0)

            ' chiamata alla SP
            ElriTor.GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_VARIANTI_GET_VARIAZIONEPOS_BY_CODICE", sqlPars, 0)

            ' recupero il risultato
            If Not IsDBNull(sqlPars(1).Value) Then
                variazione = CType(sqlPars(1).Value, Decimal)
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            ElriTor.GestioneDB.DestroyConnection(conn)
        End Try

        Return variazione
    End Function
    Private Function GetVariazioneNegativaVariante(ByVal codiceVariante As String) As Decimal
        Dim conn As New SqlConnection
        Dim variazione As Decimal = 0

        Try
            conn.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Basista)
            conn.Open()

            ' preparazione parametri
            Dim sqlPars(1) As SqlParameter
            sqlPars(0) = ElriTor.GestioneDB.GetPar__IN("@codice", codiceVariante, SqlDbType.NChar, 16)
            sqlPars(1) = ElriTor.GestioneDB.GetPar_OUT("@variazioneNEG", 0, SqlDbType.Float, 0)

            ' chiamata alla SP
            ElriTor.GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_VARIANTI_GET_VARIAZIONENEG_BY_CODICE", sqlPars, 0)

            ' recupero il risultato
            If Not IsDBNull(sqlPars(1).Value) Then
                variazione = CType(sqlPars(1).Value, Decimal)
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            ElriTor.GestioneDB.DestroyConnection(conn)
        End Try

        Return variazione
    End Function

    ''' <summary>
    ''' Rebuilds the label text from _descrizioneProdotto. Each segment after the first is read by
    ''' fixed positions: 1-16 code, 17 sign, 18 counter digit, and 19-23 amount, split into three
    ''' digits of units and two of cents. A non-numeric character in those positions raises, and the
    ''' label keeps its previous text.
    ''' </summary>
    Private Sub VisualizzaDescrizione()
        Try
            ' preparazione descrizione
            Dim descrizioneComposta As String() = _descrizioneProdotto.Split("§"c)
            Dim descrizioneCompostaFormattata As String = ""
            If Not (IsNothing(descrizioneComposta)) Then
                For i As Integer = 0 To UBound(descrizioneComposta)
                    If i = 0 Then ' la prima posizione contiene la descrizione senza varianti
                        ' Starting at character 2 drops the first character of the base text from
                        ' what is shown.
                        descrizioneCompostaFormattata = Mid(descrizioneComposta(0), 2)
                    Else ' mentre le successive contengono i codici delle varianti gestite da scegliere
                        ' COD_VAR + SEGNO + CONTATORE + VARIAZIONEPOS/VARIAZIONENEG

                        ' DESCRIZIONE VARIANTE
                        Dim denominazione As String = GetDenominazioneVariante(Mid(descrizioneComposta(i), 1, 16))

                        ' COUNTER
                        Dim counter As Integer = Mid(descrizioneComposta(i), 18, 1)

                        ' SEGNO
                        If Mid(descrizioneComposta(i), 17, 1) = "-" Then
                            ' A '-' at position 17 turns the stored digit into a negative count;
                            ' for example, '-2' gives -2.
                            counter = 0 - counter
                        End If

                        ' VARIAZIONE (quella che effetivamente finisce in descrizione)
                        Dim variazione As Decimal = (Mid(descrizioneComposta(i), 19, 3)) + _
                                                    (CDec(Mid(descrizioneComposta(i), 22, 2)) / 100)
                        ' Worked example: amount '00150' gives 001 + 50/100 = 1.50. With counter
                        ' -2 the amount becomes -1.50, and the line reads '-- name (-1.50 €)'.
                        If counter < 0 Then
                            variazione = -variazione
                        End If

                        ' formattazione
                        If Not (denominazione = "") Then
                            ' Each unit of the counter is drawn as one '+', or one '-' in the
                            ' negative branch. The amount is appended only when it is not zero,
                            ' and a counter of 0 shows the bare name.
                            If counter > 0 Then
                                Dim variazioneFormatted As String = IIf(variazione <> 0, " (+" & Format(variazione, "0.00") & " €)", "")
                                descrizioneCompostaFormattata &= vbNewLine & "      " & New String("+"c, counter) & " " & denominazione & variazioneFormatted

                            ElseIf counter = 0 Then
                                descrizioneCompostaFormattata &= vbNewLine & "      " & denominazione

                            Else
                                Dim variazioneFormatted As String = IIf(variazione <> 0, " (" & Format(variazione, "0.00") & " €)", "")
                                descrizioneCompostaFormattata &= vbNewLine & "      " & New String("-"c, 0 - counter) & " " & denominazione & variazioneFormatted
                            End If
                        End If
                    End If
                Next
            End If

            ' visualizza descrizione
            _lblDescrizione.Text = descrizioneCompostaFormattata

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Raises (aggiungi True) or lowers the counter of one variant, keeping it within -3..3. A
    ''' variant not yet present gets a new segment at +1 or -1 with the amount for one unit. A
    ''' variant already present is rewritten in place with the amount scaled by the counter, and it
    ''' is dropped when the counter reaches 0.
    ''' </summary>
    Private Sub ModificaVarianti(ByVal codiceVariante As String, ByVal aggiungi As Boolean)
        Try
            ' preparazione descrizione
            Dim descrizioneComposta As String() = _descrizioneProdotto.Split("§"c)

            ' cerco nella stringa dell'articolo se è già presente la variante
            Dim index As Integer = -1

            ' ciclo per trovare l'indice della variante
            If Not (IsNothing(descrizioneComposta)) Then
                ' The search starts at 1 because segment 0 is the base text. Codes are compared
                ' trimmed, so padding inside the stored 16 characters does not affect the match.
                For i As Integer = 1 To UBound(descrizioneComposta)
                    If Mid(descrizioneComposta(i), 1, 16).Trim = codiceVariante.Trim Then
                        index = i
                        Exit For
                    End If
                Next
            End If

            ' verifico se la variante era già contenuta nella descrizione o se devo inserirla
            If index = -1 Then
                ' è la prima volta che la aggiungo quindi deve avere contatore 1
                Dim valore As String = "§"

                ' COD_VAR + SEGNO + CONTATORE + VARIAZIONEPOS/VARIAZIONENEG
                valore &= ElriTor.GestioneStringhe.UniformaStringa(codiceVariante.Trim, 16, True)
                ' The new segment is '§' + 16-character code + '+1' or '-1' + amount × 100,
                ' rounded and formatted to five digits; for example, 0.75 becomes '00075'.
                If aggiungi Then
                    valore &= "+1"
                    Dim variazione As Decimal = GetVariazionePositivaVariante(codiceVariante)
                    valore &= Format(Math.Round(variazione * 100, 0), "00000")
                Else
                    valore &= "-1"
                    Dim variazione As Decimal = GetVariazioneNegativaVariante(codiceVariante)
                    valore &= Format(Math.Round(variazione * 100, 0), "00000")
                End If

                ' aggiungo il valore
                _descrizioneProdotto &= valore

            Else ' è già presente ed è identificata dall'index
                ' recupero il contatore che ho inserito fin'ora
                Dim contatore As Integer = Mid(descrizioneComposta(index), 18, 1)
                If Mid(descrizioneComposta(index), 17, 1) = "-" Then
                    contatore = -contatore
                End If

                ' aggiorno il contatore
                If aggiungi Then
                    contatore += 1
                Else
                    contatore -= 1
                End If

                ' Limiting the count to -3..3 keeps it to one digit, which the fixed position 18
                ' of the layout requires. Going past either limit leaves the string untouched.
                Select Case contatore
                    Case Is < -3
                        ' SUPERATO IL LIMITE INFERIORE
                        Exit Sub
                    ' contatore.ToString already carries the '-'. Example: a negative variation of
                    ' 0.50 at counter -2 stores '-2' and 0.50 × 100 × 2 = 100 as '00100'. This is
                    ' read back as 1.00 and shown as -1.00.
                    Case -3 To -1
                        ' COD_VAR + SEGNO + CONTATORE + VARIAZIONEPOS/VARIAZIONENEG
                        Dim valore As String = ElriTor.GestioneStringhe.UniformaStringa(codiceVariante.Trim, 16, True)
                        valore &= contatore.ToString
                        Dim variazione As Decimal = GetVariazioneNegativaVariante(codiceVariante)
                        valore &= Format(Math.Round(variazione * 100 * -contatore, 0), "00000")

                        ' sostituisco il valore nella posizione
                        descrizioneComposta(index) = valore

                        ' ricostruisco la stringa rispettando l'ordine degli elementi (PER ORA)
                        _descrizioneProdotto = descrizioneComposta(0)
                        ' The segments are rejoined with '§' in their original order. The replaced
                        ' segment has no leading '§' because the join supplies it.
                        For i As Integer = 1 To UBound(descrizioneComposta)
                            _descrizioneProdotto &= "§" & descrizioneComposta(i)
                        Next

                    ' Back at zero: the segment is left out of the rebuilt string, so the variant
                    ' disappears from the description.
                    Case 0
                        ' ricostruisco la stringa rispettando l'ordine degli elementi (PER ORA)
                        _descrizioneProdotto = descrizioneComposta(0)
                        For i As Integer = 1 To UBound(descrizioneComposta)
                            If Not (i = index) Then
                                _descrizioneProdotto &= "§" & descrizioneComposta(i)
                            End If
                        Next

                    ' Positive counts need an explicit '+' because ToString adds no sign. For
                    ' example, a positive variation of 1.20 at counter 3 stores '+3' and '00360'.
                    Case 1 To 3
                        ' COD_VAR + SEGNO + CONTATORE + VARIAZIONEPOS/VARIAZIONENEG
                        Dim valore As String = ElriTor.GestioneStringhe.UniformaStringa(codiceVariante.Trim, 16, True)
                        valore &= "+" & contatore.ToString
                        Dim variazione As Decimal = GetVariazionePositivaVariante(codiceVariante)
                        valore &= Format(Math.Round(variazione * 100 * contatore, 0), "00000")

                        ' sostituisco il valore nella posizione
                        descrizioneComposta(index) = valore

                        ' ricostruisco la stringa rispettando l'ordine degli elementi (PER ORA)
                        _descrizioneProdotto = descrizioneComposta(0)
                        For i As Integer = 1 To UBound(descrizioneComposta)
                            _descrizioneProdotto &= "§" & descrizioneComposta(i)
                        Next

                    Case Is > 3
                        ' SUPERATO IL LIMITE SUPERIORE
                        Exit Sub

                End Select
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles a variant. If it is absent, a '+1' segment with one unit of the positive variation
    ''' is appended. If it is present, its segment is removed whatever its counter.
    ''' </summary>
    Private Sub AggiungiRimuoviVarianti(ByVal codiceVariante As String)
        Try
            ' preparazione descrizione
            Dim descrizioneComposta As String() = _descrizioneProdotto.Split("§"c)

            ' cerco nella stringa dell'articolo se è già presente la variante
            Dim index As Integer = -1

            ' ciclo per trovare l'indice della variante
            If Not (IsNothing(descrizioneComposta)) Then
                For i As Integer = 1 To UBound(descrizioneComposta)
                    If Mid(descrizioneComposta(i), 1, 16).Trim = codiceVariante.Trim Then
                        index = i
                        Exit For
                    End If
                Next
            End If

            ' verifico se la variante era già contenuta nella descrizione o se devo inserirla
            If index = -1 Then
                ' è la prima volta che la aggiungo quindi deve avere contatore 1
                Dim valore As String = "§"

                ' COD_VAR + SEGNO + CONTATORE + VARIAZIONEPOS/VARIAZIONENEG
                valore &= ElriTor.GestioneStringhe.UniformaStringa(codiceVariante.Trim, 16, True)
                valore &= "+1"
                Dim variazione As Decimal = GetVariazionePositivaVariante(codiceVariante)
                valore &= Format(Math.Round(variazione * 100, 0), "00000")

                ' aggiungo il valore
                _descrizioneProdotto &= valore

            Else ' è già presente ed è identificata dall'index
                ' NON NE PRENDO IN CONSIDERAZIONE LA PRESENZA QUINDI ALLA VARIANTE GIA' PRESENTE...
                ' NON LA INSERISCO E LA RIMUOVO

                ' ricostruisco la stringa rispettando l'ordine degli elementi (PER ORA)
                _descrizioneProdotto = descrizioneComposta(0)
                ' The rebuild matches ModificaVarianti's zero case: every segment except the found
                ' one is kept, in order.
                For i As Integer = 1 To UBound(descrizioneComposta)
                    If Not (i = index) Then
                        _descrizioneProdotto &= "§" & descrizioneComposta(i)
                    End If
                Next

            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Handles clicks and double-clicks on the grid's cells, acting on the variant whose code sits
    ''' in Column5. Column 0 lowers, column 2 raises and column 3 toggles; other columns do nothing.
    ''' Each branch edits the string, redraws the label and syncs the caller, in that order.
    ''' </summary>
    Private Sub _dgvVarianti_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles _dgvVarianti.CellContentClick, _dgvVarianti.CellContentDoubleClick
        Try
            ' estrazione riga selezionata
            Dim strDescrizione As String = _dgvVarianti.Rows(e.RowIndex).Cells("Column5").Value.TRIM

            ' The column indexes are positional, so reordering the designer's columns changes
            ' which action a cell triggers.
            Select Case e.ColumnIndex
                Case 2 ' SE E' IL COSI' DETTO "POSITIVO" (SIMBOLO +)
                    ' si aggiunge un +
                    ModificaVarianti(strDescrizione, True)
                    VisualizzaDescrizione()
                    SINCRONIZZA_SCONTRINO()

                Case 0 ' SE E' IL COSI' DETTO "NEGATIVO" (SIMBOLO -)
                    ' si aggiunge un -
                    ModificaVarianti(strDescrizione, False)
                    VisualizzaDescrizione()
                    SINCRONIZZA_SCONTRINO()

                Case 3
                    ' si aggiunge e si toglie quidi non ha connotazione + o -
                    AggiungiRimuoviVarianti(strDescrizione)
                    VisualizzaDescrizione()
                    SINCRONIZZA_SCONTRINO()

            End Select

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Pushes the current encoded string into the caller. The cast needs _chiamante to be an
    ''' A012_Scontrino; otherwise the error is shown and nothing is sent.
    ''' </summary>
    Private Sub SINCRONIZZA_SCONTRINO()
        Try
            CType(_chiamante, A012_Scontrino).ImpostaDescrizioneArticoloCorrente(_descrizioneProdotto)

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' On Enter, creates a variant named after the typed text, unless a listed row has the same
    ''' DENOMINAZIONE compared without regard to case. It then reloads the grid and adds the new
    ''' code at +1.
    ''' </summary>
    Private Sub _txtInsertOnFly_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtInsertOnFly.KeyUp
        Try
            If e.KeyCode = Keys.Return Then ' ENTER
                ' controllo se esiste già
                If (_txtInsertOnFly.Text.Trim) <> "" Then
                    If Not (IsNothing(_tbVarianti)) Then
                        For i As Integer = 0 To _tbVarianti.Rows.Count - 1
                            If _tbVarianti.Rows(i)("DENOMINAZIONE").ToString.ToUpper = _txtInsertOnFly.Text.Trim.ToUpper Then
                                MSG_INFO("Variante già presente", True)
                                Exit Sub
                            End If
                        Next
                    End If

                    ' inserisco nel db
                    Dim codiceVariante As String = InserisciEntitaNelDB(_txtInsertOnFly.Text.Trim, _codiceProdotto)

                    ' aggiorno la griglia
                    _tbVarianti.Rows.Clear()
                    ' If InserisciEntitaNelDB throws, the catch below skips this reload and
                    ' everything after it, so the string and caller stay unchanged.
                    FillGrid()

                    ' aggiorno l'interfaccia per poi sincronizzare i dati
                    ModificaVarianti(codiceVariante, True)
                    VisualizzaDescrizione()
                    SINCRONIZZA_SCONTRINO()

                    ' resetto testo di ingresso
                    _txtInsertOnFly.Text = ""

                    ' gestione utenza
                    _bnAnnulla.Focus()
                End If
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Any text left in the box is discarded when it loses focus, including when focus moves to
    ''' _bnAnnulla after an insert.
    ''' </summary>
    Private Sub _txtInsertOnFly_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtInsertOnFly.LostFocus
        Try
            _txtInsertOnFly.Text = ""

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the on-screen keyboard modally with the text box passed in. After the dialog is closed
    ''' and disposed, the text box is read back. Non-blank text is inserted and added at +1 as in
    ''' the Enter path, but without the name check against the grid rows.
    ''' </summary>
    Private Sub _btnKeyboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnKeyboard.Click
        Try
            ' apro una finestra con tastiera per inserire quel che voglio...
            Dim keyboard As New V014_CommonKeyboard(_chiamante, Nothing, Decimal.Zero, Decimal.Zero, _txtInsertOnFly.Text, "", _txtInsertOnFly, 0)
            With keyboard
                .ShowDialog()

                ' dispose della form
                .Dispose()
            End With
            keyboard = Nothing

            If (_txtInsertOnFly.Text.Trim) <> "" Then
                ' inserisco nel db
                Dim codiceVariante As String = InserisciEntitaNelDB(_txtInsertOnFly.Text.Trim, _codiceProdotto)

                ' aggiorno la griglia
                _tbVarianti.Rows.Clear()
                FillGrid()

                ' aggiorno l'interfaccia per poi sincronizzare i dati
                ModificaVarianti(codiceVariante, True)
                VisualizzaDescrizione()
                SINCRONIZZA_SCONTRINO()

                ' resetto testo di ingresso
                _txtInsertOnFly.Text = ""

                ' gestione utenza
                _bnAnnulla.Focus()
            End If

            ' gestione utenza
            _bnAnnulla.Focus()

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Public Function InserisciEntitaNelDB(ByVal denominazione As String, ByVal codiceProdotto As String) As String
        Dim nuovoCodice As String = ""
        Dim conn As New SqlConnection

        Try
            conn.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.Basista)
            conn.Open()

            ' preparazione parametri
            Dim sqlPars(7) As SqlParameter
            sqlPars(0) = ElriTor.GestioneDB.GetPar__IN("@key", ElriTor.AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
            sqlPars(1) = ElriTor.GestioneDB.GetPar__IN("@keyaz", ElriTor.AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            sqlPars(2) = ElriTor.GestioneDB.GetPar_OUT("@codiceVariante", "", SqlDbType.NChar, 16)
            sqlPars(3) = ElriTor.GestioneDB.GetPar__IN("@DENOMINAZIONE", denominazione, SqlDbType.VarChar, 200)
            sqlPars(4) = ElriTor.GestioneDB.GetPar__IN("@UTENTE", _VG_UTENTE_codice, SqlDbType.NChar, 16)
            sqlPars(5) = ElriTor.GestioneDB.GetPar__IN("@DATAULTIMOAGGIORNAMENTO", DateTime.Now, SqlDbType.SmallDateTime, 0)
            sqlPars(6) = ElriTor.GestioneDB.GetPar__IN("@ELIMINATO", 0, SqlDbType.Bit, 0)
            sqlPars(7) = ElriTor.GestioneDB.GetPar__IN("@codiceProdotto", codiceProdotto, SqlDbType.NChar, 16)

            ' chiamata alla SP
            ElriTor.GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_VARIANTI_INSERT_ONFLY", sqlPars, 0)

            ' recupero il risultato
            nuovoCodice = sqlPars(2).Value.ToString.Trim

        Catch ex As Exception
            ' Unlike the other helpers, errors are rethrown. The caller's catch then stops before
            ' the grid reload and the ModificaVarianti call.
            Throw ex
        Finally
            ElriTor.GestioneDB.DestroyConnection(conn)
        End Try

        Return nuovoCodice
    End Function

#End Region

End Class
