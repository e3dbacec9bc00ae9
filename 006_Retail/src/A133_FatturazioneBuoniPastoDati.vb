' Lets the user split one set of vouchers between two quantities, to invoice and excluded, and
' saves the split. The constructor receives the receipt code, issuer code, original quantities and
' cut, then shows the quantities. While the user types in either box, the matching KeyUp handler
' rewrites the other box so the total of the original pair stays the same. The confirm button
' first checks both boxes for empty, non-numeric and negative values, then runs
' SP_UPDATE_SCONTRINI_BUONIPASTO. It then passes the new pair back to the calling form before
' closing.
Imports ElriTor
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneErrori
Imports ElriTor.GestioneMemoria
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.GestioneDB
Imports System.Data.SqlClient

Public Class A133_FatturazioneBuoniPastoDati

#Region " Variables "
    ''' <summary>
    ''' Created in the constructor and disposed and set to Nothing in FormClosed, so nothing may use
    ''' it after the form closes.
    ''' </summary>
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing

    Private Const NOMEFORM As String = "A133_FatturazioneBuoniPastoDati"
    ''' <summary>
    ''' Prepended to every text key passed to _DG, so MSGPREFX &amp; "0001" looks up "00200001".
    ''' </summary>
    Private Const MSGPREFX As String = "0020"

    Private _contenitoreMDI As System.Windows.Forms.Form = Nothing
    Private _chiamante As Object = Nothing
    ''' <summary>
    ''' Added to the title height and border width given to the rescale helper; both are forced to 0
    ''' when the form has no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    ''' <summary>
    ''' The quantities as received by the constructor; the KeyUp handlers measure changes against
    ''' these, not against the current box text, and ShowQta puts them back.
    ''' </summary>
    Private _qtaDaFatturare As Double
    Private _qtaEsclusi As Double
    Private _codScontrino, _codEmittente As String
    Private _taglio As Decimal

    Private _isNumeric As Boolean

    ''' <summary>
    ''' Kept across clicks; its connection string is set again on every confirm before opening.
    ''' </summary>
    Private _conn As SqlClient.SqlConnection
#End Region

#Region " Construction & Destruction "
    ''' <summary>
    ''' Any exception here is reported through MSG_ERR and the form is still constructed, possibly
    ''' with fields left unset.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, _
                    ByVal offsetMDIY As Decimal, codscontrino As String, codemittente As String, qtaDaFatturare As Double, qtaEsclusi As Double, taglio As Double)
        '--------------------------------------------------------
        ' funzione inizializzazione form
        '--------------------------------------------------------
        Try
            InitializeComponent()

            Me._chiamante = chiamante
            ' setting MDI
            Me._contenitoreMDI = contenitoreMDI
            Me._offsetMDIX = offsetMDIX
            Me._offsetMDIY = offsetMDIY

            With Me
                .Width = 243
                .Height = 168
                .Font = New Font(.Font.FontFamily, 8.25D, .Font.Style)
                .Location = New Point(390, 285)
            End With

            ' With no container the offsets are zeroed, so the rescale helper uses only the global
            ' title and border sizes.
            If Not IsNothing(Me._contenitoreMDI) Then
                Me.MdiParent = Me._contenitoreMDI
            Else
                Me._offsetMDIX = 0
                Me._offsetMDIY = 0
            End If

            ' caricamento variabile classe per il ridimensionamento
            Me._CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                                                                   _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _
                                                                   _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 243, _
                                                                    168)
            CaricaImmagini()
            CaricaTesti()

            If _VG_errMode = Values.ErrorMode.ProductionMode Then
            End If

            _codScontrino = codscontrino
            _codEmittente = codemittente
            _qtaDaFatturare = qtaDaFatturare
            _qtaEsclusi = qtaEsclusi
            _taglio = taglio

            ' The quantity fields must be assigned before this call, since ShowQta reads them to
            ' fill the two boxes.
            ShowQta()

            _bnConferma.Enabled = True
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me

            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
            With Me
                ' The caption gets three leading spaces ahead of the looked-up title.
                .Text = "   " & _DG(MSGPREFX & "0001")
                ._lblBuoniDaFatturare.Text = _DG(MSGPREFX & "0002")
                ._lblBuoniEsclusi.Text = _DG(MSGPREFX & "0003")
                ._bnConferma.Text = _DG(MSGPREFX & "0004")
                ._bnAnnulla.Text = _DG(MSGPREFX & "0005")
            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' Disposing here rather than in Closing means the helper stays alive until the form is
            ' fully closed; a false Clean_GC result is raised and reported like any other error.
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            If Not Clean_GC() Then Throw New Exception(ERROR_CLEAR_HM)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region " Bottoni "
    Private Sub _bnAnnulla_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _bnAnnulla.Click
        Try
            Me.Close()
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

    Private Sub ShowQta()
        _txtBuoniDaFatturare.Text = _qtaDaFatturare.ToString
        _txtBuoniEsclusi.Text = _qtaEsclusi.ToString
    End Sub

    ''' <summary>
    ''' With flag False only the focus moves; the validators use it that way, and the confirm
    ''' handler then restores the original quantities with ShowQta.
    ''' </summary>
    Private Sub Clear(ByRef ctr As Control, Optional flag As Boolean = True)
        If flag Then
            ClearInput(Me)
        End If
        ctr.Focus()
    End Sub

    ''' <summary>
    ''' Scans only direct children of the form and matches the exact TextBox type by name; the first
    ''' empty box in Controls order produces the message and stops the scan.
    ''' </summary>
    Private Function CheckIsEmpty() As Boolean
        For Each ctr As Control In Me.Controls
            If ctr.GetType.ToString.Equals("System.Windows.Forms.TextBox") Then
                If ctr.Text = "" Then
                    Select Case ctr.Name
                        Case "_txtBuoniDaFatturare"
                            MSG_INFO(_DG(MSGPREFX & "0501"), True)
                            Clear(_txtBuoniDaFatturare, False)
                            Return True
                        Case "_txtBuoniEsclusi"
                            MSG_INFO(_DG(MSGPREFX & "0502"), True)
                            Clear(_txtBuoniEsclusi, False)
                            Return True
                    End Select

                End If
            End If
        Next
        Return False
    End Function

    Private Function CheckIsNotNumeric() As Boolean
        For Each ctr As Control In Me.Controls
            If ctr.GetType.ToString.Equals("System.Windows.Forms.TextBox") Then
                ' Empty text is skipped here because CheckIsEmpty already reports it; And
                ' evaluates both operands.
                If Not IsNumeric(ctr.Text) And ctr.Text <> "" Then
                    Select Case ctr.Name
                        Case "_txtBuoniDaFatturare"
                            MSG_INFO(_DG(MSGPREFX & "0503"), True)
                            Clear(ctr, False)
                            Return True
                        Case "_txtBuoniEsclusi"
                            MSG_INFO(_DG(MSGPREFX & "0504"), True)
                            Clear(ctr, False)
                            Return True
                    End Select
                End If
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Parses every TextBox without checking, so it relies on CheckIsEmpty and CheckIsNotNumeric
    ''' running first; zero passes.
    ''' </summary>
    Private Function CheckIsNotNegative() As Boolean
        For Each ctr As Control In Me.Controls
            If ctr.GetType.ToString.Equals("System.Windows.Forms.TextBox") Then
                If Double.Parse(ctr.Text) < 0 Then
                    Select Case ctr.Name
                        Case "_txtBuoniDaFatturare"
                            MSG_INFO(_DG(MSGPREFX & "0505"), True)
                            Clear(ctr, False)
                            Return True
                        Case "_txtBuoniEsclusi"
                            MSG_INFO(_DG(MSGPREFX & "0506"), True)
                            Clear(ctr, False)
                            Return True
                    End Select
                End If
            End If
        Next
        Return False
    End Function

    Private Sub _bnConferma_Click(sender As Object, e As EventArgs) Handles _bnConferma.Click
        Dim cmd As SqlCommand = Nothing
        Try
            Dim errCode As Short = 0

            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = getStringConnection(CType(0, ElriTor.Values.Applicativo))
            _conn.Open()

            ' Each failed check shows its message, puts back the original quantities and stops
            ' before any database write; Finally still runs on these exits.
            If CheckIsEmpty() Then
                ShowQta()
                Exit Sub
            End If
            If CheckIsNotNumeric() Then
                ShowQta()
                Exit Sub
            End If
            If CheckIsNotNegative() Then
                ShowQta()
                Exit Sub
            End If

            cmd = _conn.CreateCommand

            ' errCode comes back as -1 when the stored procedure call throws; that method has
            ' already shown the detailed error, and this Select adds the general one.
            UpdateOnScontriniBuoniPasto(cmd, errCode)

            Select Case errCode
                Case Is <> 0
                    MSG_ERR(ERROR_GENERAL, True)
                    Exit Sub
            End Select

            ' Runs only after a successful update; the caller must be an
            ' A132_FatturazioneBuoniPasto or the cast throws. The excluded value goes first, then
            ' the value to invoice.
            CType(_chiamante, A132_FatturazioneBuoniPasto).CallSetRowOnGrid(Double.Parse(_txtBuoniEsclusi.Text), Double.Parse(_txtBuoniDaFatturare.Text))

            Me.Close()

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Sends the codes as NChar(16) and the three quantities as Float. The two new quantities are
    ''' parsed again from the boxes, so it must run only after validation.
    ''' </summary>
    Private Sub UpdateOnScontriniBuoniPasto(cmd As SqlClient.SqlCommand, ByRef errCode As Short)
        Try
            With cmd

                .CommandText = "SP_UPDATE_SCONTRINI_BUONIPASTO"
                .CommandType = CommandType.StoredProcedure

                AddParameter(cmd, "@codscontrino", ParameterDirection.Input, _codScontrino, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codemittente", ParameterDirection.Input, _codEmittente, SqlDbType.NChar, 16)
                AddParameter(cmd, "@taglio", ParameterDirection.Input, _taglio, SqlDbType.Float, 0)
                AddParameter(cmd, "@esclusi", ParameterDirection.Input, Double.Parse(_txtBuoniEsclusi.Text), SqlDbType.Float, 0)
                AddParameter(cmd, "@dafatturare", ParameterDirection.Input, Double.Parse(_txtBuoniDaFatturare.Text), SqlDbType.Float, 0)
                .ExecuteNonQuery()

            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            ' Signals the failure to the confirm handler, which then skips the grid update and
            ' keeps the form open.
            errCode = -1
        End Try
    End Sub

    ''' <summary>
    ''' Example with originals 10 to invoice and 2 excluded: typing 5 gives a change of 3, so the
    ''' other box shows 10 - 3 = 7. Typing 0 gives -2, so it shows 10 + 2 = 12. Either way the total
    ''' stays 12.
    ''' </summary>
    Private Sub _txtBuoniEsclusi_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles _txtBuoniEsclusi.KeyUp

        Try
            If _txtBuoniEsclusi.Text.Length > 0 Then
                If IsNumeric(_txtBuoniEsclusi.Text) And IsNumeric(_txtBuoniDaFatturare.Text) Then
                    Dim variazione As Double = GetVariazione(Double.Parse(_txtBuoniEsclusi.Text), True)
                    If variazione > 0 Then
                        ' The Double result is converted to text by assignment.
                        _txtBuoniDaFatturare.Text = _qtaDaFatturare - GetValueUnSign(variazione)
                    ElseIf variazione < 0 Then
                        _txtBuoniDaFatturare.Text = _qtaDaFatturare + GetValueUnSign(variazione)
                    Else
                        ' A change of zero restores both boxes, which also undoes any edit made to
                        ' the other box.
                        ShowQta()
                    End If
                End If
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Absolute value. Zero returns Nothing, which is 0 for a Double; the KeyUp callers never pass
    ''' zero.
    ''' </summary>
    Private Function GetValueUnSign(value As Double) As Double
        If value > 0 Then
            Return value
        ElseIf value < 0 Then
            Return value * -1
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Returns the signed change from the original quantity of the box being edited: excluded when
    ''' fEsclusi is True, otherwise the quantity to invoice.
    ''' </summary>
    Private Function GetVariazione(qta As Double, fEsclusi As Boolean) As Double
        If fEsclusi Then
            Return qta - _qtaEsclusi
        Else
            Return qta - _qtaDaFatturare
        End If
    End Function

    ''' <summary>
    ''' Mirror of the excluded handler. With originals 10 and 2, typing 8 here gives a change of -2,
    ''' so the excluded box shows 2 + 2 = 4.
    ''' </summary>
    Private Sub _txtBuoniDaFatturare_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles _txtBuoniDaFatturare.KeyUp
        Try
            If _txtBuoniDaFatturare.Text.Length > 0 Then
                If IsNumeric(_txtBuoniEsclusi.Text) And IsNumeric(_txtBuoniDaFatturare.Text) Then
                    Dim variazione As Double = GetVariazione(Double.Parse(_txtBuoniDaFatturare.Text), False)
                    If variazione > 0 Then
                        _txtBuoniEsclusi.Text = _qtaEsclusi - GetValueUnSign(variazione)
                    ElseIf variazione < 0 Then
                        _txtBuoniEsclusi.Text = _qtaEsclusi + GetValueUnSign(variazione)
                    Else
                        ShowQta()
                    End If
                End If
            End If
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

End Class
