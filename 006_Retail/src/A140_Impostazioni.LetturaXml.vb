' Backs a settings form with two stores: an XML settings file and a back-office SQL Server
' database reached through stored procedures. read_xml copies file values into the form's controls
' and then into the IN* variables, and set_xml writes the controls and the _VG_ flags back to the
' same XPath locations. The drop-down handlers refill their combo boxes from the database each
' time a list opens, and inizializza_combo_skin looks up the current skin and its preview image.
' annulla_documento asks the database to cancel one document chosen by type and number. Every
' database method reuses the shared _conn field, opens it and closes it again in its Finally
' block.
Imports LibreriaRegistratori.FDM
Imports System.IO
Imports System.Xml
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports ElriTor
Imports System.Web.Services
Imports System.Xml.Serialization
Imports System.Data.SqlDbType

Partial Public Class A140_Impostazioni
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only when a document type is chosen and the number box holds numeric text; otherwise it
    ''' returns without doing anything and shows no message. For example, type "FATTURA" with number
    ''' "12" reaches the stored procedure, while an empty type or the number "abc" does nothing.
    ''' </summary>
    Private Sub annulla_documento()
        If _cmb_tipoDoc.Text <> "" Then
            If _txt_numero_doc.Text <> "" Then
                If IsNumeric(_txt_numero_doc.Text) Then
                    Try
                        Dim Command As SqlCommand = Nothing

                        'Open Connection To Database
                        If IsNothing(_conn) Then _conn = New SqlConnection
                        ' The connection string is set again on every call because _conn is shared
                        ' by all the methods here. Setting it or calling Open only works while the
                        ' connection is closed, so each earlier user must have closed it in its
                        ' Finally block.
                        _conn.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.BACKOFFICE)
                        _conn.Open()
                        'Open Command To Database
                        Command = _conn.CreateCommand
                        With Command
                            .CommandText = "SP_ANNULLA_DOCUMENTO"
                            .CommandType = System.Data.CommandType.StoredProcedure
                            OLD_FUNCTION.AddParameter(Command, "@documento", System.Data.ParameterDirection.Input, _cmb_tipoDoc.Text, System.Data.SqlDbType.NVarChar)
                            ' The number is passed as text but typed Int, so the provider converts
                            ' it when the command runs. The IsNumeric check above keeps
                            ' non-numeric text from getting here.
                            OLD_FUNCTION.AddParameter(Command, "@numero", System.Data.ParameterDirection.Input, _txt_numero_doc.Text, System.Data.SqlDbType.Int)
                            ' The company key is upper-cased and sized as a three-character
                            ' fixed-length parameter.
                            OLD_FUNCTION.AddParameter(Command, "@keyaz", System.Data.ParameterDirection.Input, AppParameters.Azienda.ToUpper, System.Data.SqlDbType.NChar, 3)

                            ' Execute Command
                            .ExecuteNonQuery()

                            ' Both inputs are cleared only after ExecuteNonQuery returns. If the
                            ' call throws, control jumps to the Catch and the user's entries stay
                            ' in place for another try.
                            _cmb_tipoDoc.Text = ""
                            _txt_numero_doc.Text = ""
                        End With
                    Catch ex As Exception
                        ' Errors are traced and shown to the user rather than rethrown, so callers
                        ' cannot tell whether the cancellation succeeded.
                        VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
                    Finally
                        'Close Connection To Database
                        OLD_FUNCTION.CheckConnection(_conn)
                    End Try
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the form from the settings file, sets the check boxes from the _VG_ flags and fills
    ''' the combo boxes from the database. It then records the loaded state in the IN* variables. A
    ''' failure in any step skips all later steps, so fields loaded before the error keep their
    ''' values and later ones keep whatever they held before.
    ''' </summary>
    Public Sub read_xml()

        Try

            ' Each call passes the relative path "..\..\Configs\Impostazioni.xml", which resolves
            ' against the process's current directory. Text nodes and attributes are addressed the
            ' same way, by an XPath string.
            _txt_rag_soc.Text = GetValoreXML("..\..\Configs\Impostazioni.xml", "//cliente/text()")
            _txt_via.Text = GetValoreXML("..\..\Configs\Impostazioni.xml", "//cliente/@indirizzo")
            _txt_prov.Text = GetValoreXML("..\..\Configs\Impostazioni.xml", "//cliente/@provincia")
            _txt_cap.Text = GetValoreXML("..\..\Configs\Impostazioni.xml", "//cliente/@cap")
            _txt_citta.Text = GetValoreXML("..\..\Configs\Impostazioni.xml", "//cliente/@citta")
            _txt_deposito.Text = GetValoreXML("..\..\Configs\Impostazioni.xml", "//u88/export/@deposito")
            _txt_codcliente.Text = GetValoreXML("..\..\Configs\Impostazioni.xml", "//u88DataFax/export/@codiceCliente")
            _txt_comune.Text = GetValoreXML("..\..\Configs\Impostazioni.xml", "//u88/export/@comune")
            _txt_riv.Text = GetValoreXML("..\..\Configs\Impostazioni.xml", "//u88/export/@numriv")
            _txt_tel.Text = GetValoreXML("..\..\Configs\Impostazioni.xml", "//u88DataFax/export/@Tel")
            _txt_cognome.Text = GetValoreXML("..\..\Configs\Impostazioni.xml", "//u88DataFax/export/@Cognome")
            _txt_nome.Text = GetValoreXML("..\..\Configs\Impostazioni.xml", "//u88DataFax/export/@Nome")
            _txt_percorso_xls.Text = GetValoreXML("..\..\Configs\Impostazioni.xml", "//logista/export/@path")
            _txt_nome_file_xls.Text = GetValoreXML("..\..\Configs\Impostazioni.xml", "//logista/export/@nomefile")
            _txt_livello_giac.Text = GetValoreXML("..\..\Configs\Impostazioni.xml", "//scartaConfezioni_livelloGiacenzaPerScarto/text()")
            _txt_n_conf.Text = GetValoreXML("..\..\Configs\Impostazioni.xml", "//scartaConfezioni_confezioniDaScartare/text()")
            _txt_vb_cell.Text = GetValoreXML("..\..\Configs\Impostazioni.xml", "//cellulare/text()")
            _txt_vb_mail.Text = GetValoreXML("..\..\Configs\Impostazioni.xml", "//mailvaloribollati/text()")
            _txt_vbcodicecliente.Text = GetValoreXML("..\..\Configs\Impostazioni.xml", "//poste_codiceCliente/text()")
            _txt_vbfax.Text = GetValoreXML("..\..\Configs\Impostazioni.xml", "//fax/text()")

            ' The four fields stored in codiceposte, fax, mail and cell hold the values just read
            ' from the file.
            codiceposte = _txt_vbcodicecliente.Text
            fax = _txt_vbfax.Text
            mail = _txt_vb_mail.Text
            cell = _txt_vb_cell.Text

            ' Each check box is only ever set to True here. A False flag leaves the box in
            ' whatever state it already had, so a box checked earlier stays checked.
            If _VG_PRECISIONEPREZZI_Attivo = True Then
                _chk_decimali.Checked = True
            End If

            If _VG_invio_comande = True Then
                _chk_comande.Checked = True
            End If

            If _VG_vendita_variazioneArticoliEsenti = True Then
                _chk_sconto_esenti.Checked = True
            End If

            If _VG_vendita_traceArticoliNonPresenti = True Then
                _chk_log_assenti.Checked = True
            End If

            If _VG_esporta_ordine_logista_su_excel = True Then
                _chk_esporta_su_excel.Checked = True
            End If

            If _VG_leggi_bilance = True Then
                _chk_leggi_bilance.Checked = True
            End If

            If _VG_conteggio_cassa = True Then
                _chk_conteggio_cassa.Checked = True
            End If

            ' Passing Nothing as the sender tells inizializza_combo_skin to fetch the current skin
            ' from the database and write its name into the combo box. A real selection event
            ' instead keeps the name the user picked.
            inizializza_combo_skin(Nothing, Nothing)
            inizializza_combo_lingua()
            inizializza_combo_documento()
            inizializza_griglia_fornitori()

            'CREO VARIABILI GLOBALI PER PERMETTERE AD ALTRE FINESTRE UNA INIT DATA IN BASE A L'XML

            INRAG = _txt_rag_soc.Text
            ' These variables record the values as loaded. They run after the combo initialisation
            ' above, so the skin, language and document entries hold whatever those calls set.
            INVIA = _txt_via.Text
            INPROV = _txt_prov.Text
            INCAP = _txt_cap.Text
            INCITTA = _txt_citta.Text
            INDEPOSITO = _txt_deposito.Text
            INCODCLI = _txt_codcliente.Text
            INCOMUNE = _txt_comune.Text
            INRIV = _txt_riv.Text
            INTEL = _txt_tel.Text
            INCOGNOME = _txt_cognome.Text
            INNOME = _txt_nome.Text
            INPERCORSO = _txt_percorso_xls.Text
            INNOMEFILE = _txt_nome_file_xls.Text
            INLIVGIAC = _txt_livello_giac.Text
            INNCONF = _txt_n_conf.Text
            INCHKDECIMALI = _chk_decimali.Checked
            ININVIOCOMANDE = _chk_comande.Checked
            INSCONTOESENTI = _chk_sconto_esenti.Checked
            INLOGASSENTI = _chk_log_assenti.Checked
            INESPORTAXLS = _chk_esporta_su_excel.Checked
            INLEGGIBILANCE = _chk_leggi_bilance.Checked
            INCONTEGGIOCASSA = _chk_conteggio_cassa.Checked
            INSKIN = _cmb_skin.Text
            INLINGUA = _cmb_lingua.Text
            INDOCUMENTODEFAULT = _cmb_documento.Text
            ' INTURNO and INLIMITESCONTRINO take the control text as it stands here, before the
            ' two loads below fill those controls from the file. Moving those loads above this
            ' block would change what gets recorded.
            INTURNO = _cmb_turno.Text
            INLIMITESCONTRINO = _txt_limite_scontrino.Text

            ' The shift default is stored in the "valore" attribute of turni/predefinito, and the
            ' receipt limit in its own text node. Both are written back under the same paths by
            ' set_xml.
            _cmb_turno.Text = GetValoreXML("..\..\Configs\Impostazioni.xml", "//turni/predefinito/@valore")
            _txt_limite_scontrino.Text = GetValoreXML("..\..\Configs\Impostazioni.xml", "//LIMITE_IMPORTO_SCONTRINO/text()")

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' The three update calls run first, before anything is written to the file. The writes below
    ''' then use _LINGUA_path.Value and _COD_documento along with the control values. Every XPath
    ''' that read_xml reads is written back here, together with extra nodes for the image root,
    ''' language, default document and the _VG_ flags.
    ''' </summary>
    Public Sub set_xml()
        Try

            Update_skin()
            update_lingua()
            update_documento()

            ' The same settings file read_xml reads, resolved against the current directory.
            Dim x As New ElriTor.SostitutoHandlerXml("..\..\Configs\Impostazioni.xml")

            With x
                ' The values are written in the same XPath form that read_xml uses to read them,
                ' so a key renamed in one method must be renamed in the other.
                .SetValue("//cliente/text()", _txt_rag_soc.Text)
                .SetValue("//cliente/@indirizzo", _txt_via.Text)
                .SetValue("//cliente/@provincia", _txt_prov.Text)
                .SetValue("//cliente/@cap", _txt_cap.Text)
                .SetValue("//cliente/@citta", _txt_citta.Text)
                .SetValue("//u88/export/@deposito", _txt_deposito.Text)
                .SetValue("//u88DataFax/export/@codiceCliente", _txt_codcliente.Text)
                .SetValue("//u88/export/@comune", _txt_comune.Text)
                .SetValue("//u88/export/@numriv", _txt_riv.Text)
                .SetValue("//u88DataFax/export/@Tel", _txt_tel.Text)
                .SetValue("//u88DataFax/export/@Cognome", _txt_cognome.Text)
                .SetValue("//u88DataFax/export/@Nome", _txt_nome.Text)
                .SetValue("//logista/export/@path", _txt_percorso_xls.Text)
                .SetValue("//logista/export/@nomefile", _txt_nome_file_xls.Text)
                ' The image root is built from the selected skin name. For example, the skin "Blu"
                ' gives "IMMAGINI\Blu\".
                .SetValue("//imageRoot/text()", "IMMAGINI\" & _cmb_skin.Text & "\")
                .SetValue("//lingua/text()", _cmb_lingua.Text)
                .SetValue("//linguaRoot/text()", _LINGUA_path.Value)
                ' Surrounding spaces are trimmed from the document code before it is written.
                .SetValue("//documentoDefault/text()", Trim((_COD_documento)))
                ' The flags come from the _VG_ variables, not from the check boxes.
                ' Boolean.ToString writes "True" or "False".
                .SetValue("//PRECISIONEPREZZI_Attivo/text()", _VG_PRECISIONEPREZZI_Attivo.ToString)
                .SetValue("//INVIO_COMANDE_Automatico/text()", _VG_invio_comande.ToString)
                .SetValue("//turni/predefinito/@valore", _cmb_turno.Text)
                .SetValue("//vendita_traceArticoliNonPresenti/text()", _VG_vendita_traceArticoliNonPresenti.ToString)
                .SetValue("//vendita_variazioneArticoliEsenti/text()", _VG_vendita_variazioneArticoliEsenti.ToString)
                .SetValue("//scartaConfezioni_livelloGiacenzaPerScarto/text()", _txt_livello_giac.Text)
                .SetValue("//scartaConfezioni_confezioniDaScartare/text()", _txt_n_conf.Text)
                .SetValue("//LIMITE_IMPORTO_SCONTRINO/text()", _txt_limite_scontrino.Text)
                .SetValue("//Esporta_ordine_Logista_su_excel/text()", _VG_esporta_ordine_logista_su_excel.ToString)
                .SetValue("//Leggi_BC_Bilance/text()", _VG_leggi_bilance.ToString)
                .SetValue("//Conteggio_Cassa/text()", _VG_conteggio_cassa.ToString)
                .SetValue("//poste_codiceCliente/text()", _txt_vbcodicecliente.Text)
                .SetValue("//cellulare/text()", _txt_vb_cell.Text)
                .SetValue("//fax/text()", _txt_vbfax.Text)
                .SetValue("//mailvaloribollati/text()", _txt_vb_mail.Text)
            End With

        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Refills the skin list every time the drop-down opens, using the first column of each row
    ''' from SP_SELECT_SKIN. Clearing the list first keeps repeated openings from adding duplicates.
    ''' </summary>
    Private Sub _cmb_skin_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_skin.DropDown
        Dim oComm As SqlClient.SqlCommand = Nothing
        Dim dr As SqlClient.SqlDataReader
        Try
            'Open Connection To Database
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.BACKOFFICE)
            _conn.Open()
            'Open Command To Database
            oComm = _conn.CreateCommand
            With oComm
                .CommandText = "SP_SELECT_SKIN"
                .CommandType = System.Data.CommandType.StoredProcedure
                ' Execute Command
                dr = .ExecuteReader
                _cmb_skin.Items.Clear()
                While dr.Read
                    OLD_FUNCTION.WriteOnComboBox(_cmb_skin, dr.Item(0))
                End While
                ' The reader is closed before the Finally block closes the connection. If the read
                ' throws, the reader is left to the connection close.
                dr.Close()
            End With
        Catch ex As Exception

            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            'Close Connection To Database
            OLD_FUNCTION.CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Refills the language list from SP_SELECT_LINGUA on each opening, using the same
    ''' clear-then-add pattern and the same shared connection as the skin list.
    ''' </summary>
    Private Sub _cmb_lingua_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_lingua.DropDown
        Dim oComm As SqlClient.SqlCommand = Nothing
        Dim dr As SqlClient.SqlDataReader
        Try
            'Open Connection To Database
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.BACKOFFICE)
            _conn.Open()
            'Open Command To Database
            oComm = _conn.CreateCommand
            With oComm
                .CommandText = "SP_SELECT_LINGUA"
                .CommandType = System.Data.CommandType.StoredProcedure
                ' Execute Command
                dr = .ExecuteReader
                _cmb_lingua.Items.Clear()
                While dr.Read
                    OLD_FUNCTION.WriteOnComboBox(_cmb_lingua, dr.Item(0))
                End While
                dr.Close()
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            'Close Connection To Database
            OLD_FUNCTION.CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Lists every document type returned by SP_SELECT_DOCUMENTI. _cmb_tipoDoc uses the same
    ''' procedure but keeps only two types.
    ''' </summary>
    Private Sub _cmb_documento_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_documento.DropDown
        Dim oComm As SqlClient.SqlCommand = Nothing
        Dim dr As SqlClient.SqlDataReader
        Try
            'Open Connection To Database
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.BACKOFFICE)
            _conn.Open()
            'Open Command To Database
            oComm = _conn.CreateCommand
            With oComm
                .CommandText = "SP_SELECT_DOCUMENTI"
                .CommandType = System.Data.CommandType.StoredProcedure
                ' Execute Command
                dr = .ExecuteReader
                _cmb_documento.Items.Clear()
                While dr.Read
                    OLD_FUNCTION.WriteOnComboBox(_cmb_documento, dr.Item(0))
                End While
                dr.Close()
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            'Close Connection To Database
            OLD_FUNCTION.CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Holds a fixed list of three reorder modes and rebuilds it on each opening without contacting
    ''' the database.
    ''' </summary>
    Private Sub _cmb_tiporiordino_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_tiporiordino.DropDown
        _cmb_tiporiordino.Items.Clear()
        _cmb_tiporiordino.Items.Add("SOLO VENDUTO")
        _cmb_tiporiordino.Items.Add("VENDUTO X GIORNI")
        _cmb_tiporiordino.Items.Add("PARAMETRICO")
    End Sub

    ''' <summary>
    ''' The first entry is an empty string, so the user can pick no document as well as the one
    ''' export option.
    ''' </summary>
    Private Sub _cmb_documenti_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_documenti.DropDown
        _cmb_documenti.Items.Clear()
        _cmb_documenti.Items.Add("")
        _cmb_documenti.Items.Add("LOGISTA EXCEL")
    End Sub

    ''' <summary>
    ''' Supplier names are trimmed before they are added, so trailing padding from fixed-width
    ''' columns does not appear in the list.
    ''' </summary>
    Private Sub _cmb_fornitori_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_fornitore.DropDown
        Dim oComm As SqlClient.SqlCommand = Nothing
        Dim dr As SqlClient.SqlDataReader
        Try
            'Open Connection To Database
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.BACKOFFICE)
            _conn.Open()
            'Open Command To Database
            oComm = _conn.CreateCommand
            With oComm
                .CommandText = "SP_SELECT_FORNITORE_DENOMINAZIONE"
                .CommandType = System.Data.CommandType.StoredProcedure
                ' Execute Command
                dr = .ExecuteReader
                _cmb_fornitore.Items.Clear()
                While dr.Read
                    OLD_FUNCTION.WriteOnComboBox(_cmb_fornitore, Trim(dr.Item(0)))
                End While
                dr.Close()
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            'Close Connection To Database
            OLD_FUNCTION.CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the shift list from SP_SELECT_TURNI_FOR_COMBOBOX in the same way as the other
    ''' database-backed lists.
    ''' </summary>
    Private Sub _cmb_turno_DropDown(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim oComm As SqlClient.SqlCommand = Nothing
        Dim dr As SqlClient.SqlDataReader
        Try
            'Open Connection To Database
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.BACKOFFICE)
            _conn.Open()
            'Open Command To Database
            oComm = _conn.CreateCommand
            With oComm
                .CommandText = "SP_SELECT_TURNI_FOR_COMBOBOX"
                .CommandType = System.Data.CommandType.StoredProcedure
                ' Execute Command
                dr = .ExecuteReader
                _cmb_turno.Items.Clear()
                While dr.Read
                    OLD_FUNCTION.WriteOnComboBox(_cmb_turno, dr.Item(0))
                End While
                dr.Close()
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            'Close Connection To Database
            OLD_FUNCTION.CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps only rows whose first column equals "FATTURA" or "RICEVUTA" exactly. These are the
    ''' types that annulla_documento is given to cancel, and any other type returned by the
    ''' procedure is skipped.
    ''' </summary>
    Private Sub _cmb_tipoDoc_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_tipoDoc.DropDown
        Dim oComm As SqlClient.SqlCommand = Nothing
        Dim dr As SqlClient.SqlDataReader
        Try
            'Open Connection To Database
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.BACKOFFICE)
            _conn.Open()
            'Open Command To Database
            oComm = _conn.CreateCommand
            With oComm
                .CommandText = "SP_SELECT_DOCUMENTI"
                .CommandType = System.Data.CommandType.StoredProcedure
                ' Execute Command
                dr = .ExecuteReader
                _cmb_tipoDoc.Items.Clear()
                While dr.Read
                    ' The comparison is case-sensitive and does not trim, so a value such as
                    ' "FATTURA " with a trailing space would not match.
                    If dr.Item(0).ToString = "FATTURA" Or dr.Item(0).ToString = "RICEVUTA" Then

                        OLD_FUNCTION.WriteOnComboBox(_cmb_tipoDoc, dr.Item(0))

                    End If
                End While
                dr.Close()
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            'Close Connection To Database
            OLD_FUNCTION.CheckConnection(_conn)
        End Try
    End Sub

    Private Sub inizializza_combo_skin(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_skin.SelectedIndexChanged
        Dim oComm As SqlClient.SqlCommand = Nothing
        Dim lingua, Path_img As SqlClient.SqlParameter
        lingua = Nothing
        Path_img = Nothing
        Try
            'Open Connection To Database
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = GestioneDB.getStringConnection(ElriTor.Values.Applicativo.BACKOFFICE)
            _conn.Open()
            'Open Command To Database
            oComm = _conn.CreateCommand
            With oComm
                .CommandText = "SP_SELECT_SKIN_ATTUALE"
                .CommandType = System.Data.CommandType.StoredProcedure
                If IsNothing(sender) Then
                    OLD_FUNCTION.AddParameter(oComm, "@modalita", System.Data.ParameterDirection.Input, 0, Data.SqlDbType.Int)
                Else
                    OLD_FUNCTION.AddParameter(oComm, "@modalita", System.Data.ParameterDirection.Input, 1, Data.SqlDbType.Int)
                End If
                ' The current combo text is sent as @nome in both modes. On startup that is
                ' whatever the box held before the lookup.
                OLD_FUNCTION.AddParameter(oComm, "@nome", System.Data.ParameterDirection.Input, _cmb_skin.Text, Data.SqlDbType.VarChar, 20)
                ' The output parameters are created with empty values and sized 20 and 200
                ' characters. Their returned values can be read only after ExecuteNonQuery has
                ' run.
                lingua = OLD_FUNCTION.AddParameter(oComm, "@descrizione", System.Data.ParameterDirection.Output, "", Data.SqlDbType.VarChar, 20)
                Path_img = OLD_FUNCTION.AddParameter(oComm, "@path", System.Data.ParameterDirection.Output, "", Data.SqlDbType.VarChar, 200)
                ' Execute Command
                .ExecuteNonQuery()
                If IsNothing(sender) Then
                    ' This assignment fires only in startup mode, so picking a skin never
                    ' overwrites the user's selection with the stored description.
                    _cmb_skin.Text = lingua.Value
                End If
                ' Bitmap.FromFile throws if the returned path does not exist or is not an image.
                ' The error then goes to the Catch block and the previous preview stays on screen.
                _pct.Image = System.Drawing.Bitmap.FromFile(Path_img.Value)
            End With
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            'Close Connection To Database
            OLD_FUNCTION.CheckConnection(_conn)
        End Try
    End Sub

End Class
