' Builds and tears down the deferred-invoicing form. The constructor styles the delivery-note
' grid, attaches the MDI parent and offsets, creates the rescaling helper, loads the localized
' texts and resets the customer, dataset and amount fields. The Closing handler and the cancel
' button both call CheckSomeTextIsNotEmpty: when any input holds text, the user must confirm
' before the form closes or its inputs are cleared. FormClosed disposes the rescaling helper
' created in the constructor. Each method catches its own exceptions and reports them through
' MSG_ERR with TraceErr, so none reach the caller.
Imports ElriTor
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.Values
Imports LIBOrdini.GestioneOrdini
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.PICTURES
Imports ElriTor.GestioneColoriApplicativo
Imports ElriTor.GestioneErrori
Imports ElriTor.GestioneMemoria
Imports ElriTor.GESTIONETESTI
Imports ElriTor.GlobalVariables

Partial Public Class A131_FatturazioneDifferita
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Closing is cancelled only when some input holds text and the user answers no; a form with
	''' empty inputs closes without a question.
	''' </summary>
	Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
		Try
			If CheckSomeTextIsNotEmpty() Then
				If Not MSG_QUESTION(WARNINGCANCELOPERATIONONCLOSING) Then
					e.Cancel = True
					Exit Sub
				End If
			End If

		Catch ex As Exception
			MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
		End Try
	End Sub

#Region " CLASSE DI RIDIMENSIONAMENTO FORM - Variabili e Sub New() "

	Public Sub New(ByVal chiamante As Object, Optional ByVal contenitoreMDI As Form = Nothing, Optional ByVal offsetMDIX As Decimal = 0, Optional ByVal offsetMDIY As Decimal = 0)
		MyBase.New()
		Try
			InitializeComponent()
			' The grid table style is registered before the DataSourceChanged handler is invoked
			' on the following lines.
			FormattaGriglia()
			' Under Mono the grid starts bound to an empty list, as _gridDdt_DataSourceChanged keeps it
			_gridDdt_DataSourceChanged(_gridDdt, EventArgs.Empty)

			_chiamante = chiamante '-- riferimento al chiamante
			_contenitoreMDI = contenitoreMDI '-- riferimento al form contenitore
			_offsetMDIX = offsetMDIX
			_offsetMDIY = offsetMDIY

			With Me
				.Width = 756
				.Height = 429
				.Font = New System.Drawing.Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)

				' The form starts at the origin with a 756x429 size, the same design size the
				' rescaler receives below against a 1024x768 reference.
				.Location = New System.Drawing.Point(0, 0)

				' Offsets are kept only for an MDI child; for example, with no container and
				' offsetMDIY 20, _offsetMDIY becomes 0, so the rescaler gets just
				' _VG_SCALING_titoloHeightFTW as the title height.
				If Not IsNothing(._contenitoreMDI) Then
					.MdiParent = ._contenitoreMDI
				Else
					._offsetMDIX = 0
					._offsetMDIY = 0
				End If
			End With

			'--------------------------------------------
			'-- RIDIMENSIONAMENTO FORM E CONTROLLI INTERNI
			'--------------------------------------------
			_CLSrescaleForm = New ElriTor.GestioneRidimensionamentoForm(Me, 1024D, 768D, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 756D, 429D)

			'----------------------------------------
			'-- Caricamento e settaggio IMMAGINI/ICONE
			'----------------------------------------
			CaricaImmagini()

			'------------------------
			'-- Caricamento testi form
			'------------------------
			CaricaTesti()

			'--------------------------------------------------------------------------------------
			'-- Eventuali settaggi particolari per la modalità di errore 144
			'--------------------------------------------------------------------------------------
			If _VG_errMode = 144 Then

			End If

			' Starting state: an empty customer code, a read-only code box kept on the Window
			' background colour, and zero bank charges and advance discount.
			With Me
				._ds = New DataSet
				._Cliente.codice = ""
				._txtCodCliente.ReadOnly = True
				._txtCodCliente.BackColor = SystemColors.Window
				._speseBancarie = 0
				._abbuonoAnticipo = 0
			End With

		Catch ex As Exception
			MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
		End Try

	End Sub

	''' <summary>
	''' One style mapped to the DDT_EMESSI table with four read-only columns: CODICE, NUMERO and
	''' DATA as text at width 150, and ESCLUSO as a checkbox at width 90. A DataGrid applies a style
	''' only when its mapping name matches the bound table's name.
	''' </summary>
	Private Sub FormattaGriglia()
		Try

			Dim TableStyles As New DataGridTableStyle
			With TableStyles
				.MappingName = "DDT_EMESSI"
			End With
			StileGrigliaGeneralizzato(TableStyles)

			Dim ColumnOggetto As New DataGridTextBoxColumn
			With ColumnOggetto
				.MappingName = "CODICE"
				.HeaderText = _DG("00270504")
				.Width = 150
				.ReadOnly = True
			End With
			TableStyles.GridColumnStyles.Add(ColumnOggetto)

			Dim ColumnOggetto2 As New DataGridTextBoxColumn
			With ColumnOggetto2
				.MappingName = "NUMERO"
				.HeaderText = _DG("00270505")
				.Width = 150
				.ReadOnly = True
			End With
			TableStyles.GridColumnStyles.Add(ColumnOggetto2)

			Dim ColumnOggetto3 As New DataGridTextBoxColumn
			With ColumnOggetto3
				.MappingName = "DATA"
				.HeaderText = _DG("00270506")
				.Width = 150
				.ReadOnly = True
			End With
			TableStyles.GridColumnStyles.Add(ColumnOggetto3)

			Dim ColumnOggetto4 As New DataGridBoolColumn
			With ColumnOggetto4
				.MappingName = "ESCLUSO"
				.HeaderText = _DG("00270507")
				.Width = 90
				.ReadOnly = True
			End With
			TableStyles.GridColumnStyles.Add(ColumnOggetto4)

			' Clearing first stops a second call from adding another style with the same mapping
			' name, which the collection rejects.
			_gridDdt.TableStyles.Clear()
			_gridDdt.TableStyles.Add(TableStyles)

		Catch ex As Exception
			MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
		End Try

	End Sub

	Private Sub CaricaImmagini()
		Try

			With Me
			End With

		Catch ex As Exception
			MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
		End Try
	End Sub

	''' <summary>
	''' Every caption comes from _DG by text code; the window title is prefixed with three spaces.
	''' </summary>
	Private Sub CaricaTesti()
		Try

			With Me
				.Text = ("   " + _DG("00270001"))
				._gbAnaCliente.Text = _DG("00270002")
				._gbPeriodo.Text = _DG("00270003")
				._gbTipoStampa.Text = _DG("00270004")
				._gbTotaleFattura.Text = _DG("00270005")
				._lblCodice.Text = _DG("00270006")
				._bnRicProdotto.Text = _DG("00270007")
				._lblDenominazione.Text = _DG("00270008")
				._lblIva.Text = _DG("00270009")
				._lblCodFiscale.Text = _DG("00270010")
				._lblVia.Text = _DG("00270011")
				._lblComune.Text = _DG("00270012")
				._lblFrazione.Text = _DG("00270013")
				._lblCap.Text = _DG("00270014")
				._lblAnalizzzaDalla.Text = _DG("00270015")
				._lblAlla.Text = _DG("00270017")
				._chkEsclusi.Text = _DG("00270019")
				._bnQuery.Text = _DG("00270020")
				._rbDettagliata.Text = _DG("00270021")
				._rbSemplificata.Text = _DG("00270022")
				._bnRegistra.Text = _DG("00270023")
				._bnEscludiDdt.Text = _DG("00270024")
				._bnAnnulla.Text = _DG("00270025")
				._rbFatture.Text = _DG("00270026")
				._rbAttestati.Text = _DG("00270027")
			End With

		Catch ex As Exception
			MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
		End Try

	End Sub

	''' <summary>
	''' Releases the rescaler created in New; a failed Clean_GC is turned into an exception so it is
	''' reported like any other error.
	''' </summary>
	Private Sub Me_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		Try

			_CLSrescaleForm.Dispose()
			_CLSrescaleForm = Nothing

			If Not Clean_GC() Then Throw New Exception(ERROR_CLEAR_HM)

		Catch ex As Exception
			MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
		End Try
	End Sub

#End Region

#Region " Dichiarazione variabili globali. "

	Private _offsetMDIX As Decimal = 0
	Private _offsetMDIY As Decimal = 0
	''' <summary>
	''' The report path is built from AppParameters.Path with backslash separators.
	''' </summary>
	Private PATH_DDT_EMESSI As String = AppParameters.Path & "\Reports\Effettivi\" & "DDT_EMESSI"
	Private _reportPathSave As String = ""


#End Region

	''' <summary>
	''' With text entered and the user's confirmation, this clears every input, moves focus to the
	''' name box, restores the button captions, disables the exclude button and drops the customer
	''' and grid data. With no text, it closes the form, and the Closing handler then asks nothing.
	''' </summary>
	Private Sub _bnAnnulla_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _bnAnnulla.Click
		Try

			If CheckSomeTextIsNotEmpty() Then
				If MSG_QUESTION(WARNINGCANCELOPERATION) Then
					Me.Clear(Me._txtDenominazione)

					_bnEscludiDdt.Text = _DG("00270501")
					_bnEscludiDdt.Enabled = False
					_bnAnnulla.Text = _DG("00270502")

					_Cliente = Nothing
					_gridDdt.DataSource = Nothing
				End If
			Else
				Me.Close()
			End If

		Catch ex As Exception
			MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
		End Try

	End Sub

	''' <summary>
	''' With flag False this only moves the focus; ctr is passed ByRef but is never reassigned.
	''' </summary>
	Private Sub Clear(ByRef ctr As Control, Optional ByVal flag As Boolean = True)
		Try

			If flag Then ClearInput(Me)
			ctr.Focus()

		Catch ex As Exception
			MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
		End Try
	End Sub

End Class
