Option Explicit On
Imports ElriTor
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.GestioneErrori
Imports ElriTor.GestioneMemoria

''' <summary>
''' Picker of the dynamic bill (tables) opened by the till's third bill button. The number shown
''' is the table number: bill id minus 2, so table 1 is bill 3 ("Tav. 1") and the last table,
''' 4997, is bill 4999. Choosing raises idContoCambiato with the bill id; the pre-bill button
''' raises stampaProspetto for that bill.
''' </summary>
Public Class B010_SelezioneConto
    ''' <summary>
    ''' Resizes the form and its controls from a 1024x768 design. It is created in the constructor
    ''' and disposed when the form closes.
    ''' </summary>
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing
    Const NOMEFORM As String = "B010_SelezioneConto"
    Private Const PRIMOCONTO As Integer = 3
    Private Const ULTIMOCONTO As Integer = 4999
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    ''' <summary>
    ''' Holds the table number, not the bill id, so the default 1 stands for bill 3. After the first
    ''' write through the property setter it stays between 1 and 4997.
    ''' </summary>
    Private _idContoCorrente As Integer = 1

    Public Event idContoCambiato(ByVal idConto As Integer)
    ''' <summary>
    ''' Raised here with an empty string for accrocchioPALM. The Integer bill id widens to Int64.
    ''' </summary>
    Public Event stampaProspetto(ByVal idConto As Int64, ByVal accrocchioPALM As String)

    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As System.Windows.Forms.Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        MyBase.New()
        Try
            InitializeComponent()
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY
            With Me
                ' The same 400x323 is passed to the rescaler below as the design size, so the two
                ' must change together.
                .Width = 400
                .Height = 323
                .Font = New Font(.Font.FontFamily, System.Convert.ToSingle(8.25D), .Font.Style)
                .Location = New System.Drawing.Point(312, 207)
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Without an MDI parent the caller's offsets are dropped, so the rescaler
                    ' receives only the global title and border sizes.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With
            _CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 400, 323)
            ' Shows the default table 1 until the caller sets idContoCorrente.
            MostraConto()
        Catch oEX As System.Exception
            MSG_ERR(TraceErr(oEX, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Table number shown at opening (bill id minus 2). Values below 1, as for the counter bills
    ''' 1 and 2, show table 1.
    ''' </summary>
    Public Property idContoCorrente() As Integer
        Get
            Return _idContoCorrente
        End Get
        Set(ByVal value As Integer)
            ' Clamps to 1..4997 so the bill id (value + 2) stays in 3..4999. For example, 0
            ' becomes 1 and 6000 becomes 4997. Every write also refreshes the text box.
            _idContoCorrente = Math.Min(Math.Max(value, 1), ULTIMOCONTO - 2)
            MostraConto()
        End Set
    End Property

    Private Sub MostraConto()
        _txtConto.Text = CStr(_idContoCorrente)
    End Sub

    ''' <summary>
    ''' Reads the typed table number; a text that is not a number in range keeps the last value.
    ''' </summary>
    Private Function LeggiConto() As Integer
        Dim n As Integer
        ' A valid number goes through the setter and is clamped. A non-number, or one outside
        ' Integer range, only rewrites the box with the last value. Example: "12" returns bill 14,
        ' and "abc" with last table 5 returns bill 7.
        If Integer.TryParse(_txtConto.Text.Trim, n) Then idContoCorrente = n Else MostraConto()
        Return _idContoCorrente + 2
    End Function

    Private Sub _bnMeno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnMeno.Click, _bnPiu.Click
        Try
            ' Takes the typed number as the base first, so a hand-edited value is the one stepped.
            LeggiConto()
            ' The setter clamps the step: Meno at table 1 stays at 1, and Più at 4997 stays at
            ' 4997.
            idContoCorrente = _idContoCorrente + IIf(sender Is _bnPiu, 1, -1)
        Catch oEX As System.Exception
            MSG_ERR(TraceErr(oEX, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnSeleziona_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnSeleziona.Click
        Try
            ' The id is read into a local while the form is still open, before Close runs the
            ' FormClosed cleanup.
            Dim idConto As Integer = LeggiConto()
            Me.Close()
            RaiseEvent idContoCambiato(idConto)
        Catch oEX As System.Exception
            MSG_ERR(TraceErr(oEX, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnProspetto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnProspetto.Click
        Try
            Dim idConto As Integer = LeggiConto()
            Me.Close()
            ' Follows the same order as selection (read, close, then raise), here passing an empty
            ' accrocchioPALM.
            RaiseEvent stampaProspetto(idConto, "")
        Catch oEX As System.Exception
            MSG_ERR(TraceErr(oEX, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Me.Close()
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            If Not IsNothing(_CLSrescaleForm) Then _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            ' A false result from Clean_GC is turned into an exception, so it is reported through
            ' MSG_ERR like the other errors.
            If Not Clean_GC() Then
                Throw New System.Exception(Libreria_Impostazioni.ERROR_CLEAR_HM)
            End If
        Catch oEX As System.Exception
            MSG_ERR(TraceErr(oEX, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
End Class
