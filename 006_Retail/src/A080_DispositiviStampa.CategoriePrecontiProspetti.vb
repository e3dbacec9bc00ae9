' Manages which categories are linked to a port for the current workstation, in three parallel
' list views: _lsvCategoriePreconti, _lsvCategorieProspetti and _lsvCategorieInfoSec. Each list
' has a loader that fills it from a SELECT stored procedure, a button that links all free
' categories to the port selected in _lsvRegCassa, a button that removes every link for the
' workstation, and a click handler that adds or removes one link. The handlers share
' _codicePostazione, the _inAggiornamento flag and the current _lsvRegCassa selection. Every write
' is followed by a reload of all five summary lists, so the screens show what the database now
' holds.
Imports System.Data.SqlClient
Imports ElriTor
Imports ElriTor.OLD_FUNCTION
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneErrori
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.So_Leggere
Imports ElriTor.TipoLogPrinter
Imports ElriTor.GestioneDB
Imports LibreriaRegistratori
Imports ElriTor.Values
Partial Public Class A080_DispositiviStampa
    Inherits System.Windows.Forms.Form

#Region "Variabili"
#End Region

    ''' <summary>
    ''' Rebuilds _lsvCategoriePreconti from SP_REGISTRATORI_SELECT_CATEGORIE_PRECONTI for the given
    ''' workstation. Each reader row becomes one item with four columns taken from reader columns 0
    ''' to 3. The second column is blanked when the first column repeats the previous row's value.
    ''' The click handler later reads column 0 back as the category code and column 3 as the port.
    ''' </summary>
    Private Sub CaricaListaRiepilogoCategoriePreconti(ByVal codpostazione As String)
        Dim cn As New SqlConnection
        Dim cmd As SqlCommand = Nothing
        Try


            Dim dr As SqlDataReader
            Dim item As ListViewItem
            Dim vecchiaporta As String

            If IsNothing(cn) Then
                cn = New SqlConnection
            End If
            ' Each call opens its own connection. The loader therefore does not depend on a
            ' connection held by the handler that calls it.
            cn.ConnectionString = GestioneDB.getStringConnection(Applicativo.Retail)
            cn.Open()

            cmd = cn.CreateCommand
            With cmd
                .CommandText = "SP_REGISTRATORI_SELECT_CATEGORIE_PRECONTI"
                .CommandType = CommandType.StoredProcedure
            End With

            ' The workstation code is sent as NChar(10), so SQL Server pads shorter codes with
            ' spaces and rejects longer ones.
            AddParameter(cmd, "@CODPOSTAZIONE", ParameterDirection.Input, codpostazione, SqlDbType.NChar, 10)

            dr = cmd.ExecuteReader

            ' The list is cleared before reading so that repeated reloads replace the rows instead
            ' of appending duplicates. This also drops any current selection.
            _lsvCategoriePreconti.Items.Clear()
            vecchiaporta = ""
            While dr.Read

                item = New ListViewItem

                item.SubItems(0).Text = dr(0).ToString

                ' vecchiaporta holds the previous row's first-column value, and only consecutive
                ' repeats are blanked, so the grouping relies on the procedure returning equal
                ' values next to each other. Example: the rows (A,x), (A,y), (B,z) show x, an
                ' empty cell, then z in the second column. Starting vecchiaporta at "" means the
                ' first row always shows its value unless its first column is itself empty.
                If vecchiaporta = dr(0).ToString Then
                    item.SubItems.Add("")
                Else
                    vecchiaporta = dr(0).ToString
                    item.SubItems.Add(dr(1).ToString)
                End If

                ' Column 3 must stay the fourth subitem, because _lsvCategoriePreconti_Click reads
                ' SubItems(3) as the port name.
                item.SubItems.Add(dr(2).ToString)
                item.SubItems.Add(dr(3).ToString)
                _lsvCategoriePreconti.Items.Add(item)
            End While

            ' The reader is closed only on the success path; if Read or an indexer throws, control
            ' goes straight to the Catch.
            dr.Close()


        Catch ex As Exception
            ' Any database or UI error is routed through TraceErr and shown by MSG_ERR, so it
            ' never escapes the loader to the caller.
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(cn)
        End Try

    End Sub

    ''' <summary>
    ''' Links every free category to the port selected in _lsvRegCassa, through
    ''' SP_REGISTRATORI_INSERT_CATEGORIE_PRECONTI_ALL_FREE. Which categories count as free is
    ''' decided inside the procedure.
    ''' </summary>
    Private Sub _btnAggiungiATutteCategorieLiberePreconto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAggiungiATutteCategorieLiberePreconto.Click

        Dim cn As New SqlConnection
        Dim cmd As SqlCommand = Nothing
        Try

            If IsNothing(cn) Then
                cn = New SqlConnection
            End If
            cn.ConnectionString = GestioneDB.getStringConnection(Applicativo.Retail)
            cn.Open()

            ' The insert runs only while _inAggiornamento is True. Otherwise the connection is
            ' opened and closed, nothing is written and nothing is reloaded.
            If _inAggiornamento = True Then
                cmd = cn.CreateCommand
                With cmd

                    .CommandText = "SP_REGISTRATORI_INSERT_CATEGORIE_PRECONTI_ALL_FREE"
                    .CommandType = CommandType.StoredProcedure
                End With

                AddParameter(cmd, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                ' The port name is the text of the first selected item in _lsvRegCassa. If nothing
                ' is selected there, Item(0) throws and the Catch reports the error before the
                ' procedure runs.
                AddParameter(cmd, "@nomeporta", ParameterDirection.Input, _lsvRegCassa.SelectedItems.Item(0).Text, SqlDbType.NVarChar, 50)


                cmd.ExecuteNonQuery()

                ' All five summary lists are reloaded after the write, because a link added to one
                ' port can change what the other lists show. Each reload opens a separate
                ' connection while cn is still open.
                CaricaListaRiepilogoCategorieRegistratori(_codicePostazione)
                CaricaListaRiepilogoCategorieProspetti(_codicePostazione)
                CaricaListaRiepilogoCategorieInformazioniSecondarie(_codicePostazione)
                CaricaListaRiepilogoCategoriePreconti(_codicePostazione)
                CaricaListaRiepilogoCategorieComande(_codicePostazione)

            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(cn)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes every preconto category link for the workstation through
    ''' SP_REGISTRATORI_DELETE_CATEGORIE_PRECONTI_ALL. Unlike the add-all button, it is not gated by
    ''' _inAggiornamento and needs no _lsvRegCassa selection.
    ''' </summary>
    Private Sub _btnRimuoviTutteCategoriePreconto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnRimuoviTutteCategoriePreconto.Click
        Dim cn As New SqlConnection
        Dim cmd As SqlCommand = Nothing
        Try

            If IsNothing(cn) Then
                cn = New SqlConnection
            End If
            cn.ConnectionString = GestioneDB.getStringConnection(Applicativo.Retail)
            cn.Open()

            cmd = cn.CreateCommand
            With cmd

                .CommandText = "SP_REGISTRATORI_DELETE_CATEGORIE_PRECONTI_ALL"
                .CommandType = CommandType.StoredProcedure
            End With

            ' Only the workstation code is passed, so the delete covers all ports of that
            ' workstation, not just the selected one.
            AddParameter(cmd, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)

            cmd.ExecuteNonQuery()

            CaricaListaRiepilogoCategorieRegistratori(_codicePostazione)
            CaricaListaRiepilogoCategorieProspetti(_codicePostazione)
            CaricaListaRiepilogoCategorieInformazioniSecondarie(_codicePostazione)
            CaricaListaRiepilogoCategoriePreconti(_codicePostazione)
            CaricaListaRiepilogoCategorieComande(_codicePostazione)


        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(cn)
        End Try

    End Sub

    ''' <summary>
    ''' Toggles a single category link when a row of _lsvCategoriePreconti is clicked. In update
    ''' mode, a row bound to a different port is re-linked to the selected port, and a row already
    ''' on the selected port is unlinked. Outside update mode, a click always unlinks the row.
    ''' </summary>
    Private Sub _lsvCategoriePreconti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lsvCategoriePreconti.Click
        Dim cn As New SqlConnection
        Dim cmd As SqlCommand = Nothing
        Try
            Dim codcategoria As String
            Dim codporta As String


            ' A click on empty space leaves nothing selected. In that case no connection is opened
            ' and no reload happens.
            If _lsvCategoriePreconti.SelectedIndices.Count > 0 Then

                codcategoria = _lsvCategoriePreconti.SelectedItems.Item(0).Text
                ' The port comes from column 3 of the row, which the loader filled from reader
                ' column 3 on every row; it is never blanked by the grouping.
                codporta = _lsvCategoriePreconti.SelectedItems.Item(0).SubItems(3).Text

                If IsNothing(cn) Then
                    cn = New SqlConnection
                End If
                cn.ConnectionString = GestioneDB.getStringConnection(Applicativo.Retail)
                cn.Open()

                cmd = cn.CreateCommand

                ' _inAggiornamento selects between toggle mode and delete-only mode for the
                ' clicked row.
                If _inAggiornamento = True Then

                    ' Example: _lsvRegCassa has "COM1" selected. A row whose port is "COM2", or
                    ' whose port is empty, triggers an insert for "COM1", while a row whose port
                    ' is "COM1" falls to the delete branch. The comparison is ordinal, so case or
                    ' trailing spaces make the values differ.
                    If codporta <> _lsvRegCassa.SelectedItems.Item(0).Text Then
                        With cmd
                            .CommandText = "SP_REGISTRATORI_INSERT_CATEGORIE_PRECONTI"
                            .CommandType = CommandType.StoredProcedure
                        End With

                        AddParameter(cmd, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                        AddParameter(cmd, "@nomeporta", ParameterDirection.Input, _lsvRegCassa.SelectedItems.Item(0).Text, SqlDbType.NVarChar, 50)
                        ' The category code is sent as NChar(16), taken from the clicked row's
                        ' first column.
                        AddParameter(cmd, "@codcategoria", ParameterDirection.Input, codcategoria, SqlDbType.NChar, 16)

                        cmd.ExecuteNonQuery()

                    Else

                        With cmd
                            .CommandText = "SP_REGISTRATORI_DELETE_CATEGORIE_PRECONTI"
                            .CommandType = CommandType.StoredProcedure
                        End With

                        AddParameter(cmd, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                        ' The delete uses the row's own port, not the _lsvRegCassa selection.
                        ' Because this branch runs only when the two are equal, both give the same
                        ' value here.
                        AddParameter(cmd, "@nomeporta", ParameterDirection.Input, codporta, SqlDbType.NVarChar, 50)
                        AddParameter(cmd, "@codcategoria", ParameterDirection.Input, codcategoria, SqlDbType.NChar, 16)

                        cmd.ExecuteNonQuery()

                    End If

                Else


                    ' Outside update mode, every click removes the link for the row's own port and
                    ' category, whatever is selected in _lsvRegCassa.
                    With cmd
                        .CommandText = "SP_REGISTRATORI_DELETE_CATEGORIE_PRECONTI"
                        .CommandType = CommandType.StoredProcedure
                    End With

                    AddParameter(cmd, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                    AddParameter(cmd, "@nomeporta", ParameterDirection.Input, codporta, SqlDbType.NVarChar, 50)
                    AddParameter(cmd, "@codcategoria", ParameterDirection.Input, codcategoria, SqlDbType.NChar, 16)

                    cmd.ExecuteNonQuery()

                End If

                ' The reload clears _lsvCategoriePreconti, so the clicked row loses its selection.
                ' A second click on the same place acts on the refreshed data.
                CaricaListaRiepilogoCategorieRegistratori(_codicePostazione)
                CaricaListaRiepilogoCategorieProspetti(_codicePostazione)
                CaricaListaRiepilogoCategorieInformazioniSecondarie(_codicePostazione)
                CaricaListaRiepilogoCategoriePreconti(_codicePostazione)
                CaricaListaRiepilogoCategorieComande(_codicePostazione)
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ' This handler ends through GestioneDB.DestroyConnection, while the other methods in
            ' this file end through CheckConnection.
            GestioneDB.DestroyConnection(cn)
        End Try

    End Sub

    ''' <summary>
    ''' Same rebuild as the preconto loader, applied to _lsvCategorieProspetti and filled from
    ''' SP_REGISTRATORI_SELECT_CATEGORIE_PROSPETTI. The column layout is identical, and the
    ''' prospetto click handler depends on it.
    ''' </summary>
    Private Sub CaricaListaRiepilogoCategorieProspetti(ByVal codpostazione As String)
        Dim cn As New SqlConnection
        Dim cmd As SqlCommand = Nothing
        Try

            Dim dr As SqlDataReader
            Dim item As ListViewItem
            Dim vecchiaporta As String

            If IsNothing(cn) Then
                cn = New SqlConnection
            End If
            cn.ConnectionString = GestioneDB.getStringConnection(Applicativo.Retail)
            cn.Open()

            cmd = cn.CreateCommand
            With cmd
                .CommandText = "SP_REGISTRATORI_SELECT_CATEGORIE_PROSPETTI"
                .CommandType = CommandType.StoredProcedure
            End With

            AddParameter(cmd, "@CODPOSTAZIONE", ParameterDirection.Input, codpostazione, SqlDbType.NChar, 10)

            dr = cmd.ExecuteReader

            ' The list is cleared before reading, so each reload replaces its rows.
            _lsvCategorieProspetti.Items.Clear()
            vecchiaporta = ""
            While dr.Read

                item = New ListViewItem

                item.SubItems(0).Text = dr(0).ToString

                ' As in the other loaders, only consecutive rows with the same first column have
                ' their second column blanked.
                If vecchiaporta = dr(0).ToString Then
                    item.SubItems.Add("")
                Else
                    vecchiaporta = dr(0).ToString
                    item.SubItems.Add(dr(1).ToString)
                End If

                item.SubItems.Add(dr(2).ToString)
                ' Reader column 3 lands in SubItems(3), the port that _lsvCategorieProspetti_Click
                ' reads back.
                item.SubItems.Add(dr(3).ToString)
                _lsvCategorieProspetti.Items.Add(item)
            End While

            dr.Close()


        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(cn)
        End Try

    End Sub

    ''' <summary>
    ''' Links all free prospetto categories to the port selected in _lsvRegCassa. It runs only in
    ''' update mode, and it fails into the Catch when no register item is selected.
    ''' </summary>
    Private Sub _btnAggiungiATutteCategorieLibereProspetto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAggiungiATutteCategorieLibereProspetto.Click
        Dim cn As New SqlConnection
        Dim cmd As SqlCommand = Nothing
        Try

            If IsNothing(cn) Then
                cn = New SqlConnection
            End If
            cn.ConnectionString = GestioneDB.getStringConnection(Applicativo.Retail)
            cn.Open()

            If _inAggiornamento = True Then
                cmd = cn.CreateCommand
                With cmd

                    .CommandText = "SP_REGISTRATORI_INSERT_CATEGORIE_PROSPETTI_ALL_FREE"
                    .CommandType = CommandType.StoredProcedure
                End With

                AddParameter(cmd, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                AddParameter(cmd, "@nomeporta", ParameterDirection.Input, _lsvRegCassa.SelectedItems.Item(0).Text, SqlDbType.NVarChar, 50)


                ' After the insert, the five summary lists are reloaded in the same order used by
                ' every other write in this file.
                cmd.ExecuteNonQuery()

                CaricaListaRiepilogoCategorieRegistratori(_codicePostazione)
                CaricaListaRiepilogoCategorieProspetti(_codicePostazione)
                CaricaListaRiepilogoCategorieInformazioniSecondarie(_codicePostazione)
                CaricaListaRiepilogoCategoriePreconti(_codicePostazione)
                CaricaListaRiepilogoCategorieComande(_codicePostazione)

            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(cn)
        End Try

    End Sub

    ''' <summary>
    ''' Removes every prospetto category link for _codicePostazione on every port. No update-mode
    ''' check is made and no port is required.
    ''' </summary>
    Private Sub _btnRimuoviTutteCategorieProspetto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnRimuoviTutteCategorieProspetto.Click
        Dim cn As New SqlConnection
        Dim cmd As SqlCommand = Nothing
        Try

            If IsNothing(cn) Then
                cn = New SqlConnection
            End If
            cn.ConnectionString = GestioneDB.getStringConnection(Applicativo.Retail)
            cn.Open()

            cmd = cn.CreateCommand
            With cmd

                .CommandText = "SP_REGISTRATORI_DELETE_CATEGORIE_PROSPETTI_ALL"
                .CommandType = CommandType.StoredProcedure
            End With

            ' The workstation code is the only parameter passed.
            AddParameter(cmd, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)

            cmd.ExecuteNonQuery()

            CaricaListaRiepilogoCategorieRegistratori(_codicePostazione)
            CaricaListaRiepilogoCategorieProspetti(_codicePostazione)
            CaricaListaRiepilogoCategorieInformazioniSecondarie(_codicePostazione)
            CaricaListaRiepilogoCategoriePreconti(_codicePostazione)
            CaricaListaRiepilogoCategorieComande(_codicePostazione)


        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(cn)
        End Try

    End Sub

    ''' <summary>
    ''' Same toggle rules as the preconto click handler, but it uses the PROSPETTI insert and delete
    ''' procedures on _lsvCategorieProspetti. In update mode, a different port means insert for the
    ''' selected port and the same port means delete. Otherwise the row's link is always deleted.
    ''' </summary>
    Private Sub _lsvCategorieProspetti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lsvCategorieProspetti.Click
        Dim cn As New SqlConnection
        Dim cmd As SqlCommand = Nothing
        Try
            Dim codcategoria As String
            Dim codporta As String


            If _lsvCategorieProspetti.SelectedIndices.Count > 0 Then

                codcategoria = _lsvCategorieProspetti.SelectedItems.Item(0).Text
                ' Column 3 of the clicked row supplies the port, matching the layout built by
                ' CaricaListaRiepilogoCategorieProspetti.
                codporta = _lsvCategorieProspetti.SelectedItems.Item(0).SubItems(3).Text

                If IsNothing(cn) Then
                    cn = New SqlConnection
                End If
                cn.ConnectionString = GestioneDB.getStringConnection(Applicativo.Retail)
                cn.Open()

                cmd = cn.CreateCommand

                If _inAggiornamento = True Then

                    ' As in the preconto handler, the test is a plain string inequality between
                    ' the row's port and the selected _lsvRegCassa text.
                    If codporta <> _lsvRegCassa.SelectedItems.Item(0).Text Then
                        With cmd
                            .CommandText = "SP_REGISTRATORI_INSERT_CATEGORIE_PROSPETTI"
                            .CommandType = CommandType.StoredProcedure
                        End With

                        AddParameter(cmd, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                        AddParameter(cmd, "@nomeporta", ParameterDirection.Input, _lsvRegCassa.SelectedItems.Item(0).Text, SqlDbType.NVarChar, 50)
                        AddParameter(cmd, "@codcategoria", ParameterDirection.Input, codcategoria, SqlDbType.NChar, 16)

                        cmd.ExecuteNonQuery()

                    Else

                        With cmd
                            ' This delete branch runs only when the row's port equals the selected
                            ' port.
                            .CommandText = "SP_REGISTRATORI_DELETE_CATEGORIE_PROSPETTI"
                            .CommandType = CommandType.StoredProcedure
                        End With

                        AddParameter(cmd, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                        AddParameter(cmd, "@nomeporta", ParameterDirection.Input, codporta, SqlDbType.NVarChar, 50)
                        AddParameter(cmd, "@codcategoria", ParameterDirection.Input, codcategoria, SqlDbType.NChar, 16)

                        cmd.ExecuteNonQuery()

                    End If

                Else


                    ' Delete-only path used when _inAggiornamento is False.
                    With cmd
                        .CommandText = "SP_REGISTRATORI_DELETE_CATEGORIE_PROSPETTI"
                        .CommandType = CommandType.StoredProcedure
                    End With

                    AddParameter(cmd, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                    AddParameter(cmd, "@nomeporta", ParameterDirection.Input, codporta, SqlDbType.NVarChar, 50)
                    AddParameter(cmd, "@codcategoria", ParameterDirection.Input, codcategoria, SqlDbType.NChar, 16)

                    cmd.ExecuteNonQuery()

                End If

                ' The reload clears and refills _lsvCategorieProspetti, so the clicked row is no
                ' longer selected afterwards.
                CaricaListaRiepilogoCategorieRegistratori(_codicePostazione)
                CaricaListaRiepilogoCategorieProspetti(_codicePostazione)
                CaricaListaRiepilogoCategorieInformazioniSecondarie(_codicePostazione)
                CaricaListaRiepilogoCategoriePreconti(_codicePostazione)
                CaricaListaRiepilogoCategorieComande(_codicePostazione)
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            GestioneDB.DestroyConnection(cn)
        End Try

    End Sub

    ''' <summary>
    ''' Third variant of the loader, filling _lsvCategorieInfoSec from
    ''' SP_REGISTRATORI_SELECT_CATEGORIE_INFOSEC with the same four-column layout and the same
    ''' blanking of repeated first-column values.
    ''' </summary>
    Private Sub CaricaListaRiepilogoCategorieInformazioniSecondarie(ByVal codpostazione As String)
        Dim cn As New SqlConnection
        Dim cmd As SqlCommand = Nothing
        Try

            Dim dr As SqlDataReader
            Dim item As ListViewItem
            Dim vecchiaporta As String

            If IsNothing(cn) Then
                cn = New SqlConnection
            End If
            cn.ConnectionString = GestioneDB.getStringConnection(Applicativo.Retail)
            cn.Open()

            cmd = cn.CreateCommand
            With cmd
                .CommandText = "SP_REGISTRATORI_SELECT_CATEGORIE_INFOSEC"
                .CommandType = CommandType.StoredProcedure
            End With

            AddParameter(cmd, "@CODPOSTAZIONE", ParameterDirection.Input, codpostazione, SqlDbType.NChar, 10)

            dr = cmd.ExecuteReader

            _lsvCategorieInfoSec.Items.Clear()
            vecchiaporta = ""
            While dr.Read

                item = New ListViewItem

                item.SubItems(0).Text = dr(0).ToString

                ' Example: the first-column sequence A, A, A, B gives a second column of shown,
                ' empty, empty, shown.
                If vecchiaporta = dr(0).ToString Then
                    item.SubItems.Add("")
                Else
                    vecchiaporta = dr(0).ToString
                    item.SubItems.Add(dr(1).ToString)
                End If

                item.SubItems.Add(dr(2).ToString)
                item.SubItems.Add(dr(3).ToString)
                _lsvCategorieInfoSec.Items.Add(item)
            End While

            ' The reader is closed before the Finally block handles the connection.
            dr.Close()


        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(cn)
        End Try

    End Sub

    ''' <summary>
    ''' Links all free infosec categories to the selected _lsvRegCassa port through
    ''' SP_REGISTRATORI_INSERT_CATEGORIE_INFOSEC_ALL_FREE. It writes only when _inAggiornamento is
    ''' True.
    ''' </summary>
    Private Sub _btnAggiungiATutteCategorieLibereInfoSec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAggiungiATutteCategorieLibereInfoSec.Click
        Dim cn As New SqlConnection
        Dim cmd As SqlCommand = Nothing
        Try

            If IsNothing(cn) Then
                cn = New SqlConnection
            End If
            cn.ConnectionString = GestioneDB.getStringConnection(Applicativo.Retail)
            cn.Open()

            If _inAggiornamento = True Then
                cmd = cn.CreateCommand
                With cmd

                    .CommandText = "SP_REGISTRATORI_INSERT_CATEGORIE_INFOSEC_ALL_FREE"
                    .CommandType = CommandType.StoredProcedure
                End With

                AddParameter(cmd, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                ' The port name is NVarChar(50), taken from the selected register item, and
                ' Item(0) throws when that list has no selection.
                AddParameter(cmd, "@nomeporta", ParameterDirection.Input, _lsvRegCassa.SelectedItems.Item(0).Text, SqlDbType.NVarChar, 50)


                cmd.ExecuteNonQuery()

                CaricaListaRiepilogoCategorieRegistratori(_codicePostazione)
                CaricaListaRiepilogoCategorieProspetti(_codicePostazione)
                CaricaListaRiepilogoCategorieInformazioniSecondarie(_codicePostazione)
                CaricaListaRiepilogoCategoriePreconti(_codicePostazione)
                CaricaListaRiepilogoCategorieComande(_codicePostazione)

            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(cn)
        End Try

    End Sub

    ''' <summary>
    ''' Removes all infosec category links for the workstation, across all ports. It does not look
    ''' at _inAggiornamento.
    ''' </summary>
    Private Sub _btnRimuoviTutteCategorieInfoSec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnRimuoviTutteCategorieInfoSec.Click
        Dim cn As New SqlConnection
        Dim cmd As SqlCommand = Nothing
        Try

            If IsNothing(cn) Then
                cn = New SqlConnection
            End If
            cn.ConnectionString = GestioneDB.getStringConnection(Applicativo.Retail)
            cn.Open()

            cmd = cn.CreateCommand
            With cmd

                .CommandText = "SP_REGISTRATORI_DELETE_CATEGORIE_INFOSEC_ALL"
                .CommandType = CommandType.StoredProcedure
            End With

            AddParameter(cmd, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)

            cmd.ExecuteNonQuery()

            ' All five lists are refreshed, including the one just emptied, so the display matches
            ' the database after the delete.
            CaricaListaRiepilogoCategorieRegistratori(_codicePostazione)
            CaricaListaRiepilogoCategorieProspetti(_codicePostazione)
            CaricaListaRiepilogoCategorieInformazioniSecondarie(_codicePostazione)
            CaricaListaRiepilogoCategoriePreconti(_codicePostazione)
            CaricaListaRiepilogoCategorieComande(_codicePostazione)


        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            CheckConnection(cn)
        End Try

    End Sub
End Class
