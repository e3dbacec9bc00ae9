Imports System.Windows.Forms
Imports ElriTor
Imports Xunit

''' <summary>A fidelity card read on the till (its 9-character code, as the scanner sends it): B019
''' shows it, the bill is charged to it and closed.</summary>
Public Class FidelityTests
    Inherits Banco

    Public Sub New()
        Esegui("DELETE FROM FIDELITY WHERE CODICE LIKE 'PAYT%'")
        Esegui("DELETE FROM FIDELITY_CLIENTI WHERE CODFIDELITY LIKE 'PAYT%'")
        Esegui("DELETE FROM MOVIMENTI_FIDELITY WHERE CODFIDELITY LIKE 'PAYT%'")
        Esegui("DELETE FROM CLIENTI WHERE CODICE = 'TILLFID'")
        Esegui("INSERT INTO CLIENTI (CODICE, DENOMINAZIONE, SCONTO) VALUES ('TILLFID', 'BIANCHI FIDELITY', 10)")
        ' a card of value (type 1, euro) holding 50.00, and one whose validity ended yesterday
        Esegui("INSERT INTO FIDELITY (CODICE, BARCODE, IDTIPOLOGIA, IDUNITA, VALORECORRENTE, STAMPATAGLIANDO, VALIDITAPERIODICA, INIZIOVALIDITA, FINEVALIDITA) VALUES " &
               "('PAYT00001', 'PAYT00001', 1, 1, 50, 1, 0, NULL, NULL), ('PAYT00002', 'PAYT00002', 1, 1, 50, 0, 1, NOW() - INTERVAL 30 DAY, NOW() - INTERVAL 1 DAY)")
        Esegui("INSERT INTO FIDELITY_CLIENTI (CODCLIENTE, CODFIDELITY) VALUES ('TILLFID', 'PAYT00001'), ('TILLFID', 'PAYT00002')")
        Dialogo = Function(f)
                      If Not TypeOf f Is B019_Fidelity Then Return Nothing
                      Return Sub() Chiama(Campo(Of Control)(f, "_bnAddebitaScontrino"), "OnClick", EventArgs.Empty)
                  End Function
    End Sub

    <Fact>
    Public Sub CartaLettaInCassa_ContoAddebitato_MovimentoScontoERicevuta()
        Digita(" TILLT01")
        Digita(" TILLT01")                                  ' 5.00 of water, 10% off for the card's customer
        Digita("PAYT00001")
        Tocca("_btnChiudiConto")
        Assert.True(Messaggi.Count = 0, String.Join(" | ", Messaggi))
        Dim codice = UltimoScontrino()
        Assert.Equal("1UTAUA0112 4.5", CStr(Esegui("SELECT CONCAT(CODPAGAMENTO, ' ', CAST(TOTALE AS DOUBLE)) FROM SCONTRINI WHERE CODICE = @c", "@c", codice)))
        Assert.Equal("-4.5 45.5", CStr(Esegui("SELECT CONCAT(VARIAZIONE, ' ', VALOREDOPO) FROM MOVIMENTI_FIDELITY WHERE CODFIDELITY = 'PAYT00001' AND CODSCONTRINO = @c", "@c", codice)))
        Assert.Equal(45.5D, CDec(Esegui("SELECT VALORECORRENTE FROM FIDELITY WHERE CODICE = 'PAYT00001'")))
        ' the receipt, then the card's coupon (STAMPATAGLIANDO)
        Dim testo = Stampe()
        Assert.Contains("ACQUA;2,50;2", testo)
        Assert.Contains("1030;5;1;", testo)                           ' charged to the card, not paid in cash
        Assert.DoesNotContain("1030;1;1;", testo)
        Assert.Contains("SALDO 45.50 EURO", testo)
    End Sub

    ''' <summary>A points card (10 points a euro) read on a bill of 2.50, worth 25 points, then recharged
    ''' from B019's keypad with 10 points: read again, its value after the bill is 110 - 25.</summary>
    <Fact>
    Public Sub CartaAPunti_RicaricataDalTastierino_ContoConvertitoUnaVolta()
        Esegui("INSERT INTO FIDELITY (CODICE, BARCODE, IDTIPOLOGIA, IDUNITA, EURO, PUNTI, VALORECORRENTE) VALUES ('PAYT00003', 'PAYT00003', 1, 2, 1, 10, 100)")
        Dim nuovo As String = Nothing
        Dialogo = Function(f)
                      If Not TypeOf f Is B019_Fidelity Then Return Nothing
                      Return Sub()
                                 Campo(Of TextBox)(f, "_txtRicarica").Text = "10"
                                 Chiama(f, "_ctrlTastierino_tastoOkPressed")
                                 nuovo = Campo(Of TextBox)(f, "_txtNuovoValore").Text
                                 f.Close()
                             End Sub
                  End Function
        Digita(" TILLT01")
        Digita("PAYT00003")
        Assert.Equal(110D, CDec(Esegui("SELECT VALORECORRENTE FROM FIDELITY WHERE CODICE = 'PAYT00003'")))
        Assert.Equal(Format(85D, "0.000"), nuovo)
    End Sub

    <Fact>
    Public Sub CartaScaduta_AvvisoAllaChiusura()
        Digita(" TILLT01")
        Digita("PAYT00002")
        Tocca("_btnChiudiConto")
        Assert.Contains(_DG("09050560") & vbCrLf & _DG("09050561"), Messaggi)
        Assert.Equal(0L, CLng(Esegui("SELECT COUNT(*) FROM MOVIMENTI_FIDELITY WHERE CODFIDELITY = 'PAYT00002'")))
    End Sub
    ''' <summary>The card read again on an empty bill and cleared from B019: its statistics are printed
    ''' first (the purchases made with it, its total), then its value goes to zero; the secondary store
    ''' it works on is let go again.</summary>
    <Fact>
    Public Sub CartaAzzerata_DopoLaStampaDelleStatistiche()
        Dim azzera = False
        Dim stampa As Object = Nothing
        Dialogo = Function(f)
                      If TypeOf f Is B019_Fidelity Then Return Sub() Chiama(Campo(Of Control)(f, If(azzera, "_bn_clear_Card", "_bnAddebitaScontrino")), "OnClick", EventArgs.Empty)
                      If TypeOf f Is NuovaReportViewer Then
                          Return Sub()
                                     stampa = Campo(Of Object)(f, "_reportDocument")
                                     f.DialogResult = DialogResult.Cancel
                                 End Sub
                      End If
                      If f.GetType().Name = "MessageBoxForm" Then Return Sub() f.DialogResult = DialogResult.Yes   ' printed correctly
                      Return Nothing
                  End Function
        Digita(" TILLT01")
        Digita("PAYT00001")
        Tocca("_btnChiudiConto")
        azzera = True
        Digita("PAYT00001")
        Assert.True(Messaggi.Count = 0, String.Join(" | ", Messaggi))
        Dim righe = Campo(Of DataSet)(stampa, "_dati").Tables("RPT_CLEAR_FIDELITY")
        Assert.Equal("TILLT01 1 2,25", String.Join("|", righe.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("CODICE PRODOTTO")) & " " & CDbl(r("QTAVENDUTA")) & " " & CDec(r("PREZZO QUANTITA")))))
        Assert.Equal(2.25D, CDec(Campo(Of List(Of KeyValuePair(Of String, Object)))(stampa, "_parametri").First(Function(p) p.Key = "TOTALEACQUISTI").Value))
        Assert.Equal("0 -47.75", CStr(Esegui("SELECT CONCAT(CAST(f.VALORECORRENTE AS DOUBLE), ' ', CAST(m.VARIAZIONE AS DOUBLE)) FROM FIDELITY f JOIN MOVIMENTI_FIDELITY m ON m.CODFIDELITY = f.CODICE WHERE f.CODICE = 'PAYT00001' ORDER BY m.ID DESC LIMIT 1")))
        Assert.False(GestioneDBSecondario.getAttachState(AppParameters.Postazione))   ' the till is back on the main store
    End Sub

    ''' <summary>Ventilation at close with the card: the customer's 10% off the lines that are not
    ''' VAT-exempt is spread over them by their amounts (22% and 10%); the exempt newspaper keeps its
    ''' price, in the receipt's rows and on the printed receipt.</summary>
    <Fact>
    Public Sub CartaLettaInCassa_ScontoVentilatoSulleAliquote()
        Esegui("INSERT INTO ARTICOLI (CODICE, DENOMINAZIONE, CODEBARCODE, PREZZOVENDITA, ALIQUOTAIVA) VALUES ('TILLT03', 'PANINO', '8001234500003', 5, 10)")
        Digita(" TILLT01")
        Digita(" TILLT03")
        Digita(" TILLT02")
        Digita("PAYT00001")
        Tocca("_btnChiudiConto")
        Assert.True(Messaggi.Count = 0, String.Join(" | ", Messaggi))
        Dim codice = UltimoScontrino()
        Assert.Equal(7.95D, CDec(Esegui("SELECT TOTALE FROM SCONTRINI WHERE CODICE = @c", "@c", codice)))
        Assert.Equal("TILLT01 -0.25|TILLT02 0|TILLT03 -0.5", CStr(Esegui("SELECT GROUP_CONCAT(CONCAT(CODARTICOLO, ' ', CAST(VARIAZIONE AS DOUBLE)) ORDER BY CODARTICOLO SEPARATOR '|') FROM RIGHESCONTRINI WHERE CODSCONTRINO = @c", "@c", codice)))
        Assert.Matches("ACQUA;2,50;1[,0]*\r?\n1025;2;1;;0,25\r?\n1021;1;1;1;;;PANINO;5,00;1[,0]*\r?\n1025;2;1;;0,50\r?\n1021;1;1;1;;;GIORNALE;1,20;1[,0]*\r?\n1030;", Stampe())
    End Sub
End Class
