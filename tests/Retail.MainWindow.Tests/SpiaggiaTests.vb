Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>Beach registers: a season saved by SpiaggiaStagioni is priced in SpiaggiaListini.</summary>
Public Class SpiaggiaTests

    ''' <summary>
    ''' Saves a season with a tick-based unique name through SpiaggiaStagioni, then opens
    ''' SpiaggiaListini and raises the umbrella season combo's protected OnDropDown by reflection.
    ''' It selects that season, then stores and reads back an umbrella price of 12.5 through
    ''' setPrezzoOmbrellone and getPrezzoOmbrellone. The first form's Using block ends before the
    ''' second form opens, so the season is saved first.
    ''' </summary>
    <Fact>
    Public Sub StagioneSalvata_SiPrezzaNelListino()
        Banco.Prepara()
        Dim stagione As String = "STAGIONE " & (Now.Ticks Mod 100000000L)
        Using s As New SpiaggiaStagioni(Nothing)
            s.Show()
            Campo(Of TextBox)(s, "_txtDescrizione").Text = stagione
            Campo(Of DateTimePicker)(s, "_dtpInizio").Value = Today.AddDays(-1)
            Campo(Of DateTimePicker)(s, "_dtpFine").Value = Today.AddDays(30)
            Banco.Clic(s, "_bnInserisce")
        End Using
        Using l As New SpiaggiaListini(Nothing)
            l.Show()
            Dim combo = Campo(Of ComboBox)(l, "_cmbStagioneOMB")
            GetType(ComboBox).GetMethod("OnDropDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(combo, {EventArgs.Empty})
            Dim indice As Integer = combo.Items.IndexOf(stagione)
            ' The messages serve as the failure text, so a season missing from the list shows what
            ' was reported.
            Assert.True(indice >= 0, String.Join(" | ", Banco.Messaggi))
            combo.SelectedIndex = indice
            Campo(Of TextBox)(l, "_txtPrezzoOMB").Text = (12.5D).ToString()
            Banco.Esegui(l, "setPrezzoOmbrellone")
            Assert.Equal(12.5D, CDec(Banco.Esegui(l, "getPrezzoOmbrellone")))
        End Using
        Assert.True(Banco.Messaggi.Count = 0, String.Join(" | ", Banco.Messaggi))
    End Sub
End Class
