Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports ElriTor

''' <summary>
''' ElriTor's jobs as its callers run them: settings and language from Retail's shipped files, the
''' message boxes, the trace log, the on-screen keyboard and the numeric keypads.
''' </summary>
Public Class ElriTorTests

    ' 006_Retail/src/, the main root Retail computes two folders above bin/Debug
    Private Shared ReadOnly MainRoot As String = Path.GetFullPath(Path.Combine(
        Path.GetDirectoryName(GetType(ElriTorTests).Assembly.Location), "..", "..", "..", "..", "006_Retail", "src")) & Path.DirectorySeparatorChar

    ''' <summary>
    ''' Looks up properties only, with case-sensitive names and no walk through base types. A name
    ''' that is not found makes GetProperty return Nothing, and the call then throws
    ''' NullReferenceException.
    ''' </summary>
    Private Shared Function Campo(Of T)(ByVal oggetto As Object, ByVal nome As String) As T
        ' a WithEvents field is a property over a hidden field
        Return CType(oggetto.GetType().GetProperty(nome, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(oggetto), T)
    End Function

    ' a click as the control's own Click event delivers it
    Private Shared Sub Clic(ByVal controllo As Control)
        ' Calls the protected OnClick directly, so Click is raised with no window handle or mouse
        ' input needed.
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(controllo, {EventArgs.Empty})
    End Sub

    Private Shared Function CartellaTemp() As String
        ' Each call gets a new folder with a 32-hex-digit GUID name. It ends with a separator
        ' because callers append file names directly.
        Dim p = Path.Combine(Path.GetTempPath(), "elritor-" & Guid.NewGuid.ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(p)
        Return p
    End Function

    <Fact>
    Public Sub SettingsAndLanguageLoadFromRetailConfigs()
        ' AppParameters reads ..\..\Configs\Impostazioni.xml from the run folder bin/Debug
        Dim runDir = Path.Combine(MainRoot, "bin", "Debug")
        Directory.CreateDirectory(runDir)
        Dim prima = Environment.CurrentDirectory
        ' The current directory is process-wide, so it is restored in Finally to leave other tests
        ' unaffected.
        Environment.CurrentDirectory = runDir
        Try
            AppParameters.Initialize()
        Finally
            Environment.CurrentDirectory = prima
        End Try
        Assert.True(AppParameters.Inizializzato)
        Assert.Equal("127.0.0.1", AppParameters.Server)
        ' The default connection string carries the configured database, while the ResVenIxnedor
        ' one names IxnedorDb.
        Assert.Contains("DATABASE=" & AppParameters.Database & ";", GestioneDB.getStringConnection())
        Assert.Contains("DATABASE=IxnedorDb;", GestioneDB.getStringConnection(Values.Applicativo.ResVenIxnedor))

        ' The main root is set before the globals are initialised, and the error root is then
        ' expected to sit under it.
        _VG_mainRoot = MainRoot
        InizializzaVariabiliGlobali(MainRoot & "Configs" & Path.DirectorySeparatorChar & "Impostazioni.xml")
        Assert.True(_VG_inizializzazioneAvvenuta)
        Assert.Equal(MainRoot, _VG_errRoot.Substring(0, MainRoot.Length))
        ' ElriTor's own keys each with its own text; a missing key reads "W.M."
        Dim titoli = {_DG("99990001"), _DG("99990002"), _DG("99990003")}
        Assert.DoesNotContain("W.M.", titoli)
        Assert.Equal(3, titoli.Distinct().Count())
        Assert.NotEqual("W.M.", _DG("88880505"))
        Assert.Equal("W.M.", _DG("00000000"))
    End Sub

    ' Opens a message through the given call and, from a timer inside its modal loop, reads the
    ' dialog and presses the named button.
    Private Shared Function Dialogo(ByVal mostra As Action, ByVal pulsante As String) As String
        ' Stays Nothing if no message box appears before mostra returns.
        Dim letto As String = Nothing
        ' The timer ticks on this thread inside the dialog's modal loop. It stops at the first box
        ' it finds, so it reads and clicks only once, and Using disposes it after mostra returns.
        Using t As New Timer With {.Interval = 200}
            AddHandler t.Tick, Sub()
                                   Dim f = Application.OpenForms.OfType(Of VisoreMessaggi)().FirstOrDefault()
                                   If f Is Nothing Then Return
                                   t.Stop()
                                   letto = Campo(Of Label)(f, "_lblMessaggio").Text
                                   Clic(Campo(Of Button)(f, pulsante))
                               End Sub
            t.Start()
            mostra()
        End Using
        Return letto
    End Function

    <Fact>
    Public Sub MessageBoxesOpenAndClose()
        ' A fresh error root, so the final Trace.log check sees only what this test traced.
        _VG_errRoot = CartellaTemp()
        Assert.Equal("informazione", Dialogo(Sub() MSG_INFO("informazione"), "_btnInvio"))
        Assert.Equal("errore", Dialogo(Sub() MSG_ERR("errore"), "_btnInvio"))
        Dim risposta As Boolean = False
        Assert.Equal("domanda?", Dialogo(Sub() risposta = MSG_QUESTION("domanda?"), "_btnInvio"))
        Assert.True(risposta)
        ' Cancel makes MSG_QUESTION return False; the read text is not checked here.
        Dialogo(Sub() risposta = MSG_QUESTION("domanda?"), "_btnCancella")
        Assert.False(risposta)
        ' the dialogs' images load: no error was traced while building them
        Assert.False(File.Exists(_VG_errRoot & "Trace.log"))
    End Sub

    <Fact>
    Public Sub TraceErrAppendsToTraceLog()
        ' This subfolder is not created here. The test still expects Trace.log in it after the two
        ' TraceErr calls.
        Dim cartella = CartellaTemp() & "log" & Path.DirectorySeparatorChar
        Dim ex As Exception
        Try
            Throw New InvalidOperationException("guasto di prova")
        Catch e As Exception
            ex = e
        End Try
        Assert.Equal("guasto di prova", TraceErr(ex, cartella))
        ' In DEBUG mode with a detail, the returned text contains the message rather than being
        ' just the message.
        Assert.Contains("guasto di prova", TraceErr(ex, cartella, , "dettaglio", Values.ErrorMode.DEBUG))
        Dim testo = File.ReadAllText(cartella & "Trace.log")
        ' Counts occurrences from the length lost by removing the phrase. A result of 2 means each
        ' call wrote the message once.
        Assert.Equal(2, (testo.Length - testo.Replace("guasto di prova", "").Length) \ "guasto di prova".Length)
        Assert.Contains("dettaglio", testo)
    End Sub

    <Fact>
    Public Sub KeyboardRaisesKeysEscAndTab()
        Using k As New TastieraAlfanumerica()
            Dim testo As String = ""
            Dim speciali As New List(Of TastieraAlfanumerica.SPECIAL_KEYS)
            AddHandler k.KeyClick, Sub(s) testo &= s
            AddHandler k.SpecialKeyClick, Sub(t) speciali.Add(t)
            Dim tasto = Function(n As String) Campo(Of Control)(k, "_Key_" & n)

            ' Keys are found by their numbered field names. Shift applies to one letter only, so
            ' q, Shift, q, q gives "qQq".
            Clic(tasto("017"))          ' q
            Clic(tasto("043"))          ' Shift: one upper-case letter, then released
            Clic(tasto("017"))
            Clic(tasto("017"))
            Clic(tasto("061"))          ' space
            Clic(tasto("053"))          ' . :
            Assert.Equal("qQq .", testo)

            ' Shift raises its own SHIFTSX event. Shift followed by Tab raises TABBACK instead of
            ' TAB.
            Clic(tasto("016"))          ' Tab
            Clic(tasto("043"))
            Clic(tasto("016"))          ' Shift+Tab
            Clic(tasto("001"))          ' Esc
            Assert.Equal({TastieraAlfanumerica.SPECIAL_KEYS.SHIFTSX, TastieraAlfanumerica.SPECIAL_KEYS.TAB, TastieraAlfanumerica.SPECIAL_KEYS.SHIFTSX,
                          TastieraAlfanumerica.SPECIAL_KEYS.TABBACK, TastieraAlfanumerica.SPECIAL_KEYS.ESC}, speciali.ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub NumericKeypadGivesBackTypedValue()
        _VG_errRoot = CartellaTemp()
        ' the keypad writes the decimal comma of the Italian culture it runs in
        Dim cultura = Threading.Thread.CurrentThread.CurrentCulture
        ' The culture is switched for the keypad and restored in Finally, since the setting
        ' belongs to the thread.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("it-IT")
        Try
            Using f As New TastierinoNumericoNEW(Nothing, "Quantità", 7, False, True, False, 2)
                Dim valore As Decimal = -1
                AddHandler f.valoreConfermato, Sub(v, perc, singolo) valore = v
                ' The keys 1, 2, point, 5 give 12.5.
                For Each b In {"_btn1", "_btn2", "_btnPunto", "_btn5"}
                    Clic(Campo(Of Button)(f, b))
                Next
                Clic(Campo(Of Button)(f, "_btnInvio"))
                Assert.Equal(12.5D, valore)
            End Using
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = cultura
        End Try
    End Sub

    <Fact>
    Public Sub NumericKeypadKeepsTheMinusOfANegativePrice()
        _VG_errRoot = CartellaTemp()
        Dim cultura = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("it-IT")
        Try
            ' a price typed with the moving decimal point, as the till asks for it, turned negative midway
            Using f As New TastierinoNumericoNEW(Nothing, "Prezzo", 0, True, True, False, 2, False, False, 0, False, True, True)
                Dim valore As Decimal = 0
                AddHandler f.valoreConfermato, Sub(v, perc, singolo) valore = v
                ' With a moving decimal point and two decimals, the digits 1, 2, 5 give 1.25. The
                ' minus pressed after the first digit must survive, so the result is -1.25.
                For Each b In {"_btn1", "_btnNegativo", "_btn2", "_btn5"}
                    Clic(Campo(Of Button)(f, b))
                Next
                Clic(Campo(Of Button)(f, "_btnInvio"))
                Assert.Equal(-1.25D, valore)
            End Using
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = cultura
        End Try
    End Sub

    <Fact>
    Public Sub PasswordKeypadGivesBackTypedDigits()
        _VG_errRoot = CartellaTemp()
        Using f As New TastierinoNumericoPWD(Nothing, "Password", "", 8, True)
            Dim pwd As String = Nothing
            AddHandler f.valoreConfermato, Sub(p) pwd = p
            For Each b In {"_btn4", "_btn0", "_btn2"}
                Clic(Campo(Of Button)(f, b))
            Next
            Clic(Campo(Of Button)(f, "_btnInvio"))
            ' The digits come back as the string typed, in the order pressed.
            Assert.Equal("402", pwd)
        End Using
    End Sub

    <Fact>
    Public Sub WriteToAMissingFolderThrows()
        ' the open is retried only while the file is in use: a missing folder is an error to the caller
        Dim cartella = CartellaTemp() & "manca" & Path.DirectorySeparatorChar
        ' The write is expected to surface DirectoryNotFoundException to the caller.
        Assert.Throws(Of DirectoryNotFoundException)(Sub() ScriviFile(cartella, "riga.txt", "riga"))
    End Sub

    <Fact>
    Public Sub TouchPanelWithBackgroundShrinksToNothingAndBack()
        ' Passes if shrinking to zero height and growing back with a background set throws
        ' nothing.
        Using p As New PanelTouch With {.Size = New Drawing.Size(120, 160)}
            p.SETBACKGROUND(New Drawing.Bitmap(12, 16))
            p.Height = 0
            p.Height = 160
        End Using
    End Sub

    <Fact>
    Public Sub SerialSendWithReplyCheckFailsWhenTheDeviceNeverAnswers()
        ' the serial peer as a banknote reader with no note in it: it takes the bytes and sends nothing
        Dim porta = Path.Combine(Environment.CurrentDirectory, "COM47")
        ' Starts the serial peer on a file named COM47 in the current folder.
        Dim periferica = Process.Start(New ProcessStartInfo(Path.Combine(MainRoot, "..", "..", "stubs", "serial", "bin", "serialpeer"), "photoeuro3 " & porta) With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        Try
            ' Waits for the peer's first output line before opening the port.
            periferica.StandardOutput.ReadLine()
            GestioneComunicazioneSeriale.settaComunicazione("COM47", 9600, 0, 8, 1)
            GestioneComunicazioneSeriale.apriComunicazione()
            Dim errore As Exception = Nothing
            ' Sends on a background thread, so a send that never returns fails the 10-second Join
            ' instead of hanging the run or keeping the process alive.
            Dim invio As New Threading.Thread(Sub()
                                                  Try
                                                      GestioneComunicazioneSeriale.invioDati("Kc", True)
                                                  Catch ex As Exception
                                                      errore = ex
                                                  End Try
                                              End Sub) With {.IsBackground = True}
            invio.Start()
            Assert.True(invio.Join(10000), "the send is still waiting for a reply")
            ' With no reply from the peer, the reply check must end in TimeoutException.
            Assert.IsType(Of TimeoutException)(errore)
        Finally
            ' The port is closed before the peer is killed, and the port file and its log are
            ' deleted even when an assert fails.
            GestioneComunicazioneSeriale.chiudiComunicazione()
            periferica.Kill()
            periferica.WaitForExit()
            File.Delete(porta)
            File.Delete(porta & ".log")
        End Try
    End Sub

    <Fact>
    Public Sub CheckedTextButtonDrawsItsPictureUnderTheCaption()
        Using b As New PictureBoxPlusCheckedTextTimer With {.Size = New Drawing.Size(40, 40), .Image = New Drawing.Bitmap(40, 40), .A8_TESTO = "1"}
            Using g = Drawing.Graphics.FromImage(b.Image)
                g.Clear(Drawing.Color.Red)
            End Using
            Using foto As New Drawing.Bitmap(40, 40)
                b.DrawToBitmap(foto, New Drawing.Rectangle(0, 0, 40, 40))
                ' Pixel (1,1) is away from the caption, so it should show the red picture.
                Assert.Equal(Drawing.Color.Red.ToArgb(), foto.GetPixel(1, 1).ToArgb())
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ResizerTakesAFormWithAPlainDataGrid()
        Using f As New Form With {.Size = New Drawing.Size(400, 300)}
            f.Controls.Add(New DataGrid With {.Name = "griglia"})
            Dim r As New GestioneRidimensionamentoForm(f, 1024, 768, 0, 0, 0, 0, False, 400, 300)
            ' The form width is scaled by screen width over 1024, e.g. 400 × 1920 / 1024 = 750 on
            ' a 1920-pixel screen.
            Assert.Equal(CInt(Screen.PrimaryScreen.Bounds.Width * 400 / 1024), f.Width)
        End Using
    End Sub

    <Fact>
    Public Sub CheckedTextButtonReleasedOffItGivesNoLongClick()
        Using b As New PictureBoxPlusCheckedTextTimer With {.LONGCLICK = 20}
            Dim clic As Boolean = False
            AddHandler b.ClickPlus, Sub(s, e, lungo) clic = True
            ' pressed, then released off the control: no Click follows
            Dim fuori As New MouseEventArgs(MouseButtons.Left, 1, 200, 5, 0)
            GetType(Control).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(b, {fuori})
            GetType(Control).GetMethod("OnMouseUp", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(b, {fuori})
            ' Pumps messages for 300 ms, well past LONGCLICK's 20 ms, so any long-click timer
            ' would have fired by then.
            Dim fine = Now.AddMilliseconds(300)
            Do While Now < fine
                Application.DoEvents()
            Loop
            Assert.False(clic)
        End Using
    End Sub

End Class
