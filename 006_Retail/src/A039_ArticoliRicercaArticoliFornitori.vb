''' <summary>
''' Shows the suppliers of one article in a read-only grid and sends a picked row either back to the
''' calling form or into a supplier-editing dialog. The constructor sets up the grid style, stores
''' the caller, MDI container and offsets, sizes the form, builds the resize helper and sets the
''' title, and only then runs the stored-procedure query. The query fills a table named
''' ARTICOLIFORNITORI in the form's DataSet, and the grid style uses that same name to find its
''' columns. A left click on a row copies supplier code, supplier description and price into the
''' caller. A right click opens a modal A031_Multifornitori prefilled from that row.
''' </summary>
Public Class A039_ArticoliRicercaArticoliFornitori

#Region "DIMENSIONE E RESIZING"
  ''' <summary>
  ''' Built in the constructor after the form size is set, and disposed and cleared in FormClosed.
  ''' </summary>
  Private _CLSrescaleForm As ElriTor.GestioneRidimensionamentoForm = Nothing

#End Region

  '*******************
  '****COSTANTI*******
  '*******************
#Region "COSTANTI"
  Private Const NOMEFORM As String = "A039_ArticoliRicercaArticoliFornitori"
  Private Const MSGPREFX As String = "0053"

#End Region

  '*******************
  '***VARIABILI*******
  '*******************
#Region "VARIABILI"
  Private _contenitoreMDI As Form = Nothing
  ''' <summary>
  ''' Left clicks cast this to A030_ArticoliAnagrafica; a caller of any other type makes the cast
  ''' throw, and the click handler's Catch reports it.
  ''' </summary>
  Private _chiamante As Object = Nothing

  Private _offsetMDIX As Decimal = New Decimal(0)
  Private _offsetMDIY As Decimal = New Decimal(0)
  Private _codArticolo As String


  ''' <summary>
  ''' Created on the first query and reused afterwards; it is opened for each query and handed to
  ''' CheckConnection when the query ends.
  ''' </summary>
  Private _conn As SqlClient.SqlConnection
  Private _ds As DataSet
  Private _da As SqlClient.SqlDataAdapter

#End Region

#Region "COSTRUTTORE DEL FORM"
  ''' <summary>
  ''' Every step runs inside one Try, so a failure is shown through MSG_ERR and the form is still
  ''' created, possibly with an empty grid.
  ''' </summary>
  Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, codArt As String)
    MyBase.New()

    Try
      '
      'Richiede la chiamata del'InitializeComponent del Form.
      '
      InitializeComponent()
      ' The style must be in place before data is bound; its MappingName matches the table that
      ' QueryOnLoad creates, so the grid applies these columns rather than default ones.
      Me.FormattaGriglia()

      '
      ' -- SALVO PUNTATORE AL CHIAMANTE
      '
      _chiamante = chiamante

      '
      ' -- SALVO PUNTATORE AL CONTENITORE MDI 
      '
      _contenitoreMDI = contenitoreMDI

      '
      ' -- SALVO OFFSET MDI
      ' 
      _offsetMDIX = offsetMDIX
      _offsetMDIY = offsetMDIY

      '
      ' ---------------------------------------------------------------------------------------------
      ' INIZIALIZZAZIONE COMPONENTI FORM
      ' ---------------------------------------------------------------------------------------------
      '
      ' -- DIMENSIONE E POSIZIONE FORM
      '
      With Me
        ' 822 x 390 is the design size, and the same pair is passed as the last two arguments of
        ' the resize helper, against a 1024 x 768 reference.
        .Width = 822
        .Height = 390
        .Font = New Font(.Font.FontFamily, Convert.ToSingle(8.25), .Font.Style)
        .Location = New Point(101, 174)

        'Setto le dimensioni del form prima del resize in base al padre
        If Not IsNothing(._contenitoreMDI) Then

          '-- Imposto il form in maniera automatica
          .MdiParent = ._contenitoreMDI

        Else
          'Imposto comunque gli offset ad 0 così da rendere correttamente il resize
          ._offsetMDIX = 0
          ' The resize helper adds _offsetMDIY to the title height and _offsetMDIX to the border
          ' width; zeroing them means a caller passing, say, 20 without a container adds nothing.
          ._offsetMDIY = 0
        End If
      End With

      '
      ' -- GESTIONE RESIZING
      '
      _CLSrescaleForm = New ElriTor.GestioneRidimensionamentoForm(Me, _
                                                                    1024, _
                                                                    768, _
                                                                    ElriTor.Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                                                                    ElriTor.Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                                                                    ElriTor.Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, _
                                                                    ElriTor.Libreria_Impostazioni._VG_SCALING_offsetFonts, _
                                                                    ElriTor.Libreria_Impostazioni._VG_SCALING_antisbordo, _
                                                                    822, _
                                                                    390)

      ' -- GESTIONE IMMAGINI
      '
      CaricaImmagini()

      ' -- GESTIONE TESTI
      '
      CaricaTesti()

      '
      ' -- MODALITA' DI TRATTAMENTO DEGLI ERRORI
      '
      If (ElriTor.Libreria_Impostazioni._VG_errMode = Values.ErrorMode.ProductionMode) Then


      End If

      '
      '
      ' -- Imposto il codice articolo
      '
      _codArticolo = codArt

      '
      '
      ' -- Inizializzo anche il dataset globale
      '
      _ds = New DataSet

      ' Must come last: it reads _codArticolo and _ds, which are set just above.
      QueryOnLoad()

    Catch ex As Exception
      ' -----------------------
      ' GESTIONE DEGLI ERRORI
      ' -----------------------
      ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode))

    End Try

  End Sub

#End Region

  ''' <summary>
  ''' Builds one table style of nine read-only text columns, shown in the order they are added. Each
  ''' MappingName must equal a column name returned by the stored procedure, and each header text is
  ''' looked up through _DG by a key from 00530501 to 00530509.
  ''' </summary>
  Private Sub FormattaGriglia()
    Try
      ' Costruisce lo stile della GRIGLIA
      '
      Dim TabStyleGriglia As New DataGridTableStyle()

      With TabStyleGriglia
        ' Must equal the DataTable name used in QueryOnLoad, or the style is not applied.
        .MappingName = "ARTICOLIFORNITORI"
      End With

      ' The shared look is applied to the style before any column is added.
      ElriTor.GestioneColoriApplicativo.StileGrigliaGeneralizzato(TabStyleGriglia)

      ' -----------------------------------------------
      ' -- Codice  
      '
      Dim Col1 As New DataGridTextBoxColumn()
      With Col1
        .MappingName = "CODARTICOLO"
        .HeaderText = ElriTor.Libreria_Impostazioni._DG("00530501")
        .Width = 110
        .ReadOnly = True
      End With
      TabStyleGriglia.GridColumnStyles.Add(Col1)

      ' -----------------------
      ' Denominaizone

      Dim Col2 As New DataGridTextBoxColumn()
      With Col2
        .MappingName = "DENOMINAZIONE"
        .HeaderText = ElriTor.Libreria_Impostazioni._DG("00530502")
        .Width = 150
        .ReadOnly = True

      End With
      TabStyleGriglia.GridColumnStyles.Add(Col2)

      ' -------------------------
      ' -- Codice Articolo Fornitore

      Dim Col3 As New DataGridTextBoxColumn()
      With Col3
        .MappingName = "CODARTFORNITORE"
        .HeaderText = ElriTor.Libreria_Impostazioni._DG("00530503")
        .Width = 120
        .ReadOnly = True
      End With
      TabStyleGriglia.GridColumnStyles.Add(Col3)

      ' ----------------------------
      ' -- Descrizione

      Dim Col7 As New DataGridTextBoxColumn()
      With Col7
        .MappingName = "DESCRIZIONE"
        .HeaderText = ElriTor.Libreria_Impostazioni._DG("00530504")
        .Width = 118
        .ReadOnly = True
      End With
      TabStyleGriglia.GridColumnStyles.Add(Col7)

      ' -----------------------
      ' -- Nome breve

      Dim Col8 As New DataGridTextBoxColumn()
      With Col8
        .MappingName = "NOMEBREVE"
        .HeaderText = ElriTor.Libreria_Impostazioni._DG("00530505")
        .Width = 150
        .ReadOnly = True
      End With
      TabStyleGriglia.GridColumnStyles.Add(Col8)

      ' ------------------------
      ' Prezzo

      Dim Col9 As New DataGridTextBoxColumn()
      With Col9
        .MappingName = "PREZZO"
        .HeaderText = ElriTor.Libreria_Impostazioni._DG("00530506")
        .Width = 70
        .ReadOnly = True
      End With
      TabStyleGriglia.GridColumnStyles.Add(Col9)

      ' --------------------------
      ' -- Data Input
      ' --------------------------
      '
      Dim Col4 As New DataGridTextBoxColumn()
      With Col4
        ' The date is shown as three separate columns, day, month and year, each 70 wide.
        .MappingName = "GIORNO"
        .HeaderText = ElriTor.Libreria_Impostazioni._DG("00530507")
        .Width = 70
        .ReadOnly = True
      End With
      TabStyleGriglia.GridColumnStyles.Add(Col4)

      Dim Col5 As New DataGridTextBoxColumn()
      With Col5
        .MappingName = "MESE"
        .HeaderText = ElriTor.Libreria_Impostazioni._DG("00530508")
        .Width = 70
        .ReadOnly = True
      End With
      TabStyleGriglia.GridColumnStyles.Add(Col5)

      Dim Col6 As New DataGridTextBoxColumn()
      With Col6
        .MappingName = "ANNO"
        .HeaderText = ElriTor.Libreria_Impostazioni._DG("00530509")
        .Width = 70
        .ReadOnly = True
      End With
      TabStyleGriglia.GridColumnStyles.Add(Col6)

      ' --------------------------
      ' Carica lo stile della griglia
      '
      _gridDati.TableStyles.Clear()
      ' Clearing first leaves exactly one style for this mapping name, even if the method runs
      ' again.
      _gridDati.TableStyles.Add(TabStyleGriglia)

    Catch ex As Exception
      ' ----------------------
      ' Errore nella formattazione della griglia 
      '
      ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode))
    End Try
  End Sub

  '**************************************
  '* CARICA COMPONENTI GRAFICI
  '**************************************
#Region "CARICA COMPONENTI GRAFICI"
  Private Sub CaricaImmagini()

    Try
      With Me

      End With

    Catch ex As Exception
      ' -----------------------
      ' GESTIONE DEGLI ERRORI
      ' -----------------------
      ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)

    End Try
  End Sub

  ''' <summary>
  ''' The title is the _DG text for key 00530001, preceded by three spaces.
  ''' </summary>
  Private Sub CaricaTesti()

    Try
      With Me

        ' -- CARICO DESCRIZIONE DEL FORM
        .Text = "   " & ElriTor.Libreria_Impostazioni._DG("00530001")

      End With

    Catch ex As Exception
      ' -----------------------
      ' GESTIONE DEGLI ERRORI
      ' -----------------------
      ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)

    End Try
  End Sub

#End Region

#Region "EVENTI CONTROLLI DEL FORM"

#Region "EVENTI DIVERSI"
  Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
    Try

    Catch ex As Exception
      ' ---------------------------------------------------------------------------------------------
      ' GESTIONE DEGLI ERRORI
      ' ---------------------------------------------------------------------------------------------
      ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)

    End Try


  End Sub

  ''' <summary>
  ''' Disposes the resize helper, then runs the memory cleaner; a False result from the cleaner is
  ''' turned into an exception so the same error display reports it.
  ''' </summary>
  Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    Try

      '---------------------------------
      '--CLOSE LIB GESTIONE RESIZING FORM
      '----------------------------------
      _CLSrescaleForm.Dispose()
      _CLSrescaleForm = Nothing

      If ElriTor.GestioneMemoria.Clean_GC = False Then
        Throw New Exception(ElriTor.Libreria_Impostazioni.ERROR_CLEAR_HM)
      End If

    Catch ex As Exception
      ' ---------------------------------------------------------------------------------------------
      ' GESTIONE DEGLI ERRORI
      ' ---------------------------------------------------------------------------------------------
      ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)

    End Try
  End Sub

#End Region

  ''' <summary>
  ''' Close raises Closing and then FormClosed, and FormClosed releases the resize helper.
  ''' </summary>
  Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Try

      '
      ' Chiude la finestra.
      '
      Me.Close()

    Catch ex As Exception
      ' ---------------------------------------------------------------------------------------------
      ' GESTIONE DEGLI ERRORI
      ' ---------------------------------------------------------------------------------------------
      ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)

    End Try
  End Sub


#End Region

  ''' <summary>
  ''' Rebuilds the result table from scratch, runs SP_SELECT_ARTICOLI_FORNITORI for _codArticolo and
  ''' binds the filled table to the grid. The Finally block also runs on the early Exit Sub, so the
  ''' connection opened here is always passed to CheckConnection.
  ''' </summary>
  Private Sub QueryOnLoad()

    Dim comm As SqlClient.SqlCommand = Nothing

    Try

      ' Dropping old tables lets a repeat call refill without stacking rows or leaving a stale
      ' table behind.
      _ds.Tables.Clear()
      _ds.Tables.Add(New DataTable("ARTICOLIFORNITORI"))
      ' The grid is read-only, so it never offers a new row; saying so keeps Mono's DataGrid
      ' from opening an editor on row 0 of an empty table when it gets focus as the form is shown.
      _ds.Tables("ARTICOLIFORNITORI").DefaultView.AllowNew = False

      '********************************
      ' Gestione connessione DB
      ' *******************************
      '
      If IsNothing(_conn) Then
        ' Only created once; later calls reuse the same object and just reset its connection
        ' string.
        _conn = New SqlClient.SqlConnection
      End If

      _conn.ConnectionString = ElriTor.GestioneDB.getStringConnection()

      ' Opened here, so the adapter's Fill uses it as it is and leaves it open; closing is left to
      ' the Finally block.
      _conn.Open()

      '
      ' -- COMANDO SQL PER RITORNARE I VALORI DEI FORNITORI PER L'ARTICOLO
      '
      comm = _conn.CreateCommand

      With comm
        ' The result columns must include CODARTICOLO, DENOMINAZIONE, CODARTFORNITORE,
        ' DESCRIZIONE, NOMEBREVE and PREZZO, which both the grid style and the click handler read,
        ' plus GIORNO, MESE and ANNO, which the grid style maps.
        .CommandText = "SP_SELECT_ARTICOLI_FORNITORI"
        .CommandType = CommandType.StoredProcedure
      End With

      ' -- PASSO IL PARAMETRO
      If _codArticolo <> "" Then
        ' VB treats Nothing as equal to an empty string, so an unset code also goes to the Else
        ' branch. A value is sent as NVarChar of size 16.
        ElriTor.OLD_FUNCTION.AddParameter(comm, "@code", ParameterDirection.Input, _codArticolo, SqlDbType.NVarChar, 16)
      Else
        ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.Libreria_Impostazioni.WARNING_ON_RICERCAARTICOLIFORNITORIFORM)
        ' Leaves before the adapter is built; the table stays empty and the grid keeps no
        ' DataSource.
        Exit Sub
      End If

      '
      '-- DICHIARAZIONE DEL COMANDO PER IL DATA ADAPTER. 
      '
      _da = New SqlClient.SqlDataAdapter(comm)

      '
      ' -- POPOLO IL DATASET
      '
      _da.Fill(_ds, "ARTICOLIFORNITORI")

      '
      ' -- CARICO I DATI NELLA GRIGLIA
      '
      _gridDati.DataSource = _ds.Tables("ARTICOLIFORNITORI")

    Catch ex As Exception
      ' -----------------------
      ' GESTIONE DEGLI ERRORI
      ' -----------------------
      ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode))

    Finally
      '
      ' -- CHIUDO LA CONNESSIONE
      '
      ElriTor.OLD_FUNCTION.CheckConnection(_conn)

    End Try

  End Sub

  ''' <summary>
  ''' Maps the click to a grid row and acts on it by mouse button; other buttons, clicks outside a
  ''' column and out-of-range rows do nothing.
  ''' </summary>
  Private Sub _gridDati_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _gridDati.MouseDown
    Dim htinfoColonne As DataGrid.HitTestInfo
    Dim numRighe As Integer
    Dim numeroRiga As Integer
    Dim dt As DataTable

    Try
      ' Column is -1 when the point is not over a column, for example on the empty area of the
      ' grid.
      htinfoColonne = _gridDati.HitTest(e.X, e.Y)

      ' ---------------------------------------------------
      ' -- SELEZIONA LA RIGA DOVE SI CLICCA IN GRIGLIA 
      '
      If htinfoColonne.Column = -1 Then
        ' -- NON HA SELEZIONATO UNA RIGA
        Exit Sub
      Else
        ' -- RIGA SELEZIONATA
        numeroRiga = htinfoColonne.Row

        '--Calcolo il numero di righe
        Dim tp As String = _gridDati.DataSource.GetType.ToString()

        ' Only a DataTable source is handled; any other source type falls through with no action.
        Select Case tp
          Case "System.Data.DataTable"

            'GRIGLIA VUOTA
            dt = _gridDati.DataSource
            ' Rows are read through DefaultView, the same view the grid displays, so index
            ' numeroRiga matches the visible row even after a sort. For example, with 3 rows only
            ' indexes 0 to 2 pass the check below, and the header row (-1) is rejected.
            numRighe = dt.Rows.Count

            'SELEZIONE DELLA RIGA
            If numeroRiga > -1 And numeroRiga < numRighe Then

              '-- Assegna la riga selezionata
              Select Case e.Button

                ' The article code goes both to the constructor and to the dialog's text box.
                ' Setting SelectedItem to the supplier description selects it only if the combo
                ' holds an equal item; otherwise nothing is selected.
                Case Windows.Forms.MouseButtons.Right
                  'Click dx
                  Dim myMultiFornitoriForm As New A031_Multifornitori(Me, Nothing, Decimal.Zero, Decimal.Zero, dt.DefaultView(numeroRiga)("CODARTICOLO").ToString)

                  'Codice dell'articolo
                  With myMultiFornitoriForm
                    ElriTor.OLD_FUNCTION.WriteTextValue(._txtCodArticolo, dt.DefaultView(numeroRiga)("CODARTICOLO"))

                    ElriTor.OLD_FUNCTION.WriteTextValue(._txtDescrizioneArticolo, dt.DefaultView(numeroRiga)("DENOMINAZIONE"))

                    ._cmbFornitori.SelectedItem = dt.DefaultView(numeroRiga)("DESCRIZIONE")

                    ElriTor.OLD_FUNCTION.WriteTextValue(._txtCodArtFornitore, dt.DefaultView(numeroRiga)("CODARTFORNITORE"))

                    ElriTor.OLD_FUNCTION.WriteTextValue(._txtNomeBreve, dt.DefaultView(numeroRiga)("NOMEBREVE"))

                    ElriTor.OLD_FUNCTION.WriteTextValue(._txtPrezzo, dt.DefaultView(numeroRiga)("PREZZO"))

                    ._txtCodArtFornitore.SelectAll()

                    ._bnInserisce.Text = ElriTor.Libreria_Impostazioni._DG("00530511")

                    ._bnAnnulla.Text = ElriTor.Libreria_Impostazioni._DG("00530510")

                    ' ShowDialog blocks until the dialog closes; a modal form is not disposed on
                    ' close, so Dispose is called here.
                    .ShowDialog(Me)
                    .Dispose()
                  End With

                ' Copies the row's supplier code, description and price into the caller's fields;
                ' this form stays open.
                Case Windows.Forms.MouseButtons.Left
                  With CType(_chiamante, A030_ArticoliAnagrafica)
                    ElriTor.OLD_FUNCTION.WriteTextValue(._txtCodFornitore, dt.DefaultView(numeroRiga)("CODARTFORNITORE"))
                    ElriTor.OLD_FUNCTION.WriteTextValue(._txtFornitore, dt.DefaultView(numeroRiga)("DESCRIZIONE"))
                    ElriTor.OLD_FUNCTION.WriteTextValue(._txtPrezzoAcquisto, dt.DefaultView(numeroRiga)("PREZZO"))
                  End With

                  ' Set after the three fields are written, marking the caller's purchase price as
                  ' being edited.
                  CType(_chiamante, A030_ArticoliAnagrafica).PrezzoAcquistoIsInModifica = True

              End Select
            End If
        End Select
      End If

    Catch ex As Exception
      ' ---------------------------------------------------------------------------------------------
      ' GESTIONE DEGLI ERRORI
      ' ---------------------------------------------------------------------------------------------
      ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode))

    End Try
  End Sub

End Class
