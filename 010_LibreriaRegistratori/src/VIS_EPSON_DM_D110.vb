''' <summary>
''' Holds the totals, payments and serial settings of one sale and drives a serial device through
''' the ElriTor serial helper, mainly by writing text to a two-row customer display. SET_CLASS must
''' run first, because every other member reads the fields it fills: the port number and line
''' settings for opening the port, the display size for layout, and the totals for the change shown
''' on the display. The opening methods for the various document kinds call COM_OPEN, and their
''' closing methods call COM_CLOSE. The display methods lay text out as 40 characters (two rows of
''' 20) and send it through InvioComandoSeriale, which does not open the port itself.
''' </summary>
Public Class VIS_EPSON_DM_D110
    Implements InterfacciaGenerale
    ''' <summary>
    ''' Surcharge or discount on the total, stored as given by SET_CLASS.
    ''' </summary>
    Dim _VARIAZIONESUTOT As Decimal = 0
    ''' <summary>
    ''' Receipt total; DISP_LOADTOTRES shows it and SET_CLASS subtracts it from the payments to get
    ''' the change.
    ''' </summary>
    Dim _TOTALESCONTRINO As Decimal = 0
    Dim _PAGTICKET As Decimal = 0
    Dim _PAGCREDITO As Decimal = 0
    Dim _PAGCONTANTE As Decimal = 0
    Dim _RESTOTICKET As Decimal = 0
    Dim _SCONTRINOFINALE As Boolean = False
    Dim _MISURATORE As String = ""
    Dim _NONFISCALE As Boolean = False
    Dim _BAUD As Integer = 0
    Dim _PARITA As String = ""
    Dim _DATO As Integer = 0
    Dim _STOP As Integer = 0
    ''' <summary>
    ''' Port number; COM_OPEN and COM_CTRL turn it into a port name, so 3 becomes "COM3".
    ''' </summary>
    Dim _PORTA As Integer = 0
    ''' <summary>
    ''' Flow setting; InvioComandoSeriale checks only whether it equals 3.
    ''' </summary>
    Dim _FLUSSO As Integer = 0
    Dim _PERCORSO As String = ""
    Dim _RULLO As Integer = 0
    ''' <summary>
    ''' Display width in characters; only 20 produces any output in the display methods, and any
    ''' other value leaves the display untouched.
    ''' </summary>
    Dim _DISPLAYSIZE As Integer = 0
    Dim _DISPLAYRIGHE As Integer = 0
    Dim _PARTITAIVA As String = ""
    Dim _CODICEFISCALE As String = ""
    Dim _TABSCOPARLANTE As DataTable = Nothing
    Dim _RESIDUOBP As Decimal = 0
    Dim _DESCRESIDUOBP As String = ""
    ''' <summary>
    ''' Change due. SET_CLASS works it out and never lets it go below zero; DISP_LOADTOTRES shows
    ''' it.
    ''' </summary>
    Dim _RESTOCALCOLATO As Decimal = 0

    ''' <summary>
    ''' Copies every argument into its field and then derives the change, so it must be called again
    ''' whenever any payment or the total changes, or the display keeps showing stale figures.
    ''' </summary>
    Public Sub SET_CLASS(ByVal VARIAZIONESUTOT As Decimal, _
                         ByVal TOTALESCONTRINO As Decimal, _
                         ByVal PAGTICKET As Decimal, _
                         ByVal PAGCREDITO As Decimal, _
                         ByVal PAGCONTANTE As Decimal, _
                         ByVal RESTOTICKET As Decimal, _
                         ByVal SCONTRINOFINALE As Boolean, _
                         ByVal MISURATORE As String, _
                         ByVal NONFISCALE As Boolean, _
                         ByVal BAUD As Integer, _
                         ByVal PARITA As String, _
                         ByVal DATO As Integer, _
                         ByVal BITSTOP As Integer, _
                         ByVal PORTA As Integer, _
                         ByVal FLUSSO As Integer, _
                         ByVal PERCORSO As String, _
                         ByVal RULLO As Integer, _
                         ByVal DISPLAYSIZE As Integer, _
                         ByVal DISPLAYRIGHE As Integer, _
                         ByVal PARTITAIVA As String, _
                         ByVal CODICEFISCALE As String, _
                         ByVal TABSCOPARLANTE As DataTable, _
                         ByVal RESIDUOBP As Decimal, _
                         ByVal DESCRESIDUOBP As String) Implements InterfacciaGenerale.SET_CLASS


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
            ' The parameter named BITSTOP carries the stop bits, so callers must pass stop bits in
            ' that position.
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
            ' Change is the sum of the three payment kinds minus the total. For example, ticket 5
            ' plus cash 20 against a total of 22.30 gives 2.70.
            _RESTOCALCOLATO = (_PAGCREDITO + _PAGTICKET + _PAGCONTANTE) - _TOTALESCONTRINO
            ' Underpayment is clamped to 0 rather than shown as negative change. For example, cash
            ' 10 against 22.30 gives -12.30, which is stored as 0.
            If _RESTOCALCOLATO < 0 Then
                _RESTOCALCOLATO = 0
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Checks that the port can be opened with the stored settings, and returns 0 on success or 610
    ''' on any failure.
    ''' </summary>
    Public Function COM_CTRL() As Integer Implements InterfacciaGenerale.COM_CTRL
        Dim esito As Integer = 0
        Try
            ' Uses the same settings as COM_OPEN, so a successful check means COM_OPEN should
            ' reach the same port.
            ElriTor.GestioneComunicazioneSeriale.settaComunicazione("COM" + _PORTA.ToString, _BAUD, _PARITA, _DATO, _STOP)
            ElriTor.GestioneComunicazioneSeriale.apriComunicazione()
            ' The port is closed straight away, so the check leaves nothing open. An error raised
            ' while closing also lands in the Catch and turns the result into 610.
            COM_CLOSE()
        Catch ex As Exception
            ' Every exception is reduced to the single code 610, so the caller cannot tell a bad
            ' setting from a busy port.
            esito = 610
        End Try
        Return esito
    End Function

    ''' <summary>
    ''' Configures and opens the port, then sends a fixed three-part start sequence. Each caller of
    ''' this method therefore sends that sequence again.
    ''' </summary>
    Public Sub COM_OPEN() Implements InterfacciaGenerale.COM_OPEN
        Try
            ElriTor.GestioneComunicazioneSeriale.settaComunicazione("COM" + _PORTA.ToString, _BAUD, _PARITA, _DATO, _STOP)
            ElriTor.GestioneComunicazioneSeriale.apriComunicazione()
            ' The three parts go out as separate writes, in this fixed order.
            InvioComandoSeriale(Chr(31))
            InvioComandoSeriale("C")
            InvioComandoSeriale(Chr(0))
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Closes the connection held by the serial helper; each *_CLOSE method and NFIS_RESBP finishes
    ''' through here.
    ''' </summary>
    Public Sub COM_CLOSE() Implements InterfacciaGenerale.COM_CLOSE
        Try
            ElriTor.GestioneComunicazioneSeriale.chiudiComunicazione()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub FIS_OPEN() Implements InterfacciaGenerale.FIS_OPEN
        Try
            ' A fiscal receipt starts by opening the port, which sends the start sequence.
            COM_OPEN()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub FIS_ADDART(ByVal reparto As Integer, _
                          ByVal descrizione As String, _
                          ByVal prezzo As Decimal, _
                          ByVal quantita As Decimal, _
                          ByVal prezzoPerQuantita As Decimal, _
                          ByVal aliquotaIva As Decimal, _
                          Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.FIS_ADDART
        Try


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub FIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.FIS_ADDSCOMAG
        Try


        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    Public Sub FIS_CLOSE(ByVal numeroOrdinazione As Integer) Implements InterfacciaGenerale.FIS_CLOSE
        Try


            ' Ends the receipt by closing the port that FIS_OPEN opened; numeroOrdinazione has no
            ' effect on this.
            COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    Public Sub DOC_OPEN(ByVal denominazione As String, ByVal indirizzo As String, ByVal cap As String, ByVal codiceFiscale As String, ByVal partitaIva As String, ByVal numeroFattura As Integer, ByVal provenienza As String) Implements InterfacciaGenerale.DOC_OPEN
        Try


            ' Opening an invoice-style document does the same as FIS_OPEN; the customer data
            ' passed in is not sent to the device.
            COM_OPEN()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub DOC_ADDART(ByVal reparto As Integer, _
                          ByVal descrizione As String, _
                          ByVal prezzo As Decimal, _
                          ByVal quantita As Decimal, _
                          ByVal prezzoPerQuantita As Decimal, _
                          ByVal aliquotaIVA As Decimal, _
                          Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.DOC_ADDART
        Try


        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    Public Sub DOC_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.DOC_ADDSCOMAG
        Try


        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub DOC_CLOSE() Implements InterfacciaGenerale.DOC_CLOSE
        Try


            ' Closes the port opened by DOC_OPEN.
            COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_OPEN(Optional ByVal StampaIntestazione As Boolean = False) Implements InterfacciaGenerale.NFIS_OPEN
        Try


            ' StampaIntestazione has no effect; this only opens the port and sends the start
            ' sequence.
            COM_OPEN()

        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    Public Sub NFIS_ADDART(ByVal reparto As Integer, _
                   ByVal descrizione As String, _
                   ByVal prezzo As Decimal, _
                   ByVal quantita As Decimal, _
                   ByVal prezzoPerQuantita As Decimal, _
                   ByVal aliquotaIva As Decimal, _
                   Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDART
        Try


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAG
        Try

        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    Public Sub NFIS_CLOSE(ByVal numeroOrdinazione As Integer) Implements InterfacciaGenerale.NFIS_CLOSE
        Try

            ' Closes the port opened by NFIS_OPEN.
            COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Public Sub NFIS_RESBP() Implements InterfacciaGenerale.NFIS_RESBP
        Try

            ' Opens and immediately closes the port, so the only effect on the device is the start
            ' sequence that COM_OPEN sends.
            COM_OPEN()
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
    Public Sub NFIS_FREEROW(ByVal stringa As String) Implements InterfacciaGenerale.NFIS_FREEROW
        Try


        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    Public Sub NFIS_CLOSEDOC() Implements InterfacciaGenerale.NFIS_CLOSEDOC
        Try


        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    'prospetto
    Public Sub NFIS_OPENPROS(ByVal intestazioneProspetto As String) Implements InterfacciaGenerale.NFIS_OPENPROS
        Try


            ' The heading text is not sent; the port is opened just as in the other opening
            ' methods.
            COM_OPEN()

        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    Public Sub NFIS_ADDARTPROS(ByVal reparto As Integer, _
                   ByVal descrizione As String, _
                   ByVal prezzo As Decimal, _
                   ByVal quantita As Decimal, _
                   ByVal prezzoPerQuantita As Decimal, _
                   ByVal aliquotaIva As Decimal, _
                   Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTPROS
        Try


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_ADDSCOMAGPROS(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGPROS
        Try


        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    Public Sub NFIS_CLOSEPROS(ByVal codaProspetto As String) Implements InterfacciaGenerale.NFIS_CLOSEPROS
        Try


            ' Closes the port opened by NFIS_OPENPROS; the trailing text is not sent.
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    Public Sub NFIS_OPENCMDA(ByVal intestazioneComanda As String) Implements InterfacciaGenerale.NFIS_OPENCMDA
        Try

            ' Opens the port for the order slip; the heading text is not sent.
            COM_OPEN()

        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    Public Sub NFIS_ADDARTCMDA(ByVal reparto As Integer, _
                   ByVal descrizione As String, _
                   ByVal prezzo As Decimal, _
                   ByVal quantita As Decimal, _
                   ByVal prezzoPerQuantita As Decimal, _
                   ByVal aliquotaIva As Decimal, _
                   Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTCMDA
        Try


        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    Public Sub NFIS_ADDSCOMAGCMDA(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGCMDA

    End Sub

    Public Sub NFIS_CLOSECMDA(ByVal codaComanda As String) Implements InterfacciaGenerale.NFIS_CLOSECMDA
        Try

            ' Closes the port opened by NFIS_OPENCMDA.
            COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Writes a message across both display rows, for 20-column displays only. The port must
    ''' already be open, because this method only sends data.
    ''' </summary>
    Public Sub DISP_LOAD(ByVal messaggio As String) Implements InterfacciaGenerale.DISP_LOAD
        Try
            Select Case _DISPLAYSIZE
                Case 20
                    ' The message is padded or cut to exactly 40 characters. For example, "CIAO"
                    ' becomes "CIAO" followed by 36 spaces, and a 50-character message loses its
                    ' last 10 characters.
                    Dim primaRiga As String = UniformaStringa(messaggio, 40)
                    ' Row 1 is characters 1 to 20 and row 2 is characters 21 to 40. Joining them
                    ' again gives back the same 40 characters, so the display wraps at column 20.
                    Dim riga1 As String = Mid(primaRiga, 1, 20)
                    Dim riga2 As String = Mid(primaRiga, 21, 20)

                    ' Character code 12 is sent on its own, before the text.
                    InvioComandoSeriale(Chr(12))
                    InvioComandoSeriale(riga1 + riga2)

            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Fits each line to exactly 20 characters and passes both lines to DISP_LOAD as one
    ''' 40-character string, so the second line starts at column 21.
    ''' </summary>
    Public Sub DISP_LOAD2R(ByVal primaRiga As String, ByVal secondaRiga As String) Implements InterfacciaGenerale.DISP_LOAD2R
        Try
            Dim str1 As String = ""
            Dim str2 As String = ""
            ' For any other display size both parts stay empty and DISP_LOAD sends nothing.
            Select Case _DISPLAYSIZE
                Case 20
                    ' A longer line is cut to its first 20 characters, and a shorter one is padded
                    ' on the right. For example, "CAFFE" (5 characters) gets 15 trailing spaces.
                    If Len(primaRiga) >= 20 Then
                        str1 = Mid(primaRiga, 1, 20)
                    Else
                        str1 = primaRiga + Space(20 - Len(primaRiga))
                    End If
                    If Len(secondaRiga) >= 20 Then
                        str2 = Mid(secondaRiga, 1, 20)
                    Else
                        str2 = secondaRiga + Space(20 - Len(secondaRiga))
                    End If
            End Select
            DISP_LOAD(str1 + str2)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Shows the stored total on row 1 and the stored change on row 2, each right-aligned in a
    ''' 10-character field after a 10-character label.
    ''' </summary>
    Public Sub DISP_LOADTOTRES() Implements InterfacciaGenerale.DISP_LOADTOTRES
        Try
            Dim strLavoro As String = ""
            Select Case _DISPLAYSIZE
                Case 20
                    ' Each label is 10 characters long, including its trailing spaces, and each
                    ' number field is 10 characters, so each row is exactly 20. A formatted amount
                    ' of 5 characters gets 5 leading spaces. One longer than 10 keeps only its
                    ' first 10 characters.
                    strLavoro = "TOTALE:   " + UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False) + "RESTO:    " + UniformaStringa(ElriTor.GestioneMatematica.stdFRM(_RESTOCALCOLATO), 10, False)
            End Select
            ' For display sizes other than 20 the string stays empty, and DISP_LOAD ignores it
            ' anyway.
            DISP_LOAD(strLavoro)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub FUNZ_RPTX() Implements InterfacciaGenerale.FUNZ_RPTX
        Try


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub FUNZ_RPTZ() Implements InterfacciaGenerale.FUNZ_RPTZ

        Try



        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub FUNZ_OPENCASS() Implements InterfacciaGenerale.FUNZ_OPENCASS
        Try


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub FUNZ_CUT(Optional ByVal taglioCompleto As Boolean = False) Implements InterfacciaGenerale.FUNZ_CUT
        Try


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Function NEXT_NSCONTRINO() As String Implements InterfacciaGenerale.NEXT_NSCONTRINO
        Dim esito As String = ""
        Try


        Catch ex As Exception
            Throw ex
        End Try
        Return esito
    End Function

    Private Function Hex2Dec(ByVal numero As Object) As Object
        Dim esito As Object
        Try
            Dim risultato As Object
            Dim lungh As Object
            Dim i As Object
            Dim valo As Object
            risultato = 0
            lungh = Len(numero)
            For i = 1 To lungh
                risultato = risultato * 16
                valo = Mid(numero, i, 1)
                risultato = risultato + InStr("0123456789ABCDEF", valo) - 1
            Next
            esito = risultato
        Catch ex As Exception
            Throw ex
        End Try
        Return esito
    End Function

    ''' <summary>
    ''' Returns a string of exactly lun characters. allSin True pads on the right, giving left
    ''' alignment, and False pads on the left, giving right alignment. For example, "ABC" with lun 5
    ''' gives "ABC  " or "  ABC".
    ''' </summary>
    Private Function UniformaStringa(ByVal str As String, ByVal lun As Integer, Optional ByVal allSin As Boolean = True) As String
        Dim esito As String = ""

        Try
            ' A string at least lun long is cut to its first lun characters, whatever the
            ' alignment.
            If Len(str) >= lun Then
                esito = Mid(str, 1, lun)

            Else
                If allSin Then
                    esito = str + Space(lun - Len(str))
                Else
                    esito = Space(lun - Len(str)) + str
                End If

            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return esito
    End Function

    Private Function substringLinea(ByRef stringaLavoro As String, ByVal start As Integer) As String

        While (Mid(stringaLavoro, start, 1) <> vbCr) And (start < Len(stringaLavoro))
            start = start + 1
        End While

        Dim esito As String
        If Mid(stringaLavoro, start, 1) = vbCr Then
            esito = Mid(stringaLavoro, 1, start - 1)
        Else
            esito = Mid(stringaLavoro, 1, start)
        End If
        stringaLavoro = Mid(stringaLavoro, start + 1, Len(stringaLavoro))
        Return esito
    End Function

    Private Function CentraStringa(ByVal str As String, ByVal lun As Integer) As String
        Dim esito As String = ""
        Try
            If Len(str) >= lun Then
                esito = Mid(str, 1, lun)

            Else
                If Len(str) = 0 Then
                    esito = Space(lun)
                Else
                    Dim alsx As Integer
                    alsx = CInt((lun - Len(str)) / 2)
                    esito = Space(alsx) + str
                    esito = esito + Space(lun - Len(esito))
                End If

            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return esito
    End Function
    ''' <summary>
    ''' Sends raw text through the serial helper and passes True when the flow setting is 3 and
    ''' False for any other value. Every byte the display methods send goes through here.
    ''' </summary>
    Private Sub InvioComandoSeriale(ByVal comando As String)

        Try
            If _FLUSSO = 3 Then
                ElriTor.GestioneComunicazioneSeriale.invioDati(comando, True)
            Else
                ElriTor.GestioneComunicazioneSeriale.invioDati(comando, False)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
End Class
