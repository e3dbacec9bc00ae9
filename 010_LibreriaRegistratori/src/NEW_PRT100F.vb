' Turns a sequence of calls from the general register interface into a text command file, with one
' semicolon-separated command per line, instead of driving a device directly. SET_CLASS loads
' totals, payments, layout widths and customer data into fields that every later call reads. Each
' document type follows an open, add, close cycle. Every open method calls COM_OPEN to create a
' new numbered file, the add methods append lines to it, and the close methods write payments or
' footers and call COM_CLOSE. The roll width in _RULLO switches every printed row between a
' 36-character layout and a 24-character one.
Imports System.IO

Public Class NEW_PRT100F
    Implements InterfacciaGenerale

    ''' <summary>
    ''' Writer shared by every method. COM_OPEN creates it and COM_CLOSE closes it, so each add,
    ''' display or FUNZ_ method needs an open cycle running first.
    ''' </summary>
    Private ListaComandi As StreamWriter
    ''' <summary>
    ''' Overwritten by COM_OPEN with the first free numbered name, so this initial value is never
    ''' used as a path.
    ''' </summary>
    Private NOME_FILE As String = "Scontrino_XXX.txt"

    Private _VARIAZIONESUTOT As Decimal = 0
    Private _TOTALESCONTRINO As Decimal = 0
    Private _PAGTICKET As Decimal = 0
    Private _PAGCREDITO As Decimal = 0
    Private _PAGCONTANTE As Decimal = 0
    Private _RESTOTICKET As Decimal = 0
    Private _SCONTRINOFINALE As Boolean = False
    Private _MISURATORE As String = ""
    Private _NONFISCALE As Boolean = False
    Private _BAUD As Integer = 0
    Private _PARITA As String = ""
    Private _DATO As Integer = 0
    Private _STOP As Integer = 0
    Private _PORTA As Integer = 0
    Private _FLUSSO As Integer = 0
    Private _PERCORSO As String = ""
    ''' <summary>
    ''' Any value of 80 or more selects the 36-character layout; every other value, including the
    ''' default 0, selects the 24-character one.
    ''' </summary>
    Private _RULLO As Integer = 0
    ''' <summary>
    ''' Only 20 and 16 produce display output; other sizes write nothing.
    ''' </summary>
    Private _DISPLAYSIZE As Integer = 0
    Private _DISPLAYRIGHE As Integer = 0
    Private _PARTITAIVA As String = ""
    Private _CODICEFISCALE As String = ""
    ''' <summary>
    ''' Rows are read through their "RIGA" column and printed under the customer tax codes by
    ''' FIS_CLOSE.
    ''' </summary>
    Private _TABSCOPARLANTE As DataTable = Nothing

    Private _RESIDUOBP As Decimal = 0
    Private _DESCRESIDUOBP As String = ""
    ''' <summary>
    ''' Change owed, derived once in SET_CLASS and read by NFIS_CLOSE and DISP_LOADTOTRES.
    ''' </summary>
    Private _RESTOCALCOLATO As Decimal = 0

    Public Sub SET_CLASS(ByVal VARIAZIONESUTOT As Decimal,
                         ByVal TOTALESCONTRINO As Decimal,
                         ByVal PAGTICKET As Decimal,
                         ByVal PAGCREDITO As Decimal,
                         ByVal PAGCONTANTE As Decimal,
                         ByVal RESTOTICKET As Decimal,
                         ByVal SCONTRINOFINALE As Boolean,
                         ByVal MISURATORE As String,
                         ByVal NONFISCALE As Boolean,
                         ByVal BAUD As Integer,
                         ByVal PARITA As String,
                         ByVal DATO As Integer,
                         ByVal BITSTOP As Integer,
                         ByVal PORTA As Integer,
                         ByVal FLUSSO As Integer,
                         ByVal PERCORSO As String,
                         ByVal RULLO As Integer,
                         ByVal DISPLAYSIZE As Integer,
                         ByVal DISPLAYRIGHE As Integer,
                         ByVal PARTITAIVA As String,
                         ByVal CODICEFISCALE As String,
                         ByVal TABSCOPARLANTE As DataTable,
                         ByVal RESIDUOBP As Decimal,
                         ByVal DESCRESIDUOBP As String) Implements InterfacciaGenerale.SET_CLASS
        ' SET_CLASS must run before the document methods, which read these fields. BITSTOP is stored
        ' in _STOP.
        Try
            _VARIAZIONESUTOT = VARIAZIONESUTOT
            _TOTALESCONTRINO = TOTALESCONTRINO
            _PAGTICKET = PAGTICKET
            _PAGCREDITO = PAGCREDITO
            _PAGCONTANTE = PAGCONTANTE
            _RESTOTICKET = RESTOTICKET
            _SCONTRINOFINALE = SCONTRINOFINALE
            _MISURATORE = MISURATORE
            _NONFISCALE = NONFISCALE
            _BAUD = BAUD
            _PARITA = PARITA
            _DATO = DATO
            _STOP = BITSTOP
            _PORTA = PORTA
            _FLUSSO = FLUSSO
            _PERCORSO = PERCORSO
            _RULLO = RULLO
            _DISPLAYSIZE = DISPLAYSIZE
            _DISPLAYRIGHE = DISPLAYRIGHE
            _PARTITAIVA = PARTITAIVA
            _CODICEFISCALE = CODICEFISCALE
            _TABSCOPARLANTE = TABSCOPARLANTE

            _RESIDUOBP = RESIDUOBP
            _DESCRESIDUOBP = DESCRESIDUOBP

            ' The change is everything paid minus the total, floored at zero. A total of 20.00
            ' paid with 15.00 cash gives -5.00, which becomes 0, so no CONTANTE/RESTO rows are
            ' printed.
            _RESTOCALCOLATO = _PAGCREDITO + _PAGTICKET + _PAGCONTANTE - _TOTALESCONTRINO
            If _RESTOCALCOLATO < 0 Then
                _RESTOCALCOLATO = 0
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Function COM_CTRL() As Integer Implements InterfacciaGenerale.COM_CTRL
        Dim RetVal As Integer = 0
        Try

        Catch ex As Exception
            Throw ex
        End Try
        Return RetVal
    End Function
    ''' <summary>
    ''' Each call starts a separate output file, so two documents never share one.
    ''' </summary>
    Public Sub COM_OPEN() Implements InterfacciaGenerale.COM_OPEN
        Try
            ' Probes Scontrino_1.txt, Scontrino_2.txt and so on in _PERCORSO and keeps the first
            ' one that does not exist. With files 1 and 2 present it picks 3. The folder and the
            ' name are joined with no separator, so _PERCORSO must already end with one.
            Dim i As Integer = 1
            NOME_FILE = "Scontrino_" & i.ToString & ".txt"

            While (File.Exists(_PERCORSO & NOME_FILE))
                i = i + 1
                NOME_FILE = "Scontrino_" & i.ToString & ".txt"
            End While

            ' A writer left from an earlier document is closed first, and any error from that
            ' close is ignored. This covers the case where it was already closed by COM_CLOSE.
            If ListaComandi IsNot Nothing Then
                Try
                    ListaComandi.Close()
                Catch
                End Try
            End If
            ' Append mode is set, but the loop above has already made sure the file does not
            ' exist, so a fresh file is created.
            ListaComandi = New StreamWriter(_PERCORSO & NOME_FILE, True)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Closing leaves the field pointing at the closed writer. Any write after this fails until
    ''' another open method runs COM_OPEN.
    ''' </summary>
    Public Sub COM_CLOSE() Implements InterfacciaGenerale.COM_CLOSE
        Try
            ListaComandi.Close()
            ListaComandi.Dispose()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Starts a fiscal receipt: new file, then the drawer command from FUNZ_OPENCASS, then the
    ''' opening line. Items and variations are written by FIS_ADDART and FIS_ADDSCOMAG, and
    ''' FIS_CLOSE finishes the file.
    ''' </summary>
    Public Sub FIS_OPEN() Implements InterfacciaGenerale.FIS_OPEN
        Try
            COM_OPEN()
            FUNZ_OPENCASS()
            ListaComandi.WriteLine("1020;1")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub FIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.FIS_ADDART
        Try
            ' Fields in order: 1021, 1, 1, department, two empty fields, description, unit price
            ' formatted by stdFRM, quantity. The description goes in unchanged, so a ';' inside it
            ' would shift the fields after it.
            ListaComandi.WriteLine("1021;1;1;" & reparto.ToString() & ";;;" & descrizione & ";" & ElriTor.GestioneMatematica.stdFRM(prezzo) & ";" & quantita.ToString())
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub FIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.FIS_ADDSCOMAG
        Try
            ' A negative variation is written under code 2 as its absolute value; -1.50 writes
            ' stdFRM(1.50). A positive one uses code 4, and zero writes nothing. When it applies
            ' to the total, a "1028;" line comes first.
            If variazione < 0 Then ' SCONTO
                If suTotale Then ListaComandi.WriteLine("1028;")
                ListaComandi.WriteLine("1025;2;1;;" & ElriTor.GestioneMatematica.stdFRM(-variazione))
            ElseIf variazione > 0 Then
                If suTotale Then ListaComandi.WriteLine("1028;")
                ListaComandi.WriteLine("1025;4;1;;" & ElriTor.GestioneMatematica.stdFRM(variazione))
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Optionally writes a customer block, then the payment lines, then closes the file. The catch
    ''' path closes the writer before rethrowing, so a failure does not leave the file held open.
    ''' </summary>
    Public Sub FIS_CLOSE(ByVal numeroOrdinazione As Integer) Implements InterfacciaGenerale.FIS_CLOSE
        Try
            ' The block appears if either tax code is set or an order number above zero is given.
            ' Inside it, the free rows from _TABSCOPARLANTE are added only when a tax code is
            ' present; an order number alone prints only the order row.
            If _PARTITAIVA <> "" Or _CODICEFISCALE <> "" Or numeroOrdinazione > 0 Then
                Dim RigaLavoro As String = ""

                Dim RigheScoParlante() As DataRow = Nothing
                Dim RigaScoParlante As DataRow = Nothing

                ListaComandi.WriteLine("1028;")

                ListaComandi.WriteLine("112;;0;1;1")
                Select Case _RULLO
                    Case Is >= 80
                        If numeroOrdinazione > 0 Then
                            RigaLavoro = UniformaStringa("ORDINAZIONE : " & numeroOrdinazione, 36, True)
                            ListaComandi.WriteLine("112;" & RigaLavoro & ";0;1;1")
                            ListaComandi.WriteLine("112;;0;1;1")
                        End If
                        If _PARTITAIVA <> "" Then
                            RigaLavoro = UniformaStringa("PARTITA IVA: " & _PARTITAIVA, 36, True)
                            ListaComandi.WriteLine("112;" & RigaLavoro & ";0;1;1")
                        End If
                        If _CODICEFISCALE <> "" Then
                            RigaLavoro = UniformaStringa("CODICE FISC: " & _CODICEFISCALE, 36, True)
                            ListaComandi.WriteLine("112;" & RigaLavoro & ";0;1;1")
                        End If
                        If _PARTITAIVA <> "" Or _CODICEFISCALE <> "" Then
                            ' Select() with no filter returns every row of the table. An empty
                            ' table prints nothing after the tax codes.
                            RigheScoParlante = _TABSCOPARLANTE.Select()
                            If RigheScoParlante.Length > 0 Then
                                For Each RigaScoParlante In RigheScoParlante
                                    ' The row is cut or padded to 36 here, and NFIS_FREEROW
                                    ' applies its own width and leading-space rule again.
                                    NFIS_FREEROW(UniformaStringa(RigaScoParlante("RIGA"), 36, True))
                                Next
                            End If
                        End If
                    Case Else
                        If numeroOrdinazione > 0 Then
                            RigaLavoro = UniformaStringa("ORDINAZIONE : " & numeroOrdinazione, 24, True)
                            ListaComandi.WriteLine("112;" & RigaLavoro & ";0;1;1")
                            ListaComandi.WriteLine("112;;0;1;1")
                        End If
                        If _PARTITAIVA <> "" Then
                            RigaLavoro = UniformaStringa("P. IVA :" & _PARTITAIVA, 24, True)
                            ListaComandi.WriteLine("112;" & RigaLavoro & ";0;1;1")
                        End If
                        If _CODICEFISCALE <> "" Then
                            RigaLavoro = UniformaStringa("C. FISC:" & _CODICEFISCALE, 24, True)
                            ListaComandi.WriteLine("112;" & RigaLavoro & ";0;1;1")
                        End If
                        If _PARTITAIVA <> "" Or _CODICEFISCALE <> "" Then
                            RigheScoParlante = _TABSCOPARLANTE.Select()
                            If RigheScoParlante.Length > 0 Then
                                For Each RigaScoParlante In RigheScoParlante
                                    NFIS_FREEROW(UniformaStringa(RigaScoParlante("RIGA"), 24, True))
                                Next
                            End If
                        End If
                End Select
            End If


            ' Payment lines use code 6 with the label BUONO PASTO for meal tickets, code 1 for
            ' cash and code 5 for credit. Each is written only when its amount is positive.
            If _PAGTICKET > 0 Then
                ListaComandi.WriteLine("1030;6;1;BUONO PASTO;" & ElriTor.GestioneMatematica.stdFRM(_PAGTICKET))
            End If
            If _PAGCONTANTE > 0 Then
                ' When the payments add up exactly to the total, the cash line carries no amount.
                ' Otherwise the cash amount is written explicitly; for example, 12.50 total with
                ' 15.00 cash writes the 15.00.
                If _TOTALESCONTRINO = (_PAGTICKET + _PAGCREDITO + _PAGCONTANTE) Then
                    ListaComandi.WriteLine("1030;1;1;")
                Else
                    ListaComandi.WriteLine("1030;1;1;;" & ElriTor.GestioneMatematica.stdFRM(_PAGCONTANTE))
                End If
            End If
            If _PAGCREDITO > 0 Then
                ListaComandi.WriteLine("1030;5;1;")
            End If
            COM_CLOSE()
        Catch ex As Exception
            If ListaComandi IsNot Nothing Then
                Try
                    ListaComandi.Close()
                Catch
                End Try
            End If
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Starts an invoice-style document. A VAT number is preferred over a fiscal code; with
    ''' neither, it falls back to the same opening line as FIS_OPEN but does not open the drawer.
    ''' </summary>
    Public Sub DOC_OPEN(ByVal denominazione As String, ByVal indirizzo As String, ByVal cap As String, ByVal codiceFiscale As String, ByVal partitaIva As String, ByVal numeroFattura As Integer, ByVal provenienza As String) Implements InterfacciaGenerale.DOC_OPEN
        Try
            COM_OPEN()
            Dim CodiceFiscaleDaStampare As String = partitaIva
            If CodiceFiscaleDaStampare = "" Then
                CodiceFiscaleDaStampare = codiceFiscale
            End If
            If CodiceFiscaleDaStampare = "" Then
                ListaComandi.WriteLine("1020;1")
            Else
                ' The invoice number line comes before the customer line. The customer fields are
                ' trimmed and joined with ';', so a ';' inside any of them would shift the fields.
                ListaComandi.WriteLine("1090;7;5;" & numeroFattura.ToString())
                ListaComandi.WriteLine("1020;21;;;;" & Trim(denominazione) & ";" & Trim(indirizzo) & ";" & Trim(cap) & ";" & Trim(CodiceFiscaleDaStampare) & ";")
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Writes the same line format as FIS_ADDART.
    ''' </summary>
    Public Sub DOC_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIVA As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.DOC_ADDART
        Try
            ListaComandi.WriteLine("1021;1;1;" & reparto.ToString() & ";;;" & descrizione & ";" & ElriTor.GestioneMatematica.stdFRM(prezzo) & ";" & quantita.ToString())
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Same sign rules as FIS_ADDSCOMAG: negative values are written under code 2 as a positive
    ''' amount, positive values under code 4, and zero writes nothing.
    ''' </summary>
    Public Sub DOC_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.DOC_ADDSCOMAG
        Try
            If variazione < 0 Then ' SCONTO
                If suTotale Then ListaComandi.WriteLine("1028;")
                ListaComandi.WriteLine("1025;2;1;;" & ElriTor.GestioneMatematica.stdFRM(-variazione))
            ElseIf variazione > 0 Then
                If suTotale Then ListaComandi.WriteLine("1028;")
                ListaComandi.WriteLine("1025;4;1;;" & ElriTor.GestioneMatematica.stdFRM(variazione))
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Writes the same payment lines as FIS_CLOSE but with no customer block, then closes the file.
    ''' Unlike FIS_CLOSE, its catch does not close the writer.
    ''' </summary>
    Public Sub DOC_CLOSE() Implements InterfacciaGenerale.DOC_CLOSE
        Try
            If _PAGTICKET > 0 Then
                ListaComandi.WriteLine("1030;6;1;BUONO PASTO;" & ElriTor.GestioneMatematica.stdFRM(_PAGTICKET))
            End If
            If _PAGCONTANTE > 0 Then
                If _TOTALESCONTRINO = (_PAGTICKET + _PAGCREDITO + _PAGCONTANTE) Then
                    ListaComandi.WriteLine("1030;1;1;")
                Else
                    ListaComandi.WriteLine("1030;1;1;;" & ElriTor.GestioneMatematica.stdFRM(_PAGCONTANTE))
                End If
            End If
            If _PAGCREDITO > 0 Then
                ListaComandi.WriteLine("1030;5;1;")
            End If
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Opens a non-fiscal slip. The 1320 line here is matched by the 1321 line written in
    ''' NFIS_CLOSE, and all rows in between are "112;text;0;1;1" lines built from the fields.
    ''' </summary>
    Public Sub NFIS_OPEN(Optional ByVal StampaIntestazione As Boolean = False) Implements InterfacciaGenerale.NFIS_OPEN
        Try
            COM_OPEN()
            ListaComandi.WriteLine("1320")

            ListaComandi.WriteLine("112;;0;1;1")
            Select Case _RULLO
                Case Is >= 80
                    ' The column header starts with '.', the same character NFIS_FREEROW puts in
                    ' place of a leading space.
                    ListaComandi.WriteLine("112;.                             EURO;0;1;1")
                Case Else
                    ListaComandi.WriteLine("112;.                 EURO;0;1;1")
            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Each item takes two rows. The first is "quantity X unit price", left aligned to the full
    ''' width. The second is the description cut or padded to 26 (or 14) plus the line amount right
    ''' aligned in 10, giving 36 (or 24).
    ''' </summary>
    Public Sub NFIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDART
        Try
            Dim RigaLavoro As String

            Select Case _RULLO
                Case Is >= 80
                    RigaLavoro = UniformaStringa(quantita.ToString() & " X " & ElriTor.GestioneMatematica.stdFRM(prezzo), 36, True)
                    ListaComandi.WriteLine("112;" & RigaLavoro & ";0;1;1")
                    ' A 29-character description is cut to its first 26 characters, so the amount
                    ' column always starts at the same position.
                    RigaLavoro = UniformaStringa(descrizione, 26, True) & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(prezzoPerQuantita), 10, False)
                    ListaComandi.WriteLine("112;" & RigaLavoro & ";0;1;1")

                Case Else

                    RigaLavoro = UniformaStringa(quantita.ToString() & " X " & ElriTor.GestioneMatematica.stdFRM(prezzo), 24, True)
                    ListaComandi.WriteLine("112;" & RigaLavoro & ";0;1;1")
                    RigaLavoro = UniformaStringa(descrizione, 14, True) & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(prezzoPerQuantita), 10, False)
                    ListaComandi.WriteLine("112;" & RigaLavoro & ";0;1;1")
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Unlike the fiscal version, the amount keeps its sign, so a discount prints as negative. A
    ''' variation of zero writes no row, and the label depends on the sign and on suTotale.
    ''' </summary>
    Public Sub NFIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAG
        Try

            Dim RigaLavoro As String
            Dim TestoLavoro As String

            Select Case _RULLO
                Case Is >= 80
                    If variazione < 0 Then ' SCONTO
                        ' The wide labels fit in the 26-character label column. The narrow layout
                        ' below uses shortened labels for its 14-character column.
                        If suTotale Then TestoLavoro = "Sconto su totale" Else TestoLavoro = "Sconto"
                        RigaLavoro = UniformaStringa(TestoLavoro, 26, True) & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("112;" & RigaLavoro & ";0;1;1")
                    ElseIf variazione > 0 Then
                        If suTotale Then TestoLavoro = "Maggiorazione su totale" Else TestoLavoro = "Maggiorazione"
                        RigaLavoro = UniformaStringa(TestoLavoro, 26, True) & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("112;" & RigaLavoro & ";0;1;1")
                    End If

                Case Else
                    If variazione < 0 Then ' SCONTO
                        If suTotale Then TestoLavoro = "Sco. su tot." Else TestoLavoro = "Sconto"
                        RigaLavoro = UniformaStringa(TestoLavoro, 14, True) & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("112;" & RigaLavoro & ";0;1;1")
                    ElseIf variazione > 0 Then
                        If suTotale Then TestoLavoro = "Magg. su tot." Else TestoLavoro = "Maggiorazione"
                        RigaLavoro = UniformaStringa(TestoLavoro, 14, True) & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("112;" & RigaLavoro & ";0;1;1")
                    End If

            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Prints the total, prints cash and change only when change is due, prints the closing rows,
    ''' ends the slip with 1321, opens the drawer and closes the file. When payment is exact, the
    ''' CONTANTE and RESTO rows are skipped.
    ''' </summary>
    Public Sub NFIS_CLOSE(ByVal numeroOrdinazione As Integer) Implements InterfacciaGenerale.NFIS_CLOSE
        Try
            Dim RigaLavoro As String = ""

            Select Case _RULLO
                Case Is >= 80

                    RigaLavoro = "TOTALE EURO               " & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False)
                    ' This line has 8 in its third field where the other text rows have 0.
                    ListaComandi.WriteLine("112;" & RigaLavoro & ";8;1;1")

                    If _RESTOCALCOLATO > 0 Then
                        ' CONTANTE prints the cash received. A total of 12.50 paid with an 8.00
                        ' ticket and 10.00 cash prints 10.00, with change 5.50.
                        RigaLavoro = "CONTANTE                  " & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_PAGCONTANTE), 10, False)
                        ListaComandi.WriteLine("112;" & RigaLavoro & ";0;1;1")

                        RigaLavoro = "RESTO                     " & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_RESTOCALCOLATO), 10, False)
                        ListaComandi.WriteLine("112;" & RigaLavoro & ";0;1;1")
                    End If
                    ListaComandi.WriteLine("112;;0;1;1")
                    ListaComandi.WriteLine("112;;0;1;1")
                    ListaComandi.WriteLine("112;*****  ARRIVEDERCI E GRAZIE!   *****;0;1;1")
                    ListaComandi.WriteLine("112;;0;1;1")
                Case Else
                    RigaLavoro = "TOTALE EURO   " & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False)
                    ListaComandi.WriteLine("112;" & RigaLavoro & ";8;1;1")

                    If _RESTOCALCOLATO > 0 Then
                        RigaLavoro = "CONTANTE      " & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_PAGCONTANTE), 10, False)
                        ListaComandi.WriteLine("112;" & RigaLavoro & ";0;1;1")

                        RigaLavoro = "RESTO         " & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_RESTOCALCOLATO), 10, False)
                        ListaComandi.WriteLine("112;" & RigaLavoro & ";0;1;1")
                    End If
                    ListaComandi.WriteLine("112;;0;1;1")
                    ListaComandi.WriteLine("112;;0;1;1")
                    ListaComandi.WriteLine("112;  ARRIVEDERCI E GRAZIE!;0;1;1")
                    ListaComandi.WriteLine("112;;0;1;1")

            End Select

            ListaComandi.WriteLine("1321")
            FUNZ_OPENCASS()
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Prints a separate slip for _DESCRESIDUOBP and _RESIDUOBP with its own open, 1320/1321 pair
    ''' and close. It must therefore not be called while another document's file is still in use,
    ''' because COM_OPEN would close that file.
    ''' </summary>
    Public Sub NFIS_RESBP() Implements InterfacciaGenerale.NFIS_RESBP
        Try
            COM_OPEN()
            ListaComandi.WriteLine("1320")

            Select Case _RULLO
                Case Is >= 80
                    With ListaComandi
                        .WriteLine("112;;0;1;1")
                        ' UniformaStringa cuts or pads the '>' rule to the layout width, so the
                        ' literal's length does not change the printed width.
                        .WriteLine("112;" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 36, True) & ";0;1;1")
                        .WriteLine("112;;0;1;1")
                        .WriteLine("112;" & UniformaStringa(_DESCRESIDUOBP, 36, True) & ";0;1;1")
                        .WriteLine("112;;0;1;1")
                        ' Padded on the left (allSin False), so the amount and " EURO" sit against
                        ' the right edge.
                        .WriteLine("112;" & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_RESIDUOBP) & " EURO", 36, False) & ";0;1;1")
                        .WriteLine("112;;0;1;1")
                        .WriteLine("112;" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 36, True) & ";0;1;1")
                    End With
                Case Else
                    With ListaComandi
                        .WriteLine("112;;0;1;1")
                        .WriteLine("112;" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 24, True) & ";0;1;1")
                        .WriteLine("112;;0;1;1")
                        .WriteLine("112;" & UniformaStringa(_DESCRESIDUOBP, 24, True) & ";0;1;1")
                        .WriteLine("112;;0;1;1")
                        .WriteLine("112;" & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_RESIDUOBP) & " EURO", 24, False) & ";0;1;1")
                        .WriteLine("112;;0;1;1")
                        .WriteLine("112;" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 24, True) & ";0;1;1")
                    End With
            End Select

            ListaComandi.WriteLine("1321")
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub NFIS_OPENDOC() Implements InterfacciaGenerale.NFIS_OPENDOC
        Try
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Writes one free text row. It is used directly and also by the header and footer printers,
    ''' with the text cut or padded to the layout width.
    ''' </summary>
    Public Sub NFIS_FREEROW(ByVal stringa As String) Implements InterfacciaGenerale.NFIS_FREEROW
        Try
            Dim RigaLavoro As String
            Select Case _RULLO
                Case Is >= 80
                    RigaLavoro = UniformaStringa(stringa, 36, True)
                Case Else
                    RigaLavoro = UniformaStringa(stringa, 24, True)
            End Select
            ' When the row starts with a space and contains some other character later, that first
            ' space is replaced by '.'; "  ABC" becomes ". ABC". An all-space row is left
            ' unchanged.
            If Mid(RigaLavoro, 1, 1) = " " Then
                For i As Integer = 2 To Len(RigaLavoro)
                    If Mid(RigaLavoro, i, 1) <> " " Then
                        RigaLavoro = "." & Mid(RigaLavoro, 2)
                        Exit For
                    End If
                Next
            End If
            ListaComandi.WriteLine("112;" & RigaLavoro & ";0;1;1")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Only writes the cut command. It does not close the file, so COM_CLOSE still has to follow.
    ''' </summary>
    Public Sub NFIS_CLOSEDOC() Implements InterfacciaGenerale.NFIS_CLOSEDOC
        Try
            FUNZ_CUT()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Opens a summary report. It writes no 1320 line and needs no matching one, unlike NFIS_OPEN.
    ''' </summary>
    Public Sub NFIS_OPENPROS(ByVal intestazioneProspetto As String) Implements InterfacciaGenerale.NFIS_OPENPROS
        Try
            COM_OPEN()

            Select Case _RULLO
                Case Is >= 80
                    ' Text is split on CR and then each LF is removed, so "BAR" CR LF "VIA" gives
                    ' the rows "BAR" and "VIA". A trailing CR leaves an empty last piece, which
                    ' prints as a blank row.
                    Dim RigheProspetto() As String = intestazioneProspetto.Split(vbCr)
                    For IndiceRiga As Integer = 0 To UBound(RigheProspetto)
                        NFIS_FREEROW(CentraStringa(Replace(RigheProspetto(IndiceRiga), Chr(10), ""), 36))
                    Next
                    ListaComandi.WriteLine("112;;0;1;1")
                    ListaComandi.WriteLine("112;.                             EURO;0;1;1")
                Case Else
                    Dim RigheProspetto() As String = intestazioneProspetto.Split(vbCr)
                    For IndiceRiga As Integer = 0 To UBound(RigheProspetto)
                        NFIS_FREEROW(CentraStringa(Replace(RigheProspetto(IndiceRiga), Chr(10), ""), 24))
                    Next
                    ListaComandi.WriteLine("112;;0;1;1")
                    ListaComandi.WriteLine("112;.                 EURO;0;1;1")
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same two-row item layout as NFIS_ADDART.
    ''' </summary>
    Public Sub NFIS_ADDARTPROS(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTPROS
        Try
            Dim RigaLavoro As String
            Select Case _RULLO
                Case Is >= 80
                    RigaLavoro = UniformaStringa(quantita.ToString() & " X " & ElriTor.GestioneMatematica.stdFRM(prezzo), 36, True)
                    ListaComandi.WriteLine("112;" & RigaLavoro & ";0;1;1")
                    RigaLavoro = UniformaStringa(descrizione, 26, True) & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(prezzoPerQuantita), 10, False)
                    ListaComandi.WriteLine("112;" & RigaLavoro & ";0;1;1")
                Case Else
                    RigaLavoro = UniformaStringa(quantita.ToString() & " X " & ElriTor.GestioneMatematica.stdFRM(prezzo), 24, True)
                    ListaComandi.WriteLine("112;" & RigaLavoro & ";0;1;1")
                    RigaLavoro = UniformaStringa(descrizione, 14, True) & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(prezzoPerQuantita), 10, False)
                    ListaComandi.WriteLine("112;" & RigaLavoro & ";0;1;1")
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Same labels and signed amounts as NFIS_ADDSCOMAG.
    ''' </summary>
    Public Sub NFIS_ADDSCOMAGPROS(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGPROS
        Try

            Dim RigaLavoro As String
            Dim TestoLavoro As String

            Select Case _RULLO
                Case Is >= 80
                    If variazione < 0 Then ' SCONTO
                        If suTotale Then TestoLavoro = "Sconto su totale" Else TestoLavoro = "Sconto"
                        RigaLavoro = UniformaStringa(TestoLavoro, 26, True) & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("112;" & RigaLavoro & ";0;1;1")
                    ElseIf variazione > 0 Then
                        If suTotale Then TestoLavoro = "Maggiorazione su totale" Else TestoLavoro = "Maggiorazione"
                        RigaLavoro = UniformaStringa(TestoLavoro, 26, True) & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("112;" & RigaLavoro & ";0;1;1")
                    End If

                Case Else
                    If variazione < 0 Then ' SCONTO
                        If suTotale Then TestoLavoro = "Sco. su tot." Else TestoLavoro = "Sconto"
                        RigaLavoro = UniformaStringa(TestoLavoro, 14, True) & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("112;" & RigaLavoro & ";0;1;1")
                    ElseIf variazione > 0 Then
                        If suTotale Then TestoLavoro = "Magg. su tot." Else TestoLavoro = "Maggiorazione"
                        RigaLavoro = UniformaStringa(TestoLavoro, 14, True) & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("112;" & RigaLavoro & ";0;1;1")
                    End If
            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' The printed total is _TOTALESCONTRINO from SET_CLASS, not a sum of the rows added. The
    ''' footer lines are centered the same way as the header, then blank rows, a cut and closing the
    ''' file follow.
    ''' </summary>
    Public Sub NFIS_CLOSEPROS(ByVal codaProspetto As String) Implements InterfacciaGenerale.NFIS_CLOSEPROS
        Try
            Dim stringaLavoro As String = ""

            Select Case _RULLO
                Case Is >= 80
                    ListaComandi.WriteLine("112;;0;1;1")
                    ListaComandi.WriteLine("112;------------------------------------;0;1;1")
                    stringaLavoro = UniformaStringa("TOTALE", 26, True) & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False)
                    ListaComandi.WriteLine("112;" & stringaLavoro & ";8;1;1")
                    ListaComandi.WriteLine("112;;0;1;1")
                    ListaComandi.WriteLine("112;;0;1;1")

                    Dim RigheCoda() As String = codaProspetto.Split(vbCr)
                    For IndiceRiga As Integer = 0 To UBound(RigheCoda)
                        NFIS_FREEROW(CentraStringa(Replace(RigheCoda(IndiceRiga), Chr(10), ""), 36))
                    Next
                    ListaComandi.WriteLine("112;;0;1;1")


                Case Else
                    'INSERISCE UNA LINEA VUOTA ANCHE PER SEPARARE L'INTESTAZIONE DAL TOTALE 
                    ListaComandi.WriteLine("112;;0;1;1")
                    ListaComandi.WriteLine("112;------------------------;0;1;1")
                    stringaLavoro = UniformaStringa("TOTALE", 14, True) & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False)
                    ListaComandi.WriteLine("112;" & stringaLavoro & ";8;1;1")
                    ListaComandi.WriteLine("112;;0;1;1")
                    ListaComandi.WriteLine("112;;0;1;1")

                    Dim RigheCoda() As String = codaProspetto.Split(vbCr)
                    For IndiceRiga As Integer = 0 To UBound(RigheCoda)
                        NFIS_FREEROW(CentraStringa(Replace(RigheCoda(IndiceRiga), Chr(10), ""), 24))
                    Next
                    ListaComandi.WriteLine("112;;0;1;1")

            End Select

            ListaComandi.WriteLine("112;;0;1;1")
            ListaComandi.WriteLine("112;;0;1;1")
            ListaComandi.WriteLine("112;;0;1;1")
            ListaComandi.WriteLine("112;;0;1;1")
            ListaComandi.WriteLine("112;;0;1;1")
            ListaComandi.WriteLine("112;;0;1;1")
            ListaComandi.WriteLine("112;;0;1;1")
            ListaComandi.WriteLine("112;;0;1;1")
            ListaComandi.WriteLine("112;;0;1;1")
            ListaComandi.WriteLine("112;;0;1;1")


            FUNZ_CUT()
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Opens an order ticket with centered header rows from the CR-separated text. Like
    ''' NFIS_OPENPROS, it writes no 1320 line.
    ''' </summary>
    Public Sub NFIS_OPENCMDA(ByVal intestazioneComanda As String) Implements InterfacciaGenerale.NFIS_OPENCMDA
        Try
            COM_OPEN()

            Select Case _RULLO
                Case Is >= 80
                    Dim RigheComanda() As String = intestazioneComanda.Split(vbCr)
                    For IndiceRiga As Integer = 0 To UBound(RigheComanda)
                        NFIS_FREEROW(CentraStringa(Replace(RigheComanda(IndiceRiga), Chr(10), ""), 36))
                    Next
                    ListaComandi.WriteLine("112;;0;1;1")
                Case Else
                    Dim RigheComanda() As String = intestazioneComanda.Split(vbCr)
                    For IndiceRiga As Integer = 0 To UBound(RigheComanda)
                        NFIS_FREEROW(CentraStringa(Replace(RigheComanda(IndiceRiga), Chr(10), ""), 24))
                    Next
                    ListaComandi.WriteLine("112;;0;1;1")
            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub NFIS_ADDARTCMDA(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTCMDA
        Try
            Dim RigaLavoro As String
            Select Case _RULLO
                Case Is >= 80
                    ' The item rows show no price: the description takes 26 (or 14) characters and
                    ' " X " plus the quantity, formatted by stdFRM, is right aligned in 10.
                    RigaLavoro = UniformaStringa(descrizione, 26, True) & UniformaStringa(" X " & ElriTor.GestioneMatematica.stdFRM(quantita), 10, False)
                    ListaComandi.WriteLine("112;" & RigaLavoro & ";0;1;1")
                Case Else
                    RigaLavoro = UniformaStringa(descrizione, 14, True) & UniformaStringa(" X " & ElriTor.GestioneMatematica.stdFRM(quantita), 10, False)
                    ListaComandi.WriteLine("112;" & RigaLavoro & ";0;1;1")
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub NFIS_ADDSCOMAGCMDA(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGCMDA

    End Sub
    ''' <summary>
    ''' Prints the centered footer lines from the CR-separated text, then blank rows, then cuts and
    ''' closes the file.
    ''' </summary>
    Public Sub NFIS_CLOSECMDA(ByVal codaComanda As String) Implements InterfacciaGenerale.NFIS_CLOSECMDA
        Try
            Dim stringaLavoro As String = ""

            Select Case _RULLO
                Case Is >= 80

                    ListaComandi.WriteLine("112;;0;1;1")
                    ListaComandi.WriteLine("112;;0;1;1")

                    Dim RigheCoda() As String = codaComanda.Split(vbCr)
                    For IndiceRiga As Integer = 0 To UBound(RigheCoda)
                        NFIS_FREEROW(CentraStringa(Replace(RigheCoda(IndiceRiga), Chr(10), ""), 36))
                    Next
                    ListaComandi.WriteLine("112;;0;1;1")


                Case Else

                    ListaComandi.WriteLine("112;;0;1;1")
                    ListaComandi.WriteLine("112;;0;1;1")

                    Dim RigheCoda() As String = codaComanda.Split(vbCr)
                    For IndiceRiga As Integer = 0 To UBound(RigheCoda)
                        NFIS_FREEROW(CentraStringa(Replace(RigheCoda(IndiceRiga), Chr(10), ""), 24))
                    Next
                    ListaComandi.WriteLine("112;;0;1;1")

            End Select

            ListaComandi.WriteLine("112;;0;1;1")
            ListaComandi.WriteLine("112;;0;1;1")
            ListaComandi.WriteLine("112;;0;1;1")
            ListaComandi.WriteLine("112;;0;1;1")
            ListaComandi.WriteLine("112;;0;1;1")
            ListaComandi.WriteLine("112;;0;1;1")
            ListaComandi.WriteLine("112;;0;1;1")
            ListaComandi.WriteLine("112;;0;1;1")
            ListaComandi.WriteLine("112;;0;1;1")
            ListaComandi.WriteLine("112;;0;1;1")

            FUNZ_CUT()
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Writes to the same command file, so it only works while a document file is open.
    ''' </summary>
    Public Sub DISP_LOAD(ByVal messaggio As String) Implements InterfacciaGenerale.DISP_LOAD
        Try
            Dim stringaLavoro As String
            Dim Riga1 As String
            Dim Riga2 As String

            Select Case _DISPLAYSIZE
                Case 20
                    ' For a 20-column display, the message is cut or padded to 40 and split at 20.
                    ' Anything past 40 characters is dropped, and a message of 20 or fewer leaves
                    ' the second row blank.
                    stringaLavoro = UniformaStringa(messaggio, 40, True)
                    Riga1 = Mid(stringaLavoro, 1, 20)
                    Riga2 = Mid(stringaLavoro, 21, 20)
                    ListaComandi.WriteLine("212;1;" & Riga1)
                    ListaComandi.WriteLine("212;2;" & Riga2)
                Case 16
                    ' A 16-column display gets a single row, cut or padded to 16.
                    stringaLavoro = UniformaStringa(messaggio, 16, True)
                    ListaComandi.WriteLine("212;1;" & stringaLavoro)
                Case 17
                Case 18
                Case 19
            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Each row is cut or padded to exactly 20 before joining, so DISP_LOAD's split at 20 returns
    ''' them to their own rows. For a 16-column display only the first row is used and secondaRiga
    ''' is ignored.
    ''' </summary>
    Public Sub DISP_LOAD2R(ByVal primaRiga As String, ByVal secondaRiga As String) Implements InterfacciaGenerale.DISP_LOAD2R
        Try
            Dim Riga1 As String = ""
            Dim Riga2 As String = ""

            Select Case _DISPLAYSIZE
                Case 20
                    If Len(primaRiga) >= 20 Then
                        Riga1 = Mid(primaRiga, 1, 20)
                    Else
                        Riga1 = primaRiga & Space(20 - Len(primaRiga))
                    End If
                    If Len(secondaRiga) >= 20 Then
                        Riga2 = Mid(secondaRiga, 1, 20)
                    Else
                        Riga2 = secondaRiga & Space(20 - Len(secondaRiga))
                    End If
                Case 16
                    If Len(primaRiga) >= 16 Then
                        Riga1 = Mid(primaRiga, 1, 16)
                    Else
                        Riga1 = primaRiga & Space(16 - Len(primaRiga))
                    End If
            End Select
            DISP_LOAD(Riga1 & Riga2)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub DISP_LOADTOTRES() Implements InterfacciaGenerale.DISP_LOADTOTRES
        Try
            Dim stringaDisplay As String = ""
            Select Case _DISPLAYSIZE
                Case 20
                    ' Both labels are 10 characters and each amount is right aligned in 10, giving
                    ' two 20-character rows: the total on the first and the change from
                    ' _RESTOCALCOLATO on the second.
                    stringaDisplay = "TOTALE:   " & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False) & "RESTO:    " & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_RESTOCALCOLATO), 10, False)
                Case 16
                    ' A 6-character label plus 10 for the amount fills the 16 columns; no change
                    ' is shown on this size.
                    stringaDisplay = "TOTAL:" & UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False)
            End Select
            DISP_LOAD(stringaDisplay)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Writes two command lines to the current file and opens none of its own, so an open document
    ''' file is required.
    ''' </summary>
    Public Sub FUNZ_RPTX() Implements InterfacciaGenerale.FUNZ_RPTX
        Try
            ListaComandi.WriteLine("1070;1")
            ListaComandi.WriteLine("1081")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Writes two command pairs into the current file, which must already be open.
    ''' </summary>
    Public Sub FUNZ_RPTZ() Implements InterfacciaGenerale.FUNZ_RPTZ
        Try
            ListaComandi.WriteLine("1080;1")
            ListaComandi.WriteLine("1081")
            ListaComandi.WriteLine("1080;10")
            ListaComandi.WriteLine("1081")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Called by FIS_OPEN and NFIS_CLOSE, so it writes into whichever file those have open.
    ''' </summary>
    Public Sub FUNZ_OPENCASS() Implements InterfacciaGenerale.FUNZ_OPENCASS
        Try
            ListaComandi.WriteLine("1029;1")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Writes one cut line and ignores taglioCompleto.
    ''' </summary>
    Public Sub FUNZ_CUT(Optional ByVal taglioCompleto As Boolean = False) Implements InterfacciaGenerale.FUNZ_CUT
        Try
            ListaComandi.WriteLine("115")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Function NEXT_NSCONTRINO() As String Implements InterfacciaGenerale.NEXT_NSCONTRINO
        Dim RetVal As String = ""
        Try

        Catch ex As Exception
            Throw ex
        End Try
        Return RetVal
    End Function
    ''' <summary>
    ''' Returns exactly lun characters. Longer text is cut from the left, shorter text is padded
    ''' with spaces on the right when allSin is True and on the left otherwise. ("ABC", 5, False)
    ''' gives "  ABC". A Nothing string has length 0 in VB and comes back as lun spaces.
    ''' </summary>
    Private Function UniformaStringa(ByVal str As String, ByVal lun As Integer, Optional ByVal allSin As Boolean = True) As String
        Dim RetVal As String = ""
        Try
            If Len(str) >= lun Then
                RetVal = Mid(str, 1, lun)
            Else
                If allSin Then
                    RetVal = str & Space(lun - Len(str))
                Else
                    RetVal = Space(lun - Len(str)) & str
                End If
            End If
            Return RetVal
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Private Function substringLinea(ByRef stringaLavoro As String, ByVal start As Integer) As String
        Dim RetVal As String
        While Mid(stringaLavoro, start, 1) <> vbCr And start < Len(stringaLavoro)
            start += 1
        End While
        If Mid(stringaLavoro, start, 1) = vbCr Then
            RetVal = Mid(stringaLavoro, 1, start - 1)
        Else
            RetVal = Mid(stringaLavoro, 1, start)
        End If
        stringaLavoro = Mid(stringaLavoro, start + 1, Len(stringaLavoro))
        Return RetVal
    End Function
    ''' <summary>
    ''' Text of lun characters or more is cut to lun, and empty text gives lun spaces.
    ''' </summary>
    Private Function CentraStringa(ByVal str As String, ByVal lun As Integer) As String
        Dim RetVal As String = ""
        Try
            If Len(str) >= lun Then
                RetVal = Mid(str, 1, lun)
            ElseIf Len(str) = 0 Then
                RetVal = Space(lun)
            Else
                ' The left padding is half the free space. CInt rounds halves to even, so lun 24
                ' with a 5-character string gives 19 / 2 = 9.5, rounded to 10 spaces.
                Dim NumeroSpazi As Integer = CInt((lun - Len(str)) / 2)
                RetVal = Space(NumeroSpazi) & str
                RetVal &= Space(lun - Len(str))
            End If
            Return RetVal
        Catch ex As Exception
            Throw ex
        End Try
    End Function
End Class
