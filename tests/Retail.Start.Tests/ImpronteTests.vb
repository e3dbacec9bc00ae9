Imports System.Data.SqlClient
Imports System.IO
Imports System.Windows.Forms
Imports ElriTor
Imports Xunit

''' <summary>
''' The fingerprint reader switched on (Impostazioni.xml's neurotecAttivo, with its SQLite file of
''' prints) and the scanner stand-in attached: each print put in $FSCANNER_DIR is a finger on the
''' scanner. Enrolment to a fidelity card in A083 and identification, in A083 and at the till.
''' </summary>
Public Class ImpronteTests
    Implements IDisposable

    Private ReadOnly _cartella As String = Path.Combine(Path.GetTempPath(), "impronte-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly _scanner As String = Path.Combine(_cartella, "scanner")
    Private _principale As A010_Principale

    Public Sub New()
        Banco.Prepara()
        Directory.CreateDirectory(_scanner)
        Environment.SetEnvironmentVariable("FSCANNER_DIR", _scanner)
        _VG_NEUROTEC_stato = True
        _VG_NEUROTEC_DBPath = _cartella
        _VG_NEUROTEC_DBFile = "impronte.db"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If _principale IsNot Nothing Then _principale.Dispose()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        _VG_NEUROTEC_stato = False
        Environment.SetEnvironmentVariable("FSCANNER_DIR", Nothing)
        Directory.Delete(_cartella, True)
    End Sub

    ''' <summary>A finger on the scanner: a grayscale image (binary PGM) of its own pattern.</summary>
    Private Sub Dito(ByVal dito As Integer)
        Dim pixel(63) As Byte
        For i = 0 To 63
            pixel(i) = CByte((i * 37 + dito * 101) Mod 256)
        Next
        Dim temp As String = Path.Combine(_cartella, "dito.pgm")
        Using s As New FileStream(temp, FileMode.Create)
            Dim testa = Text.Encoding.ASCII.GetBytes("P5" & vbLf & "8 8" & vbLf & "255" & vbLf)
            s.Write(testa, 0, testa.Length)
            s.Write(pixel, 0, pixel.Length)
        End Using
        File.Move(temp, Path.Combine(_scanner, Guid.NewGuid().ToString("N") & ".pgm"))
        Assert.True(Banco.Attendi(Function() Directory.GetFiles(_scanner).Length = 0), "the scanner took no image")
        Banco.Attendi(Function() False, 400)
    End Sub

    <Fact>
    Public Sub A083_IscrizioneAllaFidelityEIdentificazione_SconosciutaRifiutata()
        Esegui("DELETE FROM IMPRONTEBIOMETRICHE")
        Esegui("DELETE FROM FIDELITY WHERE BARCODE = 'PAY000777'")
        Esegui("INSERT INTO FIDELITY (CODICE, BARCODE) VALUES ('FIDIMP0000000001', 'PAY000777')")
        _principale = Banco.Principale()
        _principale.OPEN_ImpronteBiometriche()
        Dim a083 = Application.OpenForms.OfType(Of A083_ImpronteBiometriche)().Single()
        Dim id = Banco.Campo(Of Label)(a083, "_txtIDImpronta")

        ' a new print: the operator confirms it, it gets the first id and is linked to the card
        Dito(1)
        Assert.Equal({_DG("00400504")}, Banco.Messaggi)
        Assert.Equal("1", id.Text)
        Banco.Campo(Of TextBox)(a083, "_txtDenominazione").Text = "MARIO ROSSI"
        Banco.Campo(Of ComboBox)(a083, "_cmbCodiceFidelity").Text = "PAY000777"
        Banco.Campo(Of TextBox)(a083, "_txtMovimentoMassimo").Text = "40"
        Banco.Campo(Of TextBox)(a083, "_txtMovimentoCorrente").Text = "45"
        Banco.Clic(a083, "_bnInserisce")
        Assert.Equal("MARIO ROSSI PAY000777", CStr(Esegui("SELECT CONCAT(DENOMINAZIONE, ' ', FIDELITY) FROM IMPRONTEBIOMETRICHE WHERE IDIMPRONTA = 1")))

        ' another print, refused by the operator: it stays unknown
        Banco.Messaggi.Clear()
        Banco.RispostaDomanda = DialogResult.Cancel
        Dito(2)
        Dito(2)
        Assert.Equal({_DG("00400504"), _DG("00400504")}, Banco.Messaggi)
        ' the enrolled print is recognised
        id.Text = ""
        Dito(1)
        Assert.Equal("1", id.Text)
        Assert.Equal(2, Banco.Messaggi.Count)

        ' at the till: recognised, but its card has gone past the print's limit (45 of 40)
        a083.Close()
        Application.DoEvents()
        Banco.Messaggi.Clear()
        Dito(1)
        Assert.Equal({_DG("09050505")}, Banco.Messaggi)
    End Sub

    Private Shared Function Esegui(ByVal sql As String) As Object
        Using cn As New SqlConnection(GestioneDB.getStringConnection(Values.Applicativo.Retail)), cmd As New SqlCommand(sql, cn)
            cn.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function
End Class
