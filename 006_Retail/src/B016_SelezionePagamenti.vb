' A dialog for choosing a payment type from a grid of twelve buttons, three rows by four columns,
' which pages sideways one column at a time. The constructor sizes the form, attaches it to an
' optional MDI parent and sets up rescaling. If global initialization has already happened, it
' loads every payment type through a stored procedure into _pagamenti and paints the buttons.
' Clicking a payment button stores its code and repaints the grid; confirming writes that code
' back to the caller before closing. _pagamenti, _OFFSET and _MAXOFFSET are shared by the
' painting, paging and click handlers, so any change to one must keep the others consistent.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports ElriTor

Public Class B016_SelezionePagamenti
	Inherits System.Windows.Forms.Form

	Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing
	Private Const NOMEFORM As String = "B016_SelezionePagamenti"
	Private Const MSGPREFX As String = "0065"

	Private _contenitoreMDI As Form = Nothing
	Private _chiamante As Object = Nothing
	''' <summary>
	''' Assigning Nothing to a Decimal gives 0; these offsets add to the title height and border
	''' width passed to the rescaler.
	''' </summary>
	Private _offsetMDIX As Decimal = Nothing
	Private _offsetMDIY As Decimal = Nothing

	Private _conn As SqlConnection

	''' <summary>
	''' Stays Nothing when the stored procedure returns no rows, and the constructor then skips
	''' painting the buttons.
	''' </summary>
	Private _pagamenti As StrutturaPagamenti()
	''' <summary>
	''' The current code is highlighted yellow and the selected code red; when both match the same
	''' payment, red wins.
	''' </summary>
	Private _codicePagamentoCorrente As String = ""
	Private _codicePagamentoSelezionato As String = ""

	''' <summary>
	''' Counts how many columns the grid has scrolled; each step moves the visible window by _RIGHE
	''' payments, and it ranges from 0 to _MAXOFFSET.
	''' </summary>
	Private _OFFSET As Integer = 0
	Private _MAXOFFSET As Integer = 0
	''' <summary>
	''' _COLONNE times _RIGHE must equal the twelve payment buttons painted in AggiornaBottoni.
	''' </summary>
	Private _COLONNE As Integer = 4
	Private _RIGHE As Integer = 3

	Private Structure StrutturaPagamenti
		Dim codice As String
		Dim denominazione As String
		Dim immagine As String
	End Structure

#Region " Codice generato da Progettazione Windows Form "
	Public Sub New(ByVal chiamante As Object, _
				   ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, _
				   ByVal codicePagamentoCorrente As String)

		MyBase.New()

		Try
			'Chiamata richiesta da Progettazione Windows Form.
			InitializeComponent()

			'Aggiunge le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent()
			_chiamante = chiamante

			_contenitoreMDI = contenitoreMDI
			_offsetMDIX = offsetMDIX
			_offsetMDIY = offsetMDIY

			'+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
			' GESTIONE PROPRIETA' PERSONALIZZATE (BEGIN) QUI (Se Necessario): +++++++++++++++++++++++++++++++++++++++++++++++++
			With Me
				.Width = 647
				.Height = 347
				.Font = New Font(.Font.FontFamily, CSng(8.25D), .Font.Style)
				.Location = New Point(188, 195)
				If Not IsNothing(._contenitoreMDI) Then
					.MdiParent = ._contenitoreMDI
				Else
					' Without an MDI parent the offsets are zeroed before the rescaler below reads
					' them.
					._offsetMDIX = 0
					._offsetMDIY = 0
				End If
			End With
			'+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
			' GESTIONE PROPRIETA' PERSONALIZZATE (END) QUI (Se Necessario): +++++++++++++++++++++++++++++++++++++++++++++++++
			'+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++


			With Me
				' The rescaler gets a 1024x768 reference screen and the form's own 647x347 design
				' size, which matches the Width and Height set above.
				._CLSrescaleForm = New GestioneRidimensionamentoForm(CType(Me, Control), 1024, 768, _
															  ElriTor.Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + _offsetMDIY, _
															  ElriTor.Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + _offsetMDIX, _
															  ElriTor.Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, _
															  ElriTor.Libreria_Impostazioni._VG_SCALING_offsetFonts, _
														   ElriTor.Libreria_Impostazioni._VG_SCALING_antisbordo, 647, 347)
			End With
			CaricaImmagini()
			CaricaTesti()

			' Label1 is where a clicked payment's name and code are written, and it is made
			' visible only in this error mode.
			If _VG_errMode = 144 Then
				Label1.Visible = True
			End If

			If ElriTor.Libreria_Impostazioni._VG_inizializzazioneAvvenuta Then
				' The current code is set before loading and painting, so the yellow highlight
				' already shows on the first paint.
				_codicePagamentoCorrente = codicePagamentoCorrente
				GetAllPagamenti()
				If Not IsNothing(_pagamenti) Then
					AggiornaBottoni()
				End If
			End If

		Catch ex As Exception
			MSG_ERR(ElriTor.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
		End Try
	End Sub
#End Region

#Region "LOAD_FORM ROUTINES"
	Private Sub CaricaImmagini()
		Try
			With Me
			End With
		Catch ex As Exception
			MSG_ERR(ElriTor.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
		End Try
	End Sub
	Private Sub CaricaTesti()
		Try
			With Me
				.Text = "   Selezione Pagamento..."
			End With

		Catch ex As Exception
			MSG_ERR(ElriTor.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
		End Try
	End Sub
#End Region

#Region "FORM ROUTINES"
	Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
		Try

		Catch ex As Exception
			MSG_ERR(ElriTor.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
		End Try
	End Sub
	Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		Try
			_CLSrescaleForm.Dispose()
			_CLSrescaleForm = Nothing
			' A False result from Clean_GC is turned into an exception so that it is reported
			' through MSG_ERR like any other error.
			If Not GestioneMemoria.Clean_GC Then
				Throw New Exception(ERROR_CLEAR_HM)
			End If
		Catch ex As Exception
			MSG_ERR(ElriTor.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
		End Try
	End Sub
	Private Sub bnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnAnnulla.Click
		Try
			Me.Close()
		Catch ex As Exception
			MSG_ERR(ElriTor.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
		End Try
	End Sub

	Private Sub AggiornaBottoni()
		Try
			Dim maxLenPagamenti As Integer = UBound(_pagamenti) + 1
			' This counts the columns needed, three payments each. With 14 payments, 14 / 3
			' rounded up = 5 columns, so _MAXOFFSET = 5 - 4 = 1.
			Dim numMaxPaginePagamenti As Integer = CInt(Int((maxLenPagamenti + _RIGHE - 1) / _RIGHE))

			' The offset is clamped at zero. For example, 8 payments need 3 columns, and 3 - 4 =
			' -1 becomes 0, so no arrow is shown.
			_MAXOFFSET = CInt(IIf(numMaxPaginePagamenti - _COLONNE < 0, 0, numMaxPaginePagamenti - _COLONNE))

			' Each arrow is shown only when scrolling in its direction is possible, so paging
			' never leaves the 0.._MAXOFFSET range.
			_btnLEFT.Visible = _OFFSET > 0
			_btnRIGHT.Visible = _OFFSET < _MAXOFFSET

			Dim gruppoBottoni As Integer
			With Me
				' With _OFFSET = 1, gruppoBottoni is 3, so _btn001 shows payment 3 and _btn012
				' shows payment 14. With 14 payments (indices 0 to 13), _btn012 is hidden.
				gruppoBottoni = ._OFFSET * ._RIGHE	 ' ogni elemento di colonne contiene le FILE di bottoni da mostrare

				.AggiornaBottone(._btn001, gruppoBottoni + 0)
				.AggiornaBottone(._btn002, gruppoBottoni + 1)
				.AggiornaBottone(._btn003, gruppoBottoni + 2)
				.AggiornaBottone(._btn004, gruppoBottoni + 3)
				.AggiornaBottone(._btn005, gruppoBottoni + 4)
				.AggiornaBottone(._btn006, gruppoBottoni + 5)
				.AggiornaBottone(._btn007, gruppoBottoni + 6)
				.AggiornaBottone(._btn008, gruppoBottoni + 7)
				.AggiornaBottone(._btn009, gruppoBottoni + 8)
				.AggiornaBottone(._btn010, gruppoBottoni + 9)
				.AggiornaBottone(._btn011, gruppoBottoni + 10)
				.AggiornaBottone(._btn012, gruppoBottoni + 11)

			End With
		Catch ex As Exception
			MSG_ERR(ElriTor.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
		End Try
	End Sub
	Private Sub AggiornaBottone(ByRef btn As Button, ByVal indice As Integer)
		Try
			' An index past the last payment clears the button and hides it, which covers the
			' empty slots in the final column.
			If indice <= UBound(_pagamenti) Then
				btn.Text = _pagamenti(indice).denominazione.Trim

				If (_pagamenti(indice).codice = _codicePagamentoSelezionato) Then
					btn.BackColor = _lblRosso.BackColor
					btn.ForeColor = Color.Maroon
				ElseIf (_pagamenti(indice).codice = _codicePagamentoCorrente) Then
					btn.BackColor = _lblGiallo.BackColor
					btn.ForeColor = Color.FromArgb(255, 192, 64, 0)
				Else
					btn.BackColor = Color.LightSteelBlue
					btn.ForeColor = Color.Blue
				End If

				btn.Visible = True
			Else
				btn.Text = ""
				btn.BackColor = SystemColors.ControlDarkDark
				btn.Visible = False
			End If
		Catch ex As Exception
			MSG_ERR(ElriTor.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
		End Try
	End Sub
	Private Sub OFFSET_CHANGE(ByVal sender As Object, ByVal e As EventArgs) Handles _btnLEFT.Click, _btnRIGHT.Click
		Try
			' Dispatches on the control name, so renaming either arrow button silently stops the
			' paging.
			Select Case DirectCast(sender, Control).Name
				Case "_btnLEFT"
					If _OFFSET > 0 Then
						_OFFSET -= 1
						AggiornaBottoni()
					End If
				Case "_btnRIGHT"
					If _OFFSET < _MAXOFFSET Then
						_OFFSET += 1
						AggiornaBottoni()
					End If
			End Select
		Catch ex As Exception
			MSG_ERR(ElriTor.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
		End Try
	End Sub

	Private Sub GetAllPagamenti()
		Dim cmdSql As SqlCommand = Nothing
		Dim i As Integer
		Try
			' The connection is kept in a field and reused, and it is handed to CheckConnection in
			' Finally whether or not the read succeeds.
			If IsNothing(_conn) Then _conn = New SqlConnection
			_conn.ConnectionString = GestioneDB.getStringConnection()
			_conn.Open()

			cmdSql = _conn.CreateCommand
			With cmdSql
				.CommandText = "SP_SELECT_TIPOLOGIEPAGAMENTI"
				.CommandType = CommandType.StoredProcedure
				' @prefx is passed as an empty string with size 0.
				AddParameter(cmdSql, "@prefx", ParameterDirection.Input, "", SqlDbType.NVarChar, 0)
			End With
			Dim ReadRs As SqlDataReader
			ReadRs = cmdSql.ExecuteReader()
			Do While ReadRs.Read()
				' The array grows by one element per row, so it ends sized exactly to the row
				' count, with i as the next free index.
				ReDim Preserve _pagamenti(i)
				With _pagamenti(i)
					.codice = CStr(ReadRs("CODICE"))
					.denominazione = CStr(ReadRs("DENOMINAZIONE"))
					' IMAGE is read with ToString, so a database null becomes an empty string.
					.immagine = ReadRs("IMAGE").ToString
				End With
				i += 1
			Loop
			ReadRs.Close()

		Catch ex As Exception
			' The error is rethrown rather than shown here, so the constructor's handler reports
			' it through MSG_ERR.
			Throw ex
		Finally
			CheckConnection(_conn)
		End Try
	End Sub
	Private Function OttieniDescrizionePagamentoDefault() As String
		Dim cmdSql As SqlCommand = Nothing
		Dim myConn As SqlConnection = Nothing

		Dim ret As String = ""
		Try
			Dim prmOutPagamento As SqlParameter
			If IsNothing(myConn) Then myConn = New SqlConnection
			myConn.ConnectionString = GestioneDB.getStringConnection()
			myConn.Open()

			cmdSql = myConn.CreateCommand
			With cmdSql
				.CommandText = "SP_GET_DESCPAGAMENTO_DEFAULT"
				.CommandType = CommandType.StoredProcedure
				prmOutPagamento = AddParameter(cmdSql, "@DESCPAGAMENTO", ParameterDirection.Output, "", SqlDbType.NVarChar, 100)
			End With
			cmdSql.ExecuteNonQuery()
			ret = prmOutPagamento.Value.ToString
		Catch ex As Exception
			MSG_ERR(ElriTor.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
		Finally
			CheckConnection(myConn)
		End Try

		Return ret
	End Function

	Private Sub GESTIONE_CLICK(ByVal sender As Object, ByVal e As System.EventArgs) _
	Handles _btn001.Click, _btn002.Click, _btn003.Click, _btn004.Click, _
			_btn005.Click, _btn006.Click, _btn007.Click, _btn008.Click, _
			_btn009.Click, _btn010.Click, _btn011.Click, _btn012.Click
		Try
			' The button number comes from the last three characters of its name, so "_btn007"
			' gives 7. With _OFFSET = 1 the index is 7 + 3 - 1 = 9, which is the same index
			' AggiornaBottoni gave that button (3 + 6).
			Dim clickPulsante As Integer = Integer.Parse(Microsoft.VisualBasic.Right(DirectCast(sender, Control).Name, 3))
			_codicePagamentoSelezionato = _pagamenti(clickPulsante + _OFFSET * _RIGHE - 1).codice

			' Repaints the grid so the new selection turns red and the previous one returns to its
			' normal or yellow colour.
			AggiornaBottoni()

			Label1.Text = _pagamenti(clickPulsante + _OFFSET * _RIGHE - 1).denominazione + "/" + _pagamenti(clickPulsante + _OFFSET * _RIGHE - 1).codice
		Catch ex As Exception
			MSG_ERR(ElriTor.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
		End Try
	End Sub

	Private Sub _btnConferma_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnConferma.Click
		Try
			' A blank selection leaves the caller's code unchanged, but the form closes either
			' way. The caller must be an A012_Scontrino, or the cast throws and is reported.
			If _codicePagamentoSelezionato.Trim <> "" Then
				DirectCast(_chiamante, A012_Scontrino).CodicePagamento = _codicePagamentoSelezionato
			End If
			Me.Close()
		Catch ex As Exception
			MSG_ERR(ElriTor.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
		End Try
	End Sub

#End Region

End Class
