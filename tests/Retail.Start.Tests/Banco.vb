Imports System.Configuration
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ElriTor

''' <summary>
''' What Retail's Main sets up after its licence check: the run folder 006_Retail/src/bin/Debug
''' (so ..\..\Configs is found), AppParameters, the main root two folders above the run folder,
''' InizializzaVariabiliGlobali on the shipped Impostazioni.xml, no user logged in. A WinForms
''' timer records and answers ElriTor's message boxes (VisoreMessaggi) and hands other modal
''' dialogs to the test (Dialogo) or records their name and closes them.
''' </summary>
Friend Module Banco
    Friend ReadOnly Messaggi As New List(Of String)
    Friend ReadOnly Finestre As New List(Of String)
    Friend Dialogo As Action(Of Form)
    ''' <summary>Each message as it comes (the child process writes them out before End).</summary>
    Friend AlMessaggio As Action(Of String)
    Friend RispostaDomanda As DialogResult = DialogResult.OK
    ''' <summary>A modal window left to close by itself (its name).</summary>
    Friend Lascia As String = ""
    Friend Radice As String
    Private _pronto As Boolean
    Private _timer As Timer

    Friend Sub Prepara()
        Messaggi.Clear()
        Finestre.Clear()
        Dialogo = Nothing
        AlMessaggio = Nothing
        RispostaDomanda = DialogResult.OK
        Lascia = ""
        If _timer IsNot Nothing Then _timer.Dispose()
        _timer = New Timer With {.Interval = 50}
        AddHandler _timer.Tick, AddressOf Rispondi
        _timer.Start()
        If Not _pronto Then
            Dim dir As New DirectoryInfo(Path.GetDirectoryName(GetType(Banco).Assembly.Location))
            While Not Directory.Exists(Path.Combine(dir.FullName, "006_Retail"))
                dir = dir.Parent
            End While
            Radice = dir.FullName
            Dim run As String = Path.Combine(Radice, "006_Retail", "src", "bin", "Debug")
            Directory.CreateDirectory(run)
            Environment.CurrentDirectory = run
            ' Main's steps, with the run folder in place of Application.StartupPath
            AppParameters.Initialize()
            _VG_startupPath = run & "\"
            _VG_mainRoot = Directory.GetParent(_VG_startupPath).Parent.FullName & "\"
            _VG_mainRoot = Directory.GetParent(_VG_mainRoot).Parent.FullName & "\"
            InizializzaVariabiliGlobali(_VG_mainRoot & "Configs\Impostazioni.xml")
            ' Mono gives application settings from the entry program's config (here the test
            ' runner's): Retail's take the values of this test's App.config, as Retail.exe.config.
            Dim sezione = CType(ConfigurationManager.GetSection("applicationSettings/Retail.My.MySettings"), ClientSettingsSection)
            Dim impostazioni = CType(GetType(A010_Principale).Assembly.GetType("Retail.My.MySettings").GetProperty("Default", BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(Nothing), ApplicationSettingsBase)
            For Each voce As SettingElement In sezione.Settings
                impostazioni(voce.Name) = voce.Value.ValueXml.InnerText
            Next
            _pronto = True
        End If
        _VG_UTENTE_connesso = False
        _VG_UTENTE_codice = ""
        _VG_UTENTE_nome = ""
        _VG_UTENTE_password = ""
        _VG_UTENTE_tipologia = ""
        _VG_UTENTE_permessi = GETEMPTY_tipologiaOperatore()
    End Sub

    Private Sub Rispondi(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible OrElse Not f.Modal Then Continue For
            If TypeOf f Is VisoreMessaggi Then
                Dim testo As String = Campo(Of Label)(f, "_lblMessaggio").Text
                Messaggi.Add(testo)
                If AlMessaggio IsNot Nothing Then AlMessaggio(testo)
                f.DialogResult = If(Campo(Of Button)(f, "_btnCancella").Visible, RispostaDomanda, DialogResult.OK)
            ElseIf Dialogo IsNot Nothing Then
                ' run from the form's message loop, so the dialogs it opens are answered too
                Dim d = Dialogo
                Dialogo = Nothing
                f.BeginInvoke(d, f)
            ElseIf f.Name = Lascia Then
                If Not Finestre.Contains(f.Name) Then Finestre.Add(f.Name)
            Else
                Finestre.Add(f.Name)
                f.DialogResult = DialogResult.Cancel
            End If
        Next
    End Sub

    ''' <summary>Pumps messages until the condition holds or the time is up.</summary>
    Friend Function Attendi(ByVal condizione As Func(Of Boolean), Optional ByVal ms As Integer = 10000) As Boolean
        Dim fine As Date = Now.AddMilliseconds(ms)
        While Not condizione()
            If Now > fine Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return True
    End Function

    Friend Function Campo(Of T)(ByVal o As Object, ByVal nome As String) As T
        Dim ty As Type = o.GetType()
        While ty IsNot Nothing
            Dim fi = ty.GetField(nome, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.IgnoreCase)
            If fi IsNot Nothing Then Return CType(fi.GetValue(o), T)
            Dim pi = ty.GetProperty(nome, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.IgnoreCase)
            If pi IsNot Nothing Then Return CType(pi.GetValue(o), T)
            ty = ty.BaseType
        End While
        Throw New MissingFieldException(o.GetType().Name, nome)
    End Function

    ''' <summary>A click on one of the form's controls, as the user gives it.</summary>
    Friend Sub Clic(ByVal finestra As Form, ByVal controllo As String)
        Clic(finestra, Campo(Of Control)(finestra, controllo))
    End Sub

    Friend Sub Clic(ByVal finestra As Form, ByVal c As Control)
        GetType(Control).GetMethod("InvokeOnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(finestra, {c, EventArgs.Empty})
    End Sub

    ''' <summary>A key typed into a text box (KeyPress, as a scanner or the keyboard sends it).</summary>
    Friend Sub Digita(ByVal finestra As Form, ByVal casella As String, ByVal testo As String)
        Dim t As TextBox = Campo(Of TextBox)(finestra, casella)
        t.Text = testo
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(t, {New KeyPressEventArgs(ChrW(Keys.Enter))})
    End Sub

    ''' <summary>The login dialog as Main shows it; the test drives it through Dialogo.</summary>
    Friend Function Accesso(ByVal guida As Action(Of Form)) As A005_LogForm
        Dim f As New A005_LogForm(True)
        Dialogo = guida
        f.ShowDialog()
        Return f
    End Function

    ''' <summary>Operator ADMIN (the database's first) chooses his name and types his password.</summary>
    Friend Sub Entra(ByVal f As Form, ByVal password As String)
        Dim lista As ListBox = Campo(Of ListBox)(f, "_lstNomeUtente")
        lista.SelectedIndex = lista.Items.IndexOf("ADMIN")
        Digita(f, "_txtPassword", password)
    End Sub

    ''' <summary>Logged in as ADMIN, the main window as Main opens it.</summary>
    Friend Function Principale() As A010_Principale
        Dim login = Accesso(Sub(f) Entra(f, "1234"))
        If login.DialogResult <> DialogResult.OK Then Throw New InvalidOperationException("login: " & String.Join(" | ", Messaggi))
        Dim w As New A010_Principale()
        w.Show()
        Application.DoEvents()
        Return w
    End Function
End Module
