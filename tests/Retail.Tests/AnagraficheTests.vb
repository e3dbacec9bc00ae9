Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports ElriTor
Imports Retail
Imports Xunit

''' <summary>
''' Retail's master-data forms (A030-A090) against the database of the SQL Server stand-in. Each
''' test sets up what Main sets up after the licence check and the login (run folder, settings,
''' operator), opens the form as its opener does and drives it through its own buttons. A timer
''' answers the message boxes with OK (yes) and keeps their texts.
''' </summary>
Public Class AnagraficheTests
    Implements IDisposable

    Private ReadOnly _messaggi As New List(Of String)
    Private ReadOnly _timer As Timer
    Private Shared _pronto As Boolean

    ''' <summary>Main's steps with the run folder 006_Retail/src/bin/Debug, once a run (the registry tests share it).</summary>
    Friend Shared Sub PreparaAmbiente()
        If Not _pronto Then
            Dim dir As New DirectoryInfo(Path.GetDirectoryName(GetType(AnagraficheTests).Assembly.Location))
            While Not Directory.Exists(Path.Combine(dir.FullName, "006_Retail"))
                dir = dir.Parent
            End While
            Dim run As String = Path.Combine(dir.FullName, "006_Retail", "src", "bin", "Debug")
            Environment.CurrentDirectory = run
            AppParameters.Initialize()
            Libreria_Impostazioni._VG_startupPath = run & "\"
            Libreria_Impostazioni._VG_mainRoot = Path.Combine(dir.FullName, "006_Retail", "src") & "\"
            Libreria_Impostazioni.InizializzaVariabiliGlobali(Libreria_Impostazioni._VG_mainRoot & "Configs\Impostazioni.xml")
            Libreria_Impostazioni._VG_UTENTE_codice = "OPE0000000000001"
            _pronto = True
        End If
    End Sub

    Public Sub New()
        PreparaAmbiente()
        _timer = New Timer With {.Interval = 50}
        AddHandler _timer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                        If f.Visible AndAlso f.Modal AndAlso TypeOf f Is VisoreMessaggi Then
                                            _messaggi.Add(CType(Campo(f, "_lblMessaggio"), Label).Text)
                                            f.DialogResult = DialogResult.OK
                                        End If
                                    Next
                                End Sub
        _timer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Dispose()
    End Sub

    Private Shared Function Campo(ByVal o As Object, ByVal nome As String) As Object
        Dim t As Type = o.GetType()
        While t IsNot Nothing
            Dim f = t.GetField(nome, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.IgnoreCase)
            If f IsNot Nothing Then Return f.GetValue(o)
            ' controls declared WithEvents are properties
            Dim p = t.GetProperty(nome, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.IgnoreCase)
            If p IsNot Nothing Then Return p.GetValue(o)
            t = t.BaseType
        End While
        Throw New MissingFieldException(o.GetType().Name, nome)
    End Function

    Private Shared Sub Scrivi(ByVal f As Form, ByVal controllo As String, ByVal testo As String)
        CType(Campo(f, controllo), Control).Text = testo
    End Sub

    ''' <summary>A click on one of the form's buttons, as the user gives it.</summary>
    Private Shared Sub Clic(ByVal f As Form, ByVal bottone As String)
        CType(Campo(f, bottone), Button).PerformClick()
        Application.DoEvents()
    End Sub

    Private Shared Function Valore(ByVal sql As String, ParamArray valori() As Object) As Object
        Return RegistriTests.Valore(sql, valori)
    End Function

    Private Shared Function Unico(ByVal prefisso As String) As String
        Return prefisso & " " & Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
    End Function

    ''' <summary>
    ''' Articles (B01): a new article is saved with its barcode; a second article with the same
    ''' barcode is refused and not saved.
    ''' </summary>
    <Fact>
    Public Sub Articoli_UnCodiceABarreGiaUsatoNonSiRegistraDueVolte()
        Dim marca = Unico("M"), categoria = Unico("C"), fornitore = Unico("F"), barcode = "80" & CStr(DateTime.Now.Ticks Mod 100000000000L).PadLeft(11, "0"c)
        Valore("INSERT INTO MARCHE (CODICE, DENOMINAZIONE) VALUES (@p0, @p0)", marca)
        Valore("INSERT INTO CATEGORIE (CODICE, DENOMINAZIONE) VALUES (@p0, @p0)", categoria)
        Valore("INSERT INTO FORNITORI (CODICE, DENOMINAZIONE) VALUES (@p0, @p0)", fornitore)
        RegistriTests.DallaPiastrella(Of A030_ArticoliAnagrafica)("_pbp_X01 _pbp_S02 _pbp_S01", Sub(f)
            For Each nome In {"PRIMO", "SECONDO"}
                Scrivi(f, "_txtDenominazione", nome & " " & barcode)
                Scrivi(f, "_txtCodiceABarre", barcode)
                Scrivi(f, "_txtMarca", marca) : Scrivi(f, "_txtCategoria", categoria) : Scrivi(f, "_txtFornitore", fornitore)
                Scrivi(f, "_txtPrezzoAcquisto", "1") : Scrivi(f, "_txtPrezzoVendita", "2") : Scrivi(f, "_txtPeso", "0")
                Scrivi(f, "_cmbUdmAcquisto", "PEZZI") : Scrivi(f, "_cmbUdmVendita", "PEZZI") : Scrivi(f, "_cmbUdmRiordino", "PEZZI")
                Clic(f, "_bnInserisci")
            Next
            ' (closing the screen then asks, as the refused article is still in it)
            Assert.Single(_messaggi)
        End Sub)
        Assert.Equal("PRIMO " & barcode, CStr(Valore("SELECT DENOMINAZIONE FROM ARTICOLI WHERE CODEBARCODE = @p0", barcode)))
        Assert.Equal(1, CInt(Valore("SELECT COUNT(*) FROM ARTICOLI WHERE CODEBARCODE = @p0", barcode)))
    End Sub

    ''' <summary>
    ''' Stock of a new article (A030's quantity button opens A038 as inserisciART): the quantity set
    ''' there goes back to the article form, which saves it with the article.
    ''' </summary>
    <Fact>
    Public Sub Giacenze_LaQuantitaDiUnArticoloNuovoTornaAllAnagrafica()
        RegistriTests.DallaPiastrella(Of A030_ArticoliAnagrafica)("_pbp_X01 _pbp_S02 _pbp_S01", Sub(anagrafica)
            Using giacenze = EdicolaTests.AllaFinestra(Of A038_Giacenze)(Sub(f)
                                                                            Scrivi(f, "_txtQtaSingolo", "7")
                                                                            Clic(f, "_bnImposta")
                                                                        End Sub)
                Clic(anagrafica, "_bnQta")
            End Using
            Assert.Equal(7.0, CDbl(Campo(anagrafica, "_qtaArtSingolo")))
        End Sub)
    End Sub

    ''' <summary>
    ''' Currencies (D03): a currency loaded back into the form is updated; the update reports its
    ''' row and the form goes back to insert mode with no error.
    ''' </summary>
    <Fact>
    Public Sub Valute_LaValutaCaricataSiAggiorna()
        Dim nome = Unico("VALUTA")
        RegistriTests.DallaPiastrella(Of A062_Valute)("_pbp_X01 _pbp_S10 _pbp_S03", Sub(f)
            Scrivi(f, "_txtDivisa", nome) : Scrivi(f, "_txtCambio", "2") : Scrivi(f, "_txtDivDiRiferimento", "EURO")
            Clic(f, "_bnInserisce")
            Dim codice = CStr(Valore("SELECT CODICE FROM DIVISE WHERE DENOMINAZIONE = @p0", nome))
            f.Valuta = New Values.Valute With {.codice = codice, .divisa = nome, .cambio = "2", .divisariferimento = "EURO", .image = ""}
            Scrivi(f, "_txtCambio", "3")
            Clic(f, "_bnInserisce")
            Assert.Equal(3.0, CDbl(Valore("SELECT CAMBIO FROM DIVISE WHERE CODICE = @p0", codice)))
            Assert.Equal(1, CInt(Valore("SELECT COUNT(*) FROM DIVISE WHERE DENOMINAZIONE = @p0", nome)))
            Assert.Equal("", CType(Campo(f, "_txtDivisa"), TextBox).Text)
        End Sub)
        Assert.Empty(_messaggi)
    End Sub

    ''' <summary>
    ''' Currencies (D03): a currency saved while another connection holds the currencies' counter
    ''' locked: its progressive number can't be read, so the save stops with the error and stores
    ''' no currency.
    ''' </summary>
    <Fact>
    Public Sub Valute_ProgressivoNonLetto_NessunaValuta()
        Dim nome = Unico("VALUTA")
        Valore("DELETE FROM DIVISE WHERE PROGID = 0")
        RegistriTests.DallaPiastrella(Of A062_Valute)("_pbp_X01 _pbp_S10 _pbp_S03", Sub(f)
            Scrivi(f, "_txtDivisa", nome) : Scrivi(f, "_txtCambio", "2") : Scrivi(f, "_txtDivDiRiferimento", "EURO")
            Using New RegistriTests.TabellaBloccata("CONTATOREDIVISE")
                Clic(f, "_bnInserisce")
            End Using
        End Sub)
        Assert.Single(_messaggi)
        Assert.Equal(0, CInt(Valore("SELECT COUNT(*) FROM DIVISE WHERE DENOMINAZIONE = @p0", nome)))
    End Sub

End Class
