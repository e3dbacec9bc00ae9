' A small dialog in which the user picks a company and a date to feed a search form; the caller's
' Z010_RicercaGeneralizzata instance is passed to the constructor. The constructor fixes the size,
' attaches the form to the MDI container when one is given, sets up rescaling and loads the
' captions. The company combo is refilled from a stored procedure each time it drops down. When
' the form closes, for any reason, Me_Closing turns the chosen name into a company code and writes
' it, with day, month and year, into the search form. FormClosed then releases the rescaler.
Imports System.Windows.Forms
Public Class A117_OrdiniRicevutiDatiRicerca

    'FORM DI CONFIGURAZIONE E TIPO!!! PER CHIAMATA DI RICERCA!


    'DIMENSIONI ORIGINALI DEL FORM
    Dim _CLSrescaleForm As ElriTor.GestioneRidimensionamentoForm = Nothing

    'COSTANTI GLOBALI
    Private Const NOMEFORM As String = "A117_OrdiniRicevutiDatiRicerca"
    Private Const MSGPREFX As String = "0022"

    'VARIABILI DI CONTESTO DEL FORM
    Private _contenitoreMDI As System.Windows.Forms.Form = Nothing
    Private _chiamante As Object = Nothing
    ''' <summary>
    ''' Assigning Nothing to a Decimal gives 0, so both offsets start at zero until the constructor
    ''' stores the caller's values.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing

    Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As System.Windows.Forms.Form, ByVal offsetMDIX As Decimal, _
            ByVal offsetMDIY As Decimal, _
             ByVal formRicerca As Z010_RicercaGeneralizzata)

        MyBase.New()
        Try
            Me.InitializeComponent()

            'Passaggio dei parametri inoltrati
            Me._chiamante = chiamante
            Me._contenitoreMDI = contenitoreMDI
            Me._offsetMDIX = offsetMDIX
            Me._offsetMDIY = offsetMDIY

            'codice fix sul form
            With Me
                ' The size set here is the same 333 x 146 passed as the base size to the rescaler
                ' below, so scaling starts from these dimensions.
                .Width = 333
                .Height = 146
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)

                .Location = New Point(345, 296)

                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' With no MDI container the form is top-level, so the offsets are zeroed and
                    ' the rescaler adds nothing to the title height or border width.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            'FORM RESCALING
            Me._CLSrescaleForm = New ElriTor.GestioneRidimensionamentoForm(CType(Me, System.Windows.Forms.Control), 1024, 768, _
                                                                          ElriTor.Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + Me._offsetMDIY, ElriTor.Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + Me._offsetMDIX, ElriTor.Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, _
                                                                          ElriTor.Libreria_Impostazioni._VG_SCALING_offsetFonts, ElriTor.Libreria_Impostazioni._VG_SCALING_antisbordo, 333, 146)

            'CARICAMENTO IMAGES
            Me.CaricaImmagini()

            'CARICAMENTO TESTI DINAMICI
            Me.CaricaTesti()

            'CARICAMENTO Direttive grafiche e di sistema
            If ElriTor.Libreria_Impostazioni._VG_errMode = Values.ErrorMode.ProductionMode Then
            Else
            End If
            ' The search form reference is stored last, inside the Try, so if an earlier step
            ' throws, the reference stays Nothing.
            Me._formRicerca = formRicerca


        Catch ex As Exception
            ' Every handler in this class reports errors the same way: TraceErr builds the trace
            ' from the exception and MSG_ERR shows it.
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub

    Private Sub CaricaImmagini()

        Try
            With Me

            End With

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try


    End Sub

    ''' <summary>
    ''' CARICAMENTO TESTI FORM
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaTesti()
        Try
            With Me
                ' The caption keys all begin with 0022, the same value held in MSGPREFX.
                .Text = "   " + ElriTor.Libreria_Impostazioni._DG("00220001")
                ._lblAzienda.Text = ElriTor.Libreria_Impostazioni._DG("00220002")
                ._lblData.Text = ElriTor.Libreria_Impostazioni._DG("00220003")
                ._bnConfirm.Text = ElriTor.Libreria_Impostazioni._DG("00220004")
            End With

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub


    ''' <summary>
    ''' This handler runs on every close, not only after the confirm button, so closing the window
    ''' in any way still copies the values into the search form.
    ''' </summary>
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try


            Dim errorCode As Short = 0
            Dim azienda As String
            azienda = GetCodAziendaByDenominazione(errorCode)
            ' If the lookup fails, an error is shown and the search form is left untouched;
            ' e.Cancel is not set, so the form still closes.
            If errorCode <> 0 Then
                ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni.ERROR_GENERAL, True)
                Exit Sub
            End If

            _formRicerca.Azienda = azienda
            ' Day, Month and Year each parse the calendar text as a date. If the text is not a
            ' valid date, the exception goes to the Catch, and Azienda has already been assigned
            ' by then.
            _formRicerca.Giorno = DateAndTime.Day(_calendario.Text)
            _formRicerca.Mese = Month(_calendario.Text)
            _formRicerca.Anno = Year(_calendario.Text)

        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' DISPOSIZIONE VARIABILI PUNTATE
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Dispose runs before the reference is cleared. A False result from Clean_GC is turned
        ' into an exception so that it is reported through the same Catch.
        Try
            'DISPOSE (ClsRescale Form)
            Call Me._CLSrescaleForm.Dispose()
            Me._CLSrescaleForm = Nothing

            'GARBAGE COLLECTION
            If Not ElriTor.GestioneMemoria.Clean_GC() Then Throw New Exception(ElriTor.Libreria_Impostazioni.ERROR_CLEAR_HM)
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' This handler is wired to _bnConfirm and only closes the form; the data transfer happens in
    ''' Me_Closing.
    ''' </summary>
    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnConfirm.Click
        Try

            'Chiusura del form
            Me.Close()
        Catch ex As Exception
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

   
    Private _formRicerca As Z010_RicercaGeneralizzata

    ''' <summary>
    ''' CARICO L'ELENCO FORNITORI
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub _cmbAzienda_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbAzienda.DropDown

        ' The list is rebuilt every time the drop-down opens, so it reflects the current contents
        ' of the company table.
        Dim cmd As System.Data.SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader

        Dim cnWF As New System.Data.SqlClient.SqlConnection
        Try
            If IsNothing(cnWF) Then cnWF = New SqlClient.SqlConnection
            cnWF.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.NORMALE)
            cnWF.Open()

            cmd = cnWF.CreateCommand
            With cmd
                .CommandText = "SP_SELECT_AZIENDE"
                .CommandType = CommandType.StoredProcedure

                dr = .ExecuteReader
            End With

            Me._cmbAzienda.Items.Clear()
            ' An empty first entry is always present, so a blank selection stays possible; a blank
            ' name is then passed to the code lookup on close.
            Me._cmbAzienda.Items.Add("")
            With dr
                While .Read
                    ' Only the first column of each row returned by the procedure is added to the
                    ' combo.
                    ElriTor.OLD_FUNCTION.WriteOnComboBox(Me._cmbAzienda, dr.Item(0)) 'denominazione)
                End While
                .Close()
            End With

        Catch ex As Exception
            ' Errors here are only traced and not shown to the user, so a failed load just leaves
            ' the combo with whatever items it had reached.
            ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode)
        Finally
            ElriTor.OLD_FUNCTION.CheckConnection(cnWF)
        End Try

    End Sub

    ''' <summary>
    ''' This looks up the company code for the text currently in _cmbAzienda, through an output
    ''' parameter of the stored procedure. On any exception it sets errCode to -1 and returns the
    ''' empty string; otherwise it leaves errCode as the caller passed it.
    ''' </summary>
    Private Function GetCodAziendaByDenominazione(ByRef errCode As Short) As String
        Dim retVal As String = ""
        Dim myCommand As SqlClient.SqlCommand = Nothing
        Dim cn As SqlClient.SqlConnection = Nothing
        Dim parCodazienda As System.Data.SqlClient.SqlParameter
        Try
            If IsNothing(cn) Then cn = New SqlClient.SqlConnection
            cn.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.NORMALE)
            cn.Open()
            myCommand = cn.CreateCommand
            With myCommand
                .CommandText = "SP_GET_CODAZIENDA_BY_DENOMINAZIONE"
                .CommandType = CommandType.StoredProcedure
                '@denominazione varchar (100) = '',
                ElriTor.OLD_FUNCTION.AddParameter(myCommand, "@denominazione", ParameterDirection.Input, Me._cmbAzienda.Text, SqlDbType.VarChar, 100)
                '@codazienda nchar (16)=''   OUTPUT
                parCodazienda = ElriTor.OLD_FUNCTION.AddParameter(myCommand, "@codazienda", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                .ExecuteNonQuery()
                If Not parCodazienda.GetType.ToString.Equals("System.DBNull") Then retVal = parCodazienda.Value.ToString

            End With
        Catch ex As Exception
            ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode)
            errCode = -1
        Finally
            ' The connection is handed to CheckConnection in Finally, so this runs whether the
            ' lookup succeeded or threw.
            ElriTor.OLD_FUNCTION.CheckConnection(cn)
        End Try
        Return retVal
    End Function

End Class
