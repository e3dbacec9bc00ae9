Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ElriTor
Imports Xunit

''' <summary>
''' The SafePay cash recycler switched on (as Impostazioni.xml's SafePay_state sets it) with the
''' CCC stand-in attached: its folder $SAFEPAY_DIR holds the stock ("cassa") and the cash a
''' customer puts in ("inserito"). Login through A005, the maintenance windows B041/B042 from the
''' main window's X12, and a bill closed in cash at the till.
''' </summary>
Public Class SafePayTests
    Implements IDisposable

    Private ReadOnly _cartella As String = Path.Combine(Path.GetTempPath(), "safepay-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly _importi As New Queue(Of String)
    Private ReadOnly _tastierino As New Timer With {.Interval = 50}
    Private _principale As A010_Principale

    Public Sub New()
        Banco.Prepara()
        Directory.CreateDirectory(_cartella)
        Environment.SetEnvironmentVariable("SAFEPAY_DIR", _cartella)
        _VG_SafePay_state = True
        ' the amounts asked on the numeric keypad, typed in turn
        Banco.Lascia = "TastierinoNumericoNEW"
        AddHandler _tastierino.Tick, Sub()
                                         For Each f In Application.OpenForms.OfType(Of TastierinoNumericoNEW)().ToList()
                                             If Not f.Visible OrElse _importi.Count = 0 Then Continue For
                                             For Each c In _importi.Dequeue()
                                                 Banco.Clic(f, "_btn" & c)
                                             Next
                                             Banco.Clic(f, "_btnInvio")
                                         Next
                                     End Sub
        _tastierino.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _tastierino.Dispose()
        If _principale IsNot Nothing Then _principale.Dispose()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        _VG_SafePay_state = False
        _VG_SafePay_diagnostic = 0
        Environment.SetEnvironmentVariable("SAFEPAY_DIR", Nothing)
        Directory.Delete(_cartella, True)
    End Sub

    Private Function Stato(ByVal nome As String) As String
        Dim f As String = Path.Combine(_cartella, nome)
        Return If(File.Exists(f), File.ReadAllText(f).Trim(), "")
    End Function

    Private Sub Metti(ByVal nome As String, ByVal pezzi As String)
        File.WriteAllText(Path.Combine(_cartella, nome), pezzi)
    End Sub

    <Fact>
    Public Sub X12_CaricoPrelievoTrasferimentoECambioControllato()
        Metti("cassa", "200:10;2000:1")
        _principale = Banco.Principale()
        Assert.Equal(3, _VG_SafePay_diagnostic)

        Dim esiti As New List(Of String)
        Banco.Dialogo = Sub(f)
                            ' a customer's 10 and 5 euro notes, loaded
                            Metti("inserito", "1000:1,500:1")
                            Banco.Clic(f, "_btnCARICOSafePay")
                            esiti.Add(Stato("cassa"))
                            ' 60 euro: more than the stock; 5 euro: the stock can make it; 1 euro
                            ' out of 2 euro coins: the recycler can't give it back
                            _importi.Enqueue("60") : Banco.Clic(f, "_btnPRELIEVOSafePay")
                            _importi.Enqueue("5") : Banco.Clic(f, "_btnPRELIEVOSafePay")
                            _importi.Enqueue("1") : Banco.Clic(f, "_btnUSCITACONTANTE")
                            esiti.Add(Stato("cassa"))
                            Banco.Clic(f, "_btn_CCC_NoteTransfer")
                            esiti.Add(Stato("cassa") & " | " & Stato("cassetta"))
                            f.Close()
                        End Sub
        Banco.Clic(_principale, "_pbp_X12")
        Assert.Equal({"200:10;500:1,1000:1,2000:1", "200:10;1000:1,2000:1", "200:10 | 1000:1,2000:1"}, esiti)
        Assert.Equal({"Deposito riuscito", "Importo non disponibile.", "Emissione riuscita", "Errore FFFFFFFB"}, Banco.Messaggi)

        ' a long press: the controlled change, three 2 euro coins
        Banco.Messaggi.Clear()
        Banco.Dialogo = Sub(f)
                            For i = 1 To 3
                                Banco.Clic(f, "_btnADD_2E")
                            Next
                            Banco.Clic(f, "_btnEmetti")
                            f.Close()
                        End Sub
        GetType(PictureBoxPlusTimer).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Banco.Campo(Of PictureBoxPlusTimer)(_principale, "_pbp_X12"), {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
        Assert.True(Banco.Attendi(Function() Banco.Messaggi.Count > 0))
        Assert.Equal({"Emissione riuscita"}, Banco.Messaggi)
        Assert.Equal("200:7", Stato("cassa"))
    End Sub

    ''' <summary>B041's TOTALI: the recycler's count, with its currency in brackets, shown in B042.</summary>
    <Fact>
    Public Sub X12_Totali_OgniTaglioDelConteggio()
        Metti("cassa", "50:4,200:5;500:2")
        _principale = Banco.Principale()
        Dim visto As String = ""
        Banco.Lascia = "B042_DispositivoSafePayChange"
        Banco.Dialogo = Sub(f)
                            ' B042 read from its own modal loop, then closed
                            f.BeginInvoke(Sub()
                                              Dim g = Application.OpenForms.OfType(Of B042_DispositivoSafePayChange)().Single()
                                              visto = Banco.Campo(Of Label)(g, "_lbl_50C").Text & " " & Banco.Campo(Of Label)(g, "_lblTotale").Text
                                              g.Close()
                                          End Sub)
                            Banco.Clic(f, "_btn_CCC_GetCashCount")
                            f.Close()
                        End Sub
        Banco.Clic(_principale, "_pbp_X12")
        Assert.Equal("x4 22,00", visto)
    End Sub

    <Fact>
    Public Sub Cassa_ChiusuraInContanti_IlRiciclatorePrendeIlDepositoEDaIlResto()
        Metti("cassa", "50:4,200:5;500:2")
        Esegui("DELETE FROM CONTISCONTRINO WHERE CODPOSTAZIONE = @p", "@p", AppParameters.Postazione)
        Esegui("DELETE FROM ARTICOLI WHERE CODICE = @c", "@c", "SAFE00000000001")
        Esegui("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, CODEBARCODE, PREZZOVENDITA) VALUES (@c, @d, @b, 3.5)",
               "@c", "SAFE00000000001", "@d", "PANE", "@b", "8009876543210")
        ' the till's default payment, CONTANTE of the database, is the cash it hands to the recycler (its code ends in A012)
        Dim stampante As String = Path.Combine(_cartella, "stampante") & "/"
        Directory.CreateDirectory(stampante)
        Esegui("INSERT INTO REGISTRATORI_POSTAZIONE (CODPOSTAZIONE, NOMEPORTA, DESCRIZIONE, FLUSSO, PERCORSO, REGDEFAULT) VALUES (@p, 'COM1', 'OLIVETTI PRT 100F', 'HARDWARE', @s, 1)",
               "@p", AppParameters.Postazione, "@s", stampante)
        Try
            _principale = Banco.Principale()
            Dim cassa = Banco.Campo(Of A012_Scontrino)(_principale, "A012_Scontrino1")
            Tasto(cassa, "8009876543210")
            Tasto(cassa, "8009876543210")
            ' 7.00 to pay, 5.00 put in: refused
            Metti("inserito", "500:1")
            Tasto(cassa, "TOT")
            Assert.Equal({"Deposito insufficente."}, Banco.Messaggi)
            ' 20.00 put in: taken, 13.00 given back from what the stock holds
            Banco.Messaggi.Clear()
            Metti("inserito", "2000:1")
            Tasto(cassa, "TOT")
            Assert.Equal({"SafePay" & vbCrLf & "Erogati (0): 13.00 EUR"}, Banco.Messaggi)
        Finally
            Esegui("DELETE FROM REGISTRATORI_POSTAZIONE WHERE CODPOSTAZIONE = @p AND PERCORSO = @s", "@p", AppParameters.Postazione, "@s", stampante)
        End Try
        Assert.Equal("50:2,200:4;2000:1", Stato("cassa"))
        Assert.Equal("", Stato("inserito"))
        Dim codice = CStr(Esegui("SELECT CODICE FROM SCONTRINI ORDER BY DATA DESC, CODICE DESC LIMIT 1"))
        Assert.Equal("7.00 0CASSA012", CStr(Esegui("SELECT CONCAT(CAST(TOTALE AS DECIMAL(9,2)), ' ', CODPAGAMENTO) FROM SCONTRINI WHERE CODICE = @c", "@c", codice)))
    End Sub

    ''' <summary>Text typed into the till's code box and Enter, as the scanner sends it.</summary>
    Private Shared Sub Tasto(ByVal cassa As A012_Scontrino, ByVal testo As String)
        Dim t As TextBox = Banco.Campo(Of TextBox)(cassa, "_txtCodArticolo")
        t.Text = testo
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(t, {New KeyPressEventArgs(ChrW(Keys.Enter))})
        Application.DoEvents()
    End Sub

    Private Shared Function Esegui(ByVal sql As String, ByVal ParamArray valori() As Object) As Object
        Using cn As New SqlConnection(GestioneDB.getStringConnection(Values.Applicativo.Retail)), cmd As New SqlCommand(sql, cn)
            For i = 0 To valori.Length - 1 Step 2
                cmd.Parameters.AddWithValue(CStr(valori(i)), valori(i + 1))
            Next
            cn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function
End Class
