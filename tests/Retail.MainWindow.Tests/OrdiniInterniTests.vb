Imports System.Windows.Forms
Imports ElriTor
Imports Xunit

''' <summary>
''' A115 (A010 H06): an internal order for a company and deposit, generated from the day's sales
''' (A114), registered (A119 progress) and mailed to the internal supplier.
''' </summary>
Public Class OrdiniInterniTests

    ''' <summary>
    ''' The combo's DropDown handler is raised first because it fills the list; the text is set only
    ''' after that, so it matches a loaded item.
    ''' </summary>
    Private Shared Sub Scegli(ByVal f As Form, ByVal combo As String, ByVal testo As String)
        Dim c = Campo(Of ComboBox)(f, combo)
        Banco.Esegui(f, combo & "_DropDown", c, EventArgs.Empty)
        c.Text = testo
    End Sub

    <Fact>
    Public Sub OrdineInterno_GeneratoRegistratoESpedito()
        Banco.Prepara()
        Dim n As Long = Now.Ticks Mod 1000000000000L
        ' The buffer is emptied so that lines left by earlier runs cannot join this order's
        ' generated lines.
        Banco.Sql("DELETE FROM ORDINIINTERNIBUFFER")
        Banco.Sql("INSERT INTO SCONTRINI (CODICE, DATA, IDCONTO) VALUES (@p0, @p1, 1)", "0I" & n, Now)
        ' There are two articles, each sold once on one receipt with quantities 2 and 7; the
        ' generated order must carry exactly these quantities.
        For Each a In {New With {.c = "A", .q = 2}, New With {.c = "B", .q = 7}}
            Banco.Sql("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, PREZZO) VALUES (@p0, @p1, 1)", "I" & a.c & n, "INTERNO " & a.c)
            Banco.Sql("INSERT INTO RIGHESCONTRINI (CODSCONTRINO, CODARTICOLO, QUANTITA) VALUES (@p0, @p1, @p2)", "0I" & n, "I" & a.c & n, a.q)
        Next
        ' Deposits are deleted before their company because they refer to its code.
        Banco.Sql("DELETE FROM DEPOSITIAZIENDE WHERE CODAZIENDA = 'Z15'")
        Banco.Sql("DELETE FROM AZIENDE WHERE CODICE = 'Z15'")
        Banco.Sql("INSERT INTO AZIENDE (CODICE, DENOMINAZIONE) VALUES ('Z15', @p0)", "SEDE " & n)
        Banco.Sql("INSERT INTO DEPOSITIAZIENDE (CODAZIENDA, DENOMINAZIONE) VALUES ('Z15', 'MAGAZZINO')")
        ' The internal supplier's name is the company name and the deposit name joined by a space;
        ' the test expects the order to go to this supplier.
        Dim fornitore = "SEDE " & n & " MAGAZZINO"
        Banco.Sql("INSERT INTO FORNITORI (CODICE, DENOMINAZIONE, INTERNO, MAIL) VALUES (@p0, @p1, 1, 'sede@negozio.local')", "FI" & n, fornitore)
        ' A local SMTP listener on port 25 catches the order's mail, so its content can be
        ' checked; it is stopped in the Finally block.
        Dim peer As New SmtpPeer(25)
        Try
            Using w = Sala.Principale()
                Sala.Ferma()
                Dim f = Sala.Apri(Of A115_OrdiniCreazioneInterni)(w, "_pbp_X04 _pbp_S06")
                Scegli(f, "_cmbAzienda", "SEDE " & n)
                Scegli(f, "_cmbDeposito", "MAGAZZINO")
                ' Queued before Genera, this fills the period dialog that Genera opens: today
                ' only, based on sold quantities.
                Banco.Dialoghi.Enqueue(Sub(d)
                                           Campo(Of DateTimePicker)(d, "_dtpDataInizio").Value = Today
                                           Campo(Of DateTimePicker)(d, "_dtpDataFine").Value = Today
                                           Campo(Of RadioButton)(d, "_rdbVenduto").Checked = True
                                           Banco.Clic(d, "_bnEsegui")
                                       End Sub)
                Banco.Clic(f, "_bnGenera")
                Banco.Clic(f, "_bnRegistra")
                Assert.Empty(Banco.Messaggi)
                ' the window is usable again
                Assert.True(f.Enabled AndAlso w.Enabled)
                f.Close()
            End Using
            Dim righe = Banco.Tabella("SELECT o.STATO, v.CODARTICOLO, c.QUANTITA FROM ORDINI o JOIN VOCIINORDINE v ON v.CODORDINE = o.CODICE " &
                                      "JOIN VOCIINORDINE_CLIENTI c ON c.CODVOCE = v.CODICE WHERE o.DENOMINAZIONEFORNITORE = @p0 AND v.CODARTICOLO IN (@p1, @p2) ORDER BY v.CODARTICOLO",
                                      fornitore, "IA" & n, "IB" & n)
            ' Both lines come back in state 1, with the sale quantities 2 and 7 unchanged; CDbl
            ' makes "2" independent of how the database stores the number.
            Assert.Equal({"1 IA" & n & " 2", "1 IB" & n & " 7"}, righe.Rows.Cast(Of DataRow).Select(Function(r) r(0) & " " & r(1) & " " & CDbl(r(2))))
            ' Single() also checks that exactly one mail was sent.
            Assert.Contains("sede@negozio.local", peer.Messaggi.Single())
            ' the mail's subject and letter
            Assert.Contains("Subject: Ordine n. ", peer.Messaggi.Single())
            Assert.Contains("Distinti saluti", peer.Messaggi.Single())
        Finally
            peer.Ferma()
        End Try
    End Sub
End Class
