' Lets the user set up one touch-panel button (its text, linked product code, image file and
' shape) and then insert, update or delete it through stored procedures before the dialog closes.
' The constructor stores the button value, group number, mode flag and one flag per shape, then
' VisualizzaInformazioniPulsante draws every control from _pulsante. Each edit handler writes one
' field of _pulsante and calls that method again, so the button value is the one source the screen
' is rebuilt from. A search box with a grid lists products from the database, and picking a row
' copies its code, text and image into the button. The rescaling helper is created in the
' constructor and disposed in FormClosed.
Imports System.Data.SqlClient
Imports System.Windows.Forms.SendKeys
Imports System.IO

Imports ElriTor

''' <summary>
''' Dialog for one touch button. Every handler wraps its body in Try/Catch and reports failures
''' through MSG_ERR, except the insert and update helpers, which rethrow to _bnInserisce_Click.
''' </summary>
Public Class A015_Touch_GestionePulsante
    ' *******************************************************
    ' PARAMETRI INTERNI FORM
    ' *******************************************************
    Private Const NOMEFORM As String = "A015_Touch_GestionePulsante"
    Private Const MSGPREFX As String = "XXXX" ' elemento iniziale dei codici messaggio
    '
    Private _CLSrescaleForm As ElriTor.GestioneRidimensionamentoForm = Nothing  ' classe usata per ridimensionare la form

    ''' <summary>
    ''' Parent form for MDI display. When it is Nothing, the constructor zeroes both offsets, so the
    ''' rescale helper gets no MDI adjustment.
    ''' </summary>
    Private _contenitoreMDI As Form = Nothing    ' container MDI delle form figlie
    Private _chiamante As Object = Nothing       ' form chiamante (non nothing in caso di modal)
    ''' <summary>
    ''' Added to the border width handed to the rescale helper, and forced to 0 when there is no MDI
    ''' container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0D
    ''' <summary>
    ''' Added to the title height handed to the rescale helper, and forced to 0 when there is no MDI
    ''' container.
    ''' </summary>
    Private _offsetMDIY As Decimal = 0D
    '
    ' ********************************************************************************************************************************************
    ' PARAMETRI ASSEGNATI INTERNAMENTE : utilizzare "propertyname" per modificarli e mai, MAI, MAI e poi MAI "_propertyname"
    ' ********************************************************************************************************************************************
    Private _numeroGruppo As Byte = 1
    ''' <summary>
    ''' True when an existing button is being edited. It picks Update over Insert, labels the main
    ''' button, shows Delete and puts first focus on the text box instead of the search box.
    ''' </summary>
    Private _inAggiornamento As Boolean = False
    ''' <summary>
    ''' The button being edited. Handlers write into it, VisualizzaInformazioniPulsante reads it,
    ''' and its posX/posY are the position sent to every stored procedure.
    ''' </summary>
    Private _pulsante As ElriTor.PanelTouch.PULSANTE
    '
    ' * flag per verificare se le forme sono configurate per la stazione
    Private _forma_00_OK As Boolean = False
    ''' <summary>
    ''' Each _forma_NN_OK flag sets the Visible state of the matching _ckbFNN box, so only the
    ''' shapes allowed for the station can be picked. They are copied once in the constructor and
    ''' never changed afterwards.
    ''' </summary>
    Private _forma_01_OK As Boolean = False
    Private _forma_02_OK As Boolean = False
    Private _forma_03_OK As Boolean = False
    Private _forma_04_OK As Boolean = False
    Private _forma_05_OK As Boolean = False
    Private _forma_06_OK As Boolean = False
    Private _forma_07_OK As Boolean = False
    Private _forma_08_OK As Boolean = False
    '
    Private _RICERCA_numeroRisultati As Int64 = 0


    ''' <summary>
    ''' Builds the dialog in a fixed order: designer controls, then size, font, position and MDI
    ''' parent, then the rescale helper, texts, copies of the arguments, the first render, the
    ''' initial focus and the first grid load. Any exception is shown through MSG_ERR and the form
    ''' is still returned, possibly only partly set up.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, _
                   ByVal contenitoreMDI As Form, _
                   ByVal offsetMDIX As Decimal, _
                   ByVal offsetMDIY As Decimal, _
                   ByVal numeroGruppo As Byte, _
                   ByVal inAggiornamento As Boolean, _
                   ByVal pulsante As ElriTor.PanelTouch.PULSANTE, _
                   ByVal forma_00_OK As Boolean, _
                   ByVal forma_01_OK As Boolean, _
                   ByVal forma_02_OK As Boolean, _
                   ByVal forma_03_OK As Boolean, _
                   ByVal forma_04_OK As Boolean, _
                   ByVal forma_05_OK As Boolean, _
                   ByVal forma_06_OK As Boolean, _
                   ByVal forma_07_OK As Boolean, _
                   ByVal forma_08_OK As Boolean)

        ' call the base class
        MyBase.New()

        ' *************************************************************************************
        ' GESTIONE ERRORI
        ' *************************************************************************************

        Try
            '
            ' ****************************
            ' TOOLBAR
            ' ****************************
            '
            ' This call is required by the Windows Form Designer.
            InitializeComponent()
            '
            ' ****************************
            ' IMPOSTAZIONI PARTICOLARI
            ' ****************************
            '
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY
            '
            ' * dimensioni e font originali per rescaling
            With Me
                ' These match the 596 and 291 passed below to the rescale helper as the base size,
                ' so the helper starts from the size the form actually has.
                .Width = 596
                .Height = 291
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)
                .Location = New Point(214, 223)
                '
                ' * preparazione MDI container
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI ' attenzione ai cicli infiniti sul "SET" !!!
                Else
                    ' Without an MDI parent the offsets are discarded, so the helper below
                    ' receives only the _VG_SCALING_ title and border values.
                    ._offsetMDIX = 0D
                    ._offsetMDIY = 0D
                End If
            End With
            '
            ' classe rescaling form
            _CLSrescaleForm = New ElriTor.GestioneRidimensionamentoForm(Me, _
                                                          1024, _
                                                          768, _
                                                          _VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                                                          _VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                                                          _VG_SCALING_bordoHeightFTW, _
                                                          _VG_SCALING_offsetFonts, _
                                                          _VG_SCALING_antisbordo, _
                                                          596, _
                                                          291)
            '
            ' ****************************
            ' IMMAGINI
            ' ****************************
            '
            CaricaImmagini()
            '
            ' ****************************
            ' TESTI
            ' ****************************
            '
            CaricaTesti()

            '
            ' ****************************
            ' TEST DI DEBUG
            ' ****************************
            '
            If _VG_errMode = Values.ErrorMode.DEBUG Then
                '
            End If
            '
            ' ****************************
            ' PARAMETRI
            ' ****************************
            '
            With Me
                ' Arguments are copied after CaricaImmagini and CaricaTesti and before
                ' VisualizzaInformazioniPulsante, which reads these fields. Rendering before this
                ' block would draw the field defaults: insert mode and every shape box hidden.
                ._numeroGruppo = numeroGruppo
                ._inAggiornamento = inAggiornamento
                ._pulsante = pulsante
                ._forma_00_OK = forma_00_OK
                ._forma_01_OK = forma_01_OK
                ._forma_02_OK = forma_02_OK
                ._forma_03_OK = forma_03_OK
                ._forma_04_OK = forma_04_OK
                ._forma_05_OK = forma_05_OK
                ._forma_06_OK = forma_06_OK
                ._forma_07_OK = forma_07_OK
                ._forma_08_OK = forma_08_OK
            End With
            '
            ' dati
            VisualizzaInformazioniPulsante()
            '
            ' default box testo
            If _inAggiornamento Then
                ' Update mode starts in the button-text box. Insert mode starts in the search box,
                ' and focus there makes VisualizzaNascondiListaRicerca show the grid.
                Me.ActiveControl = _txtTesto
            Else
                Me.ActiveControl = _txtRicerca
            End If
            '
            ' caricamento lista
            PopolaLista("")
            '
        Catch ex As Exception
            '
            ' gestione errore
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            '
        End Try
        '
        Return
    End Sub

    Private Sub CaricaImmagini()
        '
        ' *************************************************************************************
        ' GESTIONE ERRORI
        ' *************************************************************************************

        Try
            '
            With Me
                '
            End With
            '
        Catch ex As Exception
            '
            ' gestione errore
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            '
        End Try
        '
        Return
    End Sub

    ''' <summary>
    ''' Sets the window caption. It is called once from the constructor, before the parameters are
    ''' copied.
    ''' </summary>
    Private Sub CaricaTesti()
        '
        ' *************************************************************************************
        ' GESTIONE ERRORI
        ' *************************************************************************************

        Try
            '
            With Me
                .Text = "   Impostazioni Pulsante Touch"
            End With
            '
        Catch ex As Exception
            '
            ' gestione errore
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            '
        End Try
        '
        Return
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        '
        ' *************************************************************************************
        ' GESTIONE ERRORI
        ' *************************************************************************************

        Try
            '
        Catch ex As Exception
            '
            ' gestione errore
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            '
        End Try
        '
        Return
    End Sub

    ''' <summary>
    ''' Runs once the form has closed. It disposes the rescale helper and then calls Clean_GC; a
    ''' False result becomes an exception carrying ERROR_CLEAR_HM, which is shown here and not
    ''' rethrown.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        '
        ' *************************************************************************************
        ' GESTIONE ERRORI
        ' *************************************************************************************

        Try
            '
            ' * classe rescaling form
            _CLSrescaleForm.Dispose()
            ' Cleared after Dispose so the field no longer points at the disposed helper.
            _CLSrescaleForm = Nothing
            '
            ' sgancio parametri da form
            If Not Clean_GC() Then Throw New Exception(ERROR_CLEAR_HM)
            '
        Catch ex As Exception
            '
            ' gestione errore
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            '
        End Try
        '
        Return
    End Sub

    ''' <summary>
    ''' Leaves without saving. Edits live only in _pulsante, and nothing reaches the database unless
    ''' _bnInserisce_Click or _bnElimina_Click runs.
    ''' </summary>
    Private Sub bnAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        '
        ' *************************************************************************************
        ' GESTIONE ERRORI
        ' *************************************************************************************

        Try
            '
            ' uscita dalla form
            Me.Close()
            '
        Catch ex As Exception
            '
            ' gestione errore
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            '
        End Try
        '
        Return
    End Sub

    ''' <summary>
    ''' Redraws the whole dialog from _pulsante and the mode and shape flags, and every edit handler
    ''' calls it after changing one field. It writes the text boxes back from _pulsante; because
    ''' that value is the one just typed, their TextChanged does not fire again and the call does
    ''' not recurse.
    ''' </summary>
    Private Sub VisualizzaInformazioniPulsante()
        '
        ' *************************************************************************************
        ' GESTIONE ERRORI
        ' *************************************************************************************

        Try
            '
            ' informazioni del pulsante editato
            _txtTesto.Text = _pulsante.testo
            _txtCodiceAssociato.Text = _pulsante.codice
            ' An empty path clears the label rather than showing the prefix with nothing after it.
            If _pulsante.pathImmagine <> "" Then
                _lblImagePath.Text = "Percorso Immagine  " + _pulsante.pathImmagine
            Else
                _lblImagePath.Text = ""
            End If
            ' The picture is fetched again from the path on every redraw, which includes each
            ' keystroke in the text or code box.
            _picImmagine.BackgroundImage = GestioneImmagini.GetImmagine(_pulsante.pathImmagine)
            '
            ' caso di inserimento 
            If _inAggiornamento Then
                ' Update mode offers Aggiorna and Delete. Insert mode hides Delete, since the
                ' button has no stored row yet.
                _bnInserisce.Text = "Aggiorna"
                _bnElimina.Visible = True
            Else
                _bnInserisce.Text = "Inserisci"
                _bnElimina.Visible = False
            End If
            '
            ' verifica forme ammesse
            _ckbF00.Visible = _forma_00_OK
            _ckbF01.Visible = _forma_01_OK
            _ckbF02.Visible = _forma_02_OK
            _ckbF03.Visible = _forma_03_OK
            _ckbF04.Visible = _forma_04_OK
            _ckbF05.Visible = _forma_05_OK
            _ckbF06.Visible = _forma_06_OK
            _ckbF07.Visible = _forma_07_OK
            _ckbF08.Visible = _forma_08_OK
            '
            ' set corretto delle icone
            _ckbF00.BackgroundImage = _picD00.BackgroundImage
            _ckbF01.BackgroundImage = _picD01.BackgroundImage
            _ckbF02.BackgroundImage = _picD02.BackgroundImage
            _ckbF03.BackgroundImage = _picD03.BackgroundImage
            _ckbF04.BackgroundImage = _picD04.BackgroundImage
            _ckbF05.BackgroundImage = _picD05.BackgroundImage
            _ckbF06.BackgroundImage = _picD06.BackgroundImage
            _ckbF07.BackgroundImage = _picD07.BackgroundImage
            _ckbF08.BackgroundImage = _picD08.BackgroundImage
            '
            ' reset dei botton di scelta
            _ckbF00.Checked = False
            ' Unchecking all nine boxes before the Select is what undoes an earlier choice.
            ' Without it, after a shape click the old box would stay checked next to the new one.
            _ckbF01.Checked = False
            _ckbF02.Checked = False
            _ckbF03.Checked = False
            _ckbF04.Checked = False
            _ckbF05.Checked = False
            _ckbF06.Checked = False
            _ckbF07.Checked = False
            _ckbF08.Checked = False
            '
            ' icon selezionata
            Select Case _pulsante.forma
                ' Only the values 0 to 8 match a case; any other forma leaves all nine boxes
                ' unchecked with their _picD images. For example, forma 3 checks _ckbF03 and gives
                ' it the _picE03 image instead of _picD03.
                Case 0
                    _ckbF00.Checked = True
                    _ckbF00.BackgroundImage = _picE00.BackgroundImage
                Case 1
                    _ckbF01.Checked = True
                    _ckbF01.BackgroundImage = _picE01.BackgroundImage
                Case 2
                    _ckbF02.Checked = True
                    _ckbF02.BackgroundImage = _picE02.BackgroundImage
                Case 3
                    _ckbF03.Checked = True
                    _ckbF03.BackgroundImage = _picE03.BackgroundImage
                Case 4
                    _ckbF04.Checked = True
                    _ckbF04.BackgroundImage = _picE04.BackgroundImage
                Case 5
                    _ckbF05.Checked = True
                    _ckbF05.BackgroundImage = _picE05.BackgroundImage
                Case 6
                    _ckbF06.Checked = True
                    _ckbF06.BackgroundImage = _picE06.BackgroundImage
                Case 7
                    _ckbF07.Checked = True
                    _ckbF07.BackgroundImage = _picE07.BackgroundImage
                Case 8
                    _ckbF08.Checked = True
                    _ckbF08.BackgroundImage = _picE08.BackgroundImage
            End Select
            '
        Catch ex As Exception
            '
            ' gestione errore
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            '
        End Try
        '
        Return
    End Sub

    ''' <summary>
    ''' Shared Click handler of the nine shape boxes. The shape number comes from the sender's name,
    ''' so the names must keep the _ckbFNN pattern: Mid("_ckbF07", 6, 2) takes characters 6 and 7,
    ''' "07", and CByte gives 7. Whatever Checked state the click left is overwritten by the redraw,
    ''' so clicking the box that is already selected keeps it checked.
    ''' </summary>
    Private Sub FormaChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ckbF00.Click, _ckbF01.Click, _ckbF02.Click, _ckbF03.Click, _ckbF04.Click, _ckbF05.Click, _ckbF06.Click, _ckbF07.Click, _ckbF08.Click
        '
        ' *************************************************************************************
        ' GESTIONE ERRORI
        ' *************************************************************************************

        Try
            '
            _pulsante.forma = CByte(Mid(CType(sender, Control).Name, 6, 2))   ' valore preso dal NOME del controllo
            VisualizzaInformazioniPulsante()
            '
        Catch ex As Exception
            '
            ' gestione errore
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            '
        End Try
        '
        Return
    End Sub

    ''' <summary>
    ''' Copies each keystroke of the text box into _pulsante.testo and redraws. The redraw writes
    ''' the same string back, which raises no second TextChanged.
    ''' </summary>
    Private Sub TestoChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtTesto.TextChanged
        '
        ' *************************************************************************************
        ' GESTIONE ERRORI
        ' *************************************************************************************

        Try
            '
            _pulsante.testo = _txtTesto.Text
            VisualizzaInformazioniPulsante()
            '
        Catch ex As Exception
            '
            ' gestione errore
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            '
        End Try
        '
        Return
    End Sub


    ''' <summary>
    ''' Same pattern as TestoChanged, for the product code. It also runs when _dgvRicerca_Click
    ''' fills the code box from a grid row.
    ''' </summary>
    Private Sub CodiceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtCodiceAssociato.TextChanged
        '
        ' *************************************************************************************
        ' GESTIONE ERRORI
        ' *************************************************************************************

        Try
            '
            _pulsante.codice = _txtCodiceAssociato.Text
            VisualizzaInformazioniPulsante()

        Catch ex As Exception
            '
            ' gestione errore
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            '
        End Try
        '
        Return
    End Sub

    ''' <summary>
    ''' Lets the user pick one .jpg or .bmp file for the button, starting in an ArticoliTouch folder
    ''' two levels above _VG_mainRoot. A cancelled dialog changes nothing in _pulsante.
    ''' </summary>
    Private Sub _picImmagine_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _picImmagine.Click
        '
        ' *************************************************************************************
        ' GESTIONE ERRORI
        ' *************************************************************************************
        Dim pathWork As String
        Dim pathOriginalePartenza As String
        Try
            '
            ' procedura di scelta immagine
            With _OFD
                ' The process's current directory is saved here and restored after the dialog, so
                ' choosing a file cannot leave the process in another working directory.
                pathOriginalePartenza = Directory.GetCurrentDirectory
                .Filter = "File JPEG (*.jpg)|*.jpg|File bitmap (.bmp)|*.bmp"
                ' This goes two levels up from _VG_mainRoot. For X:\a\b\c, GetParent gives X:\a\b,
                ' .Parent gives X:\a, and the start folder becomes X:\a\ArticoliTouch.
                pathWork = Directory.GetParent(_VG_mainRoot).Parent.FullName
                pathWork = pathWork + "\ArticoliTouch"
                .InitialDirectory = pathWork
                .Multiselect = False
                .Title = "Selezionare il file immagine..."
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    '
                    ' modifica del pulsante
                    _pulsante.pathImmagine = .FileName
                    ' The redraw shows the full path taken from FileName in the label and loads
                    ' the picture from it, so the path later saved with the button is the absolute
                    ' one.
                    VisualizzaInformazioniPulsante()
                End If
                ' Runs on both OK and cancel, restoring the directory saved before the dialog
                ' opened.
                Directory.SetCurrentDirectory(pathOriginalePartenza)
            End With
            '
        Catch ex As Exception
            '
            ' gestione errore
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            '
        End Try
        '
        Return
    End Sub

    ''' <summary>
    ''' Removes the image by emptying the path. The redraw then blanks the label and passes the
    ''' empty path to GestioneImmagini.GetImmagine for the picture box.
    ''' </summary>
    Private Sub _btnCancImage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnCancImage.Click
        '
        ' *************************************************************************************
        ' GESTIONE ERRORI
        ' *************************************************************************************

        Try
            '
            ' modifica del pulsante
            _pulsante.pathImmagine = ""
            VisualizzaInformazioniPulsante()
            '
        Catch ex As Exception
            '
            ' gestione errore
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            '
        End Try
        '
        Return
    End Sub
    '
    Private Sub _bnInserisce_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click
        '
        ' *************************************************************************************
        ' GESTIONE ERRORI
        ' *************************************************************************************

        Try
            '
            If _inAggiornamento Then
                '
                Update_PulsanteTouch(AppParameters.Radice.ToUpper, _
                                     AppParameters.Azienda.ToUpper, _
                                     AppParameters.Postazione, _
                                     _numeroGruppo, _
                                     _pulsante.posX, _
                                     _pulsante.posY, _
                                     CByte(_pulsante.forma), _
                                     _pulsante.codice, _
                                     _pulsante.testo, _
                                     _pulsante.pathImmagine, _
                                     0D, _
                                     0D, _
                                     "1010101010101010", _
                                     _pulsante.posX, _
                                     _pulsante.posY)
                '
                ' uscita dalla form
                Me.Close()
                '
            Else
                '
                Insert_PulsanteTouch(AppParameters.Radice.ToUpper, _
                                     AppParameters.Azienda.ToUpper, _
                                     AppParameters.Postazione, _
                                     _numeroGruppo, _
                                     _pulsante.posX, _
                                     _pulsante.posY, _
                                     CByte(_pulsante.forma), _
                                     _pulsante.codice, _
                                     _pulsante.testo, _
                                     _pulsante.pathImmagine, _
                                     0D, _
                                     0D, _
                                     "1010101010101010")
                '
                ' uscita dalla form
                Me.Close()
                '
            End If
            '
        Catch ex As Exception
            '
            ' gestione errore
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            '
        End Try
        '
        Return
    End Sub
    '
    Private Sub _bnElimina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnElimina.Click
        '
        ' *************************************************************************************
        ' GESTIONE ERRORI
        ' *************************************************************************************

        Try
            '
            If MSG_QUESTION("Eliminare il pulsante?", True) Then
                '
                Delete_PulsanteTouch(AppParameters.Radice.ToUpper, _
                                     AppParameters.Azienda.ToUpper, _
                                     AppParameters.Postazione, _
                                     _numeroGruppo, _
                                     _pulsante.posX, _
                                     _pulsante.posY)
                '
                ' uscita dalla form
                Me.Close()
                '
            End If
            '
        Catch ex As Exception
            '
            ' gestione errore
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            '
        End Try
        '
        Return
    End Sub

    ''' <summary>
    ''' Runs SP_TOUCH_P_UPDATE_PULSANTE on a new connection with client, company, station, group,
    ''' the old position, the new content and a new position. _bnInserisce_Click passes posX/posY as
    ''' both old and new, so the button keeps its place, and passes 0 for price and quantity. The
    ''' connection is destroyed in Finally on success and failure.
    ''' </summary>
    Private Sub Update_PulsanteTouch(ByVal codiceCliente As String, _
                                    ByVal codiceAzienda As String, _
                                    ByVal codicePostazione As String, _
                                    ByVal numeroGruppo As Byte, _
                                    ByVal oldX As Byte, _
                                    ByVal oldY As Byte, _
                                    ByVal forma As Byte, _
                                    ByVal codice As String, _
                                    ByVal testo As String, _
                                    ByVal immagine As String, _
                                    ByVal prezzo As Decimal, _
                                    ByVal quantita As Decimal, _
                                    ByVal futureUse As String, _
                                    ByVal newX As Byte, _
                                    ByVal newY As Byte)
        '
        ' parametri per tabella
        Dim conn As New SqlConnection
        '
        Try
            '
            Const SP_NAME As String = "SP_TOUCH_P_UPDATE_PULSANTE"
            ' Fifteen slots, indexes 0 to 14, one for each stored-procedure parameter. Adding a
            ' parameter means raising this bound too.
            Dim parIN(14) As SqlParameter
            '
            ' costruzione della connessione
            conn.ConnectionString = GestioneDB.getStringConnection(_VG_APPLICATIVO_Applicativo)
            ' Opened here and handed to EseguiSPInTransazione with Nothing as its second argument.
            conn.Open()
            '
            ' parametri specifici della stored
            parIN(0) = GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, LEN_codiceClienteAzienda)
            ' The client and company codes arrive already upper-cased from the caller. Key strings
            ' take their sizes from the LEN_ constants, while code and text are declared at 100
            ' and the image path at 255.
            parIN(1) = GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, LEN_codiceClienteAzienda)
            parIN(2) = GetPar__IN("@CODPOSTAZIONE", codicePostazione, SqlDbType.NChar, LEN_codicePostazione)
            parIN(3) = GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, LEN_indiceTinyInt)
            parIN(4) = GetPar__IN("@OLDX", oldX, SqlDbType.TinyInt, LEN_indiceTinyInt)
            parIN(5) = GetPar__IN("@OLDY", oldY, SqlDbType.TinyInt, LEN_indiceTinyInt)
            parIN(6) = GetPar__IN("@FORMA", forma, SqlDbType.TinyInt, LEN_indiceTinyInt)
            parIN(7) = GetPar__IN("@CODICE", codice, SqlDbType.NVarChar, 100)
            parIN(8) = GetPar__IN("@TESTO", testo, SqlDbType.NVarChar, 100)
            parIN(9) = GetPar__IN("@IMMAGINE", immagine, SqlDbType.NVarChar, 255)
            ' Price and quantity are sent as Float with size 0; this form passes 0 for both in
            ' every call.
            parIN(10) = GetPar__IN("@PREZZO", prezzo, SqlDbType.Float, 0)
            parIN(11) = GetPar__IN("@QUANTITA", quantita, SqlDbType.Float, 0)
            ' @FU is a 16-character NChar, and both callers pass the same 16-character literal.
            parIN(12) = GetPar__IN("@FU", futureUse, SqlDbType.NChar, 16)
            parIN(13) = GetPar__IN("@NEWX", newX, SqlDbType.TinyInt, LEN_indiceTinyInt)
            parIN(14) = GetPar__IN("@NEWY", newY, SqlDbType.TinyInt, LEN_indiceTinyInt)
            EseguiSPInTransazione(conn, Nothing, SP_NAME, parIN)
            '
            ' uscita
            Return
            '
        Catch ex As Exception
            '
            ' errore rilanciato al chiamante, che lo visualizza e non chiude la form
            Throw
            '
        Finally
            '
            DestroyConnection(conn)
            '
        End Try
        '
        Return
    End Sub
    Private Sub Insert_PulsanteTouch(ByVal codiceCliente As String, _
                                     ByVal codiceAzienda As String, _
                                     ByVal codicePostazione As String, _
                                     ByVal numeroGruppo As Byte, _
                                     ByVal X As Byte, _
                                     ByVal Y As Byte, _
                                     ByVal forma As Byte, _
                                     ByVal codice As String, _
                                     ByVal testo As String, _
                                     ByVal immagine As String, _
                                     ByVal prezzo As Decimal, _
                                     ByVal quantita As Decimal, _
                                     ByVal futureUse As String)
        '
        ' parametri per tabella
        Dim conn As New SqlConnection
        '
        Try
            '
            Const SP_NAME As String = "SP_TOUCH_P_INSERT_PULSANTE"
            ' Indexes 0 to 12 hold the thirteen parameters.
            Dim parIN(12) As SqlParameter
            '
            ' costruzione della connessione
            conn.ConnectionString = GestioneDB.getStringConnection(_VG_APPLICATIVO_Applicativo)
            conn.Open()
            '
            ' parametri specifici della stored
            parIN(0) = GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, LEN_codiceClienteAzienda)
            parIN(1) = GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, LEN_codiceClienteAzienda)
            parIN(2) = GetPar__IN("@CODPOSTAZIONE", codicePostazione, SqlDbType.NChar, LEN_codicePostazione)
            parIN(3) = GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, LEN_indiceTinyInt)
            parIN(4) = GetPar__IN("@X", X, SqlDbType.TinyInt, LEN_indiceTinyInt)
            parIN(5) = GetPar__IN("@Y", Y, SqlDbType.TinyInt, LEN_indiceTinyInt)
            parIN(6) = GetPar__IN("@FORMA", forma, SqlDbType.TinyInt, LEN_indiceTinyInt)
            parIN(7) = GetPar__IN("@CODICE", codice, SqlDbType.NVarChar, 100)
            parIN(8) = GetPar__IN("@TESTO", testo, SqlDbType.NVarChar, 100)
            parIN(9) = GetPar__IN("@IMMAGINE", immagine, SqlDbType.NVarChar, 255)
            parIN(10) = GetPar__IN("@PREZZO", prezzo, SqlDbType.Float, 0)
            parIN(11) = GetPar__IN("@QUANTITA", quantita, SqlDbType.Float, 0)
            parIN(12) = GetPar__IN("@FU", futureUse, SqlDbType.NChar, 16)
            EseguiSPInTransazione(conn, Nothing, SP_NAME, parIN)
            '
            ' uscita
            Return
            '
        Catch ex As Exception
            '
            ' errore rilanciato al chiamante, che lo visualizza e non chiude la form
            Throw
            '
        Finally
            '
            DestroyConnection(conn)
            '
        End Try
        '
        Return
    End Sub
    ''' <summary>
    ''' Runs SP_TOUCH_P_DELETE_PULSANTE with the six key values. Unlike the insert and update
    ''' helpers, it shows its own error through MSG_ERR and returns normally, so _bnElimina_Click
    ''' closes the form after a failed delete as well as after a successful one.
    ''' </summary>
    Private Sub Delete_PulsanteTouch(ByVal codiceCliente As String, _
                                     ByVal codiceAzienda As String, _
                                     ByVal codicePostazione As String, _
                                     ByVal numeroGruppo As Byte, _
                                     ByVal X As Byte, _
                                     ByVal Y As Byte)
        '
        ' parametri per tabella
        Dim conn As New SqlConnection
        '
        Try
            '
            Const SP_NAME As String = "SP_TOUCH_P_DELETE_PULSANTE"
            ' Six slots, indexes 0 to 5.
            Dim parIN(5) As SqlParameter
            '
            ' costruzione della connessione
            conn.ConnectionString = GestioneDB.getStringConnection(_VG_APPLICATIVO_Applicativo)
            conn.Open()
            '
            ' parametri specifici della stored
            parIN(0) = GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, LEN_codiceClienteAzienda)
            parIN(1) = GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, LEN_codiceClienteAzienda)
            parIN(2) = GetPar__IN("@CODPOSTAZIONE", codicePostazione, SqlDbType.NChar, LEN_codicePostazione)
            parIN(3) = GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, LEN_indiceTinyInt)
            parIN(4) = GetPar__IN("@X", X, SqlDbType.TinyInt, LEN_indiceTinyInt)
            parIN(5) = GetPar__IN("@Y", Y, SqlDbType.TinyInt, LEN_indiceTinyInt)
            EseguiSPInTransazione(conn, Nothing, SP_NAME, parIN)
            '
            ' uscita
            Return
            '
        Catch ex As Exception
            '
            ' gestione errore
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            '
        Finally
            '
            DestroyConnection(conn)
            '
        End Try
        '
        Return
    End Sub

    ''' <summary>
    ''' Clicking the form background or one of the listed labels moves focus to the button-text box,
    ''' but only while the search box or the grid holds focus. That focus loss then hides the grid
    ''' through VisualizzaNascondiListaRicerca.
    ''' </summary>
    Private Sub FOCUS_SU_TESTO(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click, _lblImagePath.Click, _lblImmagine.Click, _lblRicerca.Click, _lblForma.Click
        '
        ' *************************************************************************************
        ' GESTIONE ERRORI
        ' *************************************************************************************

        Try
            'porta il focus nella casella di testo solo se gli attuali focus sono sulla griglia o
            'nella casella di ricerca

            If _txtRicerca.Focused = True Or _dgvRicerca.Focused = True Then
                _txtTesto.Focus()
                ' Sends an End key to the box that now has focus, which puts the caret after the
                ' last character.
                SendKeys.Send("{END}")
            End If
        Catch ex As Exception
            '
            ' gestione errore
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        End Try
    End Sub
    ''' <summary>
    ''' Handles four focus events, so one focus move can run it more than once, for example
    ''' LostFocus of the search box and then GotFocus of the grid. Each run decides from the current
    ''' focus state only, so the last run sets the final visibility.
    ''' </summary>
    Private Sub VisualizzaNascondiListaRicerca(ByVal sender As Object, ByVal e As System.EventArgs) Handles _dgvRicerca.GotFocus, _dgvRicerca.LostFocus, _txtRicerca.GotFocus, _txtRicerca.LostFocus
        '
        ' visualizza/ nasconde la griglia, a seconda degli eventi.
        ' * quando il focus entra o esce dalla griglia o dalla casella di ricerca
        '
        ' *************************************************************************************
        ' GESTIONE ERRORI
        ' *************************************************************************************
        Try
            ' The grid stays visible only while the search box or the grid has focus. When focus
            ' leaves both, the search text is cleared. That fires _txtRicerca_TextChanged, which
            ' binds the grid again with an empty filter.
            ' Mono raises the search box's LostFocus before the clicked grid counts as focused; the grid
            ' is already the form's active control then.
            If _txtRicerca.Focused = True Or _dgvRicerca.Focused = True Or (Type.GetType("Mono.Runtime") IsNot Nothing AndAlso ActiveControl Is _dgvRicerca) Then
                _dgvRicerca.Visible = True
            Else
                _dgvRicerca.Visible = False
                _txtRicerca.Text = ""
            End If
        Catch ex As Exception
            '
            ' gestione errore
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Reruns the product query on every change of the search text, including the clearing done
    ''' when the grid hides, so each keystroke is one database round trip.
    ''' </summary>
    Private Sub _txtRicerca_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtRicerca.TextChanged
        '
        '
        ' rilancia la ricerca delle stringhe.
        '
        ' *************************************************************************************
        ' GESTIONE ERRORI
        ' *************************************************************************************
        Static _filtroE As String = ""
        Try
            PopolaLista(_txtRicerca.Text)
        Catch ex As Exception
            '
            ' gestione errore
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Queries SP_TOUCH_P_SELECT_PRODOTTI for the current client, company and station with the
    ''' given filter, then binds the result table to the grid. If the fill fails, the error is shown
    ''' and the grid keeps its previous rows, since DataSource is assigned only after the fill; the
    ''' connection is destroyed in Finally either way.
    ''' </summary>
    Private Sub PopolaLista(ByVal filtro As String)
        '
        ' aggiorna la griglia con i ritrovati del database
        '
        ' *************************************************************************************
        ' GESTIONE ERRORI
        ' *************************************************************************************
        ' parametri per tabella
        Dim connEL As New SqlConnection
        Dim dti As New DataTable("RESULT")
        _RICERCA_numeroRisultati = 0
        Try
            Dim parIN(3) As SqlParameter
            '
            ' costruzione della connessione
            connEL.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
            ' This query takes its connection string for Values.Applicativo.Retail, while the
            ' insert, update and delete helpers use _VG_APPLICATIVO_Applicativo.
            connEL.Open()
            '
            ' parametri specifici della stored
            parIN(0) = GetPar__IN("@KCLI", AppParameters.Radice.ToUpper, SqlDbType.NChar, LEN_codiceClienteAzienda)
            parIN(1) = GetPar__IN("@KAZI", AppParameters.Azienda.ToUpper, SqlDbType.NChar, LEN_codiceClienteAzienda)
            parIN(2) = GetPar__IN("@CODPOSTAZIONE", AppParameters.Postazione, SqlDbType.NChar, LEN_codicePostazione)
            ' The filter parameter is declared with a size of twice LEN_storeFILTRO.
            parIN(3) = GetPar__IN("@FILTRO", filtro, SqlDbType.NVarChar, LEN_storeFILTRO + LEN_storeFILTRO)
            '
            ' esecuzione della query
            FillDataTableBySPInTransazione(connEL, Nothing, "SP_TOUCH_P_SELECT_PRODOTTI", parIN, dti)
            ' traspostazione dati
            _dgvRicerca.DataSource = dti
            dti.Dispose()
            '
        Catch ex As Exception
            '
            ' gestione errore
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            '
        Finally
            '
            DestroyConnection(connEL)
        End Try
        '
    End Sub

    ''' <summary>
    ''' The grid's column order must match the result of SP_TOUCH_P_SELECT_PRODOTTI: column 2 is
    ''' read as the image path, 0 as the code and 1 as the text. The image path is stored first, so
    ''' the redraws fired by the two TextChanged events below already show the new picture.
    ''' </summary>
    Private Sub _dgvRicerca_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _dgvRicerca.Click
        '
        ' estrae i dati dalla riga scelta della datagrid e aggiorna il testo/codice di ricerca, visualizza le modifiche fatte
        '
        ' *************************************************************************************
        ' GESTIONE ERRORI
        ' *************************************************************************************
        '
        Try
            '
            If _dgvRicerca.SelectedRows.Count > 0 Then
                'associazione immagine al pulsante
                _pulsante.pathImmagine = CType(_dgvRicerca.CurrentRow.Cells(2).Value, String)
                'associazione codice ricerca al pulsante
                _txtCodiceAssociato.Text = CType(_dgvRicerca.CurrentRow.Cells(0).Value, String)
                'associazione testo ricerca al pulsante
                _txtTesto.Text = CType(_dgvRicerca.CurrentRow.Cells(1).Value, String)
                'visualizzazione delle modifiche.
                _dgvRicerca.ClearSelection()
                ' Focus moves to the insert/update button, which takes it off the grid.
                ' VisualizzaNascondiListaRicerca then hides the grid and clears the search text.
                _bnInserisce.Focus()
            End If
            '
        Catch ex As Exception
            '
            ' gestione errore
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Clearing the selection after each binding keeps SelectedRows empty until the user clicks a
    ''' row, and that is the condition _dgvRicerca_Click tests before copying anything.
    ''' </summary>
    Private Sub _dgvRicerca_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles _dgvRicerca.DataBindingComplete
        '
        ' impedisce di selezionare automaticamente la prima riga della griglia
        '
        ' *************************************************************************************
        ' GESTIONE ERRORI
        ' *************************************************************************************
        '
        Try
            _dgvRicerca.ClearSelection()
            '
        Catch ex As Exception
            '
            ' gestione errore
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
        '
    End Sub

    ''' <summary>
    ''' Sorting can select a row in the same way, so the selection is cleared again after each sort.
    ''' </summary>
    Private Sub _dgvRicerca_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles _dgvRicerca.Sorted
        '
        ' impedisce di selezionare automaticamente la prima riga della griglia quando viene ordinata
        '
        ' *************************************************************************************
        ' GESTIONE ERRORI
        ' *************************************************************************************
        '
        Try
            _dgvRicerca.ClearSelection()
            '
        Catch ex As Exception
            '
            ' gestione errore
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
        '
    End Sub

    ''' <summary>
    ''' With a non-blank code, raises richiestaAperturaRemotaAnagraficaProdotto with the trimmed
    ''' code and closes the dialog without saving. A blank or whitespace-only code does nothing.
    ''' </summary>
    Private Sub _btnAnagrafica_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnAnagrafica.Click
        '
        ' *************************************************************************************
        ' GESTIONE ERRORI
        ' *************************************************************************************
        Try
            ' richiama l'anagrafica del prodotto
            If _txtCodiceAssociato.Text.Trim <> "" Then
                RaiseEvent richiestaAperturaRemotaAnagraficaProdotto(_txtCodiceAssociato.Text.Trim)
                Me.Close()
            End If
        Catch ex As Exception
            '
            ' gestione errore
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Raised only from _btnAnagrafica_Click with the trimmed product code. RaiseEvent runs the
    ''' subscribers before Me.Close, so they run while this dialog is still open.
    ''' </summary>
    Public Event richiestaAperturaRemotaAnagraficaProdotto(ByVal codiceProdotto As String)

End Class
