' Automatic order generation for this form: two routines read the form's day-count mode, date
' pickers and fields, set up a stored-procedure call on the command they are given, and fill the
' shared _ds with a single "Query" table. Each copies the procedure's @ERR_DESC output into
' _ErroreGenerato for the caller. The ordini-form path may also attach the secondary database for
' the postazione before the query and call GestioneDBSecondario again afterwards. The rest of the
' file paints the _pcbBarra strip by stepping across 360 columns and colouring each one through
' the two- and three-colour interpolation helpers, selected by _Modo.
Imports System.Drawing.Drawing2D
Imports ElriTor

Partial Public Class A114_OrdiniAutomatico
    Inherits System.Windows.Forms.Form

    'dichiarazioni red-green-gialllo


    Private Sub EseguiGenerazioneByCreazioneOrdiniInterniForm(ByVal cmd As SqlClient.SqlCommand)
        ' Holds the output parameter so its value can be read after Fill has run the procedure.
        Dim ParamERR As SqlClient.SqlParameter

        With cmd
            Dim giorniFabbisogno As Integer = 0
            Dim giorniApprovigionamento As Integer = 0


            ' In day mode the counts come straight from the form's fields; otherwise they are
            ' measured from today, e.g. coverage date 10 days ahead with 2 closure days gives 10 -
            ' 2 + 1 = 9 days of need, and a delivery date 3 days ahead gives 3.
            If _modalitaInserimentoGiorni Then ''sto rispondendo a domande in giorni
                giorniFabbisogno = _giorniCoperturaOrdine
                giorniApprovigionamento = _giorniConsegnatoIl
            Else
                'calcolo giorni di copertura
                giorniFabbisogno = DateDiff(DateInterval.Day, Today, _DtpDurataOrdine.Value.Date) - _giorniChiusuraPrevista + 1
                giorniApprovigionamento = DateDiff(DateInterval.Day, Today, Me._DtpConsegnaOrdine.Value.Date)
            End If


            ' Rebuilds both range dates at midnight, dropping any time part the pickers carry, so
            ' the procedure gets whole-day bounds.
            Dim dataI As New DateTime(Year(_dtpDataInizio.Value), Month(_dtpDataInizio.Value), _
                                      DateAndTime.Day(_dtpDataInizio.Value), 0, 0, 0)
            Dim dataF As New DateTime(Year(_dtpDataFine.Value), Month(_dtpDataFine.Value), _
                                      DateAndTime.Day(_dtpDataFine.Value), 0, 0, 0)

            .CommandText = "SP_CREATE_ORDINE_AUTOMATICO_BY_AZIENDA_AND_DEPOSITO"
            .CommandType = CommandType.StoredProcedure

            ' A timeout of 0 makes ADO.NET wait without limit, since the procedure can run long.
            .CommandTimeout = 0
            AddParameter(cmd, "@codpostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)           'aggiunto
            AddParameter(cmd, "@denominazioneazienda", ParameterDirection.Input, _denominazioneAzienda, SqlDbType.VarChar, 100)           'aggiunto

            AddParameter(cmd, "@denominazionedeposito", ParameterDirection.Input, _denominazioneDeposito, SqlDbType.VarChar, 200)

            AddParameter(cmd, "@dataI", ParameterDirection.Input, dataI, SqlDbType.DateTime)
            AddParameter(cmd, "@dataF", ParameterDirection.Input, dataF, SqlDbType.DateTime)

            AddParameter(cmd, "@vendutoMediaParametrico", ParameterDirection.Input, _tipoCalcolo, SqlDbType.TinyInt)
            AddParameter(cmd, "@ggFabbisogno", ParameterDirection.Input, giorniFabbisogno, SqlDbType.Int)
            AddParameter(cmd, "@ggApprovigionamento", ParameterDirection.Input, giorniApprovigionamento, SqlDbType.Int)
            ' Output parameter of up to 200 characters; the procedure writes its error description
            ' here.
            ParamERR = AddParameter(cmd, "@ERR_DESC", ParameterDirection.Output, "", SqlDbType.VarChar, 200)


            AddParameter(cmd, "@codoperatore", ParameterDirection.Input, ElriTor.Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
            AddParameter(cmd, "@giornichiusuraperiodo", ParameterDirection.Input, _giorniChiusuraPeriodoConsiderato, SqlDbType.Int)
            AddParameter(cmd, "@noScortaSicurezza", ParameterDirection.Input, _chkByPassScortaSicurezza.Checked, SqlDbType.Bit)
            AddParameter(cmd, "@giorniPerMediaVenduto", ParameterDirection.Input, _giorniPerMediaVenduto, SqlDbType.Int)


        End With
        _da = New SqlClient.SqlDataAdapter(cmd)
        ' Clearing first means Fill creates a fresh "Query" table instead of merging rows into one
        ' left by an earlier run.
        _ds.Tables.Clear()
        _da.Fill(_ds, "Query")

        ' Output parameters are set only once the result set has been read, which Fill has done by
        ' this point.
        Me._ErroreGenerato = ParamERR.Value.ToString

    End Sub

    ''' <summary>
    ''' Same day and date handling as the internal-orders routine, but calls the sales-by-date
    ''' procedure with root, company, order number, supplier and spending cap, and it may attach the
    ''' secondary database around the query.
    ''' </summary>
    Private Sub EseguiGenerazioneByOrdiniForm(ByVal cmd As SqlClient.SqlCommand)
        Dim ParamERR As SqlClient.SqlParameter
        Dim resultDB As Boolean = False
        Dim attivaDBSec As Boolean = False

        ' attivaDBSec becomes True only when this call itself had to attach the database and
        ' setAttachDetach reported success; that flag alone decides the second call in Finally.
        If GestioneDBSecondario.getAttachState(AppParameters.Postazione) Then
            resultDB = True
        Else
            If GestioneDBSecondario.setAttachDetach(AppParameters.Postazione) Then
                attivaDBSec = True
            End If


        End If

        With cmd
            Dim giorniFabbisogno As Integer = 0
            Dim giorniApprovigionamento As Integer = 0


            If _modalitaInserimentoGiorni Then ''sto rispondendo a domande in giorni
                giorniFabbisogno = _giorniCoperturaOrdine
                giorniApprovigionamento = _giorniConsegnatoIl
            Else
                'calcolo giorni di copertura
                giorniFabbisogno = DateDiff(DateInterval.Day, Today, _DtpDurataOrdine.Value.Date) - _giorniChiusuraPrevista + 1
                giorniApprovigionamento = DateDiff(DateInterval.Day, Today, Me._DtpConsegnaOrdine.Value.Date)
            End If


            Dim dataI As New DateTime(Year(_dtpDataInizio.Value), Month(_dtpDataInizio.Value), _
                                      DateAndTime.Day(_dtpDataInizio.Value), 0, 0, 0)
            Dim dataF As New DateTime(Year(_dtpDataFine.Value), Month(_dtpDataFine.Value), _
                                      DateAndTime.Day(_dtpDataFine.Value), 0, 0, 0)

            .CommandText = "SP_SELECT_VENDITE_BY_DATA"
            .CommandType = CommandType.StoredProcedure

            .CommandTimeout = 0
            ' Root and company keys are sent upper-cased and sized as 3-character NChar.
            AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper(), SqlDbType.NChar, 3)           'aggiunto
            AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper(), SqlDbType.NChar, 3)           'aggiunto
            AddParameter(cmd, "@numeroOrdine", ParameterDirection.Input, _numeroOrdine, SqlDbType.Int)
            AddParameter(cmd, "@denominazioneFornitore", ParameterDirection.Input, _denominazioneFornitore, SqlDbType.VarChar, 100)
            AddParameter(cmd, "@dataI", ParameterDirection.Input, dataI, SqlDbType.DateTime)
            AddParameter(cmd, "@dataF", ParameterDirection.Input, dataF, SqlDbType.DateTime)

            AddParameter(cmd, "@vendutoMediaParametrico", ParameterDirection.Input, _tipoCalcolo, SqlDbType.TinyInt)
            AddParameter(cmd, "@ggFabbisogno", ParameterDirection.Input, giorniFabbisogno, SqlDbType.Int)
            AddParameter(cmd, "@ggApprovigionamento", ParameterDirection.Input, giorniApprovigionamento, SqlDbType.Int)

            ' A blank or non-numeric cap is sent as 0; numeric text is converted with CInt, so
            ' "150.6" becomes 151.
            If Not IsNumeric(Me._TxtFido.Text) Then
                AddParameter(cmd, "@spesaMassima", ParameterDirection.Input, 0, SqlDbType.Int)
            Else
                AddParameter(cmd, "@spesaMassima", ParameterDirection.Input, CInt(_TxtFido.Text), SqlDbType.Int)
            End If

            ParamERR = AddParameter(cmd, "@ERR_DESC", ParameterDirection.Output, "", SqlDbType.VarChar, 200)


            AddParameter(cmd, "@codiceOperatore", ParameterDirection.Input, ElriTor.Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
            AddParameter(cmd, "@giornichiusuraperiodo", ParameterDirection.Input, _giorniChiusuraPeriodoConsiderato, SqlDbType.Int)
            AddParameter(cmd, "@noScortaSicurezza", ParameterDirection.Input, _chkByPassScortaSicurezza.Checked, SqlDbType.Bit)
            AddParameter(cmd, "@giorniPerMediaVenduto", ParameterDirection.Input, _giorniPerMediaVenduto, SqlDbType.Int)


        End With

        ' The Finally makes the second setAttachDetach call run even if Fill throws, as long as
        ' this method did the attaching.
        Try
            _da = New SqlClient.SqlDataAdapter(cmd)
            _ds.Tables.Clear()
            _da.Fill(_ds, "Query")


            Me._ErroreGenerato = ParamERR.Value.ToString
        Finally
            If attivaDBSec Then
                Dim result1 As Boolean = GestioneDBSecondario.setAttachDetach(AppParameters.Postazione)
            End If
        End Try

    End Sub

#Region "BARRAscorta-ottimo 2013/12/05"
    'Vado a disegnarmi le linee per la barra.
    Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles _pcbBarra.Paint
        ' Pen width 5 with round joins, so each drawn vertical line is 5 pixels wide and 30 high.
        Dim NewPen As Pen = Nothing
        Dim MaxX As Integer
        Dim x As Single
        Dim iMemoCode As Short = 0
        Dim Xx As Integer
        Try
            NewPen = New Pen(Color.Black)
            NewPen.Width = 5

            NewPen.LineJoin = Drawing2D.LineJoin.Round

            ' Walks 361 positions offset by _Inc, stepping by _IncG; positions past 359 wrap back,
            ' so with _Inc = 100 the step x = 400 draws at column 40.
            For x = 0 + _Inc To 360 + _Inc Step _IncG
                MaxX = x Mod 360
                Select Case _Modo
                    Case 1
                        ' Mode 1 maps x - _Inc into 0..360, so the gradient always starts at
                        ' column _Inc whatever the offset; a line is drawn only while iMemoCode is
                        ' still 0, and nothing here resets it once a helper sets -1.
                        NewPen.Color = Transizione_due_colori(_InColor, _FiColor, 0, 360, x - _Inc, iMemoCode)
                        Select Case iMemoCode
                            Case 0
                                Xx = x
                                If Xx > 359 Then Xx = Xx - 360
                                e.Graphics.DrawLine(NewPen, Xx, 0, Xx, 30)
                        End Select
                    Case 2
                        ' Mode 2 shifts min, mid and max by _Inc and passes x unshifted, so the
                        ' middle colour lands at x = 180 + _Inc.
                        NewPen.Color = Transizione_tre_colori(_InColor, _MeColor, _FiColor, 0 + _Inc, 180 + _Inc, 360 + _Inc, x, iMemoCode)
                        Select Case iMemoCode
                            Case 0
                                Xx = x
                                If Xx > 359 Then Xx = Xx - 360
                                e.Graphics.DrawLine(NewPen, Xx, 0, Xx, 30)
                        End Select
                    Case 3
                        ' Mode 3 is a flat bar in _InColor; only a step that equals 360 + _Inc
                        ' exactly gets _FiColor, which depends on _IncG dividing 360 evenly.
                        Select Case x
                            Case 360 + _Inc
                                NewPen.Color = _FiColor
                            Case Else
                                NewPen.Color = _InColor
                        End Select
                        Xx = x
                        If Xx > 359 Then Xx = Xx - 360
                        e.Graphics.DrawLine(NewPen, Xx, 0, Xx, 30)
                End Select
            Next
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
        Finally
            ' Disposed in Finally so the GDI pen is released even when drawing fails.
            If NewPen IsNot Nothing Then NewPen.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Linear interpolation per channel: Perc is Value's fraction of Min..Max, e.g. Min 0, Max 360,
    ''' Value 90 gives 0.25, and red going from 0 to 200 becomes 0 + 200 * 0.25 = 50; alpha is
    ''' always 255. On any exception errCode is set to -1 and the result is left at its default
    ''' Color.
    ''' </summary>
    Public Function Transizione_due_colori(ByVal Colore1 As Color, ByVal Colore2 As Color, ByVal Min As Single, ByVal Max As Single, ByVal Value As Single, ByRef errCode As Short) As Color
        Try
            ' With Max equal to Min the Single division gives infinity or NaN, and the later
            ' integer conversion then throws into the Catch.
            Dim Perc As Single = (Value - Min) / (Max - Min)

            Dim R As Integer
            If Colore2.R >= Colore1.R Then
                R = Colore1.R + ((Colore2.R - Colore1.R) * Perc)
            Else
                R = Colore1.R - ((Colore1.R - Colore2.R) * Perc)
            End If
            ' Only the upper bound is clamped; a channel below 0, possible when Value lies outside
            ' Min..Max, makes FromArgb throw and ends up in the Catch.
            If R > 255 Then R = 255

            Dim G As Integer
            If Colore2.G >= Colore1.G Then
                G = Colore1.G + ((Colore2.G - Colore1.G) * Perc)
            Else
                G = Colore1.G - ((Colore1.G - Colore2.G) * Perc)
            End If
            If G > 255 Then G = 255

            Dim B As Integer
            If Colore2.B >= Colore1.B Then
                B = Colore1.B + ((Colore2.B - Colore1.B) * Perc)
            Else
                B = Colore1.B - ((Colore1.B - Colore2.B) * Perc)
            End If
            If B > 255 Then B = 255

            Transizione_due_colori = Color.FromArgb(255, R, G, B)
        Catch ex As Exception
            TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode)
            ' errCode is only ever set to -1 here and never cleared, so callers must start it at 0
            ' and stop trusting it after one failure.
            errCode = -1
        End Try

    End Function

    Public Function Transizione_tre_colori(ByVal Colore1 As Color, ByVal Colore2 As Color, ByVal Colore3 As Color, ByVal Min As Single, ByVal Med As Single, ByVal Max As Single, ByVal Value As Single, ByRef errCode As Short) As Color
        Try
            ' Exact equality with Med returns the middle colour; values below or above it are
            ' interpolated over the lower or upper half with the form's colour fields.
            Select Case Value
                Case Med
                    Transizione_tre_colori = Colore2
                Case Is < Med
                    ' La situazione è la seguente:
                    '   Colore1 --------> Med  <--------- Colore2
                    '   Min               |               Max
                    '                     |
                    Transizione_tre_colori = Transizione_due_colori(_InColor, _MeColor, Min, Med, Value, errCode)
                Case Is > Med
                    ' La situazione è la seguente:
                    '   Colore2 --------> Max   
                    '   Med               
                    ' Nulla esclude che:
                    '   Max >= 360
                    '
                    Transizione_tre_colori = Transizione_due_colori(_MeColor, _FiColor, Med, Max, Value, errCode)
            End Select

        Catch ex As Exception
            TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode)
            errCode = -1
        End Try

    End Function

    ''' <summary>
    ''' Empty handler: clicks on the form surface do nothing.
    ''' </summary>
    Private Sub OrdineAutomatico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Click

    End Sub
#End Region

End Class
