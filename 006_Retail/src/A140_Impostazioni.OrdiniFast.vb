' Sets up the grid listing fast-order entries, deletes or loads one entry through stored
' procedures, and lets the user pick an image file for an entry. delete_riga and select_riga both
' act on the id held in _rigaSelezionata, which must be set before either is called. Both reuse
' the shared _conn field: they assign its connection string, open it, and pass it to
' CheckConnection in Finally. select_riga copies the procedure's output parameters into the edit
' controls. Errors are shown through MSG_ERR instead of being rethrown.
Imports System.Data.SqlClient
Imports System.IO
Imports ElriTor

Partial Public Class A140_Impostazioni
    Inherits System.Windows.Forms.Form

#Region "GESTIONE_ORDINI_FAST"
    ''' <summary>
    ''' Rebuilds the grid's columns from scratch, and clearing first keeps repeated calls from
    ''' stacking duplicate columns. Each column binds by DataPropertyName, so any data source
    ''' attached later must expose id, denominazione, tiporiordino and pulsante fields. Cells can be
    ''' indexed by the Name values.
    ''' </summary>
    Private Sub formattaGriglia()

        Try
            With _dgv_ordini_fast
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.DarkGray
                .RowHeadersVisible = False
            End With

            'ID
            Dim _col_id As New DataGridViewTextBoxColumn
            With _col_id
                ' The id column is hidden but still bound, so every grid row carries its database
                ' key even though users never see it.
                .Visible = False
                .HeaderText = "id"
                .DataPropertyName = "id"
                .Name = "id"
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With

            'denominazione
            Dim _col_fornitore_den As New DataGridViewTextBoxColumn
            With _col_fornitore_den
                .HeaderText = "denominazione"
                .DataPropertyName = "denominazione"
                .Name = "denominazione"
                .Width = 250
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With


            'tiporioridno
            Dim _col_tiporiordino As New DataGridViewTextBoxColumn
            With _col_tiporiordino
                .HeaderText = "tiporiordino"
                .DataPropertyName = "tiporiordino"
                .Name = "tiporiordino"
                .Width = 80
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With

            'pulsante
            Dim _col_nomePulsante As New DataGridViewTextBoxColumn
            With _col_nomePulsante
                .HeaderText = "pulsante"
                .DataPropertyName = "pulsante"
                .Name = "pulsante"
                .Width = 150
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With


            ' The order of these Add calls sets the display order: the hidden id first, then the
            ' name, the reorder type and the button label.
            With _dgv_ordini_fast
                .Columns.Add(_col_id)
                .Columns.Add(_col_fornitore_den)
                .Columns.Add(_col_tiporiordino)
                .Columns.Add(_col_nomePulsante)
            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub delete_riga()
        Dim _cmd As SqlCommand = Nothing
        Try
            ' _conn is created on first use and then kept. Setting ConnectionString is only
            ' allowed on a closed SqlConnection, so this sequence depends on the previous call
            ' having left _conn closed.
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = getStringConnection()
            _conn.Open()

            _cmd = _conn.CreateCommand
            With _cmd
                .CommandText = "SP_DELETE_ORDINI_FAST"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
                ' The key is sent as BigInt exactly as held in _rigaSelezionata, so the procedure
                ' decides what happens when no matching row exists.
                AddParameter(_cmd, "@id", ParameterDirection.Input, _rigaSelezionata, SqlDbType.BigInt)
                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

    Private Sub select_riga()
        Dim _cmd As SqlCommand = Nothing
        Try
            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = getStringConnection()
            _conn.Open()

            Dim Spar_denominazione As SqlParameter = Nothing
            Dim Spar_tiporiordino As SqlParameter = Nothing
            Dim Spar_nomePulsante As SqlParameter = Nothing
            Dim Spar_ggFabbisogno As SqlParameter = Nothing
            Dim Spar_ggStatistica As SqlParameter = Nothing
            Dim Spar_ggArrivo As SqlParameter = Nothing
            Dim Spar_castelletto As SqlParameter = Nothing
            Dim Spar_reintegro As SqlParameter = Nothing
            Dim Spar_immagine As SqlParameter = Nothing
            Dim Spar_tipoDocStampa As SqlParameter = Nothing

            _cmd = _conn.CreateCommand
            With _cmd
                .CommandText = "SP_SELECT_RIGA_ORDINI_FAST"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
                AddParameter(_cmd, "@id", ParameterDirection.Input, _rigaSelezionata, SqlDbType.BigInt)
                ' VarChar output parameters need an explicit size (200, 100, 30 here), and longer
                ' values returned by the procedure come back truncated to that size.
                Spar_denominazione = AddParameter(_cmd, "@denominazione", ParameterDirection.Output, "", SqlDbType.VarChar, 200)
                Spar_tiporiordino = AddParameter(_cmd, "@tiporiordino", ParameterDirection.Output, "", SqlDbType.VarChar, 100)
                Spar_nomePulsante = AddParameter(_cmd, "@nomePulsante", ParameterDirection.Output, "", SqlDbType.VarChar, 30)
                Spar_ggFabbisogno = AddParameter(_cmd, "@ggFabbisogno", ParameterDirection.Output, 0, SqlDbType.Int)
                Spar_ggStatistica = AddParameter(_cmd, "@ggStatistica", ParameterDirection.Output, 0, SqlDbType.Int)
                Spar_ggArrivo = AddParameter(_cmd, "@ggArrivo", ParameterDirection.Output, 0, SqlDbType.Int)
                Spar_reintegro = AddParameter(_cmd, "@reintegro", ParameterDirection.Output, False, SqlDbType.Bit)
                ' GetPar_OUT builds this parameter without attaching it to the command, which is
                ' why it is added explicitly before ExecuteNonQuery; without that Add the
                ' procedure would not receive @castelletto.
                Spar_castelletto = GetPar_OUT("@castelletto", 0, SqlDbType.Int)
                Spar_immagine = AddParameter(_cmd, "@immagine", ParameterDirection.Output, "", SqlDbType.VarChar, 200)
                Spar_tipoDocStampa = AddParameter(_cmd, "@tipodocumentoStampa", ParameterDirection.Output, "", SqlDbType.VarChar, 100)
                .Parameters.Add(Spar_castelletto)
                .ExecuteNonQuery()
            End With

            ' Output values are assigned straight to control properties through implicit
            ' conversion. A DBNull output would fail the conversion and jump to the Catch, and
            ' controls assigned before it would keep their new values.
            _txt_nomePulsante.Text = Spar_nomePulsante.Value
            _cmb_fornitore.Text = Spar_denominazione.Value
            _cmb_tiporiordino.Text = Spar_tiporiordino.Value
            _txt_ggStatistica.Text = Spar_ggStatistica.Value
            _txt_ggFabbisogno.Text = Spar_ggFabbisogno.Value
            _txt_ggArrivo.Text = Spar_ggArrivo.Value
            _txt_castelletto.Text = Spar_castelletto.Value
            _chk_reintegro.Checked = Spar_reintegro.Value
            _txt_immagine.Text = Spar_immagine.Value
            _cmb_documenti.Text = Spar_tipoDocStampa.Value


            ' Once a row is loaded, the insert button is relabelled "Modifica". Code that reads
            ' this button's text can tell a loaded row from a new entry.
            _bn_inserisci.Text = "Modifica"

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            CheckConnection(_conn)
        End Try
    End Sub

    ''' <summary>
    ''' Clearing the box before the dialog opens means a cancelled dialog leaves the image path
    ''' empty rather than keeping the previous one.
    ''' </summary>
    Private Sub _txt_immagine_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles _txt_immagine.MouseClick
        Dim _filePath As String

        Try
            _txt_immagine.Text = ""

            ' The working directory is saved here and restored after the dialog, because a file
            ' dialog can change the process's current directory and relative paths used elsewhere
            ' would then resolve against the image folder.
            _filePath = Directory.GetCurrentDirectory()

            With OpenFile
                ' Each image type is its own filter entry, so the user picks one extension at a
                ' time. FileName returns the full path, which is what gets stored in the box.
                .Filter = "PNG(*.png)|*.png|BMP(.bmp)|*.bmp|JPEG(*.jpg)|*.jpg"
                .InitialDirectory = "C:\PROGETTI_RETAIL\MASTER\IMMAGINI\Img_Ordini_Fast\"
                .Multiselect = False
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    _txt_immagine.Text = .FileName
                End If
            End With

            Directory.SetCurrentDirectory(_filePath)
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
#End Region
End Class
