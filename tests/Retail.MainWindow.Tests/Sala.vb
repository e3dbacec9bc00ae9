Imports System.Reflection
Imports System.Windows.Forms
Imports ElriTor

''' <summary>
''' The main window behind the licence check (Banco's setup), with the beach (IXNEDOR) and
''' restaurant modules on as a key would set them, operator ADMIN logged in through the login
''' form. A timer hands each new modal window (other than a message box, which Banco answers) to the
''' test's Dialogo, or records its name and closes it.
''' </summary>
Friend Module Sala
    Friend Dialogo As Action(Of Form)
    Friend ReadOnly Finestre As New List(Of String)
    Private ReadOnly _viste As New List(Of Form)
    Private _timer As Timer

    Friend Function Principale() As A010_Principale
        Banco.Prepara()
        Finestre.Clear()
        Dialogo = Nothing
        If _timer IsNot Nothing Then _timer.Dispose()
        _timer = New Timer With {.Interval = 50}
        AddHandler _timer.Tick, AddressOf Rispondi
        _timer.Start()
        ' GUARDIAN's module bits from a key: 8 restaurant, 32 beach
        GetType(GUARDIAN).GetField("_Moduli", BindingFlags.Static Or BindingFlags.NonPublic).SetValue(Nothing, 8L Or 32L)
        Dim login As New A005_LogForm(True)
        Dialogo = Sub(f)
                      Dim lista As ListBox = Banco.Campo(Of ListBox)(f, "_lstNomeUtente")
                      lista.SelectedIndex = lista.Items.IndexOf("ADMIN")
                      Dim t As TextBox = Banco.Campo(Of TextBox)(f, "_txtPassword")
                      t.Text = "1234"
                      GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(t, {New KeyPressEventArgs(ChrW(Keys.Enter))})
                  End Sub
        login.ShowDialog()
        If login.DialogResult <> DialogResult.OK Then Throw New InvalidOperationException("login: " & String.Join(" | ", Banco.Messaggi))
        Dim w As New A010_Principale()
        w.Show()
        Application.DoEvents()
        Return w
    End Function

    ''' <summary>Stops answering dialogs; Banco.Prepara calls it as the next test begins.</summary>
    Friend Sub Ferma()
        If _timer IsNot Nothing Then _timer.Stop() : _timer.Dispose()
        _timer = Nothing
    End Sub

    Private Sub Rispondi(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible OrElse Not f.Modal OrElse TypeOf f Is VisoreMessaggi OrElse _viste.Contains(f) Then Continue For
            _viste.Add(f)
            If Dialogo IsNot Nothing Then
                Dim d = Dialogo
                Dialogo = Nothing
                f.BeginInvoke(d, f)
            Else
                Finestre.Add(f.Name)
                f.DialogResult = DialogResult.Cancel
            End If
        Next
    End Sub

    ''' <summary>A click on a control of the window, as the user gives it.</summary>
    Friend Sub Clic(ByVal finestra As Control, ByVal c As Control)
        GetType(Control).GetMethod("InvokeOnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(finestra, {c, EventArgs.Empty})
        Application.DoEvents()
    End Sub

    ''' <summary>Waits, answering the window's events, until the condition holds or 30 seconds pass.</summary>
    Friend Sub Attendi(ByVal condizione As Func(Of Boolean))
        Dim fine = Now.AddSeconds(30)
        While Not condizione() AndAlso Now < fine
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>The screen T as the main window's buttons open it: the section, then its tile (e.g. _pbp_X04 _pbp_S02).</summary>
    Friend Function Apri(Of T As Form)(ByVal w As A010_Principale, ByVal piastrelle As String) As T
        For Each p In piastrelle.Split(" "c)
            Clic(w, Banco.Campo(Of Control)(w, p))
        Next
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    ''' <summary>The beach section (button X02), or the documents section (X04), then its tile with this code (P01...P11, H01...H08).</summary>
    Friend Sub Tessera(ByVal w As A010_Principale, ByVal codice As String)
        Dim sezione = If(codice.StartsWith("H"), A010_Principale.StatiPanDin.DOCUMENTI, A010_Principale.StatiPanDin.SPIAGGIA)
        If w._statoPannelloDinamico <> sezione Then Clic(w, Banco.Campo(Of Control)(w, If(codice.StartsWith("H"), "_pbp_X04", "_pbp_X02")))
        For i = 1 To 14
            Dim t = Banco.Campo(Of PictureBoxPlus)(w, "_pbp_S" & i.ToString("00"))
            If t.CODE = codice AndAlso t.Visible Then
                Clic(w, t)
                Return
            End If
        Next
        Throw New InvalidOperationException("no tile " & codice)
    End Sub

    ''' <summary>Rows read back from the database the forms use (@p0, @p1...).</summary>
    Friend Function Righe(ByVal testo As String, ParamArray valori() As Object) As DataTable
        Using cn As New SqlClient.SqlConnection(GestioneDB.getStringConnection())
            Using da As New SqlClient.SqlDataAdapter(testo, cn)
                For i As Integer = 0 To valori.Length - 1
                    da.SelectCommand.Parameters.AddWithValue("@p" & i, valori(i))
                Next
                Dim t As New DataTable
                da.Fill(t)
                Return t
            End Using
        End Using
    End Function
End Module
