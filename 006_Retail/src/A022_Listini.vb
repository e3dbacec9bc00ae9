' Manages five price lists coded L1 to L5 in the main database. It shows which list the database
' marks as current, and it lets the user rename a list, mark it current and apply bulk price
' changes to it. A scope radio picks the target products. Sector, group and category combos are
' refilled on each drop-down and kept index-aligned with private arrays that map the chosen row
' back to its code. Article and package choices arrive through the Articolo and Confezione
' setters, and the update button turns the radios into numeric codes for one stored procedure.
' Each database call opens its own connection and releases it with DestroyConnection in Finally.
Option Strict Off
Option Explicit On

Imports ElriTor

''' <summary>
''' In this file the public members are the constructor and the two write-only properties Articolo
''' and Confezione. Code outside the form can therefore push a product choice in but cannot read any
''' state back.
''' </summary>
Public Class A022_Listini


#Region "Dichiarazioni"
    '################################################################################
    '# Gestione Ridimensionamento della form (DA NON TOCCARE) BEGIN                 #
    '################################################################################
    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing

    '################################################################################
    '# Gestione Ridimensionamento della form (DA NON TOCCARE) END                   #
    '################################################################################
    Const NOMEFORM As String = "A022_Listini" 'Me.Name
    ''' <summary>
    ''' Matches the 0039 prefix of every text key used in this form.
    ''' </summary>
    Const MSGPREFX As String = "0039"
    ''' <summary>
    ''' When not Nothing, the constructor makes this the MdiParent. When Nothing, the constructor
    ''' forces both MDI offsets to zero, so the resize helper gets no extra title or border offset.
    ''' </summary>
    Private _contenitoreMDI As Windows.Forms.Form = Nothing
    Private _chiamante As Windows.Forms.Form = Nothing
    ''' <summary>
    ''' Added to the border width (X) and to the title height (Y) that the constructor passes to
    ''' GestioneRidimensionamentoForm.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    ''' <summary>
    ''' Field initializers run before the constructor body, so these two texts are fixed when the
    ''' instance is created and are not refreshed later.
    ''' </summary>
    Private INTESTAZIONE_MESSAGGI As String = _DG("00390501")
    Private RICHIESTA_MESSAGGI As String = _DG("00390502")

    ''' <summary>
    ''' Code of the article chosen through the Articolo setter, and empty when none is chosen.
    ''' _btnAggiorna_Click rejects article scope while this is empty, and it reloads prices after an
    ''' update only when this is set.
    ''' </summary>
    Private _codiceArticolo As String = String.Empty
    Private _denominazioneArticolo As String = String.Empty
    ''' <summary>
    ''' Package counterpart of _codiceArticolo. It is filled by the Confezione setter and checked
    ''' the same way for package scope.
    ''' </summary>
    Private _codiceConfezione As String = String.Empty
    Private _denominazioneConfezione As String = String.Empty
    ''' <summary>
    ''' Rebuilt on every drop-down of _cmbSettore so that element i always describes combo item i,
    ''' which lets SelectedIndex index it directly. It stays Nothing until the first drop-down.
    ''' </summary>
    Private _matriceSettori() As SettoreInt
    ''' <summary>
    ''' In this file it is set only by _cmbSettore_SelectedIndexChanged. It is sent to the update
    ''' procedure whatever scope is chosen.
    ''' </summary>
    Private _codiceSettore As String = ""
    ''' <summary>
    ''' Same index alignment as _matriceSettori, but paired with _cmbGruppo and refilled by
    ''' AggiornaListaGruppi.
    ''' </summary>
    Private _matriceGruppi() As GruppoInt
    Private _codiceGruppo As String = ""
    ''' <summary>
    ''' Same index alignment, paired with _cmbCategoria and refilled by AggiornaListaCategorie.
    ''' </summary>
    Private _matriceCategorie() As CategoriaInt
    Private _codiceCategoria As String = ""

    ''' <summary>
    ''' Code and denomination pair for one combo row. The three structures have the same shape but
    ''' are separate types, so each array has its own add and remove helpers below.
    ''' </summary>
    Private Structure SettoreInt
        Dim Codice As String
        Dim Denominazione As String
    End Structure
    Private Structure GruppoInt
        Dim Codice As String
        Dim Denominazione As String
    End Structure
    Private Structure CategoriaInt
        Dim Codice As String
        Dim Denominazione As String
    End Structure
#End Region

#Region "Gestione Form"
    ''' <summary>
    ''' Order matters here. InitializeComponent must create the controls before any are touched, and
    ''' the resize helper is built after size and MdiParent are set. CaricaTesti runs before
    ''' AggiornaVisualizzazioneSelezionatoCorrente, which clears the list-name box that CaricaTesti
    ''' just filled and refills it for the checked list. That last call already reads the database,
    ''' so a failing connection shows an error message while the form is still being built.
    ''' </summary>
    Public Sub New(ByVal chiamante As Windows.Forms.Form, ByVal contenitoreMDI As Windows.Forms.Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        Try
            'Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                .Width = 799
                .Height = 522
                ' Rebuilds the font at 8.25 points while keeping the family and style the form
                ' already had.
                .Font = New Drawing.Font(.Font.FontFamily, System.Convert.ToSingle(8.25@), .Font.Style)
                .Location = New System.Drawing.Point(0, 0)
                ' With no container, offsets from the caller are discarded. For example, offsets
                ' 10 and 20 with a Nothing container both become 0 before the resize helper sees
                ' them.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            'Questa parte di codice è da NON MODIFICARE, è impostata per ogni Form #BEGIN
            With Me
                ' The helper receives 1024 and 768, the title height plus the Y offset, the border
                ' width plus the X offset, three scaling globals, and 799 and 522. The last two
                ' equal the Width and Height set above, so keep them in step if the layout size
                ' changes.
                ._CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, (_VG_SCALING_titoloHeightFTW + _offsetMDIY), (_VG_SCALING_bordoWidthFTW + _offsetMDIX), _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 799, 522)
            End With
            'Questa parte di codice è da NON MODIFICARE, è impostata per ogni Form #END

            CaricaImmagini()
            CaricaTesti()

            ' _lblCodiceProdotto becomes visible only when _VG_errMode equals 144. The selection
            ' handlers and setters write codes into it in every case.
            If _VG_errMode = 144 Then
                _lblCodiceProdotto.Visible = True
            End If

            ' Paints the five list rows at start-up from the current list stored in the database
            ' and from whichever list radio the designer left checked.
            AggiornaVisualizzazioneSelezionatoCorrente()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
#Region "Sub Programma"

#Region "Administrator Area (NON CAMBIARE MAI)"

    '################################################################################
    '# Gestione Immagini #
    '################################################################################
    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    '################################################################################
    '# Gestione Caricamento Testi #
    '################################################################################
    Private Sub CaricaTesti()
        ' Every caption is taken from _DG with a key made of the 0039 prefix plus a running
        ' number. The window title gets three leading spaces. Any exception stops the remaining
        ' assignments but is only displayed, so construction continues.
        Try
            With Me
                'Caricamento testi della maschera
                .Text = "   " + _DG("00390001")
                .[_lblDescGiallo].Text = _DG("00390002")
                .[_lblDescRosso].Text = _DG("00390003")
                .[_grbVariazione].Text = _DG("00390004")
                .[_btnChiudi].Text = _DG("00390005")
                .[_grbProdotto].Text = _DG("00390006")
                .[_grbModalita].Text = _DG("00390007")
                .[_grbListini].Text = _DG("00390008")
                ' This caption does not survive construction, because
                ' AggiornaVisualizzazioneSelezionatoCorrente empties the box right after and shows
                ' the checked list's stored name instead.
                .[_txtDenominazioneListino].Text = _DG("00390009")
                .[_btnAggiornaDenominazione].Text = _DG("00390010")
                .[_btnCorrente].Text = _DG("00390011")
                .[_rdbListino5].Text = _DG("00390012")
                .[_rdbListino4].Text = _DG("00390013")
                .[_rdbListino3].Text = _DG("00390014")
                .[_rdbListino2].Text = _DG("00390015")
                .[_rdbListino1].Text = _DG("00390016")
                .[_chkConfezioniCollegate].Text = _DG("00390017")
                .[_btnRicercaConfezione].Text = _DG("00390018")
                .[_btnRicercaArticolo].Text = _DG("00390019")
                .[_rdbConfezione].Text = _DG("00390020")
                .[_rdbArticolo].Text = _DG("00390021")
                .[_rdbCategoria].Text = _DG("00390022")
                .[_rdbGruppo].Text = _DG("00390023")
                .[_rdbSettore].Text = _DG("00390024")
                .[_rdbTutti].Text = _DG("00390025")

                ' The euro labels, the price labels and the list radios are all numbered in
                ' reverse key order. List 5 takes the lowest key of each block, for example
                ' _lblEuro5 gets 00390026 and _lblEuro1 gets 00390030.
                .[_lblEuro5].Text = _DG("00390026")
                .[_lblEuro4].Text = _DG("00390027")
                .[_lblEuro3].Text = _DG("00390028")
                .[_lblEuro2].Text = _DG("00390029")
                .[_lblEuro1].Text = _DG("00390030")

                .[_lblPrezzi].Text = _DG("00390031")
                .[_lblPrz5].Text = _DG("00390032")
                .[_lblPrz4].Text = _DG("00390033")
                .[_lblPrz3].Text = _DG("00390034")
                .[_lblPrz2].Text = _DG("00390035")
                .[_lblPrz1].Text = _DG("00390036")
                .[_lblDescProdotto].Text = _DG("00390037")

                .[_rdbCopiaDaCorrente].Text = _DG("00390038")
                .[_chkArrotonda].Text = _DG("00390039")
                .[_btnAggiorna].Text = _DG("00390040")
                .[_rdbImpostaPrezzo].Text = _DG("00390041")
                .[_rdbDecrementaPrezzo].Text = _DG("00390042")
                .[_lblEuroPercentuale].Text = _DG("00390043")
                .[_rdbIncrementaPrezzo].Text = _DG("00390044")
                .[_rdbValorePercentuale].Text = _DG("00390045")
                .[_rdbValoreAssoluto].Text = _DG("00390046")
                .[_rdbEliminaPrezzo].Text = _DG("00390047")


            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Disposes the resize helper before the memory cleanup. A False result from
    ''' GestioneMemoria.Clean_GC is turned into an exception carrying ERROR_CLEAR_HM, so it goes
    ''' through the same error display as any other failure.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            If Not GestioneMemoria.Clean_GC Then Throw New Exception(ERROR_CLEAR_HM)
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region "Administrator Area EVENTI Griglia verticale o orizzontale"


#End Region

#Region "Administrator Area EVENTI Pulsanti"

#End Region

#End Region

    ''' <summary>
    ''' Closing raises FormClosed, which is where the resize helper is released.
    ''' </summary>
    Private Sub _btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnChiudi.Click
        Try
            Me.Close()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Clicking a price label checks the matching list radio. The radio's CheckedChanged then
    ''' repaints the rows and loads that list's name, so the labels work as larger click targets for
    ''' the radios.
    ''' </summary>
    Private Sub _lblPrezzo1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblPrezzo1.Click
        Try
            Me._rdbListino1.Checked = True
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _lblPrezzo2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblPrezzo2.Click
        Try
            Me._rdbListino2.Checked = True
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _lblPrezzo3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblPrezzo3.Click
        Try
            Me._rdbListino3.Checked = True
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _lblPrezzo4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblPrezzo4.Click
        Try
            Me._rdbListino4.Checked = True
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _lblPrezzo5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblPrezzo5.Click
        Try
            Me._rdbListino5.Checked = True
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Handles all five list radios. Moving the check raises CheckedChanged on both the old and the
    ''' new radio, so one switch repaints twice. Each pass makes two database calls: the current
    ''' list and the checked list's name.
    ''' </summary>
    Private Sub RadioListini_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rdbListino1.CheckedChanged, _rdbListino2.CheckedChanged, _rdbListino3.CheckedChanged, _rdbListino4.CheckedChanged, _rdbListino5.CheckedChanged
        Try
            AggiornaVisualizzazioneSelezionatoCorrente()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Works in three passes in fixed order. First it resets every row to the dark passive style,
    ''' then it tints the row the database marks current pale yellow, then it tints the checked row
    ''' light red and loads its name. Because the checked pass runs last, it wins on overlap. For
    ''' example, current L2 with L4 checked shows L2 yellow and L4 red, while current L3 with L3
    ''' checked shows only red.
    ''' </summary>
    Private Sub AggiornaVisualizzazioneSelezionatoCorrente()
        Try
            ' Opaque light red, used for the checked row. Opaque pale yellow on the next line
            ' marks the current row.
            Dim coloreSelezionatoCorrente As Drawing.Color = Drawing.Color.FromArgb(255, 255, 128, 128)
            Dim coloreCorrente As Drawing.Color = Drawing.Color.FromArgb(255, 255, 255, 192)
            Dim colorePassivo As Drawing.Color = Drawing.SystemColors.ControlDarkDark
            Dim coloreTestoPassivo As Drawing.Color = Drawing.Color.White
            Dim coloreDenominazionePassivo As Drawing.Color = Drawing.Color.White
            Dim coloreTesto As Drawing.Color = Drawing.Color.Black
            With Me
                ' Emptied first so the box stays blank when no list radio is checked.
                ._txtDenominazioneListino.Text = String.Empty
                'resetto i colori
                ._rdbListino1.BackColor = colorePassivo
                ._rdbListino1.ForeColor = coloreTestoPassivo
                ._lblPrezzo1.BackColor = coloreDenominazionePassivo
                ._rdbListino2.BackColor = colorePassivo
                ._rdbListino2.ForeColor = coloreTestoPassivo
                ._lblPrezzo2.BackColor = coloreDenominazionePassivo
                ._rdbListino3.BackColor = colorePassivo
                ._rdbListino3.ForeColor = coloreTestoPassivo
                ._lblPrezzo3.BackColor = coloreDenominazionePassivo
                ._rdbListino4.BackColor = colorePassivo
                ._rdbListino4.ForeColor = coloreTestoPassivo
                ._lblPrezzo4.BackColor = coloreDenominazionePassivo
                ._rdbListino5.BackColor = colorePassivo
                ._rdbListino5.ForeColor = coloreTestoPassivo
                ._lblPrezzo5.BackColor = coloreDenominazionePassivo

                ' An empty or unknown code from GetListinoCorrente matches no Case, so no row gets
                ' the yellow tint.
                Select Case .GetListinoCorrente()
                    Case "L1"
                        ._rdbListino1.BackColor = coloreCorrente
                        ._rdbListino1.ForeColor = coloreTesto
                        ._lblPrezzo1.BackColor = coloreCorrente
                    Case "L2"
                        ._rdbListino2.BackColor = coloreCorrente
                        ._rdbListino2.ForeColor = coloreTesto
                        ._lblPrezzo2.BackColor = coloreCorrente
                    Case "L3"
                        ._rdbListino3.BackColor = coloreCorrente
                        ._rdbListino3.ForeColor = coloreTesto
                        ._lblPrezzo3.BackColor = coloreCorrente
                    Case "L4"
                        ._rdbListino4.BackColor = coloreCorrente
                        ._rdbListino4.ForeColor = coloreTesto
                        ._lblPrezzo4.BackColor = coloreCorrente
                    Case "L5"
                        ._rdbListino5.BackColor = coloreCorrente
                        ._rdbListino5.ForeColor = coloreTesto
                        ._lblPrezzo5.BackColor = coloreCorrente
                End Select

                'scopro qual'è il selezionato e lo coloro
                If ._rdbListino1.Checked Then
                    ._rdbListino1.BackColor = coloreSelezionatoCorrente
                    ._rdbListino1.ForeColor = coloreTesto
                    ._lblPrezzo1.BackColor = coloreSelezionatoCorrente
                    ._txtDenominazioneListino.Text = .GetDenominazioneListinoByCode("L1")
                ElseIf ._rdbListino2.Checked Then
                    ._rdbListino2.BackColor = coloreSelezionatoCorrente
                    ._rdbListino2.ForeColor = coloreTesto
                    ._lblPrezzo2.BackColor = coloreSelezionatoCorrente
                    ._txtDenominazioneListino.Text = .GetDenominazioneListinoByCode("L2")
                ElseIf ._rdbListino3.Checked Then
                    ._rdbListino3.BackColor = coloreSelezionatoCorrente
                    ._rdbListino3.ForeColor = coloreTesto
                    ._lblPrezzo3.BackColor = coloreSelezionatoCorrente
                    ._txtDenominazioneListino.Text = .GetDenominazioneListinoByCode("L3")
                ElseIf ._rdbListino4.Checked Then
                    ._rdbListino4.BackColor = coloreSelezionatoCorrente
                    ._rdbListino4.ForeColor = coloreTesto
                    ._lblPrezzo4.BackColor = coloreSelezionatoCorrente
                    ._txtDenominazioneListino.Text = .GetDenominazioneListinoByCode("L4")
                ElseIf ._rdbListino5.Checked Then
                    ._rdbListino5.BackColor = coloreSelezionatoCorrente
                    ._rdbListino5.ForeColor = coloreTesto
                    ._lblPrezzo5.BackColor = coloreSelezionatoCorrente
                    ._txtDenominazioneListino.Text = .GetDenominazioneListinoByCode("L5")
                End If
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs SP_LISTINI_GET_CORRENTE with one output parameter and returns its value as text. It
    ''' returns an empty string when the output is DBNull or when any step fails, because the error
    ''' is shown here and not passed up.
    ''' </summary>
    Private Function GetListinoCorrente() As String
        Dim dbMyConn As New Data.SqlClient.SqlConnection
        Dim result As String = String.Empty

        Try
            With dbMyConn
                .ConnectionString = getStringConnection(Values.Applicativo.DBPrincipale)
                .Open()

                Dim pars(0) As Data.SqlClient.SqlParameter
                ' The output is declared as NChar of length 2, enough for the codes L1 to L5 that
                ' the caller compares against.
                pars(0) = GetPar_OUT("@codice", "", Data.SqlDbType.NChar, 2)
                ' No transaction object and an Async value of 0 are passed to
                ' EseguiSPInTransazione, and the same pattern recurs in the other procedure calls
                ' below.
                Dim t As Data.SqlClient.SqlTransaction = Nothing
                Dim SP_Name As String = "SP_LISTINI_GET_CORRENTE"
                Dim Async As Integer = 0

                EseguiSPInTransazione(dbMyConn, t, SP_Name, pars, Async)
                If Not IsDBNull(pars(0).Value) Then result = pars(0).Value.ToString
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            DestroyConnection(dbMyConn)
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Reads SP_LISTINI_SELECT_BYCODE for one list code and returns column 1 of the row read. With
    ''' no rows, or on failure, the result is an empty string.
    ''' </summary>
    Private Function GetDenominazioneListinoByCode(ByVal codiceListino As String) As String
        Dim dbMyConn As New Data.SqlClient.SqlConnection
        Dim dbMyReader As Data.SqlClient.SqlDataReader = Nothing
        Dim result As String = String.Empty

        Try
            With dbMyConn
                .ConnectionString = getStringConnection(Values.Applicativo.DBPrincipale)
                .Open()

                Dim pars(0) As Data.SqlClient.SqlParameter
                pars(0) = GetPar__IN("@codice", codiceListino, Data.SqlDbType.NChar, 2)
                FillReaderBySPInTransazione(dbMyConn, Nothing, "SP_LISTINI_SELECT_BYCODE", pars, dbMyReader)

                ' The loop overwrites result on every row, so if the procedure returned several
                ' rows the last one would win.
                While dbMyReader.Read
                    result = dbMyReader(1).ToString
                End While
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            DestroyConnection(dbMyConn)
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Refuses an empty name with an info message. Otherwise it sends the typed text for whichever
    ''' list radio is checked, and it sends nothing if none is checked.
    ''' </summary>
    Private Sub _btnAggiornaDenominazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAggiornaDenominazione.Click
        Try
            If Me._txtDenominazioneListino.Text = String.Empty Then
                VisualizzazioneMessaggi.MSG_INFO(_DG("00390503"), True)
            Else
                With Me
                    If ._rdbListino1.Checked Then
                        .AggiornaDenominazioneListino("L1", ._txtDenominazioneListino.Text)
                    ElseIf ._rdbListino2.Checked Then
                        .AggiornaDenominazioneListino("L2", ._txtDenominazioneListino.Text)
                    ElseIf ._rdbListino3.Checked Then
                        .AggiornaDenominazioneListino("L3", ._txtDenominazioneListino.Text)
                    ElseIf ._rdbListino4.Checked Then
                        .AggiornaDenominazioneListino("L4", ._txtDenominazioneListino.Text)
                    ElseIf ._rdbListino5.Checked Then
                        .AggiornaDenominazioneListino("L5", ._txtDenominazioneListino.Text)
                    End If
                End With
            End If
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the new name through SP_LISTINI_UPDATE_DENOMINAZIONE, with the code declared as NChar
    ''' of 2 and the name as NVarChar of 200. Failures are displayed and not returned, so the caller
    ''' cannot tell whether the rename happened.
    ''' </summary>
    Private Sub AggiornaDenominazioneListino(ByVal codicelistino As String, ByVal nuovaDenominazione As String)
        Dim dbMyConn As New Data.SqlClient.SqlConnection

        Try
            With dbMyConn
                .ConnectionString = getStringConnection(Values.Applicativo.DBPrincipale)
                .Open()

                Dim pars(1) As Data.SqlClient.SqlParameter
                pars(0) = GetPar__IN("@codice", codicelistino, Data.SqlDbType.NChar, 2)
                pars(1) = GetPar__IN("@denominazione", nuovaDenominazione, Data.SqlDbType.NVarChar, 200)

                Dim t As Data.SqlClient.SqlTransaction = Nothing
                Dim SP_Name As String = "SP_LISTINI_UPDATE_DENOMINAZIONE"
                Dim Async As Integer = 0

                EseguiSPInTransazione(dbMyConn, t, SP_Name, pars, Async)
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            DestroyConnection(dbMyConn)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the checked list as current, then repaints so the yellow tint moves to it. With no
    ''' list checked, only the repaint happens.
    ''' </summary>
    Private Sub _btnCorrente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnCorrente.Click
        Try
            With Me
                If ._rdbListino1.Checked Then
                    .SetListinoCorrente("L1")
                ElseIf ._rdbListino2.Checked Then
                    .SetListinoCorrente("L2")
                ElseIf ._rdbListino3.Checked Then
                    .SetListinoCorrente("L3")
                ElseIf ._rdbListino4.Checked Then
                    .SetListinoCorrente("L4")
                ElseIf ._rdbListino5.Checked Then
                    .SetListinoCorrente("L5")
                End If
                .AggiornaVisualizzazioneSelezionatoCorrente()
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Runs SP_LISTINI_SET_CORRENTE with the two-character code. If it fails, the error is shown
    ''' and the caller's repaint still runs, showing the unchanged current list.
    ''' </summary>
    Private Sub SetListinoCorrente(ByVal codice As String)
        Dim dbMyConn As New Data.SqlClient.SqlConnection
        Dim result As String = String.Empty

        Try
            With dbMyConn
                .ConnectionString = getStringConnection(Values.Applicativo.DBPrincipale)
                .Open()

                Dim pars(0) As Data.SqlClient.SqlParameter
                pars(0) = GetPar__IN("@codice", codice, Data.SqlDbType.NChar, 2)
                Dim t As Data.SqlClient.SqlTransaction = Nothing
                Dim SP_Name As String = "SP_LISTINI_SET_CORRENTE"
                Dim Async As Integer = 0

                EseguiSPInTransazione(dbMyConn, t, SP_Name, pars, Async)
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            DestroyConnection(dbMyConn)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the six scope radios. It first clears any chosen article and package and the
    ''' variation inputs, then lays out the controls for the checked scope. All, sector, group and
    ''' category hide the product panel and the Set-price option and check Increase. Article and
    ''' package show the product panel and check Set-price. The linked-packages box is hidden only
    ''' in package scope.
    ''' </summary>
    Private Sub RadioModalita_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rdbCategoria.CheckedChanged, _rdbArticolo.CheckedChanged, _rdbSettore.CheckedChanged, _rdbConfezione.CheckedChanged, _rdbGruppo.CheckedChanged, _rdbTutti.CheckedChanged
        Dim articoloVuoto As Values.Article = Nothing
        Dim confezioneVuota As Values.Confezione = Nothing
        Try
            With Me
                ' Goes through the property setters, which clear the stored code, labels and
                ' prices whenever the value's Codice is Nothing.
                .Articolo = articoloVuoto
                .Confezione = confezioneVuota
                ' Rounding and the typed variation are cleared on every scope change, so a value
                ' typed under one scope is not carried over to the next.
                ._chkArrotonda.Checked = False
                ._txtVariazione.Text = String.Empty
                If ._rdbTutti.Checked Then
                    ' Each branch clears all three combos and hides every selector except the one
                    ' its scope needs. For example, sector scope leaves only _cmbSettore visible
                    ' and empty until the user opens it.
                    ._cmbSettore.Items.Clear()
                    ._cmbSettore.Text = String.Empty
                    ._cmbSettore.Visible = False
                    ._cmbGruppo.Items.Clear()
                    ._cmbGruppo.Text = String.Empty
                    ._cmbGruppo.Visible = False
                    ._cmbCategoria.Items.Clear()
                    ._cmbCategoria.Text = String.Empty
                    ._cmbCategoria.Visible = False
                    ._lblArticolo.Text = String.Empty
                    ._lblArticolo.Visible = False
                    ._btnRicercaArticolo.Visible = False
                    ._lblConfezione.Text = String.Empty
                    ._lblConfezione.Visible = False
                    ._btnRicercaConfezione.Visible = False
                    ._rdbImpostaPrezzo.Visible = False
                    ' Set-price is hidden for the four group scopes, so Increase is checked
                    ' instead. When that changes the check, it also raises
                    ' RadioVariazione_CheckedChanged, which re-checks Absolute.
                    ._rdbIncrementaPrezzo.Checked = True
                    .ResetDatiProdotto()
                    ._grbProdotto.Visible = False
                    ._chkConfezioniCollegate.Checked = False
                    ._chkConfezioniCollegate.Visible = True
                ElseIf ._rdbSettore.Checked Then
                    ._cmbSettore.Items.Clear()
                    ._cmbSettore.Text = String.Empty
                    ._cmbSettore.Visible = True
                    ._cmbGruppo.Items.Clear()
                    ._cmbGruppo.Text = String.Empty
                    ._cmbGruppo.Visible = False
                    ._cmbCategoria.Items.Clear()
                    ._cmbCategoria.Text = String.Empty
                    ._cmbCategoria.Visible = False
                    ._lblArticolo.Text = String.Empty
                    ._lblArticolo.Visible = False
                    ._btnRicercaArticolo.Visible = False
                    ._lblConfezione.Text = String.Empty
                    ._lblConfezione.Visible = False
                    ._btnRicercaConfezione.Visible = False
                    ._rdbImpostaPrezzo.Visible = False
                    ._rdbIncrementaPrezzo.Checked = True
                    .ResetDatiProdotto()
                    ._grbProdotto.Visible = False
                    ._chkConfezioniCollegate.Checked = False
                    ._chkConfezioniCollegate.Visible = True
                ElseIf ._rdbGruppo.Checked Then
                    ._cmbSettore.Items.Clear()
                    ._cmbSettore.Text = String.Empty
                    ._cmbSettore.Visible = False
                    ._cmbGruppo.Items.Clear()
                    ._cmbGruppo.Text = String.Empty
                    ._cmbGruppo.Visible = True
                    ._cmbCategoria.Items.Clear()
                    ._cmbCategoria.Text = String.Empty
                    ._cmbCategoria.Visible = False
                    ._lblArticolo.Text = String.Empty
                    ._lblArticolo.Visible = False
                    ._btnRicercaArticolo.Visible = False
                    ._lblConfezione.Text = String.Empty
                    ._lblConfezione.Visible = False
                    ._btnRicercaConfezione.Visible = False
                    ._rdbImpostaPrezzo.Visible = False
                    ._rdbIncrementaPrezzo.Checked = True
                    .ResetDatiProdotto()
                    ._grbProdotto.Visible = False
                    ._chkConfezioniCollegate.Checked = False
                    ._chkConfezioniCollegate.Visible = True
                ElseIf ._rdbCategoria.Checked Then
                    ._cmbSettore.Items.Clear()
                    ._cmbSettore.Text = String.Empty
                    ._cmbSettore.Visible = False
                    ._cmbGruppo.Items.Clear()
                    ._cmbGruppo.Text = String.Empty
                    ._cmbGruppo.Visible = False
                    ._cmbCategoria.Items.Clear()
                    ._cmbCategoria.Text = String.Empty
                    ._cmbCategoria.Visible = True
                    ._lblArticolo.Text = String.Empty
                    ._lblArticolo.Visible = False
                    ._btnRicercaArticolo.Visible = False
                    ._lblConfezione.Text = String.Empty
                    ._lblConfezione.Visible = False
                    ._btnRicercaConfezione.Visible = False
                    ._rdbImpostaPrezzo.Visible = False
                    ._rdbIncrementaPrezzo.Checked = True
                    .ResetDatiProdotto()
                    ._grbProdotto.Visible = False
                    ._chkConfezioniCollegate.Checked = False
                    ._chkConfezioniCollegate.Visible = True
                ElseIf ._rdbArticolo.Checked Then
                    ._cmbSettore.Items.Clear()
                    ._cmbSettore.Text = String.Empty
                    ._cmbSettore.Visible = False
                    ._cmbGruppo.Items.Clear()
                    ._cmbGruppo.Text = String.Empty
                    ._cmbGruppo.Visible = False
                    ._cmbCategoria.Items.Clear()
                    ._cmbCategoria.Text = String.Empty
                    ._cmbCategoria.Visible = False
                    ._lblArticolo.Text = String.Empty
                    ._lblArticolo.Visible = True
                    ._btnRicercaArticolo.Visible = True
                    ._lblConfezione.Text = String.Empty
                    ._lblConfezione.Visible = False
                    ._btnRicercaConfezione.Visible = False
                    ._rdbImpostaPrezzo.Visible = True
                    ' Single-product scopes show Set-price and check it by default.
                    ._rdbImpostaPrezzo.Checked = True
                    .ResetDatiProdotto()
                    ._grbProdotto.Visible = True
                    ._chkConfezioniCollegate.Checked = False
                    ._chkConfezioniCollegate.Visible = True
                ElseIf ._rdbConfezione.Checked Then
                    ._cmbSettore.Items.Clear()
                    ._cmbSettore.Text = String.Empty
                    ._cmbSettore.Visible = False
                    ._cmbGruppo.Items.Clear()
                    ._cmbGruppo.Text = String.Empty
                    ._cmbGruppo.Visible = False
                    ._cmbCategoria.Items.Clear()
                    ._cmbCategoria.Text = String.Empty
                    ._cmbCategoria.Visible = False
                    ._lblArticolo.Text = String.Empty
                    ._lblArticolo.Visible = False
                    ._btnRicercaArticolo.Visible = False
                    ._lblConfezione.Text = String.Empty
                    ._lblConfezione.Visible = True
                    ._btnRicercaConfezione.Visible = True
                    ._rdbImpostaPrezzo.Visible = True
                    ._rdbImpostaPrezzo.Checked = True
                    .ResetDatiProdotto()
                    ._grbProdotto.Visible = True
                    ._chkConfezioniCollegate.Checked = False
                    ' Only package scope unchecks and hides the linked-packages box, so the update
                    ' sends False for it whenever a package is the target.
                    ._chkConfezioniCollegate.Visible = False
                End If
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Every branch re-checks Absolute, so changing the variation kind always drops an earlier
    ''' Percent choice. The absolute/percent panel is shown only for Increase and Decrease.
    ''' Copy-from-current and Delete hide the value box, the unit label and rounding, and
    ''' _btnAggiorna_Click reads no value for them.
    ''' </summary>
    Private Sub RadioVariazione_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rdbImpostaPrezzo.CheckedChanged, _rdbCopiaDaCorrente.CheckedChanged, _rdbDecrementaPrezzo.CheckedChanged, _rdbIncrementaPrezzo.CheckedChanged, _rdbEliminaPrezzo.CheckedChanged
        Try
            With Me
                If ._rdbImpostaPrezzo.Checked Then
                    ._rdbValoreAssoluto.Checked = True
                    ._panAssolutoPercentuale.Visible = False
                    ._txtVariazione.Visible = True
                    ._lblEuroPercentuale.Visible = True
                    ._chkArrotonda.Visible = True
                ElseIf ._rdbIncrementaPrezzo.Checked Then
                    ._rdbValoreAssoluto.Checked = True
                    ._panAssolutoPercentuale.Visible = True
                    ._txtVariazione.Visible = True
                    ._lblEuroPercentuale.Visible = True
                    ._chkArrotonda.Visible = True
                ElseIf ._rdbDecrementaPrezzo.Checked Then
                    ._rdbValoreAssoluto.Checked = True
                    ._panAssolutoPercentuale.Visible = True
                    ._txtVariazione.Visible = True
                    ._lblEuroPercentuale.Visible = True
                    ._chkArrotonda.Visible = True
                ElseIf ._rdbCopiaDaCorrente.Checked Then
                    ._rdbValoreAssoluto.Checked = True
                    ._panAssolutoPercentuale.Visible = False
                    ._txtVariazione.Visible = False
                    ._lblEuroPercentuale.Visible = False
                    ._chkArrotonda.Visible = False
                ElseIf ._rdbEliminaPrezzo.Checked Then
                    ._rdbValoreAssoluto.Checked = True
                    ._panAssolutoPercentuale.Visible = False
                    ._txtVariazione.Visible = False
                    ._lblEuroPercentuale.Visible = False
                    ._chkArrotonda.Visible = False
                End If
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' The unit label shows % for Percent and otherwise the text stored under key 00390515. Because
    ''' every variation change re-checks Absolute, the label returns to that text each time.
    ''' </summary>
    Private Sub RadioAssolutoPercentuale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rdbValorePercentuale.CheckedChanged, _rdbValoreAssoluto.CheckedChanged
        Try
            With Me
                If ._rdbValorePercentuale.Checked Then
                    ._lblEuroPercentuale.Text = "%"
                Else
                    ._lblEuroPercentuale.Text = _DG("00390515")
                End If
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Blanks the description and the five price labels. It is called on every scope change and
    ''' whenever a setter receives no code.
    ''' </summary>
    Private Sub ResetDatiProdotto()
        Try
            With Me
                ._lblDescrizioneProdotto.Text = String.Empty
                ._lblPrezzo1.Text = String.Empty
                ._lblPrezzo2.Text = String.Empty
                ._lblPrezzo3.Text = String.Empty
                ._lblPrezzo4.Text = String.Empty
                ._lblPrezzo5.Text = String.Empty
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaDatiProdotto(ByVal codiceProdotto As String)
        Dim dbMyConn As New Data.SqlClient.SqlConnection
        Dim result As String = String.Empty

        Try
            With dbMyConn
                .ConnectionString = getStringConnection(Values.Applicativo.DBPrincipale)
                .Open()

                Dim pars(5) As Data.SqlClient.SqlParameter
                pars(0) = GetPar__IN("@codice", codiceProdotto, Data.SqlDbType.NChar, 16)
                pars(1) = GetPar_OUT("@prezzoL1", 0, Data.SqlDbType.Float, 0)
                pars(2) = GetPar_OUT("@prezzoL2", 0, Data.SqlDbType.Float, 0)
                pars(3) = GetPar_OUT("@prezzoL3", 0, Data.SqlDbType.Float, 0)
                pars(4) = GetPar_OUT("@prezzoL4", 0, Data.SqlDbType.Float, 0)
                pars(5) = GetPar_OUT("@prezzoL5", 0, Data.SqlDbType.Float, 0)
                Dim t As Data.SqlClient.SqlTransaction = Nothing
                Dim SP_Name As String = "SP_LISTINI_GET_PREZZI_PRODOTTO"
                Dim Async As Integer = 0

                EseguiSPInTransazione(dbMyConn, t, SP_Name, pars, Async)

                If Not IsDBNull(pars(1).Value) Then
                    ' Shows four decimals when _VG_PRECISIONEPREZZI_Attivo is true and two
                    ' otherwise. For example, a stored 12.5 appears as 12.5000 or 12.50, using the
                    ' current culture's decimal separator.
                    _lblPrezzo1.Text = IIf(_VG_PRECISIONEPREZZI_Attivo, Format(pars(1).Value, "0.0000"), Format(pars(1).Value, "0.00"))
                Else
                    ' A DBNull output means that list has no price, and the label shows a message
                    ' instead of a number. List 1 uses key 00390516, while lists 2 to 5 use
                    ' 00390504 to 00390507.
                    _lblPrezzo1.Text = _DG("00390516")
                End If
                If Not IsDBNull(pars(2).Value) Then
                    _lblPrezzo2.Text = IIf(_VG_PRECISIONEPREZZI_Attivo, Format(pars(2).Value, "0.0000"), Format(pars(2).Value, "0.00"))
                Else
                    _lblPrezzo2.Text = _DG("00390504")
                End If
                If Not IsDBNull(pars(3).Value) Then
                    _lblPrezzo3.Text = IIf(_VG_PRECISIONEPREZZI_Attivo, Format(pars(3).Value, "0.0000"), Format(pars(3).Value, "0.00"))
                Else
                    _lblPrezzo3.Text = _DG("00390505")
                End If
                If Not IsDBNull(pars(4).Value) Then
                    _lblPrezzo4.Text = IIf(_VG_PRECISIONEPREZZI_Attivo, Format(pars(4).Value, "0.0000"), Format(pars(4).Value, "0.00"))
                Else
                    _lblPrezzo4.Text = _DG("00390506")
                End If
                If Not IsDBNull(pars(5).Value) Then
                    _lblPrezzo5.Text = IIf(_VG_PRECISIONEPREZZI_Attivo, Format(pars(5).Value, "0.0000"), Format(pars(5).Value, "0.00"))
                Else
                    _lblPrezzo5.Text = _DG("00390507")
                End If
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            DestroyConnection(dbMyConn)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on each drop-down, so the sector list is reread every time the user opens it. Reader
    ''' row i becomes both array element i and combo item i. For example, three rows give array
    ''' bounds 0 to 2 matching combo items 0 to 2.
    ''' </summary>
    Private Sub AggiornaListaSettori(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbSettore.DropDown
        Dim dbMyConn As New Data.SqlClient.SqlConnection
        Dim dbMyReader As Data.SqlClient.SqlDataReader = Nothing

        ' Array, items and text are cleared before the Try, so even a failed read leaves no rows
        ' from the previous fill.
        _matriceSettori = Nothing
        _cmbSettore.Items.Clear()
        _cmbSettore.Text = String.Empty
        Try
            With dbMyConn
                .ConnectionString = getStringConnection(Values.Applicativo.DBPrincipale)
                .Open()

                ' Column 0 is read as the code and column 1 as the name shown in the combo.
                FillReaderBySPInTransazione(dbMyConn, Nothing, "SP_SETTORI_SELECT", Nothing, dbMyReader)

                While dbMyReader.Read
                    ' Grows the array by one, then fills its new last slot. The helper takes the
                    ' field ByRef, so the field itself ends up pointing to the larger array.
                    Me.aggiungiElementoMatriceSettori(_matriceSettori)
                    _matriceSettori(UBound(_matriceSettori)).Codice = dbMyReader(0).ToString
                    _matriceSettori(UBound(_matriceSettori)).Denominazione = dbMyReader(1).ToString
                    _cmbSettore.Items.Add(dbMyReader(1).ToString)
                End While
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            DestroyConnection(dbMyConn)
        End Try
    End Sub

    ''' <summary>
    ''' Maps the combo index into _matriceSettori, relying on the alignment built in
    ''' AggiornaListaSettori. Index -1 means nothing is chosen and gives an empty code, which
    ''' _btnAggiorna_Click rejects in sector scope.
    ''' </summary>
    Private Sub _cmbSettore_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbSettore.SelectedIndexChanged
        Try
            With Me
                If ._cmbSettore.SelectedIndex > -1 Then
                    ._codiceSettore = ._matriceSettori(._cmbSettore.SelectedIndex).Codice
                Else
                    ._codiceSettore = String.Empty
                End If
                ' The same code is written into _lblCodiceProdotto, which the constructor makes
                ' visible only when _VG_errMode is 144.
                ._lblCodiceProdotto.Text = ._codiceSettore
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Same refill pattern as AggiornaListaSettori, using SP_GRUPPI_SELECT and _matriceGruppi, with
    ''' column 0 as the code and column 1 as the name.
    ''' </summary>
    Private Sub AggiornaListaGruppi(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbGruppo.DropDown
        Dim dbMyConn As New Data.SqlClient.SqlConnection
        Dim dbMyReader As Data.SqlClient.SqlDataReader = Nothing

        _matriceGruppi = Nothing
        _cmbGruppo.Items.Clear()
        _cmbGruppo.Text = String.Empty
        Try
            With dbMyConn
                .ConnectionString = getStringConnection(Values.Applicativo.DBPrincipale)
                .Open()

                FillReaderBySPInTransazione(dbMyConn, Nothing, "SP_GRUPPI_SELECT", Nothing, dbMyReader)

                While dbMyReader.Read
                    Me.aggiungiElementoMatriceGruppi(_matriceGruppi)
                    _matriceGruppi(UBound(_matriceGruppi)).Codice = dbMyReader(0).ToString
                    _matriceGruppi(UBound(_matriceGruppi)).Denominazione = dbMyReader(1).ToString
                    _cmbGruppo.Items.Add(dbMyReader(1).ToString)
                End While
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            DestroyConnection(dbMyConn)
        End Try
    End Sub

    ''' <summary>
    ''' Same index-to-code mapping as the sector handler. An empty result blocks group scope in
    ''' _btnAggiorna_Click.
    ''' </summary>
    Private Sub _cmbGruppo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbGruppo.SelectedIndexChanged
        Try
            With Me
                If ._cmbGruppo.SelectedIndex > -1 Then
                    ._codiceGruppo = ._matriceGruppi(._cmbGruppo.SelectedIndex).Codice
                Else
                    ._codiceGruppo = String.Empty
                End If
                ._lblCodiceProdotto.Text = ._codiceGruppo
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Same refill pattern as AggiornaListaSettori, using SP_CATEGORIE_SELECT and
    ''' _matriceCategorie.
    ''' </summary>
    Private Sub AggiornaListaCategorie(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbCategoria.DropDown
        Dim dbMyConn As New Data.SqlClient.SqlConnection
        Dim dbMyReader As Data.SqlClient.SqlDataReader = Nothing

        _matriceCategorie = Nothing
        _cmbCategoria.Items.Clear()
        _cmbCategoria.Text = String.Empty
        Try
            With dbMyConn
                .ConnectionString = getStringConnection(Values.Applicativo.DBPrincipale)
                .Open()

                FillReaderBySPInTransazione(dbMyConn, Nothing, "SP_CATEGORIE_SELECT", Nothing, dbMyReader)

                While dbMyReader.Read
                    Me.aggiungiElementoMatriceCategorie(_matriceCategorie)
                    _matriceCategorie(UBound(_matriceCategorie)).Codice = dbMyReader(0).ToString
                    _matriceCategorie(UBound(_matriceCategorie)).Denominazione = dbMyReader(1).ToString
                    _cmbCategoria.Items.Add(dbMyReader(1).ToString)
                End While
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            DestroyConnection(dbMyConn)
        End Try
    End Sub

    ''' <summary>
    ''' Same index-to-code mapping as the sector handler. An empty result blocks category scope in
    ''' _btnAggiorna_Click.
    ''' </summary>
    Private Sub _cmbCategoria_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbCategoria.SelectedIndexChanged
        Try
            With Me
                If ._cmbCategoria.SelectedIndex > -1 Then
                    ._codiceCategoria = ._matriceCategorie(._cmbCategoria.SelectedIndex).Codice
                Else
                    ._codiceCategoria = String.Empty
                End If
                ._lblCodiceProdotto.Text = ._codiceCategoria
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Write-only entry point for an article choice. A value with a Codice stores the code and
    ''' name, shows the name passed through UniformaStringa with 20 and True in the compact label
    ''' and in full in the description, then loads the five prices. A Nothing Codice clears the
    ''' code, the name and the labels. Errors are shown here, not thrown back to whoever assigned
    ''' the property.
    ''' </summary>
    Public WriteOnly Property Articolo() As Values.Article
        Set(ByVal value As Values.Article)
            Try
                With Me
                    If Not IsNothing(value.Codice) Then
                        ._codiceArticolo = value.Codice
                        ._denominazioneArticolo = value.Denominazione
                        ._lblCodiceProdotto.Text = value.Codice
                        ._lblArticolo.Text = UniformaStringa(value.Denominazione, 20, True)
                        ._lblDescrizioneProdotto.Text = value.Denominazione
                        CaricaDatiProdotto(value.Codice)
                    Else
                        ._codiceArticolo = String.Empty
                        ._denominazioneArticolo = String.Empty
                        ._lblCodiceProdotto.Text = String.Empty
                        ._lblArticolo.Text = String.Empty
                        .ResetDatiProdotto()
                    End If
                End With
            Catch ex As Exception
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Same as Articolo but for packages. In the empty branch it also blanks the description label
    ''' itself, which ResetDatiProdotto then blanks again.
    ''' </summary>
    Public WriteOnly Property Confezione() As Values.Confezione
        Set(ByVal value As Values.Confezione)
            Try
                With Me
                    If Not IsNothing(value.Codice) Then
                        ._codiceConfezione = value.Codice
                        ._denominazioneConfezione = value.Denominazione
                        ._lblCodiceProdotto.Text = value.Codice
                        ._lblConfezione.Text = UniformaStringa(value.Denominazione, 20, True)
                        ._lblDescrizioneProdotto.Text = value.Denominazione
                        CaricaDatiProdotto(value.Codice)
                    Else
                        ._codiceConfezione = String.Empty
                        ._denominazioneConfezione = String.Empty
                        ._lblCodiceProdotto.Text = String.Empty
                        ._lblConfezione.Text = String.Empty
                        ._lblDescrizioneProdotto.Text = String.Empty
                        .ResetDatiProdotto()
                    End If
                End With
            Catch ex As Exception
                VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Opens the generic search modally, with this form as caller, asking for articles with
    ''' ModalityQuery.ARTICOLI_IN_LISTINO. ShowDialog returns only when the dialog closes, and the
    ''' dialog is disposed right after.
    ''' </summary>
    Private Sub _btnRicercaArticolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnRicercaArticolo.Click
        Try
            Dim A_ARTICOLI As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "ARTICOLI", Values.ValueCallerToReturned.Articoli, Values.ModalityQuery.ARTICOLI_IN_LISTINO, "", Values.Applicativo.DBPrincipale)
            A_ARTICOLI.ShowDialog(Me)
            A_ARTICOLI.Dispose()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Same modal search for packages. It passes ValueCallerToReturned.Confezioni but the same
    ''' ModalityQuery value as the article search.
    ''' </summary>
    Private Sub _btnRicercaConfezione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnRicercaConfezione.Click
        Try
            Dim A_CONFEZIONI As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "CONFEZIONI", Values.ValueCallerToReturned.Confezioni, Values.ModalityQuery.ARTICOLI_IN_LISTINO, "", Values.Applicativo.DBPrincipale)
            A_CONFEZIONI.ShowDialog(Me)
            A_CONFEZIONI.Dispose()
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


    '############################################################################################
    '# Matrice Gestione dinamica dell elemento dei gruppi merceologici (INIZIO)                 #
    '############################################################################################
    Private Sub aggiungiElementoMatriceSettori(ByRef matriceOggetti() As SettoreInt)
        ' Grows the array by exactly one element and keeps the existing items. Nothing becomes
        ' bounds 0 to 0, and bounds 0 to 2 become 0 to 3. The new last element is a default
        ' structure with Nothing fields until the caller fills it.
        Try
            Dim o As Integer = 0

            If Not IsNothing(matriceOggetti) Then
                o = UBound(matriceOggetti) + 1 'SE LA MATRICE PUNTA NULLA, ALLORA LASCIO TUTTO A 0
            End If

            ' ReDim Preserve builds a new array and copies the old items into it. Because the
            ' parameter is ByRef, the caller's variable is repointed to the new array.
            ReDim Preserve matriceOggetti(o) 'DIMENSIONO +1 LA MATRICE

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub rimuoviElementoMatriceSettori(ByRef matriceOggetti() As SettoreInt, ByVal indiceElemento As Integer)
        ' Removes one element by shifting later ones left and shrinking by one. For example,
        ' removing index 1 of four elements copies 2 to 1 and 3 to 2, then bounds become 0 to 2.
        ' Removing the only element sets the array to Nothing. A Nothing array, or an index
        ' outside 0 to UBound, leaves the array unchanged.
        Try
            If Not IsNothing(matriceOggetti) Then
                If indiceElemento > -1 And indiceElemento <= UBound(matriceOggetti) Then
                    If UBound(matriceOggetti) > 0 Then
                        For i As Integer = indiceElemento To UBound(matriceOggetti) - 1
                            matriceOggetti(i) = matriceOggetti(i + 1)
                        Next
                        ReDim Preserve matriceOggetti(UBound(matriceOggetti) - 1)
                    Else
                        matriceOggetti = Nothing
                    End If
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    '############################################################################################
    '# Matrice Gestione dinamica dell elemento dei gruppi merceologici (FINE)                   #
    '############################################################################################
    '############################################################################################
    '# Matrice Gestione dinamica dell elemento dei gruppi merceologici (INIZIO)                 #
    '############################################################################################
    Private Sub aggiungiElementoMatriceGruppi(ByRef matriceOggetti() As GruppoInt)
        ' Same growth rule as aggiungiElementoMatriceSettori, applied to GruppoInt arrays.
        Try
            Dim o As Integer = 0

            If Not IsNothing(matriceOggetti) Then
                o = UBound(matriceOggetti) + 1 'SE LA MATRICE PUNTA NULLA, ALLORA LASCIO TUTTO A 0
            End If

            ReDim Preserve matriceOggetti(o) 'DIMENSIONO +1 LA MATRICE

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Same shift-and-shrink rule as rimuoviElementoMatriceSettori, applied to GruppoInt arrays.
    ''' </summary>
    Private Sub rimuoviElementoMatriceGruppi(ByRef matriceOggetti() As GruppoInt, ByVal indiceElemento As Integer)
        Try
            If Not IsNothing(matriceOggetti) Then
                If indiceElemento > -1 And indiceElemento <= UBound(matriceOggetti) Then
                    If UBound(matriceOggetti) > 0 Then
                        For i As Integer = indiceElemento To UBound(matriceOggetti) - 1
                            matriceOggetti(i) = matriceOggetti(i + 1)
                        Next
                        ReDim Preserve matriceOggetti(UBound(matriceOggetti) - 1)
                    Else
                        matriceOggetti = Nothing
                    End If
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    '############################################################################################
    '# Matrice Gestione dinamica dell elemento dei gruppi merceologici (FINE)                   #
    '############################################################################################
    '############################################################################################
    '# Matrice Gestione dinamica dell elemento dei gruppi merceologici (INIZIO)                 #
    '############################################################################################
    Private Sub aggiungiElementoMatriceCategorie(ByRef matriceOggetti() As CategoriaInt)
        ' Same growth rule as aggiungiElementoMatriceSettori, applied to CategoriaInt arrays.
        Try
            Dim o As Integer = 0

            If Not IsNothing(matriceOggetti) Then
                o = UBound(matriceOggetti) + 1 'SE LA MATRICE PUNTA NULLA, ALLORA LASCIO TUTTO A 0
            End If

            ReDim Preserve matriceOggetti(o) 'DIMENSIONO +1 LA MATRICE

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Same shift-and-shrink rule as rimuoviElementoMatriceSettori, applied to CategoriaInt arrays.
    ''' </summary>
    Private Sub rimuoviElementoMatriceCategorie(ByRef matriceOggetti() As CategoriaInt, ByVal indiceElemento As Integer)
        Try
            If Not IsNothing(matriceOggetti) Then
                If indiceElemento > -1 And indiceElemento <= UBound(matriceOggetti) Then
                    If UBound(matriceOggetti) > 0 Then
                        For i As Integer = indiceElemento To UBound(matriceOggetti) - 1
                            matriceOggetti(i) = matriceOggetti(i + 1)
                        Next
                        ReDim Preserve matriceOggetti(UBound(matriceOggetti) - 1)
                    Else
                        matriceOggetti = Nothing
                    End If
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    '############################################################################################
    '# Matrice Gestione dinamica dell elemento dei gruppi merceologici (FINE)                   #
    '############################################################################################

    Private Sub _btnAggiorna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAggiorna.Click
        ' Validation stops at the first problem with an info message, and then nothing is sent. It
        ' checks the typed value first, skipped for copy and delete, then checks that the chosen
        ' scope has a code. After that it converts the radios into numeric codes, asks for
        ' confirmation only before a delete, runs the update, and reloads the shown prices.
        Try
            ' Stays 0 for copy-from-current and delete, and is sent to the procedure as 0 in those
            ' cases.
            Dim valoreVariazione As Decimal = 0
            With Me
                If Not ._rdbCopiaDaCorrente.Checked And Not ._rdbEliminaPrezzo.Checked Then
                    ' Dot and comma are both turned into the decimal separator of the current
                    ' culture before both the check and the parse, so "12.50" and "12,50" both
                    ' read as 12.5 whatever the culture.
                    Dim separatoreDecimale As String = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
                    ' An empty box fails IsNumeric, so a missing value shows the message and stops
                    ' here.
                    If Not IsNumeric(Replace(Replace(._txtVariazione.Text, ",", "."), ".", separatoreDecimale)) Then
                        VisualizzazioneMessaggi.MSG_INFO(_DG("00390508"), True)
                        Exit Sub
                    Else
                        valoreVariazione = Decimal.Parse(Replace(Replace(._txtVariazione.Text, ",", "."), ".", separatoreDecimale))
                    End If
                End If

                ' Scope codes sent to the procedure are 0 all, 1 sector, 2 group, 3 category, 4
                ' article and 5 package. Every non-zero scope needs its stored code, so for
                ' example sector scope with no sector chosen stops here.
                Dim modalitaSelezione As Integer = 0
                If ._rdbTutti.Checked Then
                    modalitaSelezione = 0
                ElseIf ._rdbSettore.Checked Then
                    If ._codiceSettore = String.Empty Then
                        VisualizzazioneMessaggi.MSG_INFO(_DG("00390509"), True)
                        Exit Sub
                    Else
                        modalitaSelezione = 1
                    End If
                ElseIf ._rdbGruppo.Checked Then
                    If ._codiceGruppo = String.Empty Then
                        VisualizzazioneMessaggi.MSG_INFO(_DG("00390510"), True)
                        Exit Sub
                    Else
                        modalitaSelezione = 2
                    End If
                ElseIf ._rdbCategoria.Checked Then
                    If ._codiceCategoria = String.Empty Then
                        VisualizzazioneMessaggi.MSG_INFO(_DG("00390511"), True)
                        Exit Sub
                    Else
                        modalitaSelezione = 3
                    End If
                ElseIf ._rdbArticolo.Checked Then
                    If ._codiceArticolo = String.Empty Then
                        VisualizzazioneMessaggi.MSG_INFO(_DG("00390512"), True)
                        Exit Sub
                    Else
                        modalitaSelezione = 4
                    End If
                ElseIf ._rdbConfezione.Checked Then
                    If ._codiceConfezione = String.Empty Then
                        VisualizzazioneMessaggi.MSG_INFO(_DG("00390513"), True)
                        Exit Sub
                    Else
                        modalitaSelezione = 5
                    End If
                End If

                ' Stays empty when no list radio is checked, and that empty code is still sent.
                Dim codiceListino As String = ""
                If ._rdbListino1.Checked Then
                    codiceListino = "L1"
                ElseIf ._rdbListino2.Checked Then
                    codiceListino = "L2"
                ElseIf ._rdbListino3.Checked Then
                    codiceListino = "L3"
                ElseIf ._rdbListino4.Checked Then
                    codiceListino = "L4"
                ElseIf ._rdbListino5.Checked Then
                    codiceListino = "L5"
                End If

                ' Variation codes are 0 set, 1 increase by amount, 2 increase by percent, 3
                ' decrease by amount, 4 decrease by percent, 5 copy from current and 6 delete.
                ' Absolute versus percent is read only for increase and decrease, so Decrease with
                ' Percent gives 4.
                Dim modalitaVariazione As Integer = 0
                If ._rdbImpostaPrezzo.Checked Then
                    modalitaVariazione = 0
                ElseIf ._rdbIncrementaPrezzo.Checked Then
                    If ._rdbValoreAssoluto.Checked Then
                        modalitaVariazione = 1
                    Else
                        modalitaVariazione = 2
                    End If
                ElseIf ._rdbDecrementaPrezzo.Checked Then
                    If ._rdbValoreAssoluto.Checked Then
                        modalitaVariazione = 3
                    Else
                        modalitaVariazione = 4
                    End If
                ElseIf ._rdbCopiaDaCorrente.Checked Then
                    modalitaVariazione = 5
                ElseIf ._rdbEliminaPrezzo.Checked Then
                    modalitaVariazione = 6
                End If

                ' Rounding is forced off for copy-from-current, whose layout hides the box. A
                ' hidden checkbox keeps whatever state it last had.
                Dim arrotonda As Boolean = ._chkArrotonda.Checked
                If ._rdbCopiaDaCorrente.Checked Then
                    arrotonda = False
                End If

                'provvedo al confirm in caso di eliminazione prezzi #BEGIN
                If modalitaVariazione = 6 Then
                    ' Delete runs only after the user confirms, while every other kind runs at
                    ' once.
                    If VisualizzazioneMessaggi.MSG_QUESTION(_DG("00390514"), True) Then
                        .ModificaPrezziListino(modalitaSelezione, ._chkConfezioniCollegate.Checked, ._codiceSettore, ._codiceGruppo,
                                             ._codiceCategoria, ._codiceArticolo, ._codiceConfezione, codiceListino,
                                             modalitaVariazione, valoreVariazione, arrotonda)
                    End If
                Else
                    .ModificaPrezziListino(modalitaSelezione, ._chkConfezioniCollegate.Checked, ._codiceSettore, ._codiceGruppo,
                                             ._codiceCategoria, ._codiceArticolo, ._codiceConfezione, codiceListino,
                                             modalitaVariazione, valoreVariazione, arrotonda)
                End If
                'provvedo al confirm in caso di eliminazione prezzi #END

                If ._codiceArticolo <> "" Then .CaricaDatiProdotto(._codiceArticolo)
                ' Prices are reread whether or not the update worked, because
                ' ModificaPrezziListino shows its own errors and returns normally. In the four
                ' group scopes both codes are empty, so nothing is reloaded.
                If ._codiceConfezione <> "" Then .CaricaDatiProdotto(._codiceConfezione)
                ' Clearing the box means the value must be typed again for each update.
                ._txtVariazione.Text = String.Empty
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Sends everything to SP_LISTINI_MODIFICA_PREZZI in one call. All five selection codes go as
    ''' they stand whatever the scope, and modalitaSelezione is the parameter that carries which
    ''' scope was chosen. Failures are displayed here and not raised to the caller.
    ''' </summary>
    Private Sub ModificaPrezziListino(ByVal modalitaSelezione As Integer, ByVal confezioniCollegate As Boolean,
                                      ByVal codiceSettore As String, ByVal codiceGruppo As String,
                                      ByVal codiceCategoria As String, ByVal codiceArticolo As String,
                                      ByVal codiceConfezione As String, ByVal codiceListino As String,
                                      ByVal modalitaVariazione As Integer, ByVal valoreVariazione As Decimal,
                                      ByVal arrotonda As Boolean)

        Dim dbMyConn As New Data.SqlClient.SqlConnection

        Try
            With dbMyConn
                .ConnectionString = getStringConnection(Values.Applicativo.DBPrincipale)
                .Open()

                Dim pars(13) As Data.SqlClient.SqlParameter
                ' @key and @keyaz are AppParameters.Radice and AppParameters.Azienda converted to
                ' upper case and declared as NChar of 3.
                pars(0) = GetPar__IN("@key", AppParameters.Radice.ToUpper(), Data.SqlDbType.NChar, 3)
                pars(1) = GetPar__IN("@keyaz", AppParameters.Azienda.ToUpper(), Data.SqlDbType.NChar, 3)
                pars(2) = GetPar__IN("@modalitaSelezione", modalitaSelezione, Data.SqlDbType.TinyInt, 0)
                pars(3) = GetPar__IN("@confezioniCollegate", confezioniCollegate, Data.SqlDbType.Bit, 0)
                pars(4) = GetPar__IN("@codiceSettore", codiceSettore, Data.SqlDbType.NChar, 16)
                pars(5) = GetPar__IN("@codiceGruppo", codiceGruppo, Data.SqlDbType.NChar, 16)
                pars(6) = GetPar__IN("@codiceCategoria", codiceCategoria, Data.SqlDbType.NChar, 16)
                pars(7) = GetPar__IN("@codiceArticolo", codiceArticolo, Data.SqlDbType.NChar, 16)
                pars(8) = GetPar__IN("@codiceConfezione", codiceConfezione, Data.SqlDbType.NChar, 16)
                ' The list code is declared as NChar of 16 here, while the other list procedures
                ' in this form declare it as NChar of 2.
                pars(9) = GetPar__IN("@codiceListino", codiceListino, Data.SqlDbType.NChar, 16)
                pars(10) = GetPar__IN("@modalitaVariazione", modalitaVariazione, Data.SqlDbType.TinyInt, 0)
                ' The Decimal value is sent as Float.
                pars(11) = GetPar__IN("@valoreVariazione", valoreVariazione, Data.SqlDbType.Float, 0)
                pars(12) = GetPar__IN("@arrotonda", arrotonda, Data.SqlDbType.Bit, 0)
                ' @precisioneDecimali carries the same global flag that makes CaricaDatiProdotto
                ' show two or four decimals.
                pars(13) = GetPar__IN("@precisioneDecimali", _VG_PRECISIONEPREZZI_Attivo, Data.SqlDbType.Bit, 0)
                EseguiSPInTransazione(dbMyConn, Nothing, "SP_LISTINI_MODIFICA_PREZZI", pars, 0)
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            DestroyConnection(dbMyConn)
        End Try
    End Sub
#End Region
End Class
