' A small dialog that shows one package code and its quantity and lets the user change the
' quantity. The calling form, which must be an A038_Giacenze, passes in the code, the quantity and
' whether the package is temporary. On the update button, a changed quantity is confirmed with the
' user and written through one of two stored procedures. After a successful write, the caller's
' package grid, its quantity field and its total are refreshed, in that order, and the dialog
' closes. Each handler reports its exceptions through the shared error routine instead of letting
' them propagate.
Imports System.ComponentModel
Imports ElriTor
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneErrori
Imports ElriTor.GestioneDB
''' <summary>
''' Opened by the caller and given the caller's identity so it can push refreshes back once the
''' database update succeeds.
''' </summary>
Public Class A028_ConfezioniQuantita

#Region "Dichiarazioni"

    Private _CLSrescaleForm As ElriTor.GestioneRidimensionamentoForm = Nothing
    Const NOMEFORM As String = "A028_ConfezioniQuantita"
    Const MSGPREFX As String = "0018"
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing
    ''' <summary>
    ''' A Decimal set to Nothing holds 0, so the offsets start at zero until the constructor assigns
    ''' them.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing
    Private _conn As SqlClient.SqlConnection

    ''' <summary>
    ''' The original values are kept here, so the update handler can tell whether the user changed
    ''' the quantity and can restore it if the change is declined.
    ''' </summary>
    Private _codConfezione As String
    Private _qtaConfezione As Double
    Private _isConfTemp As Boolean

#End Region

#Region "Routines Form"
    ''' <summary>
    ''' Costruttore del modulo: applica il ridimensionamento del form, carica le immagini e le traduzioni all'interno delle strutture visuali.
    ''' </summary>
    ''' <param name="contenitoreMDI"></param>    
    Public Sub New(ByVal chiamante As Object, _
                   ByVal contenitoreMDI As Form, _
                   ByVal offsetMDIX As Decimal, _
                   ByVal offsetMDIY As Decimal, _
                   ByVal code As String, _
                   ByVal qta As Double, _
                   ByVal isConfTemp As Boolean)
        Try
            ' Chiamata richiesta da Progettazione form
            InitializeComponent()

            ' Incapsulo il contenitoreMDI
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            'settaggi grafici 
            With Me
                ' These size values match the design size of 286 by 203 that is passed to the
                ' rescaler below.
                .Width = 286
                .Height = 203
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)
                .Location = New Point(369, 267)
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' With no MDI container, the offsets are zeroed so that the rescaler adds only
                    ' the title and border values.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' Gestione del ridimensionamento automatico del form e dei suoi oggetti
            _CLSrescaleForm = New ElriTor.GestioneRidimensionamentoForm(Me, _
                _CG_SCALING_risProgettoX, _CG_SCALING_risProgettoY, _
                _VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                _VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                _VG_SCALING_bordoHeightFTW, _
                _VG_SCALING_offsetFonts, _
                _VG_SCALING_antisbordo, _
                286, 203)

            ' Assegnazione delle immagini per i controlli
            CaricaImmagini()

            ' Assegnazione delle traduzioni
            CaricaTesti()

            'attivo l'apparato per la gestione degli errori
            If _VG_errMode = Values.ErrorMode.DEBUG Then
            End If

            ' The package values are stored after the visual setup. If an earlier step throws, the
            ' catch skips these assignments and the fields keep their defaults.
            _codConfezione = code
            _qtaConfezione = qta
            _isConfTemp = isConfTemp

            WriteTextValue(_txtCodConfezione, _codConfezione)
            WriteTextValue(_txtQtaConfezione, _qtaConfezione)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Carica le immagini associandole ai rispettivi controlli grafici.
    ''' in GM la matrice dell'immagine potrebbe essere su un comando.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Carica le traduzioni nei testi della maschera.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CaricaTesti()
        Try
            With Me
                ' Every text key starts with the same "0018" prefix that MSGPREFX holds.
                .Text = "   " & _DG("00180001")
                ._lblCodice.Text = _DG("00180002")
                ._lblQtaConfezione.Text = _DG("00180003")
                ._bnAggiorna.Text = _DG("00180004")
                ._bnAnnulla.Text = _DG("00180005")
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' In chiusura forza la pulizia delle variabili e della connessione.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub

    ''' <summary>
    ''' Pulisce la memoria utilizzata dal form eliminando il form stesso.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' A False return is turned into an exception so that it is reported by the same catch
            ' as a failed dispose.
            If Not GestioneMemoria.Clean_GC() Then
                Throw New Exception(ERROR_CLEAR_HM)
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region "Routines sui Controlli"

    ''' <summary>
    ''' Annulla la richiesta di modifica della quantità nelle strutture dati.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try
            Me.Close()

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnAggiorna_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnAggiorna.Click
        Dim cmd As SqlClient.SqlCommand = Nothing
        Try
            ' The connection is created once and kept between clicks. Its connection string is
            ' reassigned before each Open.
            If IsNothing(_conn) Then
                _conn = New SqlClient.SqlConnection
            End If
            _conn.ConnectionString = getStringConnection()
            _conn.Open()
            ' A non-numeric entry makes Double.Parse throw, and the catch reports it. With an
            ' original value of 12, typing "12" skips the whole block and the dialog stays open
            ' with no query. Typing "15" leads to the confirmation question.
            If _qtaConfezione <> Double.Parse(_txtQtaConfezione.Text) Then
                If MSG_QUESTION(MSGQUERYONALTERQUANTITA) Then
                    cmd = _conn.CreateCommand
                    With cmd
                        ' Temporary packages use their own procedure, which receives only the code
                        ' and the quantity. Permanent packages also receive the upper-cased
                        ' company key and the operator code.
                        If _isConfTemp Then
                            .CommandText = "SP_UPDATE_QUANTITA_CONFEZIONITEMPORANEE"
                        Else
                            .CommandText = "SP_UPDATE_QUANTITACONFEZIONI"
                        End If

                        .CommandType = CommandType.StoredProcedure
                        ' The code is sent as NChar(16), and the quantity is parsed again from the
                        ' textbox and sent as Float.
                        AddParameter(cmd, "@codeconfezione", ParameterDirection.Input, _codConfezione, SqlDbType.NChar, 16)
                        AddParameter(cmd, "@qta", ParameterDirection.Input, Double.Parse(_txtQtaConfezione.Text), SqlDbType.Float, 0)
                        If Not _isConfTemp Then
                            AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
                            AddParameter(cmd, "@codiceOperatore", ParameterDirection.Input, _VG_UTENTE_codice, SqlDbType.NChar, 16)
                        End If

                        ' The caller is refreshed only when the procedure reports at least one
                        ' affected row. With zero rows the dialog stays open. If the caller is not
                        ' an A038_Giacenze, the cast throws and the catch handles it.
                        If .ExecuteNonQuery() > 0 Then
                            CType(_chiamante, A038_Giacenze).FillGridConfezioni()
                            CType(_chiamante, A038_Giacenze).FillTxtQtaInConf()
                            CType(_chiamante, A038_Giacenze).UpdateQuantitaTotale()
                            Me.Close()
                        End If
                    End With
                Else
                    ' When the user declines, the textbox is reset to the original quantity, so a
                    ' second click sees no change.
                    _txtQtaConfezione.Text = _qtaConfezione
                End If
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        Finally
            ' This runs after every click, whether or not a query ran or an exception occurred,
            ' because the connection is opened before the quantity check.
            CheckConnection(_conn)

        End Try
    End Sub


#End Region

End Class
