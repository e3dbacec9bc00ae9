' Maintains a company's hierarchy of client types, where each type is one database row with a code
' and a path whose levels are joined by a backslash, and shows that hierarchy in a tree view. The
' constructor sizes the form, attaches it to an MDI parent when one is given, sets the captions
' and builds the tree through AggiornaAlbero, which reloads every row and adds nodes level by
' level. Selecting a node copies its name into the text box and its full path into the path label.
' Insert, update and delete read those two fields and the selected node's code, run a stored
' procedure in a transaction, then rebuild the whole tree. Path lookups compare against
' TreeNode.FullPath, so they only match while the tree's path separator equals separatore.
Imports System.Data.SqlClient
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneErrori

Public Class A042_TipologieClienti

#Region " Dichiarazioni "

#Region " Variabili per windows "

    ' per il ridimensionamento della form
    Private _CLSrescaleForm As ElriTor.GestioneRidimensionamentoForm = Nothing
#End Region

#End Region

#Region " Costanti "

    ' > modificare nome form
    Private Const NOMEFORM As String = "A042_TipologieClienti"
    ' messaggio prefisso
    Private Const MSGPREFX As String = "0066"

#End Region

#Region " Variabili per i nuovi parametri "

    ' form contenitore ed offset delle misure
    Private _contenitoreMDI As Form = Nothing
    ' chiamante della form
    Private _chiamante As Form = Nothing
    ' offset assunti per la definizione delle misure
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

#End Region

    ' carattere separatore nel percorso dei nodi
    Private Const separatore As Char = "\"c

#Region " New "

    ''' <summary>
    ''' Every step runs inside one Try, so a failure is reported through MSG_ERR and the form is
    ''' still returned, with the remaining steps skipped.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        MyBase.New()

        Try

            'This call is required by the Windows Form Designer.
            InitializeComponent()

            ' identificazione dell'oggetto chiamante alla form
            _chiamante = chiamante

            ' parametri nuovi
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                ' associazione della larghezza e dell'altezza
                .Width = 738
                .Height = 526
                ' carattere della form
                .Font = New Drawing.Font(.Font.FontFamily, System.Convert.ToSingle(8.25D), .Font.Style)
                ' definizione delle coordinate
                .Location = New System.Drawing.Point(0, 0)

                ' istruzioni per gestire la form in modalit Child MDI oppure normale.
                'GESTIONE CHIAMATA COME FIGLIA

                ' SE E' UNA FINESTRA MDI FIGLIA:                               '(04/08/2008)
                ' cambiamenti di offset se attivata come MDI                  '(13/06/2008)
                If Not IsNothing(._contenitoreMDI) Then                        '(04/08/2008)
                    ' With a container the form opens as its MDI child and keeps the offsets it
                    ' was given.
                    .MdiParent = ._contenitoreMDI
                Else                                                           '(04/08/2008)
                    ' SE  NORMALE:                                             '(04/08/2008)
                    ' azzeramento dell'offsset MDI                             '(13/06/2008)
                    ' predefinito                                              '(13/06/2008)
                    ' AZZERO TUTTO perch non serve a nulla.                '(04/08/2008)
                    _offsetMDIX = 0                                            '(04/08/2008)
                    _offsetMDIY = 0                                            '(04/08/2008)
                End If

            End With

            ' classe per il ridimensionamento automatico della form
            With Me
                ' The reference size is 1024 by 768, and the design size of 738 by 526 matches the
                ' Width and Height set above; keep the two in step if the form size changes.
                _CLSrescaleForm = New ElriTor.GestioneRidimensionamentoForm(Me, 1024, 768, ElriTor.Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + _offsetMDIY, ElriTor.Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + _offsetMDIX, ElriTor.Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, ElriTor.Libreria_Impostazioni._VG_SCALING_offsetFonts, ElriTor.Libreria_Impostazioni._VG_SCALING_antisbordo, 738, 526)
            End With

            Call CaricaImmagini()

            Call CaricaTesti()

            If ElriTor.Libreria_Impostazioni._VG_errMode = 144 Then

                ' default
            End If

            'CREAZIONE ALBERO'
            Call AggiornaAlbero()

        Catch ex As Exception

            Call MSG_ERR(TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)

        End Try

    End Sub

#End Region

#Region " Codice inerente per le risorse "

    ''' <summary>
    ''' carica in memoria le immagini
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub CaricaImmagini()

        Try

            With Me
            End With

        Catch ex As Exception

            Call MSG_ERR(TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' carica le etichette della form
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub CaricaTesti()

        Try

            With Me
                ' The title is padded with three leading spaces; every caption key starts with
                ' 0066, the same digits held in MSGPREFX.
                .Text = ("   " + ElriTor.Libreria_Impostazioni._DG("00660001"))
                ' imposta tutte le etichette
                ._bnComprimi.Text = ElriTor.Libreria_Impostazioni._DG("00660002")
                ._bnEspandi.Text = ElriTor.Libreria_Impostazioni._DG("00660003")
                ._lblNomeNodo.Text = ElriTor.Libreria_Impostazioni._DG("00660004")
                ._lblPathNodo.Text = ElriTor.Libreria_Impostazioni._DG("00660005")
                ._bnAnnulla.Text = ElriTor.Libreria_Impostazioni._DG("00660006")
                ._bnAggiorna.Text = ElriTor.Libreria_Impostazioni._DG("00660007")
                ._bnElimina.Text = ElriTor.Libreria_Impostazioni._DG("00660008")
                ._bnInserisce.Text = ElriTor.Libreria_Impostazioni._DG("00660009")


            End With

        Catch ex As Exception

            Call MSG_ERR(TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)

        End Try

    End Sub

#End Region

#Region " GUI"

    ''' <summary>
    '''  form closing
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' </remarks>
    Private Sub TipologieClienti_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        Try

        Catch ex As Exception

            Call MSG_ERR(TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)

        End Try

    End Sub

#End Region

#Region " Form Overrides "

    ''' <summary>
    ''' elimina gli handle delle varie risorse caricate in memoria
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' </remarks>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' The rescale helper is disposed first, then the shared memory cleanup runs; a False
        ' result from Clean_GC is turned into an exception, so it is reported through the same
        ' MSG_ERR path.
        Try

            ' ridimensionamento della form
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' richiama la funzione di pulizia delle risorse e della memoria
            If ElriTor.GestioneMemoria.Clean_GC = False Then Throw New Exception(ElriTor.Libreria_Impostazioni.ERROR_CLEAR_HM)

        Catch ex As Exception

            Call MSG_ERR(TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' chiude la form (tasto annulla)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' </remarks>
    Private Sub bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click

        Try

            ' Closing the form raises Closing and then FormClosed, where the cleanup above runs.
            Me.Close()

        Catch ex As Exception

            Call MSG_ERR(TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)

        End Try

    End Sub

#End Region

#Region " Controlli Maschera "

    ''' <summary>
    ''' Removes every separator from the typed name and puts the caret where the first one was; for
    ''' example, pasting A\B\C leaves ABC with the caret at index 1.
    ''' </summary>
    Private Sub _txtNomeNodo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtNomeNodo.TextChanged
        If _txtNomeNodo.Text.Contains(separatore) Then
            Dim indice As Integer = _txtNomeNodo.Text.IndexOf(separatore)
            ' Setting Text raises this handler again, but the new text has no separator, so the
            ' second call changes nothing.
            _txtNomeNodo.Text = _txtNomeNodo.Text.Replace(separatore, "")
            _txtNomeNodo.SelectionStart = indice
            _txtNomeNodo.SelectionLength = 0
        End If
    End Sub

#End Region

#Region " Inserimento / Modifica / Eliminazione "

    ''' <summary>
    ''' Adds a child under the path shown in the label, or a top-level type when the label is empty,
    ''' then reloads the tree.
    ''' </summary>
    Private Sub _bnInserisce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnInserisce.Click

        Dim CNSQL As New SqlConnection

        Try

            ' controllo campi obbligatori
            ' inserimento

            ' ricavo il path di inserimento
            Dim pathInserimento As String = ""
            ' An empty label means no node is selected, so the name alone becomes the path; for
            ' example, label RETAIL and name Bar give RETAIL\Bar, which becomes RETAIL\BAR below.
            If _lblPercorsoNodo.Text = "" Then
                pathInserimento = _txtNomeNodo.Text
            Else
                pathInserimento = _lblPercorsoNodo.Text & separatore & _txtNomeNodo.Text
            End If
            ' modifico il path per memorizzarlo su DB
            pathInserimento = pathInserimento.ToUpper
            ' An empty name is refused whether or not a node is selected.
            If _txtNomeNodo.Text = "" Then
                Call ElriTor.VisualizzazioneMessaggi.MSG_INFO(ElriTor.Libreria_Impostazioni._DG("00660501"), True)
                Exit Sub
            End If
            ' The duplicate check compares strings case-sensitively against node full paths, so it
            ' only catches an existing node whose text is also stored in uppercase.
            If Not IsNothing(GetNodoByFullPath(_tvcTC.Nodes, pathInserimento)) Then
                Call ElriTor.VisualizzazioneMessaggi.MSG_INFO(ElriTor.Libreria_Impostazioni._DG("00660503"), True)
                Exit Sub
            End If

            ' apro la connessione
            CNSQL.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.CRM)
            CNSQL.Open()

            ' parameters
            Dim sqlpar(4) As SqlParameter
            ' @keyaz and @codazienda both carry the company code.
            sqlpar(0) = ElriTor.GestioneDB.GetPar__IN("@key", ElriTor.AppParameters.Radice, SqlDbType.NChar, 3)
            sqlpar(1) = ElriTor.GestioneDB.GetPar__IN("@keyaz", ElriTor.AppParameters.Azienda, SqlDbType.NChar, 3)
            sqlpar(2) = ElriTor.GestioneDB.GetPar__IN("@denominazione", pathInserimento, SqlDbType.NVarChar, 500)
            sqlpar(3) = ElriTor.GestioneDB.GetPar__IN("@utente", ElriTor.Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
            sqlpar(4) = ElriTor.GestioneDB.GetPar__IN("@codazienda", ElriTor.AppParameters.Azienda, SqlDbType.NChar, 3)

            ' esecuzione transazione
            Dim myTrans As SqlTransaction = Nothing
            Dim spName As String = "SP_INSERT_TIPOLOGIECLIENTI"
            Dim OP_result As Integer = 0
            ' verificare se stored plurima o singola
            ElriTor.GestioneDB.EseguiSPInTransazione(CNSQL, myTrans, spName, sqlpar, OP_result)

            ' aggiorno l'albero 
            AggiornaAlbero()

        Catch ex As Exception

            Call MSG_ERR(TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)

        Finally

            If CNSQL.State <> ConnectionState.Closed Then CNSQL.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Renames the selected node under its current parent; for example, path RETAIL\BAR with the
    ''' new name Pub gives RETAIL\PUB, while a top-level node gets just PUB because GetPathPadre
    ''' returns an empty string.
    ''' </summary>
    Private Sub _bnAggiorna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAggiorna.Click

        Dim CNSQL As New SqlConnection

        Try

            ' codice path precedente
            Dim oldPath As String = ""
            ' codice path attuale in base al precedente
            Dim newPath As String = ""
            ' controllo campi obbligatori
            oldPath = _lblPercorsoNodo.Text.ToUpper
            ' controllo che i 2 nodi abbiano lo stesso padre
            If GetPathPadre(_lblPercorsoNodo.Text) = "" Then
                ' se il padre  Radice
                newPath = _txtNomeNodo.Text
            Else
                newPath = GetPathPadre(_lblPercorsoNodo.Text) & separatore & _txtNomeNodo.Text
            End If
            newPath = newPath.ToUpper

            ' controlli vari 
            If oldPath = "" Then
                Call ElriTor.VisualizzazioneMessaggi.MSG_INFO(ElriTor.Libreria_Impostazioni._DG("00660505"), True)
                Exit Sub
            End If
            If _txtNomeNodo.Text = "" Then
                Call ElriTor.VisualizzazioneMessaggi.MSG_INFO(ElriTor.Libreria_Impostazioni._DG("00660507"), True)
                Exit Sub
            End If
            ' Both paths are uppercased before this comparison, so a change of letter case only
            ' returns here with no message and no database call.
            If oldPath = newPath Then
                ' nessuna modifica
                Exit Sub
            End If
            ' Refuses the rename when another node already has the target path.
            If Not IsNothing(GetNodoByFullPath(_tvcTC.Nodes, newPath)) Then
                Call ElriTor.VisualizzazioneMessaggi.MSG_INFO(ElriTor.Libreria_Impostazioni._DG("00660509"), True)
                Exit Sub
            End If

            ' aggiornamento

            ' apro la connessione
            CNSQL.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.CRM)
            CNSQL.Open()

            ' parameters
            Dim sqlpar(3) As SqlParameter
            ' The node's Name is the CODICE value given as the key in AddNodoToStructure; the
            ' non-empty label implies a selection because AfterSelect and the label click handler
            ' always set or clear both together.
            sqlpar(0) = ElriTor.GestioneDB.GetPar__IN("@code", _tvcTC.SelectedNode.Name, SqlDbType.NChar, 16)
            sqlpar(1) = ElriTor.GestioneDB.GetPar__IN("@denominazione", newPath, SqlDbType.NVarChar, 500)
            sqlpar(2) = ElriTor.GestioneDB.GetPar__IN("@utente", ElriTor.Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
            sqlpar(3) = ElriTor.GestioneDB.GetPar__IN("@codazienda", ElriTor.AppParameters.Azienda, SqlDbType.NChar, 3)

            ' esecuzione transazione
            Dim myTrans As SqlTransaction = Nothing
            Dim spName As String = "SP_UPDATE_TIPOLOGIECLIENTI"
            Dim OP_result As Integer = 0
            ' verificare se stored plurima o singola
            ElriTor.GestioneDB.EseguiSPInTransazione(CNSQL, myTrans, spName, sqlpar, OP_result)

            ' aggiorno l'albero 
            AggiornaAlbero()

        Catch ex As Exception

            Call MSG_ERR(TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)

        Finally

            ' The connection is released through DestroyConnection here, while the other handlers
            ' only close it.
            Call ElriTor.GestioneDB.DestroyConnection(CNSQL)

        End Try

    End Sub

    ''' <summary>
    ''' Deletes the selected node by its code; only the selection is checked, not the name box or
    ''' the path label.
    ''' </summary>
    Private Sub btnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnElimina.Click

        Dim CNSQL As New SqlConnection

        Try

            ' controllo campi obbligatori
            If IsNothing(_tvcTC.SelectedNode) Then
                Call ElriTor.VisualizzazioneMessaggi.MSG_INFO(ElriTor.Libreria_Impostazioni._DG("00660511"), True)
                Exit Sub
            End If

            ' cancellazione

            ' apro la connessione
            CNSQL.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.CRM)
            CNSQL.Open()

            ' parameters
            Dim sqlpar(1) As SqlParameter
            sqlpar(0) = ElriTor.GestioneDB.GetPar__IN("@code", _tvcTC.SelectedNode.Name, SqlDbType.NChar, 16)
            sqlpar(1) = ElriTor.GestioneDB.GetPar__IN("@codazienda", ElriTor.AppParameters.Azienda, SqlDbType.NChar, 3)

            ' esecuzione transazione
            Dim myTrans As SqlTransaction = Nothing
            Dim spName As String = "SP_DELETE_TIPOLOGIECLIENTI"
            Dim OP_result As Integer = 0
            ' verificare se stored plurima o singola
            ElriTor.GestioneDB.EseguiSPInTransazione(CNSQL, myTrans, spName, sqlpar, OP_result)

            ' aggiorno l'albero 
            AggiornaAlbero()

        Catch ex As Exception
            ' When the first server error's message is exactly CLIENTGEST-001, two text entries
            ' are shown as an information message instead of the error trace; any other failure
            ' goes to MSG_ERR.
            If TypeOf ex Is SqlException AndAlso CType(ex, SqlException).Errors(0).Message = "CLIENTGEST-001" Then
                Call ElriTor.VisualizzazioneMessaggi.MSG_INFO(ElriTor.Libreria_Impostazioni._DG("00660513") & vbCrLf & ElriTor.Libreria_Impostazioni._DG("00660514"), True)
            Else
                Call MSG_ERR(TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)
            End If

        Finally

            If CNSQL.State <> ConnectionState.Closed Then CNSQL.Close()

        End Try

    End Sub

#End Region

#Region " Albero "

    ''' <summary>
    ''' Rebuilds the tree from scratch, so a node's selection and its expanded or collapsed state
    ''' are lost on every insert, update or delete.
    ''' </summary>
    Private Sub AggiornaAlbero()

        Dim CNSQL As New SqlConnection

        Try
            _tvcTC.Nodes.Clear()

            Dim dt As DataTable = New DataTable

            ' aggiornamento
            ' apro la connessione
            CNSQL.ConnectionString = ElriTor.GestioneDB.getStringConnection(ElriTor.Values.Applicativo.CRM)
            CNSQL.Open()

            ' parameters
            Dim sqlpar(1) As SqlParameter
            ' An empty prefix is passed, and the rows read back are all the types for the current
            ' company.
            sqlpar(0) = ElriTor.GestioneDB.GetPar__IN("@prefx", "", SqlDbType.NVarChar, 100)
            sqlpar(1) = ElriTor.GestioneDB.GetPar__IN("@codazienda", ElriTor.AppParameters.Azienda, SqlDbType.NChar, 3)

            ' esecuzione transazione
            Dim myTrans As SqlTransaction = Nothing
            ElriTor.GestioneDB.FillDataTableBySPInTransazione(CNSQL, myTrans, "SP_SELECT_TIPOLOGIECLIENTI_BYCODAZIENDA", sqlpar, dt)

            ' ricerco nella tabella i nodi livello per livello
            Dim ricerca As Boolean = True
            ' Each pass scans every row and adds only those at the current level, so a parent is
            ' always added before its children. The loop stops at the first level that has no
            ' rows; for example, with rows A, A\B and C, pass 1 adds A and C, pass 2 adds A\B, and
            ' pass 3 finds nothing and ends.
            Dim livello As Integer = 1
            Do
                ricerca = True
                For Each dr As DataRow In dt.Rows
                    If GetLivelloNodo(dr("DENOMINAZIONE").ToString) = livello Then
                        ' nodo del livello corrente
                        ricerca = False
                        Call AddNodoToStructure(dr("CODICE").ToString, dr("DENOMINAZIONE").ToString, livello)
                    End If
                Next
                livello += 1
            Loop Until ricerca

            ' After a reload nothing is selected, so both fields are cleared and the next insert
            ' is top-level unless a node is chosen again.
            _txtNomeNodo.Text = ""
            _lblPercorsoNodo.Text = ""

            _tvcTC.ExpandAll()

        Catch ex As Exception

            Call MSG_ERR(TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)

        Finally
            If CNSQL.State <> ConnectionState.Closed Then CNSQL.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Counts the levels by splitting on the separator; A\B\C splits into three parts, UBound is 2,
    ''' and the result is 3. An empty path gives 0, so such a row is never added by the level loop.
    ''' </summary>
    Private Function GetLivelloNodo(ByVal path As String) As Integer
        Dim livello As Integer = 0
        Try
            If path.Length > 0 Then
                livello = UBound(path.Split(separatore)) + 1
            End If
        Catch ex As Exception

            Call MSG_ERR(TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)

        End Try
        Return livello

    End Function

    ''' <summary>
    ''' The node key is the row code. A level-1 path has no separator, so the whole path is used as
    ''' its text; deeper nodes show only their last segment, which makes each node's FullPath
    ''' rebuild the stored path.
    ''' </summary>
    Private Sub AddNodoToStructure(ByVal codiceNodo As String, ByVal pathNodo As String, ByVal livello As Integer)

        Dim tnodePadre As TreeNode
        Try
            If livello = 1 Then
                ' il padre  la root
                _tvcTC.Nodes.Add(codiceNodo, pathNodo)
            Else
                ' in tutti gli altri casi devo trovare il padre del nodo
                ' e poi attaccare il nodo
                tnodePadre = GetNodoByFullPath(_tvcTC.Nodes, GetPathPadre(pathNodo))
                ' If the parent path is not in the tree, tnodePadre is Nothing, and the resulting
                ' exception is reported while the row is skipped and the level loop goes on.
                tnodePadre.Nodes.Add(codiceNodo, GetNomeNodoByFullPath(pathNodo))
            End If
        Catch ex As Exception

            Call MSG_ERR(TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)

        End Try

    End Sub

    ''' <summary>
    ''' Scans from the end for the last separator and keeps everything before it; for A\B\C the last
    ''' separator is at position 4, and the length expression reduces to i - 1, which gives A\B. A
    ''' path with no separator returns an empty string, which callers treat as the root.
    ''' </summary>
    Private Function GetPathPadre(ByVal pathFiglio As String) As String
        Dim pathPadre As String = ""
        Try
            For i As Integer = Len(pathFiglio) To 1 Step -1
                If Mid(pathFiglio, i, 1) = separatore Then
                    pathPadre = Mid(pathFiglio, 1, (Len(pathFiglio) - (Len(pathFiglio) - i) - 1))
                    Exit For
                End If
            Next
        Catch ex As Exception

            Call MSG_ERR(TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)

        End Try
        Return pathPadre
    End Function

    ' restituisce il nodo con il path totale
    ' il vecchio fullpath del treeview::getnodebyfullpath non funziona
    Private Function GetNodoByFullPath(ByRef collezioneNodi As TreeNodeCollection, ByVal fullPath As String) As TreeNode
        ' Depth-first search in pre-order, checking each node before its children; it returns the
        ' first match, or Nothing when no node has that full path.
        Dim tndTrovato As TreeNode = Nothing
        Try
            For Each tnd As TreeNode In collezioneNodi
                If tnd.FullPath = fullPath Then
                    tndTrovato = tnd
                    Exit For
                End If
                'cerco nei figli
                tndTrovato = GetNodoByFullPath(tnd.Nodes, fullPath)
                If Not IsNothing(tndTrovato) Then
                    'ho trovato il nodo nei figli e mi fermo
                    Exit For
                End If
            Next
        Catch ex As Exception

            Call MSG_ERR(TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)

        End Try
        Return tndTrovato
    End Function

    ''' <summary>
    ''' Returns the text after the last separator, so A\B\C gives C; a path with no separator
    ''' returns an empty string, which is why it is only called for levels above 1.
    ''' </summary>
    Private Function GetNomeNodoByFullPath(ByVal fullPath As String) As String
        Dim nome As String = ""
        Try
            For i As Integer = Len(fullPath) To 1 Step -1
                If Mid(fullPath, i, 1) = separatore Then
                    nome = Mid(fullPath, i + 1)
                    Exit For
                End If
            Next
        Catch ex As Exception

            Call MSG_ERR(TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, , , ElriTor.Libreria_Impostazioni._VG_errMode), True)

        End Try
        Return nome
    End Function

    ''' <summary>
    ''' Fills the two fields that insert and update read, so the selected node decides both the
    ''' parent for an insert and the node that a rename affects.
    ''' </summary>
    Private Sub _tvcTC_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles _tvcTC.AfterSelect
        If _tvcTC.SelectedNode Is Nothing Then
            _txtNomeNodo.Text = ""
            _lblPercorsoNodo.Text = ""
        Else
            _txtNomeNodo.Text = _tvcTC.SelectedNode.Text
            _lblPercorsoNodo.Text = _tvcTC.SelectedNode.FullPath
        End If
    End Sub

    ''' <summary>
    ''' Clicking the path label clears the selection and both fields, so the next insert creates a
    ''' top-level type.
    ''' </summary>
    Private Sub _lblPercorsoNodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblPercorsoNodo.Click
        _tvcTC.SelectedNode = Nothing
        _txtNomeNodo.Text = ""
        _lblPercorsoNodo.Text = ""
    End Sub

    Private Sub _bnEspandi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnEspandi.Click
        _tvcTC.ExpandAll()
    End Sub

    Private Sub _bnComprimi_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnComprimi.Click
        _tvcTC.CollapseAll()
    End Sub
#End Region

End Class
