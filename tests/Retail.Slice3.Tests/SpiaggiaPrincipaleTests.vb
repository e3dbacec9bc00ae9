Imports System.Windows.Forms
Imports ElriTor
Imports Xunit

''' <summary>
''' The beach jobs from the main window (section X02, tiles P01-P11), logged in behind the licence
''' check with the beach module on; results read back from the database.
''' </summary>
Public Class SpiaggiaPrincipaleTests
    Implements IDisposable

    Private ReadOnly _w As A010_Principale = Sala.Principale()
    Private ReadOnly _sigla As String = (Now.Ticks Mod 100000000L).ToString()

    Public Sub Dispose() Implements IDisposable.Dispose
        _w.Dispose()
    End Sub

    Private Shared Function Testo(Of T As Control)(ByVal f As Form, ByVal nome As String, ByVal valore As String) As T
        Dim c = Banco.Campo(Of T)(f, nome)
        c.Text = valore
        Return c
    End Function

    <Fact>
    Public Sub P01_ClientiInseritiDallaSpiaggia()
        Sala.Dialogo = Sub(f)
                           For Each nome In {"Rossi", "Verdi"}
                               Testo(Of TextBox)(f, "_txtNome", "Mario")
                               Testo(Of TextBox)(f, "_txtCognome", nome)
                               Testo(Of TextBox)(f, "_txtRagioneSociale", nome & " " & _sigla)
                               Testo(Of TextBox)(f, "_txtCellulare2", "333")
                               Testo(Of ComboBox)(f, "_cmbComune", "Rimini")
                               Testo(Of ComboBox)(f, "_cmbConvenzione", "NESSUNA")
                               Banco.Clic(CType(f, Form), "_bnInserisce")
                           Next
                           ' a customer with no name is refused with its message
                           Testo(Of TextBox)(f, "_txtRagioneSociale", "Bianchi " & _sigla)
                           Banco.Clic(CType(f, Form), "_bnInserisce")
                           f.Close()
                       End Sub
        Sala.Tessera(_w, "P01")
        Dim r = Sala.Righe("SELECT c.DENOMINAZIONE, c.COMUNE, c.CELLULARE2, c.CODCONVENZIONE, x.RAGSOC FROM CLIENTI c " &
                           "JOIN IxnedorDb.CLIENTI x ON x.CODICE = c.CODICE WHERE c.DENOMINAZIONE LIKE @p0 ORDER BY 1", "% " & _sigla)
        Assert.Equal({"Rossi " & _sigla, "Verdi " & _sigla}, r.Rows.Cast(Of DataRow).Select(Function(x) CStr(x(0))))
        Assert.All(r.Rows.Cast(Of DataRow), Sub(x)
                                                 Assert.Equal("Rimini|333|CONV00000000000", x(1) & "|" & x(2) & "|" & x(3))
                                                 Assert.Equal(x(0), x(4))
                                             End Sub)
        Assert.Equal({_DG("06050511")}, Banco.Messaggi)
    End Sub
End Class
