Option Explicit On
Imports ElriTor
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.GestioneErrori
Imports ElriTor.GestioneMemoria

''' <summary>
''' Course ("uscita") picker for one receipt line. The course is the first digit of the line's
''' description, so the buttons offer 1 to 9. A choice is written into the caller's USCITA and
''' closes the form; closing without a choice leaves USCITA as the caller set it.
''' </summary>
Public Class B021_SelezioneUscita
    ''' <summary>
    ''' Resizes the form from a 1024x768 design with a 400x323 base size. It is disposed when the
    ''' form closes.
    ''' </summary>
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing
    Const NOMEFORM As String = "B021_SelezioneUscita"
    Private _contenitoreMDI As Form = Nothing
    ''' <summary>
    ''' Must be an A012_Scontrino when a course button is pressed, because the click handler casts
    ''' it to that type.
    ''' </summary>
    Private _chiamante As Object = Nothing
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As System.Windows.Forms.Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal descrizione As String)
        MyBase.New()
        Try
            InitializeComponent()
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY
            With Me
                .Width = 400
                .Height = 323
                .Font = New Font(.Font.FontFamily, System.Convert.ToSingle(8.25D), .Font.Style)
                .Location = New System.Drawing.Point(312, 207)
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Without an MDI parent the offsets are dropped, so the rescaler receives only
                    ' the global title and border sizes.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With
            _CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 400, 323)
            ' The description starts with the current course digit, which is not shown.
            If Len(descrizione) > 0 AndAlso IsNumeric(Mid(descrizione, 1, 1)) Then descrizione = Mid(descrizione, 2)
            ' Example: "3Pasta al pomodoro" is shown as "Pasta al pomodoro". An empty description,
            ' or one that does not start with a digit, is shown unchanged.
            _lblDescrizione.Text = descrizione
        Catch oEX As System.Exception
            MSG_ERR(TraceErr(oEX, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnUscita_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Each course button's Tag carries its number, so Tag "4" sets USCITA to 4. If the
            ' cast or the byte conversion fails, the assignment does not happen, the error is
            ' shown, and the form stays open for another choice because Close is skipped.
            CType(_chiamante, A012_Scontrino).USCITA = CByte(CType(sender, Button).Tag)
            Me.Close()
        Catch oEX As System.Exception
            MSG_ERR(TraceErr(oEX, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub _bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Me.Close()
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            ' Disposes the rescaler and clears the reference, so the closed form keeps no resizing
            ' state.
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
