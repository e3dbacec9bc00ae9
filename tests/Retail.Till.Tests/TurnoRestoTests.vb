Imports System.Drawing
Imports System.Windows.Forms
Imports ElriTor
Imports Xunit

''' <summary>The shift picked for the bill (B012, a tap on the till's shift box) and the change given
''' (B013, from the main window's change key).</summary>
Public Class TurnoRestoTests
    Inherits Banco

    <Fact>
    Public Sub Turno_SceltoDaB012_ScontrinoDelTurno()
        ' Removing any leftover shift first lets the insert below succeed on a rerun without a
        ' duplicate code.
        Esegui("DELETE FROM TURNI WHERE CODICE = 'TILLTUR'")
        Esegui("INSERT INTO TURNI (CODICE, DENOMINAZIONE) VALUES ('TILLTUR', 'AAA MATTINA TILL')")
        ' When the shift dialog opens, this handler taps the cell in column 0 of the TILLTUR row;
        ' any other form gets Nothing.
        Dialogo = Function(f)
                      If Not TypeOf f Is B012_SelezioneTurno Then Return Nothing
                      Return Sub()
                                 Dim g = Campo(Of DataGrid)(f, "_gridTurni")
                                 Dim t = CType(g.DataSource, DataTable)
                                 ' IndexOf turns the row found by Select into its position in the
                                 ' grid's table, which GetCellBounds needs as a row index.
                                 Dim r = g.GetCellBounds(t.Rows.IndexOf(t.Select("CODICE = 'TILLTUR'")(0)), 0)
                                 ' A left mouse-down at the middle of the cell selects the shift
                                 ' the way a finger tap would.
                                 Chiama(g, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, r.X + r.Width \ 2, r.Y + r.Height \ 2, 0))
                             End Sub
                  End Function
        Digita(" TILLT01")
        ' Clicking the till's shift box is what opens B012, so the handler above runs at this
        ' point.
        Chiama(Campo(Of Control)(Cassa, "_txtCodTurno"), "OnClick", EventArgs.Empty)
        Tocca("_btnChiudiConto")
        Assert.True(Messaggi.Count = 0, String.Join(" | ", Messaggi))
        ' The closed bill must carry the shift code that was tapped.
        Assert.Equal("TILLTUR", CStr(Esegui("SELECT CODTURNO FROM SCONTRINI WHERE CODICE = @c", "@c", UltimoScontrino())))
    End Sub

    <Fact>
    Public Sub Resto_ContanteInsufficienteAvvisa_ScontrinoColContanteDato()
        ' The queue keeps the keys in order: first 2.00, then 10.00, for 12.00 given in all.
        Dim tocchi As New Queue(Of String)({"_btnADD_2E", "_btnADD_10E"})
        Dialogo = Function(f)
                      If Not TypeOf f Is B013_ImpostazioneResto Then Return Nothing
                      Return Sub()
                                 ' 2.00 on a 5.00 bill: refused and the window stays; then 10.00 more
                                 While tocchi.Count > 0
                                     ' Each pass clicks the next button and then tries to close,
                                     ' so every amount is checked as soon as it is entered.
                                     Chiama(Campo(Of Control)(f, tocchi.Dequeue()), "OnClick", EventArgs.Empty)
                                     f.Close()
                                 End While
                             End Sub
                  End Function
        Digita(" TILLT01")
        ' Two scans of the 2.50 article make the 5.00 bill.
        Digita(" TILLT01")
        Premi("_pbp_T13")
        ' Exactly one message is expected, the one raised by the refused 2.00.
        Assert.Equal({_DG("88880601")}, Messaggi.ToArray())
        ' The change is 12.00 given minus 5.00 due, which is 7,00 in the till's comma format.
        Assert.Equal("7,00", Campo(Of TextBox)(Cassa, "_txtRestoConto").Text)
        Tocca("_btnChiudiConto")
        ' TOTALE records the 5.00 bill, not the 12.00 in cash.
        Assert.Equal(5D, CDec(Esegui("SELECT TOTALE FROM SCONTRINI WHERE CODICE = @c", "@c", UltimoScontrino())))
        ' The receipt line carries the cash given, 12,00.
        Assert.Contains("1030;1;1;;12,00", Ricevuta())
    End Sub

    ''' <summary>Amounts typed with the keypads' comma, in the Italian culture the till runs in: cash
    ''' 5,50 given in B013 on a 2.50 bill, then a free-sale price 1,90 (T04) for the next article.</summary>
    <Fact>
    Public Sub Virgola_ContanteEPrezzoLiberoPresiComeDigitati()
        Dialogo = Function(f)
                      ' tastiera starts as the form itself, because TastierinoNumericoNEW holds
                      ' its keys directly; B013's keys sit inside _pulsantiera.
                      Dim tasti As String() = Nothing, tastiera As Control = f
                      If TypeOf f Is B013_ImpostazioneResto Then
                          tastiera = Campo(Of Control)(f, "_pulsantiera")
                          tasti = {"_bnCinque", "_bnVirgola", "_bnCinque", "_bnInvio"}
                      ElseIf f.GetType().Name = "TastierinoNumericoNEW" Then
                          tasti = {"_btn1", "_btnPunto", "_btn9", "_btn0", "_btnInvio"}
                      End If
                      ' Any other form is left to its default handling.
                      If tasti Is Nothing Then Return Nothing
                      Return Sub()
                                 For Each t In tasti
                                     Chiama(Campo(Of Control)(tastiera, t), "OnClick", EventArgs.Empty)
                                 Next
                             End Sub
                  End Function
        Digita(" TILLT01")
        Premi("_pbp_T13")
        ' 5,50 given on a 2,50 bill leaves 3,00 change.
        Assert.Equal("3,00", Campo(Of TextBox)(Cassa, "_txtRestoConto").Text)
        Premi("_pbp_T04")
        Digita(" TILLT01")
        Tocca("_btnChiudiConto")
        Assert.True(Messaggi.Count = 0, String.Join(" | ", Messaggi))
        ' The rows are sorted by IMPORTO, so 1.9 comes before 2.5; casting to DOUBLE prints them
        ' with a dot.
        Assert.Equal("1.9|2.5", CStr(Esegui("SELECT GROUP_CONCAT(CAST(IMPORTO AS DOUBLE) ORDER BY IMPORTO SEPARATOR '|') FROM RIGHESCONTRINI WHERE CODSCONTRINO = @c", "@c", UltimoScontrino())))
    End Sub

    ''' <summary>The station's PhotoEuro3 note reader on COM6 (a serial peer, as A080 stores it): a
    ''' 20.00 note put into it during B013 is the cash given; B013 writes the station's total back.</summary>
    <Fact>
    Public Sub Resto_BancanotaDalPhotoEuro3_TotaleDellaPostazioneRiscritto()
        ' Clearing device 0 first keeps the insert from colliding with a leftover row.
        Esegui("DELETE FROM DISPOSITIVI_POSTAZIONE WHERE CODPOSTAZIONE = @p AND IDDISPOSITIVO = 0", "@p", AppParameters.Postazione)
        ' INSERT ... SELECT takes the port ID from the COM6 entry, so the row only appears if that
        ' port is listed; LASTTOTAL is set to 370.
        Esegui("INSERT INTO DISPOSITIVI_POSTAZIONE (CODPOSTAZIONE, IDDISPOSITIVO, DESCRIZIONE, BAUD, PARITA, DATO, STOP, PORTA, LASTTOTAL) " &
               "SELECT @p, 0, 'PHOTOEURO3', 38400, '0', 8, 1, ID, 370 FROM PORTECOMUNICAZIONE WHERE DENOMINAZIONE = 'COM6'", "@p", AppParameters.Postazione)
        ' The peer is given the full path of a file named COM6 in the working directory, the same
        ' file the Finally block deletes.
        Dim psi As New ProcessStartInfo(IO.Path.GetFullPath("../../../../stubs/serial/bin/serialpeer"), "photoeuro3 " & IO.Path.GetFullPath("COM6") & " 20")
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        Dim lettore = Process.Start(psi)
        Try
            ' Waiting for "ready" makes sure the peer has its end open before the till reaches the
            ' reader.
            Assert.StartsWith("ready", lettore.StandardOutput.ReadLine())
            Dialogo = Function(f)
                          If Not TypeOf f Is B013_ImpostazioneResto Then Return Nothing
                          Return Sub()
                                     Process.Start("kill", "-USR1 " & lettore.Id).WaitForExit()   ' the note goes in
                                     ' A 15-second limit keeps a silent reader from hanging the
                                     ' test; the assertions after it then fail.
                                     Dim limite = Now.AddSeconds(15)
                                     While CType(f, B013_ImpostazioneResto).Contante = "" AndAlso Now < limite
                                         ' DoEvents keeps the message loop running while this
                                         ' handler waits, so the form can take in the note.
                                         Application.DoEvents()
                                         Threading.Thread.Sleep(20)
                                     End While
                                     f.Close()
                                 End Sub
                      End Function
            Digita(" TILLT01")
            Premi("_pbp_T13")
            Assert.True(Messaggi.Count = 0, String.Join(" | ", Messaggi))
            ' 20.00 given minus the 2.50 article leaves 17,50.
            Assert.Equal("17,50", Campo(Of TextBox)(Cassa, "_txtRestoConto").Text)
            Tocca("_btnChiudiConto")
            Assert.Contains("1030;1;1;;20,00", Ricevuta())
            ' After B013 writes it back, LASTTOTAL must equal the 370 seeded above.
            Assert.Equal(370, CInt(Esegui("SELECT LASTTOTAL FROM DISPOSITIVI_POSTAZIONE WHERE CODPOSTAZIONE = @p AND IDDISPOSITIVO = 0", "@p", AppParameters.Postazione)))
        Finally
            ' These steps run even when an assertion fails: the peer is stopped and awaited before
            ' its files are deleted, and then the device row is removed.
            lettore.Kill()
            lettore.WaitForExit()
            IO.File.Delete("COM6")
            IO.File.Delete("COM6.log")
            Esegui("DELETE FROM DISPOSITIVI_POSTAZIONE WHERE CODPOSTAZIONE = @p AND IDDISPOSITIVO = 0", "@p", AppParameters.Postazione)
        End Try
    End Sub
End Class
