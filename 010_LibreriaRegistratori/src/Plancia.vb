' Sends fiscal receipts, invoices, non-fiscal slips, summaries, kitchen orders, free-text
' printouts and single commands to the devices listed in a DataTable, where each row names its
' device in MISURATORE and carries that device's connection settings. Each device-facing entry
' point selects the rows sorted by PORTA descending and points the shared IfG field at the
' matching pre-built device object through IMPLEMENTA_INTERFACCIA. It then configures that object
' with SET_CLASS and drives an open, add-per-row and close sequence on it. Most entry points
' switch device only when the port changes, so consecutive rows of one port form one document;
' _StampaLibera and _Comando instead address every device row in turn. IfG is cleared at the start
' and in the Finally of each of these calls. Apart from _Controllo, failures leave as exceptions
' and the returned code stays 0.
Imports ElriTor
Imports System.Data.SqlClient
Public Class Plancia

    Private Const MSGPREFX As String = "3001"

#Region "COSTANTI STRINGA"
    ''' <summary>
    ''' Device names exactly as they must appear in the MISURATORE column. IMPLEMENTA_INTERFACCIA
    ''' matches against these values, so a new device needs both a constant and a Case there.
    ''' </summary>
    Private Const MIS_CUSTOM_KUBE_F As String = "CUSTOM KUBE F"
    Private Const MIS_OLIVETTI_PRT_100F As String = "OLIVETTI PRT 100F"
    Private Const MIS_EPSON_FPMATE As String = "EPSON FPMATE"
    Private Const MIS_DITRON_ZIP As String = "DITRON ZIP"
    Private Const MIS_RCH_SWING As String = "RCH SWING"
    Private Const MIS_RCH_GLOBE As String = "RCH GLOBE"
    Private Const MIS_OPOS_FISCAL_PRINTER As String = "OPOS FISCAL PRINTER"
    Private Const MIS_DATAPROCESS As String = "DATAPROCESS"
    Private Const MIS_XONXOFF As String = "XONXOFF"
    Private Const MIS_MICRELEC_EDIPOS As String = "MICRELEC EDIPOS"

    ''' <summary>
    ''' Display device names. _Comando runs DISP_LOADTOTRES for the extended-display command only on
    ''' these two.
    ''' </summary>
    Private Const VIS_EPSON_DM_D110 As String = "DISPLAY EPSON DM-D110"
    Private Const VIS_RCH_POS As String = "DISPLAY RCH POS"

    ''' <summary>
    ''' System printer names. _StampaLibera keeps the "§" and "ç" characters only for these two, and
    ''' _Comanda adds the "ç" prefix only for STP_DI_SISTEMA, not for the CM variant.
    ''' </summary>
    Private Const STP_DI_SISTEMA As String = "STAMPANTE DI SISTEMA"
    Private Const STP_DI_SISTEMA_CM As String = "STAMPANTE DI SISTEMA CM"
    Private Const MIS_RCH_MULTISERVIZIO As String = "RCH MULTISERVIZIO"
    Private Const MIS_EPSON_T86F As String = "EPSON T86F"

#End Region
#Region "DEBUG"
    ''' <summary>
    ''' Per-entry-point debug switches. When one of them is 1, the matching function first shows its
    ''' input table through VisualizzazioneTabelle.VIS_DT, and for _Comando also a label for the
    ''' command.
    ''' </summary>
    Private Shared DEBUG_Controllo As Integer = 0
    Private Shared DEBUG_ElaboraScontrino As Integer = 0
    Private Shared DEBUG_ElaboraNonFiscale As Integer = 0
    Private Shared DEBUG_ElaboraFattura As Integer = 0
    Private Shared DEBUG_ElaboraStampaLibera As Integer = 0
    Private Shared DEBUG_ElaboraProspetto As Integer = 0
    Private Shared DEBUG_ElaboraComanda As Integer = 0
    Private Shared DEBUG_ElaboraComando As Integer = 0
    Private Shared DEBUG_RitornaNumeroScontrino As Integer = 0
#End Region

#Region "IMPLEMENTAZIONE CLASSI"
    ''' <summary>
    ''' One device object per supported name, created once when the class is initialised and reused
    ''' by every call. SET_CLASS is therefore called on each use so that settings left over from a
    ''' previous call or port are overwritten.
    ''' </summary>
    Private Shared Classe_NEW_KUBEF As New NEW_KUBEF
    Private Shared Classe_NEW_PRT100F As New NEW_PRT100F
    Private Shared Classe_NEW_EPSONFPMATE As New NEW_EPSONFPMATE
    Private Shared Classe_NEW_DITRON As New NEW_DITRON
    Private Shared Classe_NEW_RCH_SWING As New NEW_RCH_SWING
    Private Shared Classe_NEW_RCH_GLOBE As New NEW_RCH_GLOBE
    Private Shared Classe_NEW_OPOSFiscalPrinter As New NEW_OPOSFiscalPrinter
    Private Shared Classe_NEW_DATAPROCESS As New NEW_DATAPROCESS
    Private Shared Classe_NEW_XONXOFF As New NEW_XONXOFF
    Private Shared Classe_NEW_MICRELEC_EDIPOS As New NEW_MICRELEC

    Private Shared Classe_VIS_EPSON_DM_D110 As New VIS_EPSON_DM_D110
    Private Shared Classe_VIS_RCH_POS As New VIS_RCH_POS

    Private Shared Classe_STP_DI_SISTEMA As New NEW_STAMPANTE_SISTEMA
    Private Shared Classe_STP_DI_SISTEMA_CM As New NEW_STAMPANTE_SISTEMA_CM
    Private Shared Classe_NEW_RCH_MULTISERVIZIO As New NEW_RCH_MULTISERVIZIO

    Private Shared Classe_NEW_EPSON_T86F As New NEW_EPSON_T86F
#End Region
    
    ''' <summary>
    ''' The device currently being driven. Because the field is shared, each entry point sets it to
    ''' Nothing before use and again in its Finally, and the device methods are always called
    ''' through it after IMPLEMENTA_INTERFACCIA has assigned it.
    ''' </summary>
    Private Shared IfG As InterfacciaGenerale = Nothing

    ''' <summary>
    ''' Maps a device name to its shared device object and stores it in IfG. Any name without a
    ''' matching Case throws, and that exception leaves the calling entry point; the caller's
    ''' Finally still clears IfG.
    ''' </summary>
    Private Shared Sub IMPLEMENTA_INTERFACCIA(ByVal nomeDispositivo As String)
        Try
            Select Case nomeDispositivo
                Case MIS_CUSTOM_KUBE_F
                    IfG = Classe_NEW_KUBEF
                Case MIS_OLIVETTI_PRT_100F
                    IfG = Classe_NEW_PRT100F
                Case MIS_EPSON_FPMATE
                    IfG = Classe_NEW_EPSONFPMATE
                Case MIS_DITRON_ZIP
                    IfG = Classe_NEW_DITRON
                Case MIS_RCH_SWING
                    IfG = Classe_NEW_RCH_SWING
                Case MIS_RCH_GLOBE
                    IfG = Classe_NEW_RCH_GLOBE
                Case MIS_OPOS_FISCAL_PRINTER
                    IfG = Classe_NEW_OPOSFiscalPrinter
                Case MIS_DATAPROCESS
                    IfG = Classe_NEW_DATAPROCESS
                Case MIS_XONXOFF
                    IfG = Classe_NEW_XONXOFF
                Case MIS_MICRELEC_EDIPOS
                    IfG = Classe_NEW_MICRELEC_EDIPOS

                Case MIS_RCH_MULTISERVIZIO
                    IfG = Classe_NEW_RCH_MULTISERVIZIO

                Case MIS_EPSON_T86F
                    IfG = Classe_NEW_EPSON_T86F

                Case VIS_EPSON_DM_D110
                    IfG = Classe_VIS_EPSON_DM_D110
                Case VIS_RCH_POS
                    IfG = Classe_VIS_RCH_POS

                Case STP_DI_SISTEMA
                    IfG = Classe_STP_DI_SISTEMA
                Case STP_DI_SISTEMA_CM
                    IfG = Classe_STP_DI_SISTEMA_CM

                ' An unknown or empty MISURATORE value ends up here. Callers get the device name
                ' in the message, which is how a misspelt configuration row shows itself.
                Case Else
                    Throw New System.Exception("Unable to implement interface of device " & nomeDispositivo)
            End Select
        Catch ex As Exception
            Throw ex
        End Try
        
    End Sub

#Region "FUNZIONI COMUNI"
    ''' <summary>
    ''' Checks the status of one device per port and returns the first positive code from COM_CTRL,
    ''' or 0 when every device answers with 0 or the table is empty. The ctrlCarta argument is not
    ''' read by this code.
    ''' </summary>
    Public Shared Function _Controllo(ByVal tabella As DataTable, Optional ByVal ctrlCarta As Boolean = True) As Integer
        Dim ERRcode As Integer = 0
        Try
            If DEBUG_Controllo = 1 Then
                Call VisualizzazioneTabelle.VIS_DT(tabella, "Controllo - DT tabella")
            End If

            Dim portaDesc As String = ""
            IfG = Nothing
            ' An empty filter returns all rows; the sort groups rows of the same port together,
            ' and only the first row of each group is used.
            Dim selectedRows() As DataRow = tabella.Select("", "PORTA DESC")
            If selectedRows.Length > 0 Then
                Dim Riga As DataRow = Nothing
                For Each Riga In selectedRows
                    ' portaDesc starts as "", so the first row always triggers a check. Later rows
                    ' of the same port are skipped.
                    If portaDesc <> Riga("PORTA").ToString Then
                        Call IMPLEMENTA_INTERFACCIA(Riga("MISURATORE").ToString)
                        portaDesc = Riga("PORTA").ToString
                        ' Amounts are zero and customer data empty here; only the connection
                        ' columns of the row are passed on. Integer.Parse throws if BAUD, DATO,
                        ' STOP, PORTA, FLUSSO, RULLO, DISPLAYSIZE or DISPLAYRIGHE is not numeric.
                        Call IfG.SET_CLASS(0, 0, 0, 0, 0, 0, Nothing, Riga("MISURATORE").ToString, True, Integer.Parse(Riga("BAUD")), Riga("PARITA").ToString, Integer.Parse(Riga("DATO")), Integer.Parse(Riga("STOP")), Integer.Parse(Riga("PORTA")), Integer.Parse(Riga("FLUSSO")), Riga("PERCORSO").ToString, Integer.Parse(Riga("RULLO")), Integer.Parse(Riga("DISPLAYSIZE")), Integer.Parse(Riga("DISPLAYRIGHE")), "", "", Nothing, 0, "")
                        ERRcode = IfG.COM_CTRL()
                        ' Stops at the first device reporting a problem, so devices on lower port
                        ' values are not checked after a failure.
                        If ERRcode > 0 Then Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            Throw ex
        Finally
            IfG = Nothing
        End Try
        Return ERRcode
    End Function
    ''' <summary>
    ''' Turns a code from _Controllo or from the device classes into Italian text for the user.
    ''' Codes without a Case, such as 4, give the generic text with the number appended, for example
    ''' "CODICE ERRORE : 4".
    ''' </summary>
    Public Shared Function _DecodeERR(ByVal ERRcode As Integer) As String
        Dim Descrizione As String = ""
        Try
            Select Case ERRcode
                Case 0 : Descrizione &= "Nessun errore. "
                Case 1 : Descrizione &= "Impossibile stabilire la comunicazione " & ControlChars.NewLine & "con il registratore di cassa CUSTOM."
                Case 2 : Descrizione &= "Chiudere lo sportello del registratore " & ControlChars.NewLine & "di cassa CUSTOM."
                Case 3 : Descrizione &= "Carta del registratore di cassa CUSTOM esaurita."
                Case 5 : Descrizione &= "Errore generico."

                Case 11 : Descrizione &= "Registratore di cassa OLIVETTI occupato."
                Case 12 : Descrizione &= "Carta del registratore di cassa OLIVETTI esaurita."
                Case 13 : Descrizione &= "Chiudere lo sportello del registratore " & ControlChars.NewLine & "di cassa OLIVETTI."

                Case 60 : Descrizione &= "Un precedente file, nella stessa posizione di quello " & ControlChars.NewLine & "che deve essere creato, non è ancora stato prelevato." & ControlChars.NewLine & "Controllare impostazioni SoEcrCom DITRON e riprovare..."

                Case 200 : Descrizione &= "Un precedente file, nella stessa posizione di quello " & ControlChars.NewLine & "che deve essere creato, non è ancora stato prelevato." & ControlChars.NewLine & "Controllare impostazioni Driver Server SWING e riprovare..."

                Case 250 : Descrizione &= "Un precedente file, nella stessa posizione di quello " & ControlChars.NewLine & "che deve essere creato, non è ancora stato prelevato." & ControlChars.NewLine & "Controllare impostazioni Driver Server GLOBE e riprovare..."


                Case 300 : Descrizione &= "Chiave di registro non trovata nel percorso specificato."
                Case 310 : Descrizione &= "Impossibile aprire la porta di comunicazione."
                Case 320 : Descrizione &= "Chiamata al dispositivo non riuscita."

                Case 400 : Descrizione &= "Apertura della porta non riuscita."
                Case 410 : Descrizione &= "Errore generico nell'apertura della comunicazione seriale."

                Case 600 : Descrizione &= "Apertura della porta non riuscita."
                Case 610 : Descrizione &= "Errore generico nell'apertura della comunicazione seriale."

                Case 700 : Descrizione &= "Apertura della porta non riuscita."
                Case 710 : Descrizione &= "Errore generico nell'apertura della comunicazione seriale."

                Case 1000 : Descrizione &= "Stampante di sistema non presente."

                Case Else : Descrizione &= "Errore non codificato nella libreria registratori." & ControlChars.NewLine & "CODICE ERRORE : " & ERRcode.ToString
            End Select
        Catch ex As Exception
            Throw ex
        End Try
        Return Descrizione
    End Function
#End Region
#Region "FUNZIONI FISCALI"
    ''' <summary>
    ''' Prints one fiscal receipt per port: for each port group it opens the receipt, adds every row
    ''' as an item with its own adjustment, then closes it. Totals, payments and customer data go to
    ''' SET_CLASS from the first row of the group. The returned code is always 0; device errors
    ''' surface as exceptions.
    ''' </summary>
    Public Shared Function _Scontrino( _
                                                                ByVal tabella As DataTable, _
                                                                ByVal partitaIva As String, _
                                                                ByVal codiceFiscale As String, _
                                                                ByVal tabellaScontrinoParlante As DataTable, _
                                                                ByVal descrizioneResiduoBuonoPasto As String, _
                                                                ByVal numeroOrdinazione As Integer _
                                                                ) As Integer
        Dim stampaArt As Boolean = True
        Dim ERRcode As Integer = 0
        Try
            If DEBUG_ElaboraScontrino = 1 Then
                Call VisualizzazioneTabelle.VIS_DT(tabella, "ElaboraScontrino - DT scontrino")
            End If
            Dim portaDesc As String = ""
            IfG = Nothing
            Dim selectedRows() As DataRow = tabella.Select("", "PORTA DESC")
            If selectedRows.Length > 0 Then
                Dim Riga As DataRow = Nothing
                For Each Riga In selectedRows
                    ' A port change means the previous receipt must be finished before the device
                    ' object is switched, because IfG is about to point at the next device.
                    If portaDesc <> Riga("PORTA").ToString Then
                        If portaDesc <> "" Then
                            ' The closing order for each receipt is: whole-receipt variation, then
                            ' close, then the NFIS_RESBP slip when it applies. The totals come from
                            ' the previous row, the last one of the port being closed.
                            Dim RigaPrec As DataRow = selectedRows(Array.IndexOf(selectedRows, Riga) - 1)
                            ' The variation is read from the previous row; VARIAZIONESUTOT is
                            ' repeated on each row of a port, so any row of the group would give
                            ' the same value only if the caller fills it that way.
                            Call IfG.FIS_ADDSCOMAG(Decimal.Parse(RigaPrec("VARIAZIONESUTOT")), True, -1)
                            Call IfG.FIS_CLOSE(numeroOrdinazione)
                            ' Not binds to the comparison, so this reads as "version is not
                            ' GUARDIAN_V2, and RESTOTICKET is above zero". Both operands are
                            ' evaluated because And does not short-circuit.
                            If Not GUARDIAN._Versione = GUARDIAN.Versioni.GUARDIAN_V2 And Decimal.Parse(RigaPrec("RESTOTICKET")) > 0 Then
                                Call IfG.NFIS_RESBP()
                            End If
                        End If
                        Call IMPLEMENTA_INTERFACCIA(Riga("MISURATORE").ToString)
                        portaDesc = Riga("PORTA").ToString
                        ' The first row of each port group supplies the receipt totals, payments,
                        ' final-receipt flag and connection settings. partitaIva, codiceFiscale
                        ' and the itemised table are passed unchanged to every device.
                        Call IfG.SET_CLASS(Decimal.Parse(Riga("VARIAZIONESUTOT")), Decimal.Parse(Riga("TOTALESCONTRINO")), _
                                           Decimal.Parse(Riga("PAGTICKET")), Decimal.Parse(Riga("PAGCREDITO")), _
                                           Decimal.Parse(Riga("PAGCONTANTE")), Decimal.Parse(Riga("RESTOTICKET")), _
                                           Boolean.Parse(Riga("SCONTRINOFINALE")), Riga("MISURATORE").ToString, _
                                           True, Integer.Parse(Riga("BAUD")), _
                                           Riga("PARITA").ToString, Integer.Parse(Riga("DATO")), _
                                           Integer.Parse(Riga("STOP")), Integer.Parse(Riga("PORTA")), _
                                           Integer.Parse(Riga("FLUSSO")), Riga("PERCORSO").ToString, _
                                           Integer.Parse(Riga("RULLO")), Integer.Parse(Riga("DISPLAYSIZE")), _
                                           Integer.Parse(Riga("DISPLAYRIGHE")), partitaIva, codiceFiscale, _
                                           tabellaScontrinoParlante, Decimal.Parse(Riga("RESTOTICKET")), _
                                           descrizioneResiduoBuonoPasto)
                        ' Opened once per port, right after configuration, so every FIS_ADDART of
                        ' the group lands in this receipt.
                        Call IfG.FIS_OPEN()
                    End If
                    ' FiltraDescrizione removes the leading character and any "§" variant segments
                    ' before the text reaches the device.
                    Call IfG.FIS_ADDART(Integer.Parse(Riga("REPARTO")), _
                                        FiltraDescrizione(Riga("DESCRIZIONE").ToString), _
                                        Decimal.Parse(Riga("PREZZO")), _
                                        Decimal.Parse(Riga("QUANTITA")), _
                                        Decimal.Parse(Riga("PRZQTA")), _
                                        Decimal.Parse(Riga("IVA")), _
                                        stampaArt)
                    ' Each item is followed by its own discount or surcharge, tied to the item's
                    ' department; the whole-receipt one uses department -1 at closing.
                    Call IfG.FIS_ADDSCOMAG(Decimal.Parse(Riga("VALORESCOMAG")), False, Integer.Parse(Riga("REPARTO")))
                Next
                ' Riga is declared outside the loop, so after For Each it still holds the last
                ' row, whose values close the last port's receipt. portaDesc is non-empty whenever
                ' at least one row was processed.
                If portaDesc <> "" Then
                    Call IfG.FIS_ADDSCOMAG(Decimal.Parse(Riga("VARIAZIONESUTOT")), True, -1)
                    Call IfG.FIS_CLOSE(numeroOrdinazione)
                    If Not GUARDIAN._Versione = GUARDIAN.Versioni.GUARDIAN_V2 And Decimal.Parse(Riga("RESTOTICKET")) > 0 Then
                        Call IfG.NFIS_RESBP()
                    End If
                End If
            End If
        Catch ex As Exception
            Throw ex
        Finally
            IfG = Nothing
        End Try
        Return ERRcode
    End Function
    ''' <summary>
    ''' Prints non-fiscal slips per port, or only opens the cash drawer for ports whose first row
    ''' does not call for printing. duplicazioneScontrino forces printing for every port. The
    ''' returned code is always 0.
    ''' </summary>
    Public Shared Function _NonFiscale(ByVal tabella As DataTable, ByVal duplicazioneScontrino As Boolean, ByVal numeroOrdinazione As Integer) As Integer
        ' Decided once per port group from its first row and kept for the rest of the group,
        ' including the closing step.
        Dim stampa As Boolean
        Dim stampaArt As Boolean = True
        Dim ERRcode As Integer = 0
        Try
            If DEBUG_ElaboraNonFiscale = 1 Then
                Call VisualizzazioneTabelle.VIS_DT(tabella, "ElaboraNonFiscale - DT scontrino")
            End If
            Dim portaDesc As String = ""
            IfG = Nothing
            Dim selectedRows() As DataRow = tabella.Select("", "PORTA DESC")
            If selectedRows.Length > 0 Then
                Dim Riga As DataRow = Nothing
                For Each Riga In selectedRows
                    If portaDesc <> Riga("PORTA").ToString Then
                        If portaDesc <> "" Then
                            ' A group that only opened the drawer never opened a document, so
                            ' there is nothing to close.
                            If stampa Then
                                ' The previous row is the last one of the port being left; its
                                ' VARIAZIONESUTOT closes that slip.
                                Call IfG.NFIS_ADDSCOMAG(Decimal.Parse(selectedRows(Array.IndexOf(selectedRows, Riga) - 1)("VARIAZIONESUTOT")), True, -1)
                                ' The total and change are sent to the display before the slip is
                                ' closed.
                                Call IfG.DISP_LOADTOTRES()
                                Call IfG.NFIS_CLOSE(numeroOrdinazione)
                            End If
                        End If
                        Call IMPLEMENTA_INTERFACCIA(Riga("MISURATORE").ToString)
                        portaDesc = Riga("PORTA").ToString
                        Call IfG.SET_CLASS(Decimal.Parse(Riga("VARIAZIONESUTOT")), Decimal.Parse(Riga("TOTALESCONTRINO")), _
                                           Decimal.Parse(Riga("PAGTICKET")), Decimal.Parse(Riga("PAGCREDITO")), _
                                           Decimal.Parse(Riga("PAGCONTANTE")), Decimal.Parse(Riga("RESTOTICKET")), _
                                           Boolean.Parse(Riga("SCONTRINOFINALE")), Riga("MISURATORE").ToString, _
                                           True, Integer.Parse(Riga("BAUD")), Riga("PARITA").ToString, _
                                           Integer.Parse(Riga("DATO")), Integer.Parse(Riga("STOP")), _
                                           Integer.Parse(Riga("PORTA")), Integer.Parse(Riga("FLUSSO")), _
                                           Riga("PERCORSO").ToString, _
                                           Integer.Parse(Riga("RULLO")), Integer.Parse(Riga("DISPLAYSIZE")), _
                                           Integer.Parse(Riga("DISPLAYRIGHE")), "", "", Nothing, _
                                           0, "")
                        ' And binds tighter than Or: printing happens when (NONFISCALE is true and
                        ' REPARTO is 0) or duplication is requested. For example, NONFISCALE True
                        ' with REPARTO 3 and no duplication gives False, so the drawer only opens;
                        ' setting duplicazioneScontrino to True prints it anyway.
                        stampa = Boolean.Parse(Riga("NONFISCALE")) And Integer.Parse(Riga("REPARTO")) = 0 Or duplicazioneScontrino
                        If stampa Then
                            ' Opens the slip and clears the display for the lines that follow.
                            Call IfG.NFIS_OPEN(Nothing)
                            Call IfG.DISP_LOAD("")
                        Else
                            ' The drawer path opens and closes the connection itself, since no
                            ' slip is opened whose close would do it.
                            Call IfG.COM_OPEN()
                            Call IfG.FUNZ_OPENCASS()
                            Call IfG.COM_CLOSE()
                        End If
                    End If
                    ' Rows of a drawer-only group are skipped entirely.
                    If stampa Then
                        Call IfG.NFIS_ADDART(Integer.Parse(Riga("REPARTO")), FiltraDescrizione(Riga("DESCRIZIONE").ToString), Decimal.Parse(Riga("PREZZO")), Decimal.Parse(Riga("QUANTITA")), Decimal.Parse(Riga("PRZQTA")), Decimal.Parse(Riga("IVA")), stampaArt)
                        Call IfG.NFIS_ADDSCOMAG(Decimal.Parse(Riga("VALORESCOMAG")), False, Integer.Parse(Riga("REPARTO")))
                    End If
                Next
                ' Riga holds the last row here, as in _Scontrino.
                If portaDesc <> "" Then
                    If stampa Then
                        Call IfG.NFIS_ADDSCOMAG(Decimal.Parse(Riga("VARIAZIONESUTOT")), True, -1)
                        Call IfG.DISP_LOADTOTRES()
                        Call IfG.NFIS_CLOSE(numeroOrdinazione)
                    End If
                End If
            End If
        Catch ex As Exception
            Throw ex
        Finally
            IfG = Nothing
        End Try
        Return ERRcode
    End Function
    ''' <summary>
    ''' Prints an invoice per port with the customer's name, address, postcode, tax codes, invoice
    ''' number and origin passed to DOC_OPEN. Every item is printed, each followed by its own
    ''' adjustment, and a whole-invoice adjustment precedes the close. The returned code is always
    ''' 0.
    ''' </summary>
    Public Shared Function _Fattura(ByVal tabella As DataTable, ByVal tabellaScontrinoParlante As DataTable, ByVal partitaIva As String, ByVal codiceFiscale As String, ByVal denominazione As String, ByVal indirizzo As String, ByVal cap As String, ByVal numeroFattura As Integer, ByVal provenienza As String) As Integer
        Dim ERRcode As Integer = 0
        Try
            If DEBUG_ElaboraFattura = 1 Then
                Call VisualizzazioneTabelle.VIS_DT(tabella, "ElaboraFattura - DT fattura")
                Call VisualizzazioneTabelle.VIS_DT(tabellaScontrinoParlante, "ElaboraFattura - DT scontrino parlante")
            End If
            Dim portaDesc As String = ""
            IfG = Nothing
            Dim selectedRows() As DataRow = tabella.Select("", "PORTA DESC")
            If selectedRows.Length > 0 Then
                Dim Riga As DataRow = Nothing
                For Each Riga In selectedRows
                    If portaDesc <> Riga("PORTA").ToString Then
                        If portaDesc <> "" Then
                            ' Closes the previous port's invoice with the whole-invoice variation
                            ' from the last row of that port.
                            Call IfG.DOC_ADDSCOMAG(Decimal.Parse(selectedRows(Array.IndexOf(selectedRows, Riga) - 1)("VARIAZIONESUTOT")), True, -1)
                            Call IfG.DOC_CLOSE()
                        End If
                        Call IMPLEMENTA_INTERFACCIA(Riga("MISURATORE").ToString)
                        portaDesc = Riga("PORTA").ToString
                        Call IfG.SET_CLASS(Decimal.Parse(Riga("VARIAZIONESUTOT")), Decimal.Parse(Riga("TOTALESCONTRINO")), _
                                           Decimal.Parse(Riga("PAGTICKET")), Decimal.Parse(Riga("PAGCREDITO")), _
                                           Decimal.Parse(Riga("PAGCONTANTE")), Decimal.Parse(Riga("RESTOTICKET")), _
                                           Boolean.Parse(Riga("SCONTRINOFINALE")), Riga("MISURATORE").ToString, _
                                           True, Integer.Parse(Riga("BAUD")), Riga("PARITA").ToString, _
                                           Integer.Parse(Riga("DATO")), Integer.Parse(Riga("STOP")), _
                                           Integer.Parse(Riga("PORTA")), Integer.Parse(Riga("FLUSSO")), _
                                           Riga("PERCORSO").ToString, _
                                           Integer.Parse(Riga("RULLO")), Integer.Parse(Riga("DISPLAYSIZE")), _
                                           Integer.Parse(Riga("DISPLAYRIGHE")), partitaIva, codiceFiscale, _
                                           tabellaScontrinoParlante, _
                                           0, "")
                        ' The same customer data and invoice number are used for every port group.
                        Call IfG.DOC_OPEN(denominazione, indirizzo, cap, codiceFiscale, partitaIva, numeroFattura, provenienza)
                    End If
                    Call IfG.DOC_ADDART(Integer.Parse(Riga("REPARTO")), FiltraDescrizione(Riga("DESCRIZIONE").ToString), Decimal.Parse(Riga("PREZZO")), Decimal.Parse(Riga("QUANTITA")), Decimal.Parse(Riga("PRZQTA")), Decimal.Parse(Riga("IVA")), True)
                    Call IfG.DOC_ADDSCOMAG(Decimal.Parse(Riga("VALORESCOMAG")), False, Integer.Parse(Riga("REPARTO")))
                Next
                If portaDesc <> "" Then
                    ' Riga still holds the last row after the loop.
                    Call IfG.DOC_ADDSCOMAG(Decimal.Parse(Riga("VARIAZIONESUTOT")), True, -1)
                    Call IfG.DOC_CLOSE()
                End If
            End If
        Catch ex As Exception
            Throw ex
        Finally
            IfG = Nothing
        End Try
        Return ERRcode
    End Function
#End Region
    ''' <summary>
    ''' Prints the same lines from tabellaStringhe on every device row, with no grouping by port.
    ''' Each device gets its own connection open, document open, lines, document close and
    ''' connection close. An empty line table still opens and closes an empty document on each
    ''' device.
    ''' </summary>
    Public Shared Function _StampaLibera(ByVal tabellaDispositivi As DataTable, ByVal tabellaStringhe As DataTable) As Integer
        Dim ERRcode As Integer = 0
        Try
            If DEBUG_ElaboraStampaLibera = 1 Then
                Call VisualizzazioneTabelle.VIS_DT(tabellaDispositivi, "ElaboraStampaLibera - DT dispositivi")
                Call VisualizzazioneTabelle.VIS_DT(tabellaStringhe, "ElaboraStampaLibera - DT scontrino parlante")
            End If
            Dim portaDesc As String = ""
            ' Select without arguments keeps the table's own row order, which is the printing
            ' order.
            Dim selectedRowsStr() As DataRow = tabellaStringhe.Select()
            Dim RigaStr As DataRow

            IfG = Nothing
            Dim selectedRowsDispo() As DataRow = tabellaDispositivi.Select("", "PORTA DESC")
            If selectedRowsDispo.Length > 0 Then
                Dim RigaDispo As DataRow
                For Each RigaDispo In selectedRowsDispo
                    Call IMPLEMENTA_INTERFACCIA(RigaDispo("MISURATORE").ToString)
                    Call IfG.SET_CLASS(0, 0, 0, 0, 0, 0, Nothing, RigaDispo("MISURATORE").ToString, True, Integer.Parse(RigaDispo("BAUD")), RigaDispo("PARITA").ToString, Integer.Parse(RigaDispo("DATO")), Integer.Parse(RigaDispo("STOP")), Integer.Parse(RigaDispo("PORTA")), Integer.Parse(RigaDispo("FLUSSO")), RigaDispo("PERCORSO").ToString, Integer.Parse(RigaDispo("RULLO")), Integer.Parse(RigaDispo("DISPLAYSIZE")), Integer.Parse(RigaDispo("DISPLAYRIGHE")), "", "", Nothing, Decimal.Zero, "")
                    Call IfG.COM_OPEN()
                    Call IfG.NFIS_OPENDOC()
                    If selectedRowsStr.Length > 0 Then
                        ' System printers receive the RIGA text unchanged; other devices get it
                        ' with every "§" and "ç" removed. For example, "çTotale§" prints as
                        ' "Totale".
                        Select Case RigaDispo("MISURATORE").ToString
                            Case STP_DI_SISTEMA, STP_DI_SISTEMA_CM
                                For Each RigaStr In selectedRowsStr
                                    Call IfG.NFIS_FREEROW(RigaStr("RIGA"))
                                Next
                            Case Else
                                For Each RigaStr In selectedRowsStr
                                    Call IfG.NFIS_FREEROW(Replace(Replace(RigaStr("RIGA"), "§", ""), "ç", ""))
                                Next
                        End Select
                    End If
                    Call IfG.NFIS_CLOSEDOC()
                    Call IfG.COM_CLOSE()
                Next
            End If
        Catch ex As Exception
            Throw ex
        Finally
            IfG = Nothing
        End Try
        Return ERRcode
    End Function
#Region "FUNZIONI NON FISCALI"
    ''' <summary>
    ''' Prints a non-fiscal summary per port, with Intestazione as header, each item followed by its
    ''' variant lines and adjustment, and Coda as footer. When the item whose code equals
    ''' CodiceArticoloCoperto has a total quantity above 1, the footer also gets the total divided
    ''' by that quantity. The returned code is always 0.
    ''' </summary>
    Public Shared Function _Prospetto(ByVal tabella As DataTable, ByVal Intestazione As String, ByVal Coda As String, ByVal CodiceArticoloCoperto As String) As Integer
        Dim ERRcode As Integer = 0
        Try
            If DEBUG_ElaboraProspetto = 1 Then
                Call VisualizzazioneTabelle.VIS_DT(tabella, "ElaboraProspetto - DT prospetto")
            End If

            Dim portaDesc As String = ""
            ' Sum of the quantities of the cover item in the current port group; it is reset at
            ' each port change.
            Dim ArticoloCoperto As Integer = 0

            IfG = Nothing
            Dim selectedRows() As DataRow = tabella.Select("", "PORTA DESC")
            If selectedRows.Length > 0 Then
                Dim Riga As DataRow = Nothing
                For Each Riga In selectedRows
                    If portaDesc <> Riga("PORTA").ToString Then
                        If portaDesc <> "" Then
                            ' The previous row is the last one of the port being closed; its
                            ' totals are used for that summary.
                            Dim RigaPrec As DataRow = selectedRows(Array.IndexOf(selectedRows, Riga) - 1)
                            Call IfG.NFIS_ADDSCOMAGPROS(Decimal.Parse(RigaPrec("VARIAZIONESUTOT")), True, -1)
                            Dim coperto As String = ""
                            ' With a total of 60 and a cover count of 4, the footer gains "Tot. a
                            ' coperto: " followed by 15 formatted by stdFRM. A count of 0 or 1
                            ' adds nothing, which also avoids dividing by zero.
                            If ArticoloCoperto > 1 Then
                                coperto = ControlChars.NewLine & "Tot. a coperto: " & GestioneMatematica.stdFRM(Decimal.Parse(RigaPrec("TOTALESCONTRINO")) / ArticoloCoperto)
                            End If
                            Call IfG.NFIS_CLOSEPROS(Coda & coperto)
                        End If
                        Call IMPLEMENTA_INTERFACCIA(Riga("MISURATORE").ToString)
                        portaDesc = Riga("PORTA").ToString
                        ArticoloCoperto = 0

                        Call IfG.SET_CLASS(Decimal.Parse(Riga("VARIAZIONESUTOT")), Decimal.Parse(Riga("TOTALESCONTRINO")), _
                                           Decimal.Parse(Riga("PAGTICKET")), Decimal.Parse(Riga("PAGCREDITO")), _
                                           Decimal.Parse(Riga("PAGCONTANTE")), Decimal.Parse(Riga("RESTOTICKET")), _
                                           Boolean.Parse(Riga("SCONTRINOFINALE")), Riga("MISURATORE").ToString, _
                                           True, Integer.Parse(Riga("BAUD")), Riga("PARITA").ToString, _
                                           Integer.Parse(Riga("DATO")), Integer.Parse(Riga("STOP")), _
                                           Integer.Parse(Riga("PORTA")), Integer.Parse(Riga("FLUSSO")), Riga("PERCORSO").ToString, _
                                           Integer.Parse(Riga("RULLO")), Integer.Parse(Riga("DISPLAYSIZE")), _
                                           Integer.Parse(Riga("DISPLAYRIGHE")), _
                                           "", "", _
                                           Nothing, _
                                           0, "")
                        Call IfG.NFIS_OPENPROS(Intestazione)
                    End If
                    ' The codes are compared after trimming, so padding in either value does not
                    ' prevent a match. QUANTITA is added to an Integer, so a fractional quantity
                    ' is converted on assignment.
                    If Trim(Riga("CODARTICOLO")) = Trim(CodiceArticoloCoperto) Then ArticoloCoperto = ArticoloCoperto + Decimal.Parse(Riga("QUANTITA"))
                    Call IfG.NFIS_ADDARTPROS(Integer.Parse(Riga("REPARTO")), _
                                                FiltraDescrizione(Riga("DESCRIZIONE").ToString), Decimal.Parse(Riga("PREZZO")), _
                                                Decimal.Parse(Riga("QUANTITA")), Decimal.Parse(Riga("PRZQTA")), _
                                                Decimal.Parse(Riga("IVA")), True)

                    ' Variant lines are printed right after their item and before its adjustment,
                    ' so they appear under it.
                    If Riga("DESCRIZIONE").ToString.Contains("§") Then
                        Dim ArrayDesVarianti As String()
                        Dim Carattere As Integer
                        Dim i As Integer
                        Dim DesVariante As String
                        ArrayDesVarianti = Riga("DESCRIZIONE").ToString.Split(New Char() {"§"c})
                        If Not IsNothing(ArrayDesVarianti) Then
                            ' Element 0 is the item text itself, which FiltraDescrizione handles, so variants
                            ' start at index 1. Each variant segment is read by position.
                            ' Characters 1-16 are the variant code, character 17 is "-" for a
                            ' negative count, and character 18 is a single-digit count. For
                            ' example, a 16-character code followed by "-2" prints "   -- " and
                            ' then the variant name. A non-digit at position 18 makes CInt throw,
                            ' which aborts the whole printout.
                            For i = 1 To UBound(ArrayDesVarianti)
                                DesVariante = GetDenominazioneVariante(Mid(ArrayDesVarianti(i), 1, 16))
                                Carattere = CInt(Mid(ArrayDesVarianti(i), 18, 1))
                                If Mid(ArrayDesVarianti(i), 17, 1) = "-" Then
                                    Carattere = -Carattere
                                End If
                                ' An empty name, including the "" returned when the lookup fails,
                                ' skips the variant line.
                                If DesVariante <> "" Then
                                    If Carattere > 0 Then
                                        Call IfG.NFIS_FREEROW("   " & New String("+", Carattere) & " " & DesVariante)
                                    Else
                                        If Carattere = 0 Then
                                            Call IfG.NFIS_FREEROW(DesVariante)
                                        Else
                                            Call IfG.NFIS_FREEROW("   " & New String("-", -Carattere) & " " & DesVariante)
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    End If

                    ' The item's own adjustment comes after its variant lines.
                    Call IfG.NFIS_ADDSCOMAGPROS(Decimal.Parse(Riga("VALORESCOMAG")), False, Integer.Parse(Riga("REPARTO")))
                Next
                ' Riga holds the last row here, so its total and variation close the last summary.
                If portaDesc <> "" Then
                    Call IfG.NFIS_ADDSCOMAGPROS(Decimal.Parse(Riga("VARIAZIONESUTOT")), True, -1)
                    Dim coperto As String = ""
                    If ArticoloCoperto > 1 Then
                        coperto = ControlChars.NewLine & "Tot. a coperto: " & GestioneMatematica.stdFRM(Decimal.Parse(Riga("TOTALESCONTRINO")) / ArticoloCoperto)
                    End If
                    Call IfG.NFIS_CLOSEPROS(Coda & coperto)
                End If
            End If
        Catch ex As Exception
            Throw ex
        Finally
            IfG = Nothing
        End Try
        Return ERRcode
    End Function
    ''' <summary>
    ''' Prints kitchen orders, one ticket per combination of port and GRUPPOCOMANDA. Items are
    ''' sorted by description within each ticket, and a course header is inserted whenever the
    ''' leading character of the description changes. The returned code is always 0.
    ''' </summary>
    Public Shared Function _Comanda(ByVal tabella As DataTable, ByVal Intestazione As String, ByVal Coda As String) As Integer
        Dim ERRcode As Integer = 0
        Try
            If DEBUG_ElaboraComanda = 1 Then
                Call VisualizzazioneTabelle.VIS_DT(tabella, "ElaboraComanda - DT comande")
            End If
            Dim portaDesc As String = ""
            Dim gruppoDesc As String = ""
            Dim ricaricaDesc As String = ""
            IfG = Nothing
            ' Sorting by GRUPPOCOMANDA and DESCRIZIONE keeps each group together and orders items
            ' by their leading course character inside it.
            Dim selectedRows() As DataRow = tabella.Select("", "PORTA DESC,GRUPPOCOMANDA ASC,DESCRIZIONE ASC")

            If selectedRows.Length > 0 Then
                Dim Riga As DataRow = Nothing
                ' True when any row in the whole table has QUANTITACOMANDA above 0; it is computed
                ' before printing because it affects every ticket.
                Dim Ristampa As Boolean = False
                For Each Riga In selectedRows
                    If Riga("QUANTITACOMANDA") > 0 Then
                        Ristampa = True
                        Exit For
                    End If
                Next
                For Each Riga In selectedRows
                    ' A new ticket starts when either the port or the order group changes, so one
                    ' device can receive several tickets in a row.
                    If portaDesc <> Riga("PORTA").ToString Or gruppoDesc <> Riga("GRUPPOCOMANDA").ToString Then
                        If portaDesc <> "" Then Call IfG.NFIS_CLOSECMDA(Coda)
                        Call IMPLEMENTA_INTERFACCIA(Riga("MISURATORE").ToString)
                        portaDesc = Riga("PORTA").ToString
                        gruppoDesc = Riga("GRUPPOCOMANDA").ToString
                        ' Cleared so that the first item of every ticket is compared against ""
                        ' and can print its course header.
                        ricaricaDesc = ""
                        Call IfG.SET_CLASS(Decimal.Parse(Riga("VARIAZIONESUTOT")), Decimal.Parse(Riga("TOTALESCONTRINO")), _
                                           Decimal.Parse(Riga("PAGTICKET")), Decimal.Parse(Riga("PAGCREDITO")), _
                                           Decimal.Parse(Riga("PAGCONTANTE")), Decimal.Parse(Riga("RESTOTICKET")), _
                                           Boolean.Parse(Riga("SCONTRINOFINALE")), Riga("MISURATORE").ToString, _
                                           True, Integer.Parse(Riga("BAUD")), Riga("PARITA").ToString, _
                                           Integer.Parse(Riga("DATO")), Integer.Parse(Riga("STOP")), _
                                           Integer.Parse(Riga("PORTA")), Integer.Parse(Riga("FLUSSO")), _
                                           Riga("PERCORSO").ToString, Integer.Parse(Riga("RULLO")), _
                                           Integer.Parse(Riga("DISPLAYSIZE")), Integer.Parse(Riga("DISPLAYRIGHE")), _
                                           "", "", Nothing, 0, "")

                        Call IfG.NFIS_OPENCMDA(Intestazione)
                    End If
                    ' The first character of DESCRIZIONE is the course marker that
                    ' FiltraDescrizione later strips. For example, after "1Pasta", an item
                    ' "2Bistecca" prints a blank line, " ◁ 2° USCITA ▷" and another blank line. A
                    ' ticket that starts directly with course 2 also gets the header.
                    If ricaricaDesc <> Mid(Riga("DESCRIZIONE").ToString, 1, 1) Then
                        ricaricaDesc = Mid(Riga("DESCRIZIONE").ToString, 1, 1)
                        If ricaricaDesc <> "1" Then
                            Call IfG.NFIS_FREEROW("          ")
                            Call IfG.NFIS_FREEROW(" ◁ " & ricaricaDesc & "° USCITA ▷")
                            Call IfG.NFIS_FREEROW("          ")
                        End If
                    End If

                    ' Only STP_DI_SISTEMA, not the CM variant, gets the "ç" prefix, and only when
                    ' Ristampa is true. Every other case prints the filtered description as is.
                    If Riga("MISURATORE").ToString <> STP_DI_SISTEMA Or Not Ristampa Then
                        Call IfG.NFIS_ADDARTCMDA(Integer.Parse(Riga("REPARTO")), FiltraDescrizione(Riga("DESCRIZIONE").ToString), Decimal.Parse(Riga("PREZZO")), Decimal.Parse(Riga("QUANTITA")), Decimal.Parse(Riga("PRZQTA")), Decimal.Parse(Riga("IVA")), True)
                    Else
                        Call IfG.NFIS_ADDARTCMDA(Integer.Parse(Riga("REPARTO")), "ç" & FiltraDescrizione(Riga("DESCRIZIONE").ToString), Decimal.Parse(Riga("PREZZO")), Decimal.Parse(Riga("QUANTITA")), Decimal.Parse(Riga("PRZQTA")), Decimal.Parse(Riga("IVA")), True)
                    End If

                    ' Variant lines use the same positional layout as in _Prospetto: code in
                    ' characters 1-16, sign in 17, single-digit count in 18.
                    If Riga("DESCRIZIONE").ToString.Contains("§") Then
                        Dim ArrayDesVarianti As String()
                        Dim Carattere As Integer
                        Dim i As Integer
                        Dim DesVariante As String
                        ArrayDesVarianti = Riga("DESCRIZIONE").ToString.Split(New Char() {"§"c})
                        If Not IsNothing(ArrayDesVarianti) Then
                            For i = 1 To UBound(ArrayDesVarianti)
                                DesVariante = GetDenominazioneVariante(Mid(ArrayDesVarianti(i), 1, 16))
                                Carattere = CInt(Mid(ArrayDesVarianti(i), 18, 1))
                                If Mid(ArrayDesVarianti(i), 17, 1) = "-" Then
                                    Carattere = -Carattere
                                End If
                                If DesVariante <> "" Then
                                    If Carattere > 0 Then
                                        Call IfG.NFIS_FREEROW("   " & New String("+", Carattere) & " " & DesVariante)
                                    Else
                                        If Carattere = 0 Then
                                            Call IfG.NFIS_FREEROW(DesVariante)
                                        Else
                                            Call IfG.NFIS_FREEROW("   " & New String("-", -Carattere) & " " & DesVariante)
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    End If

                Next
                ' Closes the last ticket with the same footer used at every group change.
                If portaDesc <> "" Then Call IfG.NFIS_CLOSECMDA(Coda)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            IfG = Nothing
        End Try
        Return ERRcode
    End Function
    ''' <summary>
    ''' Sends one command to every device row, with no grouping by port: open drawer, Z report, X
    ''' report, two-line display text, or the extended total display. Each device gets its own
    ''' connection open and close. Unknown command values only open and close the connection. The
    ''' returned code is always 0.
    ''' </summary>
    Public Shared Function _Comando(ByVal tabellaDispositivi As DataTable, ByVal Comando As Integer, Optional ByVal Display1 As String = "", Optional ByVal Display2 As String = "") As Integer
        Dim ERRcode As Integer = 0
        Try
            If DEBUG_ElaboraComando = 1 Then
                Dim DesComando As String = ""
                Select Case Comando
                    Case GUARDIAN.Comandi.COM_OPENCASS : DesComando = "APERTURA CASSETTO"
                    Case GUARDIAN.Comandi.COM_RAPPOZ : DesComando = "RAPPORTO Z"
                    Case GUARDIAN.Comandi.COM_RAPPOX : DesComando = "RAPPORTO X"
                    Case GUARDIAN.Comandi.COM_DSPL_2R : DesComando = "DISPLAY |" & Display1 & "|" & Display2 & "|"
                    Case GUARDIAN.Comandi.COM_DSPL_EST : DesComando = "DISPLAY EST |" & Display1 & "|" & Display2 & "|"
                End Select
                Call VisualizzazioneTabelle.VIS_DT(tabellaDispositivi, "ElaboraComando - DT dispositivi " & DesComando)
            End If

            Dim TotRes As Decimal = 0
            Dim TotRicevuto As Decimal = 0
            ' Both display strings must be numeric for amounts to be set; otherwise both stay 0.
            ' For example, Display1 "12" and Display2 "8" give a total of 12 and, below, a cash
            ' amount of 20.
            If IsNumeric(Display1) And IsNumeric(Display2) Then
                TotRes = Decimal.Parse(Display1)
                TotRicevuto = Decimal.Parse(Display2)
            End If


            Dim portaDesc As String = ""
            IfG = Nothing
            Dim selectedRowsDispo() As DataRow = tabellaDispositivi.Select("", "PORTA DESC")
            If selectedRowsDispo.Length > 0 Then
                Dim RigaDispo As DataRow
                For Each RigaDispo In selectedRowsDispo
                    Call IMPLEMENTA_INTERFACCIA(RigaDispo("MISURATORE").ToString)

                    ' The total goes in the receipt-total slot and total plus received goes in the
                    ' cash slot, so the device can show both from these values.
                    Call IfG.SET_CLASS(Decimal.Zero, TotRes, Decimal.Zero, Decimal.Zero, _
                                        TotRes + TotRicevuto, Decimal.Zero, _
                                        False, RigaDispo("MISURATORE").ToString, _
                                        True, Integer.Parse(RigaDispo("BAUD")), _
                                        RigaDispo("PARITA").ToString, _
                                        Integer.Parse(RigaDispo("DATO")), Integer.Parse(RigaDispo("STOP")), _
                                        Integer.Parse(RigaDispo("PORTA")), Integer.Parse(RigaDispo("FLUSSO")), _
                                        RigaDispo("PERCORSO").ToString, Integer.Parse(RigaDispo("RULLO")), _
                                        Integer.Parse(RigaDispo("DISPLAYSIZE")), _
                                        Integer.Parse(RigaDispo("DISPLAYRIGHE")), "", "", Nothing, _
                                        0, "")

                    Call IfG.COM_OPEN()
                    Select Case Comando
                        Case GUARDIAN.Comandi.COM_OPENCASS : Call IfG.FUNZ_OPENCASS()
                        Case GUARDIAN.Comandi.COM_RAPPOZ : Call IfG.FUNZ_RPTZ()
                        Case GUARDIAN.Comandi.COM_RAPPOX : Call IfG.FUNZ_RPTX()
                        Case GUARDIAN.Comandi.COM_DSPL_2R : Call IfG.DISP_LOAD2R(Display1, Display2)
                        ' The extended display command acts only on the two display devices; other
                        ' devices on the table just have their connection opened and closed.
                        Case GUARDIAN.Comandi.COM_DSPL_EST
                            If RigaDispo("MISURATORE").ToString = VIS_EPSON_DM_D110 Or RigaDispo("MISURATORE").ToString = VIS_RCH_POS Then
                                Call IfG.DISP_LOADTOTRES()
                            End If
                    End Select
                    Call IfG.COM_CLOSE()
                Next
            End If
        Catch ex As Exception
            Throw ex
        Finally
            IfG = Nothing
        End Try
        Return ERRcode
    End Function
#End Region
    ''' <summary>
    ''' Reads the next receipt number from the first device of each port and joins the non-empty
    ''' answers with "/". For example, answers "123" and "45" give "123/45", in descending port
    ''' order. Returns "" for an empty table or when no device answers.
    ''' </summary>
    Public Shared Function _NProssimoScontrino(ByVal tabella As DataTable) As String
        Dim ProssimoScontrino As String = ""
        Try
            If DEBUG_RitornaNumeroScontrino = 1 Then
                Call VisualizzazioneTabelle.VIS_DT(tabella, "RitornaNumeroScontrino - DT scontrino")
            End If
            Dim portaDesc As String = ""
            IfG = Nothing
            Dim selectedRows() As DataRow = tabella.Select("", "PORTA DESC")
            If selectedRows.Length > 0 Then
                Dim Riga As DataRow = Nothing
                For Each Riga In selectedRows
                    If portaDesc <> Riga("PORTA").ToString Then
                        ' The previous port's connection is closed before IfG switches to the next
                        ' device, since each connection is opened right after configuration.
                        If portaDesc <> "" Then
                            Call IfG.COM_CLOSE()
                        End If
                        Call IMPLEMENTA_INTERFACCIA(Riga("MISURATORE").ToString)
                        portaDesc = Riga("PORTA").ToString
                        Call IfG.SET_CLASS(Decimal.Parse(Riga("VARIAZIONESUTOT")), Decimal.Parse(Riga("TOTALESCONTRINO")), _
                                           Decimal.Parse(Riga("PAGTICKET")), Decimal.Parse(Riga("PAGCREDITO")), _
                                           Decimal.Parse(Riga("PAGCONTANTE")), Decimal.Parse(Riga("RESTOTICKET")), _
                                           Boolean.Parse(Riga("SCONTRINOFINALE")), Riga("MISURATORE").ToString, _
                                           True, Integer.Parse(Riga("BAUD")), Riga("PARITA").ToString, _
                                           Integer.Parse(Riga("DATO")), Integer.Parse(Riga("STOP")), _
                                           Integer.Parse(Riga("PORTA")), Integer.Parse(Riga("FLUSSO")), _
                                           Riga("PERCORSO").ToString, Integer.Parse(Riga("RULLO")), _
                                           Integer.Parse(Riga("DISPLAYSIZE")), Integer.Parse(Riga("DISPLAYRIGHE")), _
                                           "", "", Nothing, 0, "")

                        Call IfG.COM_OPEN()
                        Dim Prossimo As String = IfG.NEXT_NSCONTRINO()
                        If Prossimo <> "" Then
                            If ProssimoScontrino <> "" Then
                                ProssimoScontrino = ProssimoScontrino & "/" & Prossimo
                            Else
                                ProssimoScontrino = Prossimo
                            End If
                        End If
                    End If
                Next
                ' Closes the connection of the last port, which the loop leaves open.
                If portaDesc <> "" Then
                    Call IfG.COM_CLOSE()
                End If
            End If
        Catch ex As Exception
            Throw ex
        Finally
            IfG = Nothing
        End Try
        Return ProssimoScontrino
    End Function

    ''' <summary>
    ''' Returns the text before the first "§" with its first character removed. For example,
    ''' "1Pasta§..." gives "Pasta", a one-character text gives "", and "" gives "". The removed
    ''' character is the course marker that _Comanda reads separately.
    ''' </summary>
    Private Shared Function FiltraDescrizione(ByVal descrizioneDaFiltrare As String) As String
        Dim ArrayDesVarianti As String()
        Dim descrizioneFiltrata As String = ""
        Try
            If descrizioneDaFiltrare <> "" Then
                ArrayDesVarianti = descrizioneDaFiltrare.Split(New Char() {"§"c})
                If Not IsNothing(ArrayDesVarianti) Then
                    descrizioneFiltrata = Mid(ArrayDesVarianti(0), 2)
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return descrizioneFiltrata
    End Function

    ''' <summary>
    ''' Looks up a variant name through the SP_VARIANTI_GET_DENOMINAZIONE_BY_CODICE stored
    ''' procedure, opening a new connection for each call. On any exception the error is shown to
    ''' the user and "" is returned, so the callers skip the variant line instead of stopping the
    ''' printout.
    ''' </summary>
    Private Shared Function GetDenominazioneVariante(ByVal codiceVariante As String) As String
        Dim cn As New SqlClient.SqlConnection()
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim param() As SqlClient.SqlParameter = Nothing
        Dim denominazioneVariante As String = ""
        Try
            cn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.ECR)
            cn.Open()
            ' ReDim with upper bound 1 gives two slots, one input and one output parameter.
            ReDim param(1)

            ' The code is passed as NChar(16), matching the 16 characters cut from each variant
            ' segment.
            param(0) = GestioneDB.GetPar__IN("@codice", codiceVariante, SqlDbType.NChar, 16)
            param(1) = GestioneDB.GetPar_OUT("@denominazione", "", SqlDbType.VarChar, 200)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_VARIANTI_GET_DENOMINAZIONE_BY_CODICE", param)
            ' A DBNull output, for a code with no name, leaves the result as "".
            If Not IsDBNull(param(1).Value) Then denominazioneVariante = param(1).Value
        Catch ex As Exception
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot), True)
        Finally
            ' Runs on success and on failure, so the connection opened above is always handed to
            ' DestroyConnection.
            Call GestioneDB.DestroyConnection(cn)
        End Try
        Return denominazioneVariante
    End Function

End Class
