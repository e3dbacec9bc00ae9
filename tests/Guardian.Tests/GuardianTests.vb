Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ElriTor
' The test namespace Guardian.Tests hides the module's name, hence the alias.
Imports G = ElriTor.GUARDIAN
Imports Xunit

Public Class GuardianTests

    ' As Libreria_Impostazioni sets it up and MainModule.Main checks it: no key, not activated.
    <Fact>
    Public Sub SenzaChiave_ProdottoNonAttivato()
        Dim cartella As String = Path.Combine(Path.GetTempPath(), "License_" & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(cartella)
        G._PathFileAttivazione = cartella
        G._PathFileTrace = cartella
        G._SerialeMode = 0
        G._AggiornaContatore = True

        Assert.False(G.CTRL_KEYATT("01234567890"))
        Assert.Equal(G.Rapporto_Guardia.CONTATORE_NON_VALIDO, G.PASSAGGIO_GUARDIA())
        Assert.Equal(G.Versioni.NONE, G._Versione)
        Assert.False(G._Mod_RISTORANTE)
        Assert.Equal(-1L, G._TempoResiduo)
        Assert.True(File.Exists(cartella & "Trace.log"))
        Assert.Empty(Directory.GetFiles(cartella, "*.kcr"))
    End Sub

    ' The numeric fields of the request and key files: A002 packs the VAT number, the key's are
    ' read back as a leading digit and the number, one byte a character (A002's 44-character code).
    <Fact>
    Public Sub CampiNumerici_AndataERitorno()
        Dim leggi = GetType(G).GetMethod("DecodificaStringa", BindingFlags.NonPublic Or BindingFlags.Static)
        For Each n In {"01234567890", "31122026", "7"}
            Dim campo As String = G.CodificaNumero(n)
            Assert.Equal((n.Length + 2) \ 2, campo.Length)
            Assert.All(campo, Sub(c) Assert.InRange(AscW(c), 1, 127))
            Assert.Equal("1" & n, leggi.Invoke(Nothing, {campo}))
        Next
    End Sub

End Class

Public Class PictureBoxPlusTimerTests

    Private Const WM_LBUTTONDOWN As Integer = &H201
    Private Const WM_LBUTTONUP As Integer = &H202

    Private Class Tasto
        Inherits PictureBoxPlusTimer
        Public Sub Invia(ByVal msg As Integer)
            Dim m As Message = Message.Create(Me.Handle, msg, New IntPtr(1), New IntPtr((5 << 16) Or 5))
            Me.WndProc(m)
        End Sub
    End Class

    Private Shared Sub Attendi(ByVal ms As Integer)
        Dim sw As Stopwatch = Stopwatch.StartNew()
        While sw.ElapsedMilliseconds < ms
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        End While
    End Sub

    ' The main window's tiles (A010 _pbp_T08_Timer, _pbp_T11_Timer): a short press is one
    ' action, a press held LONGCLICK ms another, and its release adds nothing.
    <Fact>
    Public Sub ClickPlus_BreveELungo()
        Using f As New Form()
            Dim t As New Tasto With {.Size = New Size(40, 40), .LONGCLICK = 150}
            f.Controls.Add(t)
            f.Show()
            Dim clic As New List(Of Boolean)
            AddHandler t.ClickPlus, Sub(s, e, longClick) clic.Add(longClick)

            t.Invia(WM_LBUTTONDOWN)
            Attendi(20)
            t.Invia(WM_LBUTTONUP)
            Attendi(300)
            Assert.Equal(New Boolean() {False}, clic.ToArray())

            clic.Clear()
            t.Invia(WM_LBUTTONDOWN)
            Attendi(400)
            Assert.Equal(New Boolean() {True}, clic.ToArray())
            t.Invia(WM_LBUTTONUP)
            Attendi(50)
            Assert.Equal(New Boolean() {True}, clic.ToArray())
        End Using
    End Sub

End Class

Public Class PictureBoxPlusCheckedTests

    Private Class Tasto
        Inherits PictureBoxPlusChecked
        Public Sub Clic()
            WndProc(Message.Create(Me.Handle, &H201, New IntPtr(1), New IntPtr((5 << 16) Or 5)))
            WndProc(Message.Create(Me.Handle, &H202, IntPtr.Zero, New IntPtr((5 << 16) Or 5)))
        End Sub
    End Class

    ' A010/A180's lock button (SHIFTMODE 1) reads its new state in its Click handler; A013's
    ' SHIFT and group buttons (SHIFTMODE 0) are set by their form only.
    <Fact>
    Public Sub Checked_SegueIlClicSoloConShiftMode1()
        Using f As New Form()
            Dim blocco As New Tasto With {.SHIFTMODE = 1}
            Dim gruppo As New Tasto With {.SHIFTMODE = 0}
            f.Controls.Add(blocco)
            f.Controls.Add(gruppo)
            f.Show()
            Dim letto As New List(Of Boolean)
            AddHandler blocco.Click, Sub(s, e) letto.Add(blocco.Checked)

            blocco.Clic()
            blocco.Clic()
            gruppo.Clic()
            Assert.Equal(New Boolean() {True, False}, letto.ToArray())
            Assert.False(gruppo.Checked)
        End Using
    End Sub

End Class
