' Lets a station's setup form assign product categories to cash registers for
' secondary-information printing and for order tickets (comande), split order-ticket categories
' into numbered groups, and set whether a register's fiscal measurer is used for X reports. Each
' handler opens its own SqlConnection from ElriTor.GestioneDB.getStringConnection and runs one
' stored procedure keyed on the form-level _codicePostazione. Where a register matters, the
' procedure is also keyed on a register name. The connection is released in Finally. After a
' change to category assignments, the handlers reload all five summary lists. The order-ticket
' loader in turn rebuilds the group list, which refills _matriceCategoriaGruppoComanda and
' _numeroCategoriePresenti; the group-cycling handler relies on both. Inserts and the X-report
' flag are written only while _inAggiornamento is True, whereas deletions and group changes run in
' either mode.
Imports System.Drawing
Imports System.Data.SqlClient
Imports Retail.UserControls
Imports System.Drawing.Printing
Imports System.Xml.Serialization
Imports CrystalDecisions.Shared
Imports ElriTor
Imports Retail.Library

Partial Public Class A080_DispositiviStampa
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Carica sull'elenco delle categorie per la stampa sul terminale informazioni secondarie
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub _lsvCategorieInfoSec_Click(sender As System.Object, e As System.EventArgs) Handles _lsvCategorieInfoSec.Click
        ' Clicking a row toggles its assignment, using the row's category (first column) and its
        ' register (fourth column). In update mode, the row is inserted for the register selected
        ' in _lsvRegCassa, unless it already belongs to that register, in which case it is
        ' deleted. Outside update mode, the click deletes the row's own assignment. Example:
        ' category X listed under COM2 while COM1 is selected is inserted for COM1; with COM2
        ' selected, the same click deletes it.
        Dim cmd As SqlCommand

        '##############################################################################
        '## Connessione
        Dim Conn As New SqlConnection()
        '##############################################################################

        cmd = Nothing

        Try
            ' A click that lands on no row leaves SelectedIndices empty, so nothing is written or
            ' reloaded.
            If _lsvCategorieInfoSec.SelectedIndices.Count > 0 Then
                Dim categoria As String
                categoria = _lsvCategorieInfoSec.SelectedItems.Item(0).Text
                Dim registratore As String
                registratore = Me._lsvCategorieInfoSec.SelectedItems.Item(0).SubItems(3).Text


                'Questo controllo è sufficiente per evitare accessi concorrenziali.
                'Qui controlla se stiamo lavorando in aggiornamento diretto.
                If IsNothing(Conn) Then
                    Conn = New SqlConnection()
                End If
                Conn.ConnectionString = ElriTor.GestioneDB.getStringConnection
                Conn.Open()
                cmd = Conn.CreateCommand
                If _inAggiornamento Then

                    'Se NON si cerca di cancellare una categoria dal registratore, allora gestisci il caso come incasasse
                    If registratore <> _lsvRegCassa.SelectedItems.Item(0).Text Then
                        ' The insert targets the register selected in _lsvRegCassa, not the one
                        ' shown in the row; Item(0) throws when no register is selected, and the
                        ' Catch then reports the error.
                        With cmd
                            .CommandText = "SP_REGISTRATORI_INSERT_CATEGORIE_INFOSEC"
                            .CommandType = CommandType.StoredProcedure
                        End With


                        OLD_FUNCTION.AddParameter(cmd, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                        OLD_FUNCTION.AddParameter(cmd, "@nomeporta", ParameterDirection.Input, _lsvRegCassa.SelectedItems.Item(0).Text, SqlDbType.NVarChar, 50)
                        OLD_FUNCTION.AddParameter(cmd, "@codcategoria", ParameterDirection.Input, categoria, SqlDbType.NChar, 16)
                        cmd.ExecuteNonQuery()
                    Else
                        'altrimenti cancella fisicamente la riga
                        With cmd
                            ' The delete passes the row's own register, which in this branch
                            ' equals the selected one.
                            .CommandText = "SP_REGISTRATORI_DELETE_CATEGORIE_INFOSEC"
                            .CommandType = CommandType.StoredProcedure
                        End With


                        OLD_FUNCTION.AddParameter(cmd, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                        OLD_FUNCTION.AddParameter(cmd, "@nomeporta", ParameterDirection.Input, registratore, SqlDbType.NVarChar, 50)
                        OLD_FUNCTION.AddParameter(cmd, "@codcategoria", ParameterDirection.Input, categoria, SqlDbType.NChar, 16)

                        cmd.ExecuteNonQuery()
                    End If

                Else
                    'altrimenti cancella fisicamente la riga
                    With cmd
                        ' Outside update mode the same delete runs with the register taken from
                        ' the row, so this branch reads no selection from _lsvRegCassa.
                        .CommandText = "SP_REGISTRATORI_DELETE_CATEGORIE_INFOSEC"
                        .CommandType = CommandType.StoredProcedure
                    End With


                    OLD_FUNCTION.AddParameter(cmd, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                    OLD_FUNCTION.AddParameter(cmd, "@nomeporta", ParameterDirection.Input, registratore, SqlDbType.NVarChar, 50)
                    OLD_FUNCTION.AddParameter(cmd, "@codcategoria", ParameterDirection.Input, categoria, SqlDbType.NChar, 16)

                    cmd.ExecuteNonQuery()


                End If
                ' The five summary lists are reloaded only after the write succeeds. The last call
                ' also rebuilds the order-ticket group list through
                ' AggiornaAssociazioneCategorieGruppiComande.
                CaricaListaRiepilogoCategorieRegistratori(_codicePostazione)
                CaricaListaRiepilogoCategorieProspetti(_codicePostazione)
                CaricaListaRiepilogoCategorieInformazioniSecondarie(_codicePostazione)
                CaricaListaRiepilogoCategoriePreconti(_codicePostazione)
                CaricaListaRiepilogoCategorieComande(_codicePostazione)

            End If
        Catch errGen As Exception
            ' Any failure, including a missing register selection or an error while reloading, is
            ' traced and shown to the user, and the connection is still released in Finally.
            MSG_ERR(TraceErr(errGen, _VG_errRoot, , , _VG_errMode), True)
        Finally
            ElriTor.GestioneDB.DestroyConnection(Conn)
        End Try
    End Sub

    ''' <summary>
    ''' Refills _lsvCategorieComande from SP_REGISTRATORI_SELECT_CATEGORIE_COMANDE for the given
    ''' station, then rebuilds the group list. Result columns 0, 2 and 3 fill the first, third and
    ''' fourth list columns. Column 1 fills the second list column only on the first of consecutive
    ''' rows that share the same column-0 value.
    ''' </summary>
    Private Sub CaricaListaRiepilogoCategorieComande(codpostazione As String)
        Dim cmd As SqlCommand

        '##############################################################################
        '## Connessione
        Dim Conn As New SqlConnection()
        '##############################################################################

        cmd = Nothing

        Try
            If IsNothing(Conn) Then
                Conn = New SqlConnection()
            End If
            Conn.ConnectionString = ElriTor.GestioneDB.getStringConnection
            Conn.Open()
            cmd = Conn.CreateCommand
            With cmd
                .CommandText = "SP_REGISTRATORI_SELECT_CATEGORIE_COMANDE"
                .CommandType = CommandType.StoredProcedure
            End With

            OLD_FUNCTION.AddParameter(cmd, "@CODPOSTAZIONE", ParameterDirection.Input, codpostazione, SqlDbType.NChar, 10)

            Dim r As SqlDataReader
            r = cmd.ExecuteReader
            _lsvCategorieComande.Items.Clear()
            Dim nome As String = ""
            While r.Read
                Dim elenco As New ListViewItem
                elenco.SubItems(0).Text = r(0).ToString
                ' Repeat suppression compares only with the previous row, so it groups visually
                ' only when rows arrive ordered by column 0. Example: (A, Pizza, …, COM1) then (A,
                ' Pizza, …, COM2) shows Pizza once and a blank below it; A, B, A would show it
                ' three times.
                If nome = r(0).ToString Then
                    elenco.SubItems.Add("")
                Else
                    nome = r(0).ToString
                    elenco.SubItems.Add(r(1).ToString)
                End If
                elenco.SubItems.Add(r(2).ToString)
                elenco.SubItems.Add(r(3).ToString)

                _lsvCategorieComande.Items.Add(elenco)
            End While
            ' The reader is closed before the group list is rebuilt; that rebuild opens a
            ' connection of its own.
            r.Close()

            ' Exceptions rethrown by the rebuild land in the Catch below and are shown to the
            ' user.
            AggiornaAssociazioneCategorieGruppiComande(codpostazione)
        Catch errGen As Exception
            MSG_ERR(TraceErr(errGen, _VG_errRoot, , , _VG_errMode), True)
        Finally
            OLD_FUNCTION.CheckConnection(Conn)
        End Try
    End Sub

    ''' <summary>
    ''' Aggiunge tutte le categorie di comanda se non già legate ad un'altra postazione
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub _btnAggiungiATutteCategorieLibereComande_Click(sender As System.Object, e As System.EventArgs) Handles _btnAggiungiATutteCategorieLibereComande.Click
        ' Sends SP_REGISTRATORI_INSERT_CATEGORIE_COMANDE_ALL_FREE for the station and the register
        ' selected in _lsvRegCassa. Which categories count as free is decided inside the stored
        ' procedure.
        Dim cmd As SqlCommand

        '##############################################################################
        '## Connessione
        Dim Conn As New SqlConnection()
        '##############################################################################

        cmd = Nothing

        Try


            If IsNothing(Conn) Then
                Conn = New SqlConnection()
            End If
            Conn.ConnectionString = ElriTor.GestioneDB.getStringConnection
            Conn.Open()

            'Questo controllo è sufficiente per evitare accessi concorrenziali.
            'Qui controlla se stiamo lavorando in aggiornamento diretto.
            If _inAggiornamento Then
                ' The connection is opened in either mode, but outside update mode the click sends
                ' nothing and reloads nothing.
                cmd = Conn.CreateCommand
                With cmd
                    .CommandText = "SP_REGISTRATORI_INSERT_CATEGORIE_COMANDE_ALL_FREE"
                    .CommandType = CommandType.StoredProcedure
                End With


                OLD_FUNCTION.AddParameter(cmd, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                OLD_FUNCTION.AddParameter(cmd, "@nomeporta", ParameterDirection.Input, _lsvRegCassa.SelectedItems.Item(0).Text, SqlDbType.NVarChar, 50)


                cmd.ExecuteNonQuery()
                ' The lists are refreshed only after a successful insert, so they show what the
                ' procedure actually added.
                CaricaListaRiepilogoCategorieRegistratori(_codicePostazione)
                CaricaListaRiepilogoCategorieProspetti(_codicePostazione)
                CaricaListaRiepilogoCategorieInformazioniSecondarie(_codicePostazione)
                CaricaListaRiepilogoCategoriePreconti(_codicePostazione)
                CaricaListaRiepilogoCategorieComande(_codicePostazione)
            End If


        Catch errGen As Exception
            MSG_ERR(TraceErr(errGen, _VG_errRoot, , , _VG_errMode), True)
        Finally
            OLD_FUNCTION.CheckConnection(Conn)
        End Try
    End Sub

    ''' <summary>
    ''' Rimuove tutte le categorie di comanda della postazione
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub _btnRimuoviTutteCategorieComande_Click(sender As System.Object, e As System.EventArgs) Handles _btnRimuoviTutteCategorieComande.Click
        ' Deletes every order-ticket category assignment of the station in one call, then reloads
        ' all summary lists. It does not check _inAggiornamento and asks for no confirmation.
        Dim cmd As SqlCommand

        '##############################################################################
        '## Connessione
        Dim Conn As New SqlConnection()
        '##############################################################################

        cmd = Nothing

        Try
            If IsNothing(Conn) Then
                Conn = New SqlConnection()
            End If
            Conn.ConnectionString = ElriTor.GestioneDB.getStringConnection
            Conn.Open()
            cmd = Conn.CreateCommand
            With cmd
                .CommandText = "SP_REGISTRATORI_DELETE_CATEGORIE_COMANDE_ALL"
                .CommandType = CommandType.StoredProcedure
            End With

            ' Only the station code is sent, so the procedure cannot limit the delete to one
            ' register.
            OLD_FUNCTION.AddParameter(cmd, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)

            cmd.ExecuteNonQuery()
            CaricaListaRiepilogoCategorieRegistratori(_codicePostazione)
            CaricaListaRiepilogoCategorieProspetti(_codicePostazione)
            CaricaListaRiepilogoCategorieInformazioniSecondarie(_codicePostazione)
            CaricaListaRiepilogoCategoriePreconti(_codicePostazione)
            CaricaListaRiepilogoCategorieComande(_codicePostazione)
        Catch errGen As Exception
            MSG_ERR(TraceErr(errGen, _VG_errRoot, , , _VG_errMode), True)
        Finally
            OLD_FUNCTION.CheckConnection(Conn)
        End Try
    End Sub

    ''' <summary>
    ''' Same toggle as the secondary-information list, on the order-ticket tables. In update mode, a
    ''' row not already on the selected register is inserted for it, and a row already on it is
    ''' deleted. Outside update mode, the row's own assignment is deleted.
    ''' </summary>
    Private Sub _lsvCategorieComande_Click(sender As System.Object, e As System.EventArgs) Handles _lsvCategorieComande.Click
        Dim cmd As SqlCommand

        '##############################################################################
        '## Connessione
        Dim Conn As New SqlConnection()
        '##############################################################################

        cmd = Nothing

        Try
            If _lsvCategorieComande.SelectedIndices.Count > 0 Then
                Dim categoria As String
                categoria = _lsvCategorieComande.SelectedItems.Item(0).Text
                Dim registratore As String
                ' The fourth column holds column 3 of SP_REGISTRATORI_SELECT_CATEGORIE_COMANDE, as
                ' filled by CaricaListaRiepilogoCategorieComande. Comparing it with the selected
                ' register chooses between insert and delete.
                registratore = Me._lsvCategorieComande.SelectedItems.Item(0).SubItems(3).Text


                'Questo controllo è sufficiente per evitare accessi concorrenziali.
                'Qui controlla se stiamo lavorando in aggiornamento diretto.
                If IsNothing(Conn) Then
                    Conn = New SqlConnection()
                End If
                Conn.ConnectionString = ElriTor.GestioneDB.getStringConnection
                Conn.Open()
                cmd = Conn.CreateCommand
                If Me._inAggiornamento = True Then

                    'Se NON si cerca di cancellare una categoria dal registratore, allora gestisci il caso come incasasse
                    If registratore <> _lsvRegCassa.SelectedItems.Item(0).Text Then
                        With cmd
                            .CommandText = "SP_REGISTRATORI_INSERT_CATEGORIE_COMANDE"
                            .CommandType = CommandType.StoredProcedure
                        End With


                        OLD_FUNCTION.AddParameter(cmd, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                        ' As in the secondary-information handler, _lsvRegCassa must have a
                        ' selected row here, or Item(0) throws and the click ends in the Catch.
                        OLD_FUNCTION.AddParameter(cmd, "@nomeporta", ParameterDirection.Input, _lsvRegCassa.SelectedItems.Item(0).Text, SqlDbType.NVarChar, 50)
                        OLD_FUNCTION.AddParameter(cmd, "@codcategoria", ParameterDirection.Input, categoria, SqlDbType.NChar, 16)
                        cmd.ExecuteNonQuery()
                    Else
                        'altrimenti cancella fisicamente la riga
                        With cmd
                            .CommandText = "SP_REGISTRATORI_DELETE_CATEGORIE_COMANDE"
                            .CommandType = CommandType.StoredProcedure
                        End With


                        OLD_FUNCTION.AddParameter(cmd, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                        OLD_FUNCTION.AddParameter(cmd, "@nomeporta", ParameterDirection.Input, registratore, SqlDbType.NVarChar, 50)
                        OLD_FUNCTION.AddParameter(cmd, "@codcategoria", ParameterDirection.Input, categoria, SqlDbType.NChar, 16)

                        cmd.ExecuteNonQuery()
                    End If

                Else
                    'altrimenti cancella fisicamente la riga
                    With cmd
                        ' This delete uses the register from the row, so it works with no register
                        ' selected.
                        .CommandText = "SP_REGISTRATORI_DELETE_CATEGORIE_COMANDE"
                        .CommandType = CommandType.StoredProcedure
                    End With


                    OLD_FUNCTION.AddParameter(cmd, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                    OLD_FUNCTION.AddParameter(cmd, "@nomeporta", ParameterDirection.Input, registratore, SqlDbType.NVarChar, 50)
                    OLD_FUNCTION.AddParameter(cmd, "@codcategoria", ParameterDirection.Input, categoria, SqlDbType.NChar, 16)

                    cmd.ExecuteNonQuery()


                End If
                CaricaListaRiepilogoCategorieRegistratori(_codicePostazione)
                CaricaListaRiepilogoCategorieProspetti(_codicePostazione)
                CaricaListaRiepilogoCategorieInformazioniSecondarie(_codicePostazione)
                CaricaListaRiepilogoCategoriePreconti(_codicePostazione)
                CaricaListaRiepilogoCategorieComande(_codicePostazione)

            End If
        Catch errGen As Exception
            MSG_ERR(TraceErr(errGen, _VG_errRoot, , , _VG_errMode), True)
        Finally
            ElriTor.GestioneDB.DestroyConnection(Conn)
        End Try
    End Sub

    ''' <summary>
    ''' Carica la lista dei gruppi comande che ignorano associati alle categorie comande
    ''' </summary>
    ''' <param name="codpostazione">Codice della postazione</param>
    Private Function AggiornaAssociazioneCategorieGruppiComande(ByVal codpostazione As String) As Object
        ' Rebuilds three things together from SP_REGISTRATORI_GRUPPICOMANDE_SELECT: the
        ' _lsvSuddivisioneComande rows, the _matriceCategoriaGruppoComanda array and the
        ' _numeroCategoriePresenti count. The selection handler uses that count as the wrap point
        ' for group numbers. ris is never set, so the function always returns False.
        Dim connessione As New SqlConnection()
        Dim rowReader As SqlDataReader = Nothing
        Dim ris As Boolean = False

        ' State is cleared before the Try. A failure before the first row leaves the array
        ' Nothing, the count 0 and the list empty, while a failure mid-read keeps the rows read so
        ' far.
        _matriceCategoriaGruppoComanda = Nothing

        Me._lsvSuddivisioneComande.Items.Clear()
        _numeroCategoriePresenti = 0

        Try
            'ciclo sui registratori
            connessione.ConnectionString = ElriTor.GestioneDB.getStringConnection
            connessione.Open()

            Dim pars(0) As SqlClient.SqlParameter

            pars(0) = ElriTor.GestioneDB.GetPar__IN("@codpostazione", codpostazione, SqlDbType.NChar, 10)

            ' FillReaderBySPInTransazione receives a transaction variable that starts as Nothing
            ' and fills rowReader with the procedure's rows.
            Dim tran As SqlClient.SqlTransaction = Nothing
            ElriTor.GestioneDB.FillReaderBySPInTransazione(connessione, tran, "SP_REGISTRATORI_GRUPPICOMANDE_SELECT", pars, rowReader)

            While rowReader.Read
                ' Each result row is one category. The count ends equal to the number of rows, and
                ' the array grows by one element before each row is stored at its last index.
                _numeroCategoriePresenti += 1
                aggiungiElementoMatriceSuddivisioneComande(_matriceCategoriaGruppoComanda)
                ' After growth, UBound is the new element's index: 0 for the first row, 1 for the
                ' second, and so on.
                Dim righeMatriceSuddivisione As Integer = UBound(_matriceCategoriaGruppoComanda)

                _matriceCategoriaGruppoComanda(righeMatriceSuddivisione).codice = rowReader(0).ToString
                _matriceCategoriaGruppoComanda(righeMatriceSuddivisione).denominazione = rowReader(1).ToString
                ' Column 2 is the group number. Integer.Parse throws on a value that is not
                ' integer text, and the exception ends the rebuild and goes to the caller.
                _matriceCategoriaGruppoComanda(righeMatriceSuddivisione).gruppoComanda = Integer.Parse(rowReader(2))

                Dim riga As New ListViewItem
                riga.UseItemStyleForSubItems = True
                riga.SubItems(0).Text = rowReader(0).ToString
                ' The group number picks the row's background through decodificaColore, so
                ' categories in the same group share a colour. UseItemStyleForSubItems makes that
                ' colour cover the whole row.
                riga.SubItems(0).BackColor = decodificaColore(Integer.Parse(rowReader(2)))
                riga.SubItems.Add(rowReader(1).ToString)
                riga.SubItems.Add(rowReader(2).ToString)
                Me._lsvSuddivisioneComande.Items.Add(riga)
            End While

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            ' The error is traced and rethrown, leaving the message box to the calling handler.
            Throw ex
        Finally
            ElriTor.GestioneDB.DestroyConnection(connessione)
        End Try

        Return ris
    End Function

    ''' <summary>
    ''' Maps a group number to a row colour. Zero or negative stays White; positive numbers cycle
    ''' through seven opaque pastel colours by (n - 1) Mod 7. Example: groups 1 and 8 both give
    ''' (192,192,255), and group 9 gives (9 - 1) Mod 7 = 1, i.e. (255,255,192).
    ''' </summary>
    Private Function decodificaColore(ByVal numeroColore As Integer) As System.Drawing.Color
        Dim ris As Color = Color.White

        Try
            If numeroColore > 0 Then
                ' For any n greater than 0 the remainder is 0 to 6, so one of the seven cases
                ' below is chosen.
                Select Case (numeroColore - 1) Mod 7
                    Case 0
                        ris = Color.FromArgb(255, 192, 192, 255)
                    Case 1
                        ris = Color.FromArgb(255, 255, 255, 192)
                    Case 2
                        ris = Color.FromArgb(255, 255, 192, 192)
                    Case 3
                        ris = Color.FromArgb(255, 192, 255, 192)
                    Case 4
                        ris = Color.FromArgb(255, 192, 255, 255)
                    Case 5
                        ris = Color.FromArgb(255, 255, 224, 192)
                    Case 6
                        ris = Color.FromArgb(255, 255, 192, 255)
                    Case Else

                End Select
            End If

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Throw ex
        End Try

        Return ris
    End Function


    ''' <summary>
    ''' Grows the array by one element in place while keeping existing entries: Nothing becomes a
    ''' one-element array (index 0), and an array with UBound 2 gets UBound 3. ByRef is needed
    ''' because ReDim Preserve allocates a new array, which must replace the caller's reference.
    ''' </summary>
    Private Sub aggiungiElementoMatriceSuddivisioneComande(ByRef matriceOggetti() As CategoriaGruppoComanda)
        Try
            Dim oldUbound As Integer = 0
            If Not (IsNothing(matriceOggetti)) Then
                oldUbound = UBound(matriceOggetti) + 1
            End If
            'imposto il nuovo valore UBound
            ReDim Preserve matriceOggetti(oldUbound)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Each selection of a row moves that category to the next group number, wrapping to 1 after
    ''' the group equal to the number of categories. Example: with 3 categories, group 3 goes to 1,
    ''' group 1 goes to 2, and group 0 goes to 1.
    ''' </summary>
    Private Sub _lsvSuddivisioneComande_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles _lsvSuddivisioneComande.SelectedIndexChanged
        Try
            ' The event also fires when the selection is emptied, and the Count check skips that
            ' case.
            If Me._lsvSuddivisioneComande.SelectedIndices.Count > 0 Then

                Dim codCategoria As String = _lsvSuddivisioneComande.SelectedItems.Item(0).Text
                ' The current group is read from the third column as shown in the list, not from
                ' _matriceCategoriaGruppoComanda. Integer.Parse throws on non-numeric text, and
                ' the Catch reports it.
                Dim gruppoComande As Integer = Integer.Parse(Me._lsvSuddivisioneComande.SelectedItems.Item(0).SubItems(2).Text)

                If gruppoComande = _numeroCategoriePresenti Then
                    gruppoComande = 1
                Else
                    gruppoComande += 1
                End If

                ' The new group is saved before the list is rebuilt. The rebuild drops the
                ' selection, so each further click on a row advances its group one more step.
                setGruppiComande(_codicePostazione, codCategoria, gruppoComande)

                AggiornaAssociazioneCategorieGruppiComande(_codicePostazione)
            End If

        Catch errGen As Exception
            MSG_ERR(TraceErr(errGen, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub


    ''' <summary>
    ''' Stores one category's group number for the station through
    ''' SP_REGISTRATORI_GRUPPICOMANDE_SET. Failures are traced and rethrown, so the selection
    ''' handler shows them and skips its rebuild.
    ''' </summary>
    Private Sub setGruppiComande(codPostazione As String, codCategoria As String, gruppoComande As Integer)
        Dim cmd As SqlCommand

        '##############################################################################
        '## Connessione
        Dim Conn As New SqlConnection()
        '##############################################################################

        cmd = Nothing

        Try
            If IsNothing(Conn) Then
                Conn = New SqlConnection()
            End If
            Conn.ConnectionString = ElriTor.GestioneDB.getStringConnection
            Conn.Open()
            cmd = Conn.CreateCommand
            With cmd
                .CommandText = "SP_REGISTRATORI_GRUPPICOMANDE_SET"
                .CommandType = CommandType.StoredProcedure
            End With

            OLD_FUNCTION.AddParameter(cmd, "@codpostazione", ParameterDirection.Input, codPostazione, SqlDbType.NChar, 10)
            OLD_FUNCTION.AddParameter(cmd, "@codCategoria", ParameterDirection.Input, codCategoria, SqlDbType.NChar, 16)
            OLD_FUNCTION.AddParameter(cmd, "@gruppoComande", ParameterDirection.Input, gruppoComande, SqlDbType.Int)

            cmd.ExecuteNonQuery()

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Throw ex
        Finally
            OLD_FUNCTION.CheckConnection(Conn)
        End Try
    End Sub

    ''' <summary>
    ''' Sends SP_REGISTRATORI_GRUPPICOMANDE_RESET for the station regardless of _inAggiornamento,
    ''' then rebuilds only the group list; the other summary lists are left as they are.
    ''' </summary>
    Private Sub _btnResetSuddivisione_Click(sender As System.Object, e As System.EventArgs) Handles _btnResetSuddivisione.Click
        Dim cmd As SqlCommand

        '##############################################################################
        '## Connessione
        Dim Conn As New SqlConnection()
        '##############################################################################

        cmd = Nothing

        Try
            If IsNothing(Conn) Then
                Conn = New SqlConnection()
            End If
            Conn.ConnectionString = ElriTor.GestioneDB.getStringConnection
            Conn.Open()
            cmd = Conn.CreateCommand
            With cmd
                .CommandText = "SP_REGISTRATORI_GRUPPICOMANDE_RESET"
                .CommandType = CommandType.StoredProcedure
            End With

            OLD_FUNCTION.AddParameter(cmd, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)

            cmd.ExecuteNonQuery()
            AggiornaAssociazioneCategorieGruppiComande(_codicePostazione)
        Catch errGen As Exception
            MSG_ERR(TraceErr(errGen, _VG_errRoot, , , _VG_errMode), True)
        Finally
            OLD_FUNCTION.CheckConnection(Conn)
        End Try
    End Sub

    ''' <summary>
    ''' Gestisce i dati per la lettura/scrittura del misuratore di fiscalita' sulle seguenti informazioni:
    '''     - la porta virtuale
    '''     - impostazione per i rapporti X
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub _chkUsaPerRapporti_Click(sender As System.Object, e As System.EventArgs) Handles _chkUsaPerRapporti.Click
        ' In update mode, writes the X-report flag for the register selected in _lsvRegCassa.
        ' Outside update mode, the box still changes on screen but nothing is saved.
        Dim cmd As SqlCommand

        '##############################################################################
        '## Connessione
        Dim Conn As New SqlConnection()
        '##############################################################################

        cmd = Nothing

        Try
            If IsNothing(Conn) Then
                Conn = New SqlConnection()
            End If
            Conn.ConnectionString = ElriTor.GestioneDB.getStringConnection
            Conn.Open()


            'Questo controllo è sufficiente per evitare accessi concorrenziali.
            'Qui controlla se stiamo lavorando in aggiornamento diretto.
            If _inAggiornamento Then
                cmd = Conn.CreateCommand
                With cmd
                    ' CheckState converts to Boolean as Unchecked = False and any other state =
                    ' True, so Indeterminate also sends the SET procedure.
                    If _chkUsaPerRapporti.CheckState Then
                        .CommandText = "SP_REGISTRATORI_DATI_MISURATORE_PERRAPPORTI_SET"
                    Else
                        .CommandText = "SP_REGISTRATORI_DATI_MISURATORE_PERRAPPORTI_RESET"
                    End If
                    .CommandType = CommandType.StoredProcedure
                End With


                OLD_FUNCTION.AddParameter(cmd, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                ' Item(0) needs a selected register; without one the Catch reports the error and
                ' no flag is written.
                OLD_FUNCTION.AddParameter(cmd, "@nomeporta", ParameterDirection.Input, _lsvRegCassa.SelectedItems.Item(0).Text, SqlDbType.NVarChar, 50)


                cmd.ExecuteNonQuery()
            End If


        Catch errGen As Exception
            MSG_ERR(TraceErr(errGen, _VG_errRoot, , , _VG_errMode), True)
        Finally
            OLD_FUNCTION.CheckConnection(Conn)
        End Try
    End Sub

End Class
