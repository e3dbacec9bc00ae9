' Runs the automatic internal-order stored procedure for the order that is open in the calling
' A110_Ordini form. It is a small dialog where the user picks a client and presses execute. The
' constructor copies the order number, supplier and order code from the caller. The execute
' handler starts a background thread for the procedure while a timer animates a colour bar. The
' thread and the timer share _isAlive and _ErroreGenerato: the thread clears the flag in its
' Finally, and the next tick stops the timer, has the caller reload its article grid, shows any
' message other than "OK!" and closes the form.
Imports ElriTor
Imports System.Drawing.Drawing2D
Imports System.Data.SqlClient
Imports System.Threading

Public Class A118_OrdiniAutomaticoInterni

  ''' <summary>
  ''' Created in the constructor and disposed in FormClosed, so it lives exactly as long as the form
  ''' is open.
  ''' </summary>
  Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing

  Private Const NOMEFORM As String = "A118_OrdiniAutomaticoInterni"
  Private Const MSGPREFX As String = "0010"

  Private _contenitoreMDI As Form = Nothing
  Private _chiamante As Object = Nothing
  ''' <summary>
  ''' Both offsets are added to the title height and border width passed to the rescaler; they are
  ''' forced to zero when there is no MDI container.
  ''' </summary>
  Private _offsetMDIX As Decimal = 0D
  Private _offsetMDIY As Decimal = 0D

  'DB globler objects
  Private _ds As New DataSet
  Private _da As SqlDataAdapter
  Private _conn As SqlConnection

  '------------------------'
  'THREAD CALL MANAGEMENT'
  Private _isAlive As Boolean

  Private _OfsX As Integer
  Private OfsY As Integer
  Private _RaggioI As Integer = 100 'Raggio Interno
  Private _DimCer As Integer = 5    'Dimensione palline
  ''' <summary>
  ''' Spacing in degrees between bars: stepping by 6 across 0..360 draws 61 lines on each paint.
  ''' </summary>
  Private _IncG As Integer = 6      '6°
  ''' <summary>
  ''' Added to _Inc on every timer tick; with 12 the pattern shifts 12 pixels per tick and repeats
  ''' every 30 ticks.
  ''' </summary>
  Private _IncR As Integer = 12     '12°
  Private _Inc As Integer           'Offset incrementale Rotazione
  Private _RaggioE As Integer = 60  'Raggio Esterno
  ''' <summary>
  ''' Only modes 1, 2 and 3 have a branch in the paint handler; any other value draws nothing.
  ''' </summary>
  Private _Modo As Integer = 2   'da 1 a 4 'fascie colore (1)solo inizio (2)anche a metà (3)come (1)ma ruotano (4)come (2)ma ruotano
  Private _InColor As Color = Color.FromArgb(255, 0, 0, 0)     'Primo colore solo per fascie di colore 1 e 2
  Private _MeColor As Color = Color.FromArgb(255, 255, 0, 0)   'Secondo colore solo per fascie di colore 1 e 2
  Private _FiColor As Color = Color.FromArgb(255, 0, 0, 0)     'Terzo colore rotazione 3 e 4

  'GLOBAL VARS
  Private _numeroOrdine As Integer = 0
  Private _codOrdine As String = ""
  Private _denominazioneFornitore As String = ""
  Private _classeOrdini As A110_Ordini
  Private _denominazioneCliente As String = ""
  Private _ErroreGenerato As String   'permette di collezionare l'errore e poterlo visualizzare al di fuori del thread che lavora in background.

  ''' <summary>
  ''' The thread object is built once per form, and a Thread can be started only once; the execute
  ''' button is disabled from the start of the work until the form closes.
  ''' </summary>
  Private _ElaboraThread As New Thread(AddressOf Me.ElaboraOrdine)


#Region "New"
  Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

    Try
      ' Chiamata richiesta dalla Progettazione Windows Form.
      InitializeComponent()

      ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
      _chiamante = chiamante

      'Imposto variabili per gestione MDI
      _contenitoreMDI = contenitoreMDI
      _offsetMDIX = offsetMDIX
      _offsetMDIY = offsetMDIY
      With Me
        '  Setto le dimensioni Iniziali della MDI chile :-)
        .Width = 676
        .Height = 158
        .Font = New Font(.Font.FontFamily, CSng(8.25D), .Font.Style)
        .Location = New Point(196, 328)

        'Controllo se devo gestire in modalità MDI o meno
        If Not IsNothing(._contenitoreMDI) Then
          .MdiParent = ._contenitoreMDI
        Else
          ._offsetMDIX = 0D
          ._offsetMDIY = 0D
        End If
      End With

      'Gestione MDI
      _CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX,
                                                        _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 676, 158)
      CaricaImmagini()
      CaricaTesti()

      If _VG_errMode = 144 Then
      End If

      ' The caller must be an A110_Ordini; any other object makes the cast throw, and the order
      ' fields keep their defaults (0 and empty strings).
      _classeOrdini = CType(_chiamante, A110_Ordini)
      _numeroOrdine = CInt(_classeOrdini._ordiniCompilazioneControl.NumeroOrdineCorrente)
      _denominazioneFornitore = _classeOrdini._ordiniCompilazioneControl.DenominazioneFornitoreCorrente
      _codOrdine = _classeOrdini._ordiniCompilazioneControl.CodiceOrdineCorrente
      ' Set as soon as the dialog is built, so the caller's control is flagged even if the user
      ' cancels afterwards.
      _classeOrdini._ordiniCompilazioneControl.ProvenienzaDaOrdAutomatico = True
    Catch ex As Exception
      MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
    End Try
  End Sub

  Private Sub CaricaImmagini()
    Try

      With Me
      End With

    Catch ex As Exception
      MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
    Finally

    End Try
  End Sub


  Private Sub CaricaTesti()
    Try
      With Me
        ' Every caption comes from _DG by message key; the title gets three leading spaces.
        .Text = "   " + Libreria_Impostazioni._DG("00100001")
        ._lblClienti.Text = Libreria_Impostazioni._DG("00100002")
        ._bnEsegui.Text = Libreria_Impostazioni._DG("00100003")
        ._bnAnnulla.Text = Libreria_Impostazioni._DG("00100004")
      End With
    Catch ex As Exception
      MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
    Finally

    End Try
  End Sub

#End Region

#Region "Closing"
  Private Sub Me_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
    Try
    Catch ex As Exception
      MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
    Finally

    End Try
  End Sub

  Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    Try
      'gestione MDI
      _CLSrescaleForm.Dispose()
      _CLSrescaleForm = Nothing

      ' A false result from the memory cleanup is turned into an exception so that it is reported
      ' through MSG_ERR like any other failure.
      If Not GestioneMemoria.Clean_GC() Then
        Throw New Exception(ERROR_CLEAR_HM)
      End If

    Catch ex As Exception
      MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
    Finally

    End Try
  End Sub
#End Region
#Region "Bottoni"
  Private Sub bnAnnulla_Click(sender As Object, e As System.EventArgs) Handles _bnAnnulla.Click
    Try
      Me.Close()
    Catch ex As Exception
      MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
    Finally

    End Try
  End Sub
#End Region
#Region "Funzioni di Base"
  ''' <summary>
  ''' Drives both the animation and the hand-back to the UI thread: while the worker runs it
  ''' repaints and rotates the bar, and on the first tick after _isAlive drops it finishes the job.
  ''' </summary>
  Private Sub Orologio2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Orologio2.Tick
    Dim errCode As Short
    Try
      If _isAlive Then
        _pcbBarra.Refresh()
        _Inc += _IncR
        ' Keeps the offset in 0..359, for example 348 + 12 = 360 becomes 0.
        If _Inc > 359 Then _Inc -= 360
      Else
        errCode = 0
        _bnEsegui.Enabled = True
        _pcbBarra.Visible = False

        Orologio2.Enabled = False

        'l'attivazione del wait mouse è situata qui e non nel OnThreadEnd
        'perchè il campo di testo di ricerca deve prendere il focus e se nella funzione di callback
        'è presente il comando Cursor.Current = Cursors.Default
        'il campo di testo non viene aggiornato.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' OnThreadEnd fills errCode from the caller's reload of the order articles, and a non-zero
        ' value replaces the message shown below.
        OnThreadEnd(errCode)

        Select Case errCode
          Case 0
          Case Else
            MSG_ERR(_ErroreGenerato, True)
        End Select

        System.Windows.Forms.Cursor.Current = Cursors.Default

        ' A successful reload can still end with a message: whatever the procedure returned in
        ' @ERR_DESC is shown when it differs from "OK!".
        If errCode = 0 AndAlso _ErroreGenerato <> "OK!" Then
          MSG_ERR(_ErroreGenerato, True)
        End If

        Me.Close()
      End If
    Catch ex As Exception
      MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
    Finally

    End Try
  End Sub

  ''' <summary>
  ''' The client list is rebuilt every time it opens; the empty first entry lets the user run
  ''' without choosing a client, and each name comes from the reader's second column with trailing
  ''' blanks removed.
  ''' </summary>
  Private Sub _cmbClienti_DropDown(sender As Object, e As System.EventArgs) Handles _cmbClienti.DropDown
    Dim cmd As SqlCommand = Nothing
    Dim dr As SqlDataReader
    Dim conn As New SqlConnection

    Try
      conn.ConnectionString = getStringConnection(Values.Applicativo.Retail)
      conn.Open()

      cmd = conn.CreateCommand

      With cmd
        .CommandText = "SP_SELECT_CLIENTI"
        .CommandType = CommandType.StoredProcedure
      End With


      ' An empty prefix is passed, and the rows the procedure returns for it fill the list.
      AddParameter(cmd, "@prefx", ParameterDirection.Input, "", SqlDbType.NVarChar, 100)
      With _cmbClienti
        .Items.Clear()
        .Items.Add("")
      End With

      dr = cmd.ExecuteReader()
      With dr
        Do While .Read
          With _cmbClienti
            WriteOnComboBox(_cmbClienti, dr(1).ToString.TrimEnd)
          End With
        Loop

        .Close()
      End With

    Catch ex As Exception
      MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
    Finally
      ' CheckConnection receives the connection on both the success and the failure path.
      CheckConnection(conn)
    End Try
  End Sub

  Private Sub _bnEsegui_Click(sender As Object, e As System.EventArgs) Handles _bnEsegui.Click

    Try

      ' The client text is read here on the UI thread, because the worker only reads the field and
      ' must not touch the combo box.
      _denominazioneCliente = _cmbClienti.Text

      ' The flag is raised before the thread and timer start, so a tick that comes before the
      ' worker sets it itself cannot take the end-of-work branch early.
      _isAlive = True
      _ElaboraThread.Start()
      'Timer per lanciare a intervalli la gestione della visualizzazione della progress bar
      Orologio2.Enabled = True

      _pcbBarra.Visible = True

      'Disabilito i bottoni che possono interferire nell'esecuzione asincrona.
      _bnEsegui.Enabled = False


    Catch ex As Exception
      MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
    End Try

  End Sub

  ''' <summary>
  ''' Runs on the background thread. It reports back only through _ErroreGenerato and _isAlive and
  ''' shows no messages itself.
  ''' </summary>
  Private Sub ElaboraOrdine()

    Dim cmd As SqlCommand = Nothing
    Dim paramErr As SqlParameter


    ' "OK!" is the success marker that the timer tick compares against; the procedure's output or
    ' an exception trace overwrites it.
    _ErroreGenerato = "OK!"

    _isAlive = True

    Try
      If IsNothing(_conn) Then _conn = New SqlConnection
      _conn.ConnectionString = getStringConnection(Values.Applicativo.Retail)
      _conn.Open()

      cmd = _conn.CreateCommand

      With cmd
        .CommandText = "SP_ORDINE_AUTO_INTERNI"
        .CommandType = CommandType.StoredProcedure
        ' A timeout of 0 lets the procedure run with no time limit.
        .CommandTimeout = 0
      End With

      AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
      AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
      AddParameter(cmd, "@numeroOrdine", ParameterDirection.Input, _numeroOrdine, SqlDbType.Int, 0)
      AddParameter(cmd, "@denominazioneFornitore", ParameterDirection.Input, _denominazioneFornitore, SqlDbType.VarChar, 100)
      AddParameter(cmd, "@denominazioneCliente", ParameterDirection.Input, _denominazioneCliente, SqlDbType.VarChar, 100)
      ' The output parameter is kept so that its value can be read once the procedure has
      ' finished.
      paramErr = AddParameter(cmd, "@ERR_DESC", ParameterDirection.Output, "", SqlDbType.VarChar, 200)
      AddParameter(cmd, "@codiceOperatore", ParameterDirection.Input, _VG_UTENTE_codice, SqlDbType.NChar, 16)

      _da = New SqlDataAdapter(cmd)
      _ds.Tables.Clear()
      ' Fill executes the procedure and consumes its result sets, after which the output parameter
      ' holds its value.
      _da.Fill(_ds, "Query")

      _ErroreGenerato = paramErr.Value.ToString

    Catch ex As Exception
      _ErroreGenerato = GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
    Finally
      CheckConnection(_conn)
      ' Cleared in Finally so that the timer sees the end of the work even when opening the
      ' connection or running the procedure throws.
      _isAlive = False
    End Try
  End Sub

  ''' <summary>
  ''' Called from the timer tick on the UI thread once the worker has finished, so the caller's grid
  ''' methods run on the UI thread.
  ''' </summary>
  Private Sub OnThreadEnd(ByRef errCode As String)

    'il thread è terminato.. nella variabile errcode va inserito il risultato della chiamata a ElaboraFineFunzione
    _classeOrdini.CallLoadArticoliInseritiByCodOrdine(errCode)
    Select Case errCode
      Case 0
      Case Else
        ' A failed reload replaces the procedure's message with the grid-refresh error. The grid
        ' is redrawn afterwards either way.
        _ErroreGenerato = ERROR_ON_AGG_GRIGLIA_ULTIMI_ARTICOLI
    End Select

    'Devo assicurarmi che la griglia sia correttamente visialzzata con le modifiche apportate.
    _classeOrdini.CallVisualizzaArticoliNellaGriglia(errCode)

  End Sub

  Private Sub PictureBox1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles _pcbBarra.Paint
    Dim pen1 As Pen = Nothing
    Dim errCode As Short
    Dim X1 As Integer
    Dim Y1 As Integer
    Dim ang As Single
    Dim Centro As Integer
    Dim I As Single

    Try
      errCode = 0
      pen1 = New Pen(Color.Black)
      pen1.Width = 5
      pen1.LineJoin = LineJoin.Round

      ' The loop runs from _Inc to 360 + _Inc. Once errCode becomes -1 it is never reset, so the
      ' remaining lines of that paint are skipped in modes 1 and 2.
      For I = 0 + _Inc To 360 + _Inc Step _IncG
        Centro = CInt(I Mod 360)
        Select Case _Modo
          Case 1
            pen1.Color = Transizione_due_colori(_InColor, _FiColor, 0, 360, (I - _Inc), errCode)
            If errCode = 0 Then
              X1 = CInt(I)
              If X1 > 359 Then X1 -= 360
              'Il primo e l'ultimo valore indicano l'altezza della riga e devono essere uguali sempre (anche nelle altre istruzioni DrawLine)
              e.Graphics.DrawLine(pen1, X1, 0, X1, 30)
            End If
          Case 2
            ' The ramp bounds move with _Inc. For example, with _Inc = 24, I = 204 is the midpoint
            ' and gives the middle colour at x = 204, while I = 384 reaches Max and is drawn at x
            ' = 24.
            pen1.Color = Transizione_tre_colori(_InColor, _MeColor, _FiColor, 0 + _Inc, 180 + _Inc, 360 + _Inc, I, errCode)
            If errCode = 0 Then
              X1 = CInt(I)
              If X1 > 359 Then X1 -= 360
              'Il primo e l'ultimo valore indicano l'altezza della riga e devono essere uguali sempre (anche nelle altre istruzioni DrawLine)
              e.Graphics.DrawLine(pen1, X1, 0, X1, 30)
            End If
          Case 3
            ' Mode 3 uses the first colour everywhere except the final step I = 360 + _Inc, which
            ' wraps to x = _Inc.
            Select Case I
              Case 360 + _Inc
                pen1.Color = _FiColor
              Case Else
                pen1.Color = _InColor
            End Select
            X1 = CInt(I)
            If X1 > 359 Then X1 -= 360
            'Il primo e l'ultimo valore indicano l'altezza della riga e devono essere uguali sempre (anche nelle altre istruzioni DrawLine)
            e.Graphics.DrawLine(pen1, X1, 0, X1, 30)
          Case Else
        End Select
      Next
    Catch ex As Exception
      MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
    Finally
      If pen1 IsNot Nothing Then pen1.Dispose()
    End Try
  End Sub

  'Funzioni per generare colori in transazione
  Public Function Transizione_due_colori(ByVal Colore1 As Color, ByVal Colore2 As Color, ByVal Min As Single, _
                                         ByVal Max As Single, ByVal Value As Single, ByRef errCode As Short) As Color

    Dim cr, cg, cb As Integer
    Dim I As Single
    Try
      I = (Value - Min) / (Max - Min)
      If Colore2.R >= Colore1.R Then
        cr = CInt(Colore1.R + ((Colore2.R - Colore1.R) * I))
      Else
        cr = CInt(Colore1.R - ((Colore1.R - Colore2.R) * I))
      End If
      ' Only the upper bound is clamped; a Value outside Min..Max can push a channel below 0, and
      ' Color.FromArgb then throws into the Catch.
      If cr > 255 Then cr = 255
      If Colore2.G >= Colore1.G Then
        cg = CInt(Colore1.G + ((Colore2.G - Colore1.G) * I))
      Else
        cg = CInt(Colore1.G - ((Colore1.G - Colore2.G) * I))
      End If
      If cg > 255 Then cg = 255
      If Colore2.B >= Colore1.B Then
        cb = CInt(Colore1.B + ((Colore2.B - Colore1.B) * I))
      Else
        cb = CInt(Colore1.B - ((Colore1.B - Colore2.B) * I))
      End If
      If cb > 255 Then cb = 255
      Transizione_due_colori = Color.FromArgb(255, cr, cg, cb)
    Catch ex As Exception
      GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
      ' On any failure, including a zero Min..Max range that makes the fraction non-finite,
      ' errCode becomes -1 and the function returns an empty Color.
      errCode = -1
    End Try
  End Function

  Public Function Transizione_tre_colori(ByVal Colore1 As Color, ByVal Colore2 As Color, ByVal Colore3 As Color, _
                                         ByVal Min As Single, ByVal Med As Single, ByVal Max As Single, ByVal Value As Single, ByRef errCode As Short) As Color
    Try
      ' Only an exact match with Med returns Colore2. Both ramps use the form fields _InColor,
      ' _MeColor and _FiColor rather than the Colore1 and Colore3 arguments.
      Select Case Value
        Case Med
          Return Colore2
        Case Is < Med
          Return Transizione_due_colori(_InColor, _MeColor, Min, Med, Value, errCode)
        Case Is > Med
          Return Transizione_due_colori(_MeColor, _FiColor, Med, Max, Value, errCode)
      End Select
    Catch ex As Exception
      GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
      errCode = -1
    End Try
  End Function

#End Region

End Class
