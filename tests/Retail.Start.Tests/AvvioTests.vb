Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ElriTor
Imports Xunit

''' <summary>
''' Retail's start as Main runs it (the licence gate with no key: Attivazione.vb), behind the gate the
''' splash, the operator login, the main window with its sections and tiles, the periodic licence
''' check and the logout, against the SQL Server stand-in and the licence-service stand-in.
''' </summary>
Public Class AvvioTests
    Implements IDisposable

    Private _principale As A010_Principale

    Public Sub New()
        Banco.Prepara()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposing (not closing) the main window: its FormClosing ends the process.
        If _principale IsNot Nothing Then _principale.Dispose()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
    End Sub

    <Fact>
    Public Sub Splash_SiMostraESiChiudeDaSolo()
        Banco.Lascia = "SplashScreen"
        Dim sf As New A003_SplashScreen(AppParameters.Proprietario, "", "", False)
        Dim inizio As Date = Now
        sf.ShowDialog()

        Assert.Contains("SplashScreen", Banco.Finestre)
        Assert.InRange((Now - inizio).TotalSeconds, 4, 20)
        Assert.Equal(_DG("00600507") & AppParameters.Proprietario, Banco.Campo(Of Label)(sf, "_lblCliente").Text)
        sf.Dispose()
    End Sub

    <Fact>
    Public Sub Login_ElencaGliOperatoriEEntraConLaPassword()
        Dim elenco As New List(Of String)
        Dim f = Banco.Accesso(Sub(d)
                                  elenco.AddRange(Banco.Campo(Of ListBox)(d, "_lstNomeUtente").Items.Cast(Of Object).Select(Function(x) x.ToString()))
                                  Banco.Entra(d, "1234")
                              End Sub)

        Assert.Contains("ADMIN", elenco)
        Assert.Equal(DialogResult.OK, f.DialogResult)
        Assert.True(_VG_UTENTE_connesso)
        Assert.Equal("OPE0000000000001", _VG_UTENTE_codice)
        Assert.True(_VG_UTENTE_permessi.MAIN_VENDITA)
        Assert.Empty(Banco.Messaggi)
    End Sub

    <Fact>
    Public Sub Login_PasswordErrataRifiutata()
        Banco.Lascia = "A005_LogForm"
        Dim rimasta As Boolean
        Dim f = Banco.Accesso(Sub(d)
                                  Banco.Entra(d, "9999")
                                  rimasta = d.Visible AndAlso d.DialogResult = DialogResult.None
                                  d.Close()
                              End Sub)

        Assert.True(rimasta)
        Assert.NotEqual(DialogResult.OK, f.DialogResult)
        Assert.Contains(PASSWORD_UTENTE_NON_CORRETTA, Banco.Messaggi)
        Assert.False(_VG_UTENTE_connesso)
    End Sub

    <Fact>
    Public Sub Login_ConIlBadge()
        Dim f = Banco.Accesso(Sub(d) Banco.Digita(d, "_txtBarcode", "0000000000001"))

        Assert.Equal(DialogResult.OK, f.DialogResult)
        Assert.Equal("OPE0000000000001", _VG_UTENTE_codice)
        Assert.Empty(Banco.Messaggi)
    End Sub

    ''' <summary>
    ''' Each section of the main window, reached by its buttons, and each of its tiles: the tile
    ''' opens its form (code=Name), or refuses with the module not bought (code=-). The main window's
    ''' own licence check ticks after a minute, so each section takes its own window.
    ''' </summary>
    <Theory>
    <InlineData("_pbp_X01", "A01=A020_SituazioneArticoli A04=A021_SettoriGruppiCategorie A05=A022_Listini A06=A023_Operatori A08=A024_TipologieOperatori A09=A045_AnagraficheVarianti")>
    <InlineData("_pbp_X01 A02", "B01=A030_ArticoliAnagrafica B02=A031_Multifornitori B03=- B04=A033_GestioneBarcodes B05=A034_Marche")>
    <InlineData("_pbp_X01 A03", "C01=A040_Fornitori C02=A041_Clienti C03=A042_TipologieClienti C04=A044_Vettori C05=-")>
    <InlineData("_pbp_X01 A10", "D01=A060_Banche D02=A061_Pagamenti D03=A062_Valute D04=A063_Turni D05=A064_Comuni")>
    <InlineData("_pbp_X01 A07", "E01=- E02=- E03=- E04=-")>
    <InlineData("_pbp_X03", "G01=A080_DispositiviStampa G03=A082_ImpostazioniTouch G04=A083_ImpronteBiometriche G05=A084_StampaCards G06=A085_AggiornamentoTabacchi G07=A140_Impostazioni")>
    <InlineData("_pbp_X04", "H01=A130_Documentistica H02=A110_Ordini H03=A131_FatturazioneDifferita H04=A111_OrdiniRicevuti H05=- H06=A115_OrdiniCreazioneInterni H07=A186_FatturazioneAutomatica H08=A185_OrdiniFast")>
    <InlineData("_pbp_X05", "I01=A090_StampeAnagrafiche I02=A091_StampeStatistiche")>
    Public Sub FinestraPrincipale_OgniTesseraApreLaSuaFinestra(ByVal percorso As String, ByVal tessere As String)
        _principale = Banco.Principale()
        Assert.True(_principale.Visible)
        Assert.Equal(A010_Principale.StatiPanDin.VENDITA, _principale._statoPannelloDinamico)
        Assert.Empty(Banco.Messaggi)
        Vai(percorso)

        Dim esiti As New List(Of String)
        For Each voce In tessere.Split(" "c)
            Dim codice = voce.Split("="c)(0)
            Dim prima = Application.OpenForms.Cast(Of Form)().ToList()
            Banco.Messaggi.Clear()
            Banco.Finestre.Clear()
            ' a form that closes the section (A090) leaves it to be reached again
            If Tessera(codice) Is Nothing Then Vai(percorso)
            Banco.Clic(_principale, Tessera(codice))
            Banco.Attendi(Function() False, 300)
            Dim aperte = Application.OpenForms.Cast(Of Form)().Except(prima).Where(Function(f) Not TypeOf f Is VisoreMessaggi).ToList()
            Dim nomi = Banco.Finestre.Concat(aperte.Select(Function(f) f.Name)).Distinct().ToList()
            If nomi.Count = 0 AndAlso Banco.Messaggi.Contains(FUNZIONALITA_NON_PRESENTE) Then nomi.Add("-")
            esiti.Add(codice & "=" & String.Join(",", nomi))
            For Each f In aperte
                f.Close()
                f.Dispose()
            Next
            Application.DoEvents()
        Next

        Assert.Equal(tessere, String.Join(" ", esiti))
    End Sub

    ''' <summary>The section reached by these buttons and tiles, clicked in turn.</summary>
    Private Sub Vai(ByVal percorso As String)
        For Each passo In percorso.Split(" "c)
            If passo.StartsWith("_") Then Banco.Clic(_principale, passo) Else Banco.Clic(_principale, Tessera(passo))
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>The tile of the current section that carries this code (Nothing: not shown).</summary>
    Private Function Tessera(ByVal codice As String) As PictureBoxPlus
        For i = 1 To 14
            Dim t = Banco.Campo(Of PictureBoxPlus)(_principale, "_pbp_S" & i.ToString("00"))
            If t.CODE = codice AndAlso t.Visible Then Return t
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub Logout_ELoginDiNuovo()
        _principale = Banco.Principale()
        Dim tipo As String = _VG_UTENTE_tipologia
        Banco.Dialogo = Sub(d)
                            Assert.False(_VG_UTENTE_connesso)
                            Banco.Entra(d, "1234")
                        End Sub
        Banco.Clic(_principale, "_pbp_X06")

        Assert.True(_VG_UTENTE_connesso)
        Assert.Equal(tipo, _VG_UTENTE_tipologia)
        Assert.Equal(A010_Principale.StatiPanDin.VENDITA, _principale._statoPannelloDinamico)
        Assert.True(_principale.Visible)
    End Sub

    ''' <summary>
    ''' The main window's licence check every minute. With no key the program stops (message, trace,
    ''' End), so the check runs in a child test process and this one reads what it left.
    ''' </summary>
    <Fact>
    Public Sub ControlloLicenzaPeriodico_SenzaChiaveChiudeIlProgramma()
        Dim esito As String = Environment.GetEnvironmentVariable("RETAIL_TEST_FIGLIO")
        If esito IsNot Nothing Then
            _principale = Banco.Principale()
            Dim timer = Banco.Campo(Of Timer)(_principale, "_timerShareware")
            File.WriteAllText(esito, timer.Enabled & " " & timer.Interval & vbLf)
            Banco.AlMessaggio = Sub(m) File.AppendAllText(esito, m.Replace(vbCr, " ").Replace(vbLf, " ") & vbLf)
            ' the tick, as the timer raises it after its minute
            _principale.GetType().GetMethod("CONTROLLO_ATTIVAZIONE", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(_principale, {timer, EventArgs.Empty})
            File.AppendAllText(esito, "ancora in esecuzione" & vbLf)
            Return
        End If

        Dim uscita As String = Path.GetTempFileName()
        Dim metodo = MethodBase.GetCurrentMethod()
        Dim psi As New ProcessStartInfo("mono", """" & Environment.GetCommandLineArgs()(0) & """ """ & GetType(AvvioTests).Assembly.Location &
                                        """ -noshadow -method " & metodo.DeclaringType.FullName & "." & metodo.Name) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        psi.EnvironmentVariables("RETAIL_TEST_FIGLIO") = uscita
        Using p = Process.Start(psi)
            p.BeginOutputReadLine()
            p.BeginErrorReadLine()
            ' Under the test runner Mono may not finish the End (its worker threads): the child is
            ' stopped once it has shown the message and started closing.
            Dim fine As Date = Now.AddSeconds(90)
            While Not p.WaitForExit(500) AndAlso Now < fine AndAlso Not File.ReadAllText(uscita).Contains("Chiudere")
            End While
            If Not p.WaitForExit(5000) Then p.Kill()
        End Using
        Dim righe = File.ReadAllLines(uscita)
        File.Delete(uscita)

        Assert.Equal("True 60000", righe(0))
        ' the licence message, then the closing of the main window that Application.Exit starts
        Assert.Equal({_DG("00400571") & " " & _DG("00400572"), "Chiudere l'applicazione?"}, righe.Skip(1).ToArray())
        Assert.EndsWith("Rapporto_Guardia.CONTATORE_NON_VALIDO", File.ReadAllLines(_VG_errRoot & "Trace.log").Last(Function(l) l.Contains("Rapporto_Guardia")).Trim())
    End Sub
End Class
