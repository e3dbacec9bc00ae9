' Lets the user duplicate one touch station's setup onto another or delete a station, through
' stored procedures on the BoTouch database. The constructor sizes the form, attaches it to an
' optional MDI container and sets up rescaling, then calls Clear, which reloads the station list
' and fills three combo boxes from it. Combo indexes line up with listaPostazioni because every
' combo is filled from that array in order, so a selected index picks the station code sent to the
' stored procedure. After each successful duplicate or delete, Clear runs again so the combos show
' the database's new state. All methods share the single _conn connection, which is opened and
' closed around each database call.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports ElriTor

Public Class A082_ImpostazioniTouch
    ''' <summary>
    ''' Created in the constructor and disposed in Me_FormClosed.
    ''' </summary>
    Private _CLSrescaleForm As ElriTor.GestioneRidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "A082_ImpostazioniTouch"
    Private Const MSGPREFX As String = "0035"

    'INIZIALIZZAZIONE OGGETTI
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Form = Nothing
    ''' <summary>
    ''' Extra shift added to the title-height and border-width values given to the resize handler;
    ''' forced to 0 when there is no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    'GESTIONE ACCESSO AL DB
    Private _conn As SqlConnection

    ''' <summary>
    ''' Any exception during setup is passed through TraceErr to MSG_ERR, so the form can still be
    ''' built with only part of its setup done.
    ''' </summary>
    Sub New( _
                                          ByVal chiamante As Form, _
                                           ByVal contenitoreMDI As Form, _
                                           ByVal offsetMDIX As Decimal, _
                                           ByVal offsetMDIY As Decimal)
        Try
            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()

            'INIZIALIZZAZIONE OGGETTI
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI

            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            ' The 553 by 291 size set here is the same design size later given to the resize
            ' handler, together with a 1024 by 768 reference size.
            With Me
                'ridimensiono il form
                .Width = 553
                .Height = 291

                'modifico la dimensione dei font generali
                Dim size As Decimal = 8.25D
                .Font = New Font(.Font.FontFamily, CSng(size), .Font.Style)

                .Location = New Point(0, 0)

                ' The offsets are kept only when there is a container. For example, with no
                ' container and offsetMDIX = 12, the rescaler gets the bare border width instead
                ' of border width plus 12.
                If Not IsNothing(._contenitoreMDI) Then
                    'aggiunta manuale del form all'MDI_Padre (prima padre è settato a Nothing, così non viene aggiunto)
                    .MdiParent = ._contenitoreMDI
                Else
                    'SE NON HO IL PADRE, NON DEVO CONSIDERARE LO SHIFT DELL'MDIPADRE
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If


            End With

            'inizializzo e definisco il gestore di resize del form
            Me._CLSrescaleForm = New ElriTor.GestioneRidimensionamentoForm(Me, _
                      1024, _
                      768, _
                      _VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                      _VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                      _VG_SCALING_bordoHeightFTW, _
                      _VG_SCALING_offsetFonts, _
                      _VG_SCALING_antisbordo, _
                      553, _
                      291)
            '_______________________________________________________

            'CARICAMENTO STRUTTURALE IMMAGINI
            CaricaImmagini()
            '________________________________


            'CARICAMENTO STRUTTURALE TESTI
            CaricaTesti()
            '_____________________________

            If _VG_errMode = Values.ErrorMode.ProductionMode Then

            End If

            'pulisco gli imput
            Clear(_cmbSorgente)

        Catch ex As Exception

            ' The same TraceErr and MSG_ERR pattern is used in every handler, so an error shows a
            ' message instead of leaving the handler.
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try

    End Sub

    Private Sub CaricaImmagini()
        Try

            'INIZIALIZZAZIONE DELL'OGGETTO TIPO FORM
            With Me


            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Each caption is looked up by a key made of MSGPREFX ("0035") followed by a four-digit
    ''' number.
    ''' </summary>
    Private Sub CaricaTesti()
        Try

            With Me
                .Text = "   " & _DG("00350001")

                ._grbElimina.Text = _DG("00350002")
                ._grbDuplica.Text = _DG("00350003")

                ._bnAnnulla.Text = _DG("00350004")

                ._bnDuplica.Text = _DG("00350005")
                ._lblDestinazione.Text = _DG("00350006")
                ._lblSorgente.Text = _DG("00350007")

                ._bnElimina.Text = _DG("00350008")
                ._lblDaEliminare.Text = _DG("00350009")
            End With


        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    Private Sub Me_Closing(ByVal sender As Object, _
                   ByVal e As System.ComponentModel.CancelEventArgs) _
                   Handles Me.Closing
        Try

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' The rescaler is disposed only here, once the form has closed. A False result from Clean_GC
    ''' is turned into an exception so that it is reported through MSG_ERR.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, _
                              ByVal e As System.Windows.Forms.FormClosedEventArgs) _
                                  Handles Me.FormClosed
        Try
            'dealloco il gestore dei form
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            'cancello gli oggetti temporanei sulla memoria
            If Not ElriTor.GestioneMemoria.Clean_GC() Then
                Throw New Exception(ERROR_CLEAR_HM)
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#Region "funzioni generiche"

    ''' <summary>
    ''' Questa funzione viene chiamata al click del bottone annulla nella form di lavoro: chiudo la form.
    ''' </summary>
    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try

            Me.Close()

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


#End Region

#Region "gestione struttura dati"

    ''' <summary>
    ''' With clean left at True, the input controls are reset, the station list is reloaded from the
    ''' database and its descriptions are added in array order to all three combos; then focus moves
    ''' to startObject. Passing False only moves the focus.
    ''' </summary>
    Private Sub Clear(ByVal startObject As Object, Optional ByVal clean As Boolean = True)
        If clean Then

            ClearInput(Me)
            CaricaListaPostazioni()

            ' listaPostazioni is Nothing when the query returned no rows or failed, so the combos
            ' get no items in that case.
            If Not IsNothing(listaPostazioni) Then
                For i = 0 To UBound(listaPostazioni)
                    _cmbSorgente.Items.Add(listaPostazioni(i).descrizione)
                    _cmbDestinazione.Items.Add(listaPostazioni(i).descrizione)
                    _cmbDaEliminare.Items.Add(listaPostazioni(i).descrizione)
                Next
            End If

        End If

        'posiziono il focus
        startObject.Focus()
    End Sub

#End Region

#Region "INIZIALIZZAZIONE OGGETTI"

    ''' <summary>
    ''' codice is the value sent to the stored procedures; descrizione is the only text shown in the
    ''' combos.
    ''' </summary>
    Structure Postazione
        Dim codice As String
        Dim descrizione As String
    End Structure


    ''' <summary>
    ''' Element i matches item i of each combo, because the combos are filled from this array in
    ''' order.
    ''' </summary>
    Private listaPostazioni() As Postazione

    ''' <summary>
    ''' Reads every station through SP_SELECT_POSTAZIONI, growing the array by one element for each
    ''' row read.
    ''' </summary>
    Private Sub CaricaListaPostazioni()

        Dim cm As SqlClient.SqlCommand = Nothing
        Dim dr As SqlClient.SqlDataReader

        ' Reset first so an empty result set or an exception leaves Nothing rather than the
        ' previous list.
        listaPostazioni = Nothing
        Try

            'istanzio la connessione
            If IsNothing(_conn) Then _conn = New SqlConnection

            _conn.ConnectionString = ElriTor.GestioneDB.getStringConnection(Values.Applicativo.BoTouch)

            _conn.Open()

            cm = _conn.CreateCommand
            With cm
                .CommandText = "SP_SELECT_POSTAZIONI"
                .CommandType = CommandType.StoredProcedure

                AddParameter(cm, "@prefx", ParameterDirection.Input, "", SqlDbType.NVarChar, 100)

                'ESEGUO LA LETTURA DEI PARAMETRI
                dr = .ExecuteReader

                'LETTURA E UTILIZZO DEL DATAREADER
                Do While dr.Read

                    ' The array is grown before each row, and the new last element (UBound) then
                    ' receives that row's CODICE and DENOMINAZIONE.
                    aggiungiElementoMatricePostazioni(listaPostazioni)
                    listaPostazioni(UBound(listaPostazioni)).codice = CStr(dr.Item("CODICE"))
                    listaPostazioni(UBound(listaPostazioni)).descrizione = CStr(dr.Item("DENOMINAZIONE"))

                Loop

                'chiudo il data reader
                dr.Close()
            End With

        Catch ex As Exception

            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        Finally
            'chiudo la connessione
            CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' ByRef lets the caller's variable receive the resized array. For a Nothing array,
    ''' newNumElementi stays 0 and ReDim gives one element; with three elements (UBound 2), ReDim
    ''' (3) gives four and Preserve keeps the first three.
    ''' </summary>
    Private Sub aggiungiElementoMatricePostazioni( _
                        ByRef matricePostazioni() As Postazione)

        'dichiarazione ed inizializzazione delle variabili
        Dim newNumElementi As Integer = 0

        'valorizzo l'indice
        If Not IsNothing(matricePostazioni) Then newNumElementi = UBound(matricePostazioni) + 1

        'ridimensiono la matrice
        ReDim Preserve matricePostazioni(newNumElementi)

    End Sub

#End Region


    ''' <summary>
    ''' The request runs only when both combos have a selection and the two selections differ.
    ''' </summary>
    Private Sub _bnDuplica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnDuplica.Click
        Dim cm As SqlClient.SqlCommand = Nothing
        If _cmbSorgente.SelectedIndex < 0 Then
            MSG_INFO(_DG("00350502"), True)
        ElseIf _cmbDestinazione.SelectedIndex < 0 Then
            MSG_INFO(_DG("00350504"), True)
        ElseIf _cmbSorgente.SelectedIndex = _cmbDestinazione.SelectedIndex Then
            ' All combos share one list, so equal indexes mean the same station was picked as
            ' source and destination.
            MSG_INFO(_DG("00350506"), True)
        Else

            Try

                'istanzio la connessione
                If IsNothing(_conn) Then _conn = New SqlConnection

                _conn.ConnectionString = ElriTor.GestioneDB.getStringConnection(Values.Applicativo.BoTouch)

                _conn.Open()
                cm = _conn.CreateCommand


                'imposto i parametri della stored
                Dim param As New SqlParameter
                With cm
                    .CommandText = "SP_TOUCH_Z_DUPLICA"
                    .CommandType = CommandType.StoredProcedure
                    ' The selected index maps straight back to the station code through the shared
                    ' array order.
                    AddParameter(cm, "@postazioneSorgente", ParameterDirection.Input, listaPostazioni(_cmbSorgente.SelectedIndex).codice, SqlDbType.NChar, 10)
                    AddParameter(cm, "@postazioneDestinazione", ParameterDirection.Input, listaPostazioni(_cmbDestinazione.SelectedIndex).codice, SqlDbType.NChar, 10)
                    ' param keeps a reference to the output parameter so its value can be read
                    ' after ExecuteNonQuery.
                    param = AddParameter(cm, "@postazioneIsEmpty", ParameterDirection.Output, 0, SqlDbType.Int, 0)
                    .ExecuteNonQuery()

                    ' The output value goes through CStr and Integer.Parse. For example, a value
                    ' of 2 shows the two-part message, while 0 or 1 shows nothing.
                    If Integer.Parse(CStr(param.Value)) > 1 Then
                        MSG_INFO(_DG("00350508") & vbCrLf & _DG("00350509"), True)
                    End If

                    'chiudo la connessione
                    CheckConnection(_conn)
                    ' Clear reloads the list through CaricaListaPostazioni, which reuses this same
                    ' _conn, assigns its ConnectionString and calls Open. For that reason the
                    ' connection is handed to CheckConnection before this call.
                    Me.Clear(_cmbSorgente)

                End With
            Catch ex As Exception

                ' If the exception comes before the explicit CheckConnection, the connection is
                ' still open, and the Finally block's state check closes it.
                MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

            Finally
                'chiudo la connessione
                If Not IsNothing(_conn) AndAlso _conn.State = ConnectionState.Open Then CheckConnection(_conn)
            End Try
        End If
    End Sub

    Private Sub _bnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnElimina.Click
        If _cmbDaEliminare.SelectedIndex < 0 Then
            MSG_INFO(_DG("00350511"), True)
        ElseIf MSG_QUESTION(_DG("00350513"), True) = True Then
            ' This point is reached only after the user answers the confirmation question with
            ' True.
            Dim cm As SqlClient.SqlCommand = Nothing
            Try

                'istanzio la connessione
                If IsNothing(_conn) Then _conn = New SqlConnection

                _conn.ConnectionString = ElriTor.GestioneDB.getStringConnection(Values.Applicativo.BoTouch)

                _conn.Open()
                cm = _conn.CreateCommand


                'imposto i parametri della stored
                Dim param As New SqlParameter
                With cm
                    .CommandText = "SP_TOUCH_Z_ELIMINA"
                    .CommandType = CommandType.StoredProcedure
                    ' The station code is sent as NChar(10), the same type used for the duplicate
                    ' parameters.
                    AddParameter(cm, "@codicePostazione", ParameterDirection.Input, listaPostazioni(_cmbDaEliminare.SelectedIndex).codice, SqlDbType.NChar, 10)
                    .ExecuteNonQuery()


                    'chiudo la connessione
                    CheckConnection(_conn)
                    ' Focus goes back to the source combo after the delete, and the reload removes
                    ' the deleted station from all three lists.
                    Me.Clear(_cmbSorgente)

                End With
            Catch ex As Exception

                MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

            Finally
                'chiudo la connessione
                If Not IsNothing(_conn) AndAlso _conn.State = ConnectionState.Open Then CheckConnection(_conn)
            End Try
        End If
    End Sub

End Class
