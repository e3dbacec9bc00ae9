' A small MDI child form where the user picks a company from a combo box and a date from a
' calendar; on closing, it writes the company code and the date's day, month and year into the
' given search form. The constructor sizes and places the form, registers it with the rescaling
' helper, and loads its captions from text keys. The company list is reloaded from the database
' each time the combo opens. On close, a stored procedure turns the chosen company name back into
' a code. The confirm button only closes the form, so the values are handed over in the Closing
' handler.
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Exception
Imports System.Windows.Forms
Imports LibreriaRegistratori
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing

Imports ElriTor
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.GestioneUtility.Utility
Imports ElriTor.GestioneDB
Imports ElriTor.GestioneErrori
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.Values

Imports Retail.OT_Reso


Public Class A121_OrdiniRicevutiDatiRicercaDDT

  '***************************************************************************
  '*Gestione per la ridimensione automatica dei forms
  '***************************************************************************
  Dim _CLSrescaleForm As ElriTor.GestioneRidimensionamentoForm = Nothing

  '*Constanti per la gestione della routine
  Private Const NOMEFORM As String = "A121_OrdiniRicevutiDatiRicercaDDT"
  ''' <summary>
  ''' Same prefix as the text keys read in CaricaTesti.
  ''' </summary>
  Private Const MSGPREFX As String = "0029"

  '*Variabili per il posizionamento nel form MDI Container
  Private _contenitoreMDI As Form = Nothing
  ''' <summary>
  ''' The caller is only stored here; the results go back through _formRicerca instead.
  ''' </summary>
  Private _chiamante As Object = Nothing
  ''' <summary>
  ''' The MDI offsets are added to the title height and border width passed to the rescaling helper,
  ''' moving the form past the container's own chrome.
  ''' </summary>
  Private _offsetMDIX As Decimal = 0
  Private _offsetMDIY As Decimal = 0

  '*Form di ricerca
  Private _formRicerca As Z010_RicercaGeneralizzata

  '***************************************************************************
  '*Inizializzatore del Form
  '***************************************************************************
  Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal formRicerca As Z010_RicercaGeneralizzata)
    Try
      '*Parte finale dell'inizializzazione del Form
      InitializeComponent()

      '*Settaggi per il rescaling del form
      _chiamante = chiamante
      _contenitoreMDI = contenitoreMDI
      _offsetMDIX = offsetMDIX
      _offsetMDIY = offsetMDIY

      With Me
        '*Parametratura
        .Width = 249
        .Height = 195
        .Font = New System.Drawing.Font(.Font.FontFamily, System.Convert.ToSingle(8.25D), .Font.Style)
        .Location = New System.Drawing.Point(387, 271)

        ' With no container, both offsets are zeroed so that rescaling uses only the global title
        ' and border sizes.
        If Not (IsNothing(._contenitoreMDI)) Then
          '*Setto il form MDI container
          .MdiParent = ._contenitoreMDI
        Else
          ._offsetMDIX = 0
          ._offsetMDIY = 0
        End If
      End With

      '*Ridimensionamento del form
      _CLSrescaleForm = New ElriTor.GestioneRidimensionamentoForm(Me, 1024, 768, (_VG_SCALING_titoloHeightFTW + _offsetMDIY), (_VG_SCALING_bordoWidthFTW + _offsetMDIX), _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 249, 195)

      '*Caricamento e configurazione delle immagini
      CaricaImmagini()
      '*Caricamento dei testi
      CaricaTesti()

      If _VG_errMode = Values.ErrorMode.DEBUG Then
      End If

      ' Kept so that the Closing handler can write the chosen company and date into this search
      ' form.
      _formRicerca = formRicerca

    Catch ex As Exception
      '*Errore inizializzazione del form
      Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
    End Try

  End Sub

#Region "FrontEnd - Layout"

  '***************************************************************************
  '*Caricamento ed impostazione delle immagini per la skin
  '*
  '***************************************************************************
  Private Sub CaricaImmagini()
    Try
      With Me
      End With


    Catch ex As Exception
      '*Errore inizializzazione del form
      Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
    End Try
  End Sub


  '***************************************************************************
  '*Caricamento dei testi da database
  '*
  '***************************************************************************
  Private Sub CaricaTesti()
    Try
      With Me
        ' Every key starts with 0029, the group of texts for this form; the leading spaces pad the
        ' window title.
        .Text = "   " & _DG("00290001")

        ._lblAzienda.Text = _DG("00290002")
        ._lblData.Text = _DG("00290003")
        ._bnConfirm.Text = _DG("00290004")

      End With
    Catch ex As Exception
      '*Errore inizializzazione del form
      Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
    End Try
  End Sub

#End Region


#Region "FrontEnd - Logica"

  ''' <summary>
  ''' Runs on every close, including the one from the confirm button. If the code lookup fails, the
  ''' generic error is shown and nothing is written to the search form, but e.Cancel is not set, so
  ''' the form still closes.
  ''' </summary>
  Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
    Try
      Dim codAzienda As String
      Dim errCode As Short = 0
      codAzienda = GetCodAziendaByDenominazione(errCode)
      If (errCode <> 0) Then
        MSG_ERR(ERROR_GENERAL, True)
        Return
      End If

      'Seleziono dal formRicerca il DDT per fare la ricerca
      _formRicerca.azDDTInterno = codAzienda
      ' Day, Month and Year each parse _calendario.Text as a date by themselves; text that is not
      ' a date throws, and the handler below reports it.
      _formRicerca.Giorno = Microsoft.VisualBasic.DateAndTime.Day(_calendario.Text)
      _formRicerca.Mese = Microsoft.VisualBasic.DateAndTime.Month(_calendario.Text)
      _formRicerca.Anno = Microsoft.VisualBasic.DateAndTime.Year(_calendario.Text)
    Catch ex As Exception
      Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
    End Try

  End Sub

  ''' <summary>
  ''' Runs after Closing has handed over the values; it disposes the rescaling helper and reports a
  ''' failed memory clean-up as an error.
  ''' </summary>
  Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    Try
      '*Release delle risorse
      _CLSrescaleForm.Dispose()
      _CLSrescaleForm = Nothing

      '*Rilascio risorse evidenti
      If (Not GestioneMemoria.Clean_GC()) Then
        Throw New Exception(ERROR_CLEAR_HM)
      End If
    Catch ex As Exception
      Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
    End Try
  End Sub

  ''' <summary>
  ''' Only closes the form; the company and date are sent to the search form by Me_Closing.
  ''' </summary>
  Private Sub bnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnConfirm.Click
    Try
      Me.Close()
    Catch ex As Exception
      Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
    End Try
  End Sub

  ''' <summary>
  ''' Fills the company list from SP_SELECT_AZIENDE each time the list opens, so it always shows the
  ''' current rows. Errors here are only traced, not shown, and the Finally block passes the
  ''' connection to CheckConnection whatever happens.
  ''' </summary>
  Private Sub _cmbAzienda_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbAzienda.DropDown
    Dim cn As New SqlConnection
    Try
      Dim cmd As SqlCommand
      Dim dr As SqlDataReader

      Try

        If IsNothing(cn) Then
          cn = New SqlConnection
        End If
        cn.ConnectionString = GestioneDB.getStringConnection(Applicativo.Retail)
        cn.Open()

        cmd = cn.CreateCommand

        With cmd
          .CommandText = "SP_SELECT_AZIENDE"
          .CommandType = CommandType.StoredProcedure

          dr = .ExecuteReader()
        End With

        With _cmbAzienda.Items
          .Clear()
          ' A blank first entry lets the user leave the company unselected.
          .Add("")
          With dr
            Do While .Read()
              ' Only the first column of each row is shown, so the combo holds company names, not
              ' codes.
              Call WriteOnComboBox(_cmbAzienda, dr.Item(0))
            Loop

            .Close()
          End With
        End With
      Catch ex As Exception
        TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
      End Try
    Finally
      CheckConnection(cn)
    End Try
  End Sub

  ''' <summary>
  ''' Looks up the code of the company whose name is in the combo text. It returns an empty string
  ''' when the procedure gives no value. On an exception it shows the error, sets errCode to -1 and
  ''' still returns.
  ''' </summary>
  Private Function GetCodAziendaByDenominazione(ByRef errCode As Short) As String
    Dim cn As SqlConnection
    Dim cmd As SqlCommand
    Dim aziendaCode As String = ""

    cmd = Nothing
    cn = Nothing

    Try
      Dim par As SqlParameter

      Try
        If (IsNothing(cn)) Then
          '*Inizializzazione oggetto e connessione al database
          cn = New SqlConnection()
        End If

        '*Definizione della stringa di connessione
        cn.ConnectionString = GestioneDB.getStringConnection(Applicativo.Retail)

        '*Apertura della connesssione
        cn.Open()

        cmd = cn.CreateCommand

        With cmd
          .CommandText = "SP_GET_CODAZIENDA_BY_DENOMINAZIONE"
          .CommandType = CommandType.StoredProcedure

          ' The lookup matches on the visible name, so two companies with the same name cannot be
          ' told apart here.
          AddParameter(cmd, "@denominazione", ParameterDirection.Input, _cmbAzienda.Text, SqlDbType.VarChar, 100)

          ' The returned parameter is kept so that its output value can be read after the
          ' procedure runs.
          par = AddParameter(cmd, "@codazienda", ParameterDirection.Output, "", SqlDbType.NChar, 16)

          .ExecuteNonQuery()

        End With
        '*Esecuzione lettura valori
        If Not (par.GetType.ToString.Equals("System.DBNull")) Then
          ' A DBNull output value converts to an empty string here.
          aziendaCode = par.Value.ToString
        End If
      Catch ex As Exception
        Call MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        ' The caller checks for a non-zero errCode and then shows its own general error after this
        ' one.
        errCode = -1
      End Try

    Finally
      ' Runs even when opening the connection failed, so CheckConnection gets whatever state cn is
      ' in.
      CheckConnection(cn)
    End Try

    Return aziendaCode
  End Function

#End Region


End Class
