' Shows, in a read-only grid, the articles that a stored procedure returns for the barcode and
' price list passed to the constructor, and lets the user pick one by clicking its row. The
' constructor installs the grid style before FillGrid binds the TESTATE table, so the column
' mappings apply to the loaded data. A click reads the row's codes and compares them with the
' scanned barcode, split at 13 characters. When they differ, the user is asked whether to store
' the extra characters through UpdateBarcodeUscitaByCodArticolo. After a successful click the form
' closes, and the chosen code is read through CodiceArticolo.
Imports System.ComponentModel
Imports ElriTor
Imports ElriTor.Values
Public Class B011_ListaArticoliEdicola


    ''' <summary>
    ''' ''Dichiarazione variabili per gestione screen controller
    ''' </summary>
    ''' <remarks></remarks>
    Dim _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing
    ' nome formChiamate i metodi per i log
    Private Const NOMEFORM As String = "B011_ListaArticoliEdicola"
    ' prefisso utilizzato per la gestione dei messaggi di errore
    Private Const MSGPREFX As String = "0904"

    ' finestra contenitore dell'applicazione
    '
    Dim _contenitoreMDI As Form = Nothing

    ' finestra chiamante
    '
    Dim _chiamante As Form = Nothing

    ''' <summary>
    ''' //offset utilizzato per il riposizionamento e ridimensionamento
    ''' </summary>
    ''' <remarks></remarks>
    Dim _offsetMDIX As Decimal = 0
    Dim _offsetMDIY As Decimal = 0


    ''' <summary>
    ''' //TABELLE UTILIZZATE NEL FORM
    ''' </summary>
    ''' <remarks></remarks>
    Const TESTATE = "TESTATE"


    ' data set temporaneo caricato dalle varie query effettuate
    '
    Dim _ds As DataSet
    Dim _da As SqlClient.SqlDataAdapter
    Dim _conn As SqlClient.SqlConnection

    Dim _codart As String
    Dim _codebarcode As String
    Dim _codListinoOpzionato As String
    Dim _barcodeuscita As String

    ''' <summary>
    ''' Saves the caller, the MDI container and the offsets, fixes size and position, builds the
    ''' rescale helper, and then stores the barcode and price list before loading the grid. Any
    ''' exception is reported through MSG_ERR rather than thrown, so the caller still gets a form,
    ''' possibly with an empty grid.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal codebarcode As String, ByVal codlistino As String)
        MyBase.New()

        '
        '---------------------------------------------------
        ' NOTA BENE
        '---------------------------------------------------
        Try
            ' chiamata richiesta da Windows Form designer
            InitializeComponent()


            '
            '---------------------------------------------------
            ' ISTRUZIONI DA INSERIRE DOPO 'INITIALIZECOMPONENT'
            '---------------------------------------------------
            '   VEDERE ESEMPIO .ITEMPLATE
            '   

            ' Add any initialization after the InitializeComponent() call

            '
            '---------------------------------------------------
            ' SPOSTAMENTO RELATIVO DELLA FINESTRA
            '---------------------------------------------------
            '
            FormattaGriglia()

            ' FormattaGriglia has already run at this point, so a style mapped to TESTATE exists
            ' before FillGrid binds a table of that name.
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me

                ' These 976x521 dimensions are the same design size passed as the last two
                ' arguments to GestioneRidimensionamentoForm, with 1024x768 given as the reference
                ' screen.
                .Width = 976
                .Height = 521


                ' Rebuilds the font at 8.25 points while keeping its family and style, so
                ' rescaling always starts from the same base size.
                .Font = New System.Drawing.Font(.Font.FontFamily, System.Convert.ToSingle(8.25D), .Font.Style)

                .Location = New System.Drawing.Point(24, 108)

                'Associo la form al contenitore MDI solo se questa non nulla
                '
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Without an MDI container the offsets are zeroed, so the rescale helper built
                    ' next adds nothing to the title height and border width.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0

                End If

            End With
            '
            '---------------------------------------------------
            'END SPOSTAMENTO RELATIVO DELLA FINESTRA
            '---------------------------------------------------

            '
            ' ISTANZIO L'OGGETTO PER LA GESTIONE DEGLI SCREEN CONTORLLER
            '	
            _CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 976, 521)


            '
            ' carica immagini da visualizzare sui controlli 
            '
            Call CaricaImmagini()

            '
            ' carica nomenclatura specifica dai dataset verso variabili UTIL (opzionale)
            '
            Call CaricaTesti()

            '
            ' imposta le variabili per la gestione errori specifica del modulo
            '
            If _VG_errMode = Values.ErrorMode.ProductionMode Then

            End If

            '
            '---------------------------------------------------
            ' ISTRUZIONI DA INSERIRE DOPO QUI
            '---------------------------------------------------
            '


            '
            ' SCARICO DAL DB TUTTE LE INFORMAZIONI NECESSARIE AL FORM
            '
            _ds = New DataSet

            ' Starts empty, so CodiceArticolo returns an empty string unless a row click
            ' completes.
            _codart = ""
            _barcodeuscita = ""

            ' Must be assigned before FillGrid, which sends both values as procedure parameters;
            ' the click handler and the update also read _codebarcode later.
            _codebarcode = codebarcode
            _codListinoOpzionato = codlistino


            FillGrid()
        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' // ROUTINE UTILIZZATA PER DEFINIRE LO STILE DELLA GRIGLIA DEI DETTAGLI
    ''' // DI SCARICO
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FormattaGriglia()
        ' Builds one table style for TESTATE with eight read-only columns and replaces any style
        ' already on the grid. The MappingName values must match the column names returned by the
        ' stored procedure, or those columns do not show.
        Dim Tb1 As DataGridTableStyle
        Dim cs13 As DataGridTextBoxColumn
        Dim cs14 As DataGridTextBoxColumn
        Dim cs15 As DataGridTextBoxColumn
        Dim cs16 As DataGridTextBoxColumn
        Dim cs17 As DataGridTextBoxColumn
        Dim cs18 As DataGridTextBoxColumn
        Dim cs19 As DataGridTextBoxColumn

        Try

            '
            '****** DDT
            '
            Tb1 = New DataGridTableStyle
            With Tb1
                .MappingName = TESTATE
            End With

            StileGrigliaGeneralizzato(Tb1)


            cs14 = New DataGridTextBoxColumn
            With cs14
                ' A zero width hides CODARTICOLO on screen but keeps it in the bound row, where
                ' the MouseDown handler reads it.
                .Width = 0
                .HeaderText = "CODARTICOLO"
                .MappingName = "CODARTICOLO"
                .ReadOnly = True
            End With
            Tb1.GridColumnStyles.Add(cs14)

            cs19 = New DataGridTextBoxColumn
            With cs19
                .Width = 95
                .HeaderText = "DATAPUBBLICAZIONE"
                .MappingName = "DATAPUBBLICAZIONE"
                .ReadOnly = True
                .Alignment = HorizontalAlignment.Center
            End With
            Tb1.GridColumnStyles.Add(cs19)

            cs15 = New DataGridTextBoxColumn
            With cs15
                .Width = 300
                .HeaderText = "DENOMINAZIONE"
                .MappingName = "DENOMINAZIONE"
                .ReadOnly = True
            End With
            Tb1.GridColumnStyles.Add(cs15)

            cs18 = New DataGridTextBoxColumn
            With cs18
                .Width = 180
                .HeaderText = "SOTTOTITOLO"
                .MappingName = "SOTTOTITOLO"
                .ReadOnly = True
            End With
            Tb1.GridColumnStyles.Add(cs18)

            cs13 = New DataGridTextBoxColumn
            With cs13
                .Width = 130
                .HeaderText = "BARCODE"
                .MappingName = "BARCODE"
                .ReadOnly = True
                .Alignment = HorizontalAlignment.Center
            End With
            Tb1.GridColumnStyles.Add(cs13)

            cs17 = New DataGridTextBoxColumn
            With cs17
                .Width = 75
                .HeaderText = "BARCODEUSCITA"
                .MappingName = "BARCODEUSCITA"
                .ReadOnly = True
                .Alignment = HorizontalAlignment.Center
            End With
            Tb1.GridColumnStyles.Add(cs17)

            cs16 = New DataGridTextBoxColumn
            With cs16
                .Width = 75
                .HeaderText = "PREZZO"
                .MappingName = "PREZZO"
                .ReadOnly = True
                .Alignment = HorizontalAlignment.Right
            End With
            Tb1.GridColumnStyles.Add(cs16)

            ' The variable cs13 is reused here, but New creates a separate column object, so the
            ' BARCODE column added earlier is unaffected.
            cs13 = New DataGridTextBoxColumn
            With cs13
                .Width = 45
                .HeaderText = "GIACENZA"
                .MappingName = "GIACENZA"
                .ReadOnly = True
                .Alignment = HorizontalAlignment.Right
            End With
            Tb1.GridColumnStyles.Add(cs13)

            ' Clearing first leaves exactly one style on the grid, even if this routine runs more
            ' than once.
            _gridData.TableStyles.Clear()
            _gridData.TableStyles.Add(Tb1)

        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally

        End Try
    End Sub


    ''' <summary>
    ''' //LA SUB CARICA NEI PULSANTI GLI ICONCINE IMPOSTATE NELLE LIBRERIE
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaImmagini()

        Try
            With Me

            End With

        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' //LA SUB CARICA NEI PULSANTI E NELLE ETICHETTE I TESTI PRESENI NEL DB 
    ''' //DEFINITI NELLA CLASSE VALUES
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaTesti()

        Try
            With Me

            End With

        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' //GESTIONE CHIUSURA FINESTRA E RIPRISTINO MENU
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try


        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' //GESTIONE TEMINIE ELEBORAZIONE QUERY E RILASCIO RISORSE
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try


            '
            ' INSERIRE QUI PER LA SCARICO DI EVENTUALI MALLOCHI
            '

            'NOTA: la bind dello schermo deve essere prima del clean poiche l'oggetto si guarda
            'alcune librerie di sistema per girare
            'N.B Metterlo sempre in aggiunta al componente
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing


            ' A False result from Clean_GC becomes an exception that MSG_ERR reports; the form has
            ' already closed, so this cannot stop the close.
            If Not Clean_GC() Then Throw New Exception(ERROR_CLEAR_HM)

        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            ' Both values are cleared before closing, so after a cancel CodiceArticolo reports an
            ' empty code.
            _codart = ""
            _barcodeuscita = ""
            Me.Close()
        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Holds the CODARTICOLO of the clicked row and stays readable after the form closes. It is
    ''' empty if no row was clicked, if the user cancelled, or if the update failed.
    ''' </summary>
    Public ReadOnly Property CodiceArticolo() As String
        Get
            Return _codart
        End Get

    End Property

    ''' <summary>
    ''' Opens a new connection and runs SP_GET_LISTA_BARCODE_FOR_EDICOLA with the stored barcode and
    ''' price list. It loads the result into TESTATE inside _ds and binds that table to the grid.
    ''' The local _conn hides the field of the same name.
    ''' </summary>
    Private Sub FillGrid()
        Dim _conn As SqlClient.SqlConnection
        Dim _cmd As SqlClient.SqlCommand = Nothing

        _conn = Nothing
        Try
            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection

            End If
            _conn.ConnectionString = getStringConnection

            _conn.Open()

            _cmd = _conn.CreateCommand()
            With _cmd
                .CommandText = "SP_GET_LISTA_BARCODE_FOR_EDICOLA"   'NOME DELLA PROCEDURA
                .CommandType = _
                    CommandType.StoredProcedure

                ' The full scanned barcode is sent, including any characters past the 13th; the
                ' click handler splits it only afterwards.
                AddParameter(_cmd, "@codebarcode", ParameterDirection.Input, _codebarcode, SqlDbType.NChar, 20)
                AddParameter(_cmd, "@codlistino", ParameterDirection.Input, _codListinoOpzionato, SqlDbType.NChar, 16)

            End With



            _da = New SqlClient.SqlDataAdapter(_cmd)

            ' The old table is removed first so that a repeated load replaces the rows instead of
            ' merging into the earlier result.
            If _ds.Tables.Contains(TESTATE) Then _ds.Tables.Remove(TESTATE)
            _da.Fill(_ds, TESTATE)
            ' The DataTable itself is bound, and the MouseDown handler relies on that by checking
            ' the DataSource type name before casting.
            _gridData.DataSource = _ds.Tables(TESTATE)

        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ' Placed in Finally so the connection is handed to CheckConnection whether the load
            ' succeeded or failed.
            CheckConnection(_conn)
        End Try
    End Sub

    Private Sub _gridData_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridData.MouseDown
        Dim errCode As Short = 0
        Try
            ' Reset on every click so a value from an earlier click cannot reach the update.
            _barcodeuscita = ""

            Dim [object] As DataGrid.HitTestInfo = _gridData.HitTest(e.X, e.Y)
            Dim i As Integer = [object].Row

            ' A column of -1 means the hit test found no cell column, for example a click on the
            ' row header area, so the click is ignored.
            If [object].Column = (-1) Then Exit Sub

            Dim dt As New DataTable

            ' VISUALIZZAZIONE RECORD GRIGLIA SCARICO
            If _gridData.DataSource.GetType.ToString.Equals("System.Data.DataTable") Then

                dt = (CType(_gridData.DataSource, DataTable))

                ' Rejects -1 and any index at or past the row count, so only clicks on real data
                ' rows go on.
                If Not (i > -1 And i < dt.Rows.Count) Then Exit Sub

                Me._codart = dt.Rows(i)("CODARTICOLO").ToString
                Dim barcodeGriglia As String = dt.Rows(i)("BARCODEUSCITA").ToString
                Dim barcodeGriglia2 As String = dt.Rows(i)("BARCODE").ToString
                Dim barcodeOriginale As String = ""
                Dim barcodeDaCercare As String = ""
                Dim esito As Boolean = False

                ' Splits the scanned code at 13 characters. A 15-character code gives its first 13
                ' characters as barcodeDaCercare and its last 2 as barcodeOriginale. A code of 13
                ' characters or fewer is searched whole and leaves barcodeOriginale empty.
                If _codebarcode.Trim.Length > 13 Then
                    barcodeDaCercare = _codebarcode.Substring(0, 13)
                    barcodeOriginale = _codebarcode.Substring(13, (_codebarcode.Trim.Length - 13))

                Else
                    barcodeDaCercare = _codebarcode

                End If

                'SE CODICE 13 O 8 NON HANNO UNA LEGGENDA DI USCITA
                If Not barcodeOriginale.Trim.Equals(barcodeGriglia.Trim) Then

                    ' Reached when the extra characters differ from the row's BARCODEUSCITA. For
                    ' example, an extra "02" against a stored "01" asks the question, and on a yes
                    ' those characters are kept for the update. An empty extra part against an
                    ' empty stored value skips to the next check.
                    If MSG_QUESTION(_DG("09040510") & vbCrLf & _DG("09040511"), True) Then
                        'SETTA IL BARCODEUSCITA
                        _barcodeuscita = barcodeOriginale
                        esito = True
                    End If


                ElseIf Not barcodeDaCercare.Trim.Equals(barcodeGriglia2.Trim) Then

                    ' Reached only when the extra characters match BARCODEUSCITA but the
                    ' 13-character part differs from the row's BARCODE. A yes stores the same
                    ' extra characters.
                    If MSG_QUESTION(_DG("09040512") & vbCrLf & _DG("09040513"), True) Then
                        'SETTA IL BARCODEUSCITA
                        _barcodeuscita = barcodeOriginale
                        esito = True
                    End If

                End If


                ' The update runs only after a yes. Declining either question, or needing no
                ' question, still goes straight on to close the form with the row's code selected.
                If esito Then
                    UpdateBarcodeUscitaByCodArticolo(errCode)

                    ' On a failed update the selection is cleared and the form stays open, so the
                    ' user can click another row or cancel.
                    If errCode <> 0 Then
                        Me._codart = ""
                        _barcodeuscita = ""
                        MSG_ERR(_DG("09040514"), True)
                        dt.Dispose()
                        Return
                    End If


                End If


                ' Closing only happens after a valid row click, so CodiceArticolo then holds that
                ' row's CODARTICOLO.
                Me.Close()
            End If
            dt.Dispose()

        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Sends the chosen article, the 13-character barcode part, the extra characters and the
    ''' company code to SP_UPDATE_BARCODE_USCITA_FOR_EDICOLA. It sets errCode to -1 when no row is
    ''' affected or an exception occurs, and otherwise leaves the caller's value, which is 0,
    ''' unchanged.
    ''' </summary>
    Private Sub UpdateBarcodeUscitaByCodArticolo(ByRef errCode As Short)
        Dim myValue As New ArticleForGridScontrino
        Dim _conn As SqlClient.SqlConnection = Nothing
        Dim _cmd As SqlClient.SqlCommand = Nothing

        Try
            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection

            End If
            _conn.ConnectionString = getStringConnection

            _conn.Open()

            _cmd = _conn.CreateCommand()
            With _cmd
                .CommandType = _
                        CommandType.StoredProcedure
                .CommandText = "SP_UPDATE_BARCODE_USCITA_FOR_EDICOLA"   'NOME DELLA PROCEDURA
                AddParameter(_cmd, "@codarticolo", ParameterDirection.Input, _codart, SqlDbType.NChar, 16)

                ' Uses the same 13-character split as the click handler, but trims first here;
                ' codes of 13 characters or fewer are sent as stored.
                If _codebarcode.Trim.Length > 13 Then
                    AddParameter(_cmd, "@barcode", ParameterDirection.Input, _codebarcode.Trim.Substring(0, 13), SqlDbType.NChar, 20)
                Else
                    AddParameter(_cmd, "@barcode", ParameterDirection.Input, _codebarcode, SqlDbType.NChar, 20)
                End If

                AddParameter(_cmd, "@uscita", ParameterDirection.Input, _barcodeuscita, SqlDbType.NChar, 5)
                ' The company code comes from AppParameters and is upper-cased before it is sent.
                AddParameter(_cmd, "@codazienda", ParameterDirection.Input, AppParameters.Azienda.ToUpper(), SqlDbType.NChar, 16)

                ' ExecuteNonQuery returns the number of affected rows, and zero is treated as a
                ' failure, so the caller clears the selection.
                If .ExecuteNonQuery = 0 Then
                    errCode = -1

                End If


            End With


        Catch ex As Exception
            Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            ' Set after the report so the caller also treats an exception as a failure. In that
            ' case the user sees both this trace message and the caller's message.
            errCode = -1
        Finally
            CheckConnection(_conn)
        End Try

    End Sub


End Class
