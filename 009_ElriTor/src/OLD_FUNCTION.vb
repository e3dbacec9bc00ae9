' Collects stand-alone helpers: building image paths per screen resolution, scaling sizes from a
' 1024x768 base, setting up SqlCommand parameters and connections, rolling back transactions,
' filling or clearing Windows Forms controls, and formatting decimal text. The helpers share no
' state; the decimal formatting reads the price-precision setting from Libreria_Impostazioni on
' each call.
Imports System.Data.SqlClient


Public Module OLD_FUNCTION

    ''' <summary>
    ''' Inserts a folder named after the resolution right after the IMMAGINI folder, e.g.
    ''' "C:\APP\IMMAGINI\menu\pic.png" with _800x600 gives "C:\APP\IMMAGINI\_800x600\menu\pic.png",
    ''' separators then converted; the match is case-sensitive, and without an IMMAGINI folder the
    ''' result is empty.
    ''' </summary>
    Public Function MakePathForImage(ByVal immagine As String, ByVal resolution As Values.Risoluzione) As String
        Dim i As Byte
        Dim width As Byte
        Dim myPath As New System.Text.StringBuilder("")
        Dim tokens() As String = immagine.Split("\"c)
        Dim token As Byte
        For i = 0 To tokens.Length - 1
            If tokens(i).Equals("IMMAGINI") Then
                ' Copies every segment up to and including IMMAGINI, each followed by a backslash.
                For width = 0 To i
                    myPath.Append(tokens(width)).Append("\")
                Next
                myPath.Append(resolution.ToString).Append("\")
                Exit For
            End If
        Next
        ' The last segment gets no trailing separator, so the file name ends the path.
        For token = i + 1 To tokens.Length - 1
            If token < tokens.Length - 1 Then
                myPath.Append(tokens(token)).Append("\")
            Else
                myPath.Append(tokens(token))
            End If
        Next
        ' The image loaders (libgdiplus) don't map Windows separators: give the path in this system's form.
        Return myPath.ToString.Replace("\"c, IO.Path.DirectorySeparatorChar)
    End Function

    ''' <summary>
    ''' Scales a size laid out for 1024x768 by the width ratio, e.g. 100 becomes 78.125 at 800x600
    ''' and 125 at 1280x960; a resolution not listed returns 0.
    ''' </summary>
    Public Function adattaPerRisoluzione(ByVal value As Double, ByVal resolution As Values.Risoluzione) As Double
        Select Case resolution
            Case Values.Risoluzione._800x600
                Return value / 1.28
            Case Values.Risoluzione._1024x768
                Return value
            Case Values.Risoluzione._1152x864
                Return value * 1.125
            Case Values.Risoluzione._1280x960
                Return value * 1.25
        End Select
    End Function


    ''' <summary>
    ''' Takes the connection ByRef: a connection not open is opened, an open one is closed and the
    ''' caller's variable is set to Nothing; a Nothing connection throws.
    ''' </summary>
    Public Sub CheckConnection(ByRef ccConn As SqlClient.SqlConnection)
        If Not IsNothing(ccConn) Then
            'parametro di connessione buono
            If ccConn.State <> ConnectionState.Open Then
                ccConn.Open()
            Else
                ccConn.Close()
                ccConn = Nothing
            End If
        Else
            Throw New Exception("La connessione passata è nulla.")
        End If
    End Sub

    ''' <summary>
    ''' Builds a parameter, adds it to pCmd and returns it so that output values can be read after
    ''' execution.
    ''' </summary>
    Public Function AddParameter(ByVal pCmd As SqlCommand, ByVal pName As String, _
                                  ByVal pDirection As ParameterDirection, ByVal pValue As Object, _
                                  Optional ByVal pType As SqlDbType? = Nothing, Optional ByVal pLength As Integer = 0) As SqlParameter
        Dim pPar As New SqlParameter
        With pPar
            .ParameterName = pName
            ' Without pType the type is inferred from the value.
            If pType.HasValue Then .SqlDbType = pType.Value
            ' A length of 0 leaves the size to be inferred from the value, as for fixed-size types
            ' such as Int.
            .Size = pLength
            .Direction = pDirection
            .Value = pValue
        End With
        pCmd.Parameters.Add(pPar)
        Return pPar
    End Function

#Region "Gestore dei controlli dell'interfaccia"


    Public Sub WriteTextValue(ByRef txtBox As TextBox, ByVal value As Object)
        If Not IsNothing(value) Then
            txtBox.Text = value.ToString
        Else
            txtBox.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Each call adds the value as a new item before selecting it, so repeated calls with the same
    ''' value leave duplicates in the list.
    ''' </summary>
    Public Sub WriteOnComboBoxValue(ByRef cmbBox As ComboBox, ByVal value As Object)
        If Not IsNothing(value) Then
            cmbBox.Items.Add(value)
            cmbBox.SelectedItem = value
        Else
            cmbBox.SelectedItem = ""
        End If
    End Sub

    Public Sub WriteOnComboBox(ByRef cmbBox As ComboBox, ByVal value As Object)
        If Not IsNothing(value) Then
            cmbBox.Items.Add(value)
        End If
    End Sub

    ''' <summary>
    ''' Clears text boxes, empties combo box item lists and unchecks check boxes found directly on
    ''' the control, inside group boxes, or inside group boxes on tab pages; other nesting is not
    ''' visited.
    ''' </summary>
    Public Sub ClearInput(ByVal FormToClean As Control)
        For Each ctrl As Control In FormToClean.Controls
            'SE INTERNO AL TABCONTROL
            If ctrl.GetType.ToString.Equals("System.Windows.Forms.TabControl") Then
                For Each TC_Tab As Control In ctrl.Controls
                    If TC_Tab.GetType.ToString.Equals("System.Windows.Forms.TabPage") Then
                        For Each TC_ctrl As Control In TC_Tab.Controls
                            If TC_ctrl.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                                'SE INTERNO AI GROUPBOX
                                For Each GRP_ctrl As Control In TC_ctrl.Controls
                                    If GRP_ctrl.GetType.ToString.Equals("System.Windows.Forms.TextBox") Then
                                        GRP_ctrl.ResetText()
                                    ElseIf GRP_ctrl.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                                        CType(GRP_ctrl, ComboBox).Items.Clear()
                                    ElseIf GRP_ctrl.GetType.ToString.Equals("System.Windows.Forms.CheckBox") Then
                                        CType(GRP_ctrl, CheckBox).Checked = False
                                    End If
                                Next
                            End If
                        Next
                    End If
                Next

            ElseIf ctrl.GetType.ToString.Equals("System.Windows.Forms.GroupBox") Then
                For Each control_in_gruopox As Control In ctrl.Controls
                    If control_in_gruopox.GetType.ToString.Equals("System.Windows.Forms.TextBox") Then
                        control_in_gruopox.ResetText()
                    ElseIf control_in_gruopox.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                        CType(control_in_gruopox, ComboBox).Items.Clear()
                    ElseIf control_in_gruopox.GetType.ToString.Equals("System.Windows.Forms.CheckBox") Then
                        CType(control_in_gruopox, CheckBox).Checked = False
                    End If
                Next
            Else
                If ctrl.GetType.ToString.Equals("System.Windows.Forms.TextBox") Then
                    ctrl.ResetText()
                ElseIf ctrl.GetType.ToString.Equals("System.Windows.Forms.ComboBox") Then
                    CType(ctrl, ComboBox).Items.Clear()
                ElseIf ctrl.GetType.ToString.Equals("System.Windows.Forms.CheckBox") Then
                    CType(ctrl, CheckBox).Checked = False
                End If
            End If
        Next
    End Sub

#End Region


    ''' <summary>
    ''' A Nothing transaction is ignored; a rollback failure is passed on to the caller.
    ''' </summary>
    Public Sub RollBackTransaction(ByVal pTran As SqlTransaction)
        Try
            If Not IsNothing(pTran) Then pTran.Rollback()
        Catch sqlex As SqlException
            Throw sqlex
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    'per l'inserimento dei decimal in textbox
    Public Function addDoubleZero(ByVal Testo As String) As String

        ' Non-numeric text other than "" comes back unchanged.
        addDoubleZero = Testo

        Try
            ' With price precision on the text gets four decimals, otherwise two: "3.5" gives
            ' "3.5000" or "3.50", and "" gives "0.0000" or "0.00".
            If Libreria_Impostazioni._VG_PRECISIONEPREZZI_Attivo = True Then

                If IsNumeric(Testo) Then
                    Dim converterdec As Decimal
                    converterdec = Decimal.Parse(Testo)

                    addDoubleZero = Format(converterdec, "###0.0000").ToString()
                ElseIf Testo = "" Then
                    addDoubleZero = Format(0, "###0.0000").ToString()
                End If
            Else
                If IsNumeric(Testo) Then
                    Dim converterdec As Decimal
                    converterdec = Decimal.Parse(Testo)

                    addDoubleZero = Format(converterdec, "###0.00").ToString()
                ElseIf Testo = "" Then
                    addDoubleZero = Format(0, "###0.00").ToString()
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try

        Return addDoubleZero


    End Function

End Module
