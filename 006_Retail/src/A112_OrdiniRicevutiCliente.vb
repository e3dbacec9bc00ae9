' A small dialog that lets the user pick a customer by name and passes the matching customer code
' back to the form that opened it. The constructor sizes and places the form, attaches it to an
' MDI container when one is given, sets up rescaling and loads captions. Opening the combo box
' drop-down fills it from a stored procedure. Conferma looks up the code for the chosen name,
' stores it on the caller and closes with OK, while Annulla closes with Cancel. Both database
' paths share one connection field, which is opened on each use and passed to CheckConnection
' afterwards.
#Region " Imports "

Imports ElriTor

Imports System.Resources
Imports System.Drawing.Image

Imports System.Data.SqlClient

#End Region

Public Class A112_OrdiniRicevutiCliente

#Region " Import Librerie Esterne DLL - Alias "

#End Region

#Region " Const "

    Private Const NOMEFORM As String = "A112_OrdiniRicevutiCliente"
    ''' <summary>
    ''' The caption keys read in CaricaTesti begin with this same prefix.
    ''' </summary>
    Private Const MSGPREFX As String = "0030"

#End Region

#Region " Structures "

#End Region

#Region " Variables "

    Private _CLSrescaleForm As GestioneRidimensionamentoForm = Nothing

    Private _contenitoreMDI As Form = Nothing
    ''' <summary>
    ''' Conferma casts this to A111_OrdiniRicevuti to set CodCliente, so the caller must be of that
    ''' type.
    ''' </summary>
    Private _chiamante As Object = Nothing
    ''' <summary>
    ''' These offsets are added to the title height and border width given to the rescaler, and are
    ''' forced to zero when there is no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0

    ''' <summary>
    ''' Created on first use by either database routine and then reused, with its connection string
    ''' set again before every Open.
    ''' </summary>
    Private _conn As SqlConnection

#End Region

#Region " New End Dispose "

    Public Sub New(ByVal chiamante As Object, _
                   ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)
        MyBase.New()

        Try

            InitializeComponent()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            'INIZIALIZZAZIONI VARIE
            With Me
                .Width = 300
                .Height = 142
                .Font = New Font(.Font.FontFamily, CType(8.25, Decimal), .Font.Style)
                .Location = New Point(362, 298) ' Offset Menu Avanzato Visualizzato in (26,81)
                ' Without a container the form is not an MDI child, so the offsets are cleared and
                ' rescaling uses only the plain border and title sizes.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' The rescaler takes 1024x768 as its reference screen and 300x142 as the design size,
            ' matching the Width and Height set just above.
            _CLSrescaleForm = New GestioneRidimensionamentoForm(Me, 1024, 768, _
                                                                _VG_SCALING_titoloHeightFTW + _offsetMDIY, _
                                                                _VG_SCALING_bordoWidthFTW + _offsetMDIX, _
                                                                _VG_SCALING_bordoHeightFTW, _
                                                                _VG_SCALING_offsetFonts, _
                                                                _VG_SCALING_antisbordo, _
                                                                300, _
                                                                142)

            CaricaImmagini()
            CaricaTesti()


            If (_VG_errMode = 144) Then
            End If


        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    Private Sub CaricaImmagini()

        Try
            With Me

                'IMMAGINI STANDARD DEL SISTEMA
                'VEDERE LA FORM FORM_MDI IN CONTEXT VARIABLES

            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    Private Sub CaricaTesti()

        Try
            With Me

                ' Three leading spaces pad the title text.
                .Text = Space(3) & _DG("00300001")
                ._lblCliente.Text = _DG("00300002")
                ._bnConferma.Text = _DG("00300003")
                ._bnAnnulla.Text = _DG("00300004")

            End With
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

#Region " Override "

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try


        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        Try

            ' Azzeramento Oggetti di ResizeForm
            Me._CLSrescaleForm.Dispose()
            ' The rescaler is released when the form closes, and a failing Clean_GC is turned into
            ' an exception so that it is reported by the handler below.
            Me._CLSrescaleForm = Nothing

            If Not Clean_GC() Then
                Throw New Exception(ERROR_CLEAR_HM)
            End If

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

#End Region

#End Region

#Region " Events Form "

    Private Sub bnAnnulla_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles _bnAnnulla.Click
        Try

            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' The list is rebuilt each time it opens, so it shows the customers stored at that moment
    ''' rather than a cached copy.
    ''' </summary>
    Private Sub _cmbCliente_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbCliente.DropDown
        Dim command As SqlCommand = Nothing

        Try
            Dim reader As SqlDataReader

            If IsNothing(_conn) Then _conn = New SqlConnection()
            _conn.ConnectionString = getStringConnection(Values.Applicativo.Retail)
            _conn.Open()
            command = _conn.CreateCommand()
            With command
                .CommandText = "SP_SELECT_DENOMINAZIONE_CLIENTI"
                .CommandType = CommandType.StoredProcedure
                reader = .ExecuteReader()

                _cmbCliente.Items.Clear()
                ' The blank first entry lets the user choose no customer; GetCodCliente then skips
                ' the lookup and returns an empty code.
                _cmbCliente.Items.Add("")

                With reader
                    While .Read()
                        ' Only the first column of each row returned by the procedure is shown.
                        WriteOnComboBox(_cmbCliente, reader.Item(0))
                    End While
                    .Close()
                End With

            End With

        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            CheckConnection(_conn)
        End Try

    End Sub


    ''' <summary>
    ''' On errCode 0 the code is handed to the caller and the dialog closes with OK; any other value
    ''' shows a general error and leaves the dialog open so the user can retry or cancel.
    ''' </summary>
    Private Sub _bnConferma_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnConferma.Click
        Dim errCode As Short = 0

        ' For example, with a blank combo the result is an empty string with errCode still 0, so
        ' the caller receives an empty code.
        Dim myCodCliente As String = GetCodCliente(errCode)

        Select Case errCode

            Case 0
                CType(_chiamante, A111_OrdiniRicevuti).CodCliente = myCodCliente

            Case Else
                MSG_ERR(ERROR_GENERAL, True)

                Exit Sub

        End Select

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' errCode is set to -1 only when an exception occurs and is otherwise left as the caller
    ''' passed it; the connection is opened even when no name is selected.
    ''' </summary>
    Private Function GetCodCliente(ByRef errCode As Short) As String
        Dim command As SqlCommand = Nothing
        Dim myCodCliente As String = ""
        Dim myOutputParameter As SqlParameter = Nothing

        Try
            If IsNothing(_conn) Then _conn = New SqlConnection()
            _conn.ConnectionString = getStringConnection(Values.Applicativo.Retail)
            _conn.Open()

            If Not _cmbCliente.Text.Equals("") Then
                command = _conn.CreateCommand()
                With command
                    .CommandText = "SP_SELECT_CODCLIENTE_FROM_DENOMINAZIONE"
                    .CommandType = CommandType.StoredProcedure

                    ' The typed combo text is sent as nvarchar(100), so the name must match the
                    ' stored denomination exactly.
                    AddParameter(command, "@denominazione", ParameterDirection.Input, _cmbCliente.Text, SqlDbType.NVarChar, 100)
                    myOutputParameter = AddParameter(command, "@codCliente", ParameterDirection.Output, "", SqlDbType.NChar, 16)

                    command.ExecuteNonQuery()
                    ' If the procedure leaves the output as DBNull, ToString yields an empty
                    ' string.
                    myCodCliente = myOutputParameter.Value.ToString()
                End With
            End If

        Catch ex As Exception
            ' The error is only traced here; the user sees the general message shown by Conferma.
            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            errCode = -1
        Finally
            CheckConnection(_conn)
        End Try

        Return myCodCliente
    End Function

#End Region

End Class
