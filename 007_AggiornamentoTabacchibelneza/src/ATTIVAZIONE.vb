Imports Aggiornamento_Tabacchi_belneza.GestioneErrori
Imports Aggiornamento_Tabacchi_belneza.GestioneFiles
Imports Aggiornamento_Tabacchi_belneza.GestioneInformazioniSistema
''' <summary>
''' Checks a product activation key file against the configured VAT number and a disk serial, then
''' keeps an encoded day-counter file that records days since activation and reports whether that
''' count is within the allowed limit. All results live in shared fields: CTRL_KEYATT fills _Stato,
''' _Versione, _Moduli, _Data, _PartitaIVA and _SerialeHD. creazioneContatore and refreshContatore
''' write the counter file from those fields, and getDatiContatore reads it back only if it still
''' matches them, so CTRL_KEYATT must run first. PASSAGGIO_GUARDIA combines these steps into one
''' Rapporto_Guardia result. Failures are written to the trace file through TraceMsg instead of
''' being thrown.
''' </summary>
Public Class ATTIVAZIONE
    Private Const _NomeFileAtt As String = "BELNEZAKeyManager.kat"
    Private Const _NomeFileContatore As String = "T_g_s_@2009@.kcr"
    ''' <summary>
    ''' File.Exists joins this path directly to the file names, so it must end with a path separator
    ''' for those checks to find the files.
    ''' </summary>
    Public Shared _PathFileAttivazione As String = ""
    Public Shared _PathFileTrace As String = ""
    ''' <summary>
    ''' Passed unchanged to GetHDDInfoString, whose result must equal the 20-character serial stored
    ''' in the key.
    ''' </summary>
    Public Shared _SerialeMode As Integer = 0
    Public Enum Versioni As Integer
        [Standard]
        [Professional]
        [Enterprise]
        [Demo]
        [Not_For_Resale]
        [Nessuna_Versione]
    End Enum
    ''' <summary>
    ''' When True, PASSAGGIO_GUARDIA rewrites the counter file through refreshContatore before it
    ''' checks the limit.
    ''' </summary>
    Public Shared _AggiornaContatore As Boolean = True
    ''' <summary>
    ''' Set to True by CTRL_KEYATT as soon as the VAT number and serial match, before the version,
    ''' modules and date are parsed.
    ''' </summary>
    Public Shared _Stato As Boolean = False
    Public Shared _Versione As Versioni = Versioni.Nessuna_Versione
    Public Shared _Moduli As Long = 0
    Public Shared _Data As Date = Nothing
    Public Shared _PartitaIVA As String = ""
    Public Shared _SerialeHD As String = ""
    ''' <summary>
    ''' Set to True only by PASSAGGIO_GUARDIA when the counter exceeds the limit, and nothing in
    ''' this class sets it back to False.
    ''' </summary>
    Public Shared _HandycapProgramma As Boolean = False
    ''' <summary>
    ''' -1 means no remaining time was computed, and PASSAGGIO_GUARDIA resets it to -1 on every
    ''' call.
    ''' </summary>
    Public Shared _TempoResiduo As Long = -1
    ''' <summary>
    ''' The day limit depends on the edition: 0 with no edition, 30 for Demo and 365 for every other
    ''' edition. The property returns Object, so comparisons and subtraction with Long are late
    ''' bound. For example, a Demo counter of 12 leaves 18 days.
    ''' </summary>
    Public Shared ReadOnly Property _LimiteMassimo() As Object
        Get
            If _Versione = Versioni.Nessuna_Versione Then
                Return 0
            ElseIf _Versione = Versioni.Demo Then
                Return 30
            Else
                Return 365
            End If

        End Get
    End Property
#Region "Moduli Acquistabili"
    Public Shared ReadOnly Property _Mod_TABACCHI() As Boolean
        Get
            Dim res As Boolean = False
            Try
                ' Each property tests one bit of _Moduli. The And gives 0 or the bit value, and
                ' dividing by that value gives 0 or 1, which converts to False or True. For
                ' example, with _Moduli = 5, And 4 gives 4, 4/4 = 1, so EDICOLA is True, while And
                ' 2 gives 0, so BAR is False.
                res = ((_Moduli And 1) / 1)
            Catch ex As Exception
                res = False
            End Try
            Return res
        End Get
    End Property
    Public Shared ReadOnly Property _Mod_BAR() As Boolean
        Get
            Dim res As Boolean = False
            Try
                res = ((_Moduli And 2) / 2)
            Catch ex As Exception
                res = False
            End Try
            Return res
        End Get
    End Property
    Public Shared ReadOnly Property _Mod_EDICOLA() As Boolean
        Get
            Dim res As Boolean = False
            Try
                res = ((_Moduli And 4) / 4)
            Catch ex As Exception
                res = False
            End Try
            Return res
        End Get
    End Property
    Public Shared ReadOnly Property _Mod_RISTORANTE() As Boolean
        Get
            Dim res As Boolean = False
            Try
                res = ((_Moduli And 8) / 8)
            Catch ex As Exception
                res = False
            End Try
            Return res
        End Get
    End Property
    Public Shared ReadOnly Property _Mod_BEAUTY() As Boolean
        Get
            Dim res As Boolean = False
            Try
                res = ((_Moduli And 16) / 16)
            Catch ex As Exception
                res = False
            End Try
            Return res
        End Get
    End Property
    Public Shared ReadOnly Property _Mod_IXNEDOR() As Boolean
        Get
            Dim res As Boolean = False
            Try
                res = ((_Moduli And 32) / 32)
            Catch ex As Exception
                res = False
            End Try
            Return res
        End Get
    End Property
    Public Shared ReadOnly Property _Mod_MULTIAZIENDA() As Boolean
        Get
            Dim res As Boolean = False
            Try
                res = ((_Moduli And 64) / 64)
            Catch ex As Exception
                res = False
            End Try
            Return res
        End Get
    End Property
#End Region
    ''' <summary>
    ''' Returns True only when the key file exists, its first 64 characters decode to a VAT number
    ''' equal to partitaIvaConfig and a serial equal to the disk serial, and the module number and
    ''' date parse without error. Any failure leaves Risultato False and writes a trace message.
    ''' </summary>
    Public Shared Function CTRL_KEYATT(ByVal partitaIvaConfig As String) As Boolean
        ' Clears the results of an earlier call so a failed check cannot leave an old edition or
        ' module mask in place. _PartitaIVA and _SerialeHD are not cleared here.
        _Stato = False
        _Versione = Versioni.Nessuna_Versione
        _Moduli = 0
        _Data = Nothing
        Dim chiave As String = ""
        Dim serialeDaChiave As String = ""
        Dim giorni As String = ""
        Dim anno As String = ""
        Dim partitaIVA As String = ""
        Dim versione As String = ""
        Dim presenzaModulo As String = ""
        Dim data As String = ""
        Dim msgTrace As String = ""
        Dim Risultato As Boolean = False
        Try
            If System.IO.File.Exists(_PathFileAttivazione & _NomeFileAtt) = False Then
                msgTrace = "Il file " & _PathFileAttivazione & "BELNEZAKeyManager.kat non esiste" + vbNewLine + "MODULO: ControllaFileAttivazione:GestioneAttivazioneProdotto"
                GoTo fineControllo
            End If

            ' Only the first 64 characters of the file are used, so a shorter file fails the
            ' length check below.
            chiave = Mid$(LeggiFile(_PathFileAttivazione & _NomeFileAtt, ""), 1, 64)
            If Len(chiave) <> 64 Then
                msgTrace = "Lunghezza chiave errata" + vbNewLine + "MODULO: ControllaFileAttivazione:GestioneAttivazioneProdotto"
                GoTo fineControllo
            End If
            chiave = Decode(chiave)
            ' Decoded layout: 1-3 and 4-6 are read but not used by this method, 7-26 is the
            ' serial, 27-32 is the encoded VAT number whose first decoded character is dropped, 33
            ' is the edition letter, 34-36 is the encoded module mask and 37-40 is the encoded
            ' date.
            giorni = Mid$(chiave, 1, 3)
            anno = Mid$(chiave, 4, 3)
            serialeDaChiave = Mid$(chiave, 7, 20)
            partitaIVA = Mid$(DecodificaStringa(Mid$(chiave, 27, 6)), 2)
            presenzaModulo = Mid$(chiave, 33, 1)
            versione = DecodificaStringa(Mid$(chiave, 34, 3))
            data = DecodificaStringa(Mid$(chiave, 37, 4))

            If partitaIVA <> partitaIvaConfig Then
                msgTrace = "PIVA " & partitaIVA & " NOT = XMLValue" + vbNewLine + "MODULO: ControllaFileAttivazione:GestioneAttivazioneProdotto"
                GoTo fineControllo
            End If
            'Se non ho sostituito l'HD va bene questo controllo
            If serialeDaChiave <> GetHDDInfoString(_SerialeMode) Then
                msgTrace = "SERIAL " & serialeDaChiave & " NOT = " & GetHDDInfoString(_SerialeMode) & vbNewLine + "MODULO: ControllaFileAttivazione:GestioneAttivazioneProdotto"
                GoTo fineControllo
            End If

            _Stato = True

            ' The letter at position 33 selects the edition. An unknown letter leaves
            ' Nessuna_Versione, so _LimiteMassimo becomes 0 even though _Stato is already True.
            Select Case presenzaModulo
                Case "T"
                    _Versione = Versioni.Standard
                Case "Q"
                    _Versione = Versioni.Professional
                Case "F"
                    _Versione = Versioni.Enterprise
                Case "E"
                    _Versione = Versioni.Demo
                Case "O"
                    _Versione = Versioni.Not_For_Resale
                Case Else
                    _Versione = Versioni.Nessuna_Versione
            End Select
            '' 1 Tabacchi
            '' 2 Bar
            '' 4 Edicola
            '' 8 Ristorante
            ''16 Beauty
            ''32 Ixnedor
            ''64 Multi Azienda
            _Moduli = CLng(versione)


            ' The decoded date string is read as DDMMYYYY. An impossible day or month throws here,
            ' and so does a non-numeric module string in the CLng above. Both cases end in the
            ' Catch block with Risultato False.
            Dim dataConvertita As Date = New Date(Integer.Parse(Mid$(data, 5, 4)), Integer.Parse(Mid$(data, 3, 2)), Integer.Parse(Mid$(data, 1, 2)))

            _Data = dataConvertita
            _PartitaIVA = partitaIVA
            _SerialeHD = serialeDaChiave

            Risultato = True

        Catch ex As Exception
            msgTrace = "ERRORE GENERICO: " & ex.Message & vbNewLine + "MODULO: ControllaFileAttivazione:GestioneAttivazioneProdotto"
            Risultato = False
        End Try
' Reached by every GoTo and also after the normal flow. A trace entry is written only when
' msgTrace was set, so a successful check writes nothing.
fineControllo:
        Try
            If msgTrace <> "" Then
                TraceMsg(_PathFileTrace, msgTrace, "", False)
            End If
        Catch ex As Exception
            ' A failure while writing the trace is passed on to the caller instead of returning a
            ' result.
            Throw ex
        End Try

        Return Risultato
    End Function
    ''' <summary>
    ''' Decodes a given key with the same layout as CTRL_KEYATT but without reading a file or
    ''' checking anything. mode 0 to 6 selects one field, and any other mode, or a key that is not
    ''' 64 characters long, returns an empty string.
    ''' </summary>
    Public Shared Function GETDATA_KEYATT(ByVal chiave As String, ByVal mode As Integer) As String
        Dim res As String = ""
        Dim chiave2 As String = ""
        Dim serialeDaChiave As String = ""
        Dim giorni As String = ""
        Dim anno As String = ""
        Dim partitaIVA As String = ""
        Dim versione As String = ""
        Dim presenzaModulo As String = ""
        Dim data As String = ""
        Try
            chiave2 = chiave
            If Len(chiave2) = 64 Then
                chiave2 = Decode(chiave2)

                giorni = Mid$(chiave2, 1, 3)
                anno = Mid$(chiave2, 4, 3)
                serialeDaChiave = Mid$(chiave2, 7, 20)
                partitaIVA = Mid$(DecodificaStringa(Mid$(chiave2, 27, 6)), 2)
                presenzaModulo = Mid$(chiave2, 33, 1)
                versione = DecodificaStringa(Mid$(chiave2, 34, 3))
                data = DecodificaStringa(Mid$(chiave2, 37, 4))
            End If
            Select Case mode
                Case 0
                    res = giorni
                Case 1
                    res = anno
                Case 2
                    res = serialeDaChiave
                Case 3
                    res = partitaIVA
                Case 4
                    res = presenzaModulo
                Case 5
                    res = versione
                Case 6
                    res = data
            End Select
        Catch ex As Exception
            res = ""
        End Try
        Return res
    End Function
    ''' <summary>
    ''' Creates the counter file from the fields set by CTRL_KEYATT, storing the activation date and
    ''' the days elapsed from _Data to today. For example, with _Data ten days ago the record ends
    ''' in "#10".
    ''' </summary>
    Public Shared Function creazioneContatore() As Boolean
        Dim res As Boolean = False
        Dim giorniTrascorsi As Long
        Dim giorno As String
        Dim mese As String
        Dim anno As String
        Dim dataStr As String
        Dim stringa2Criptare As String
        Try

            giorno = _Data.Day.ToString()
            If Len(giorno) = 1 Then
                giorno = "0" & giorno
            End If
            mese = _Data.Month.ToString
            If Len(mese) = 1 Then
                mese = "0" & mese
            End If
            anno = _Data.Year.ToString
            ' Zero padding keeps the date exactly 10 characters long, which getDatiContatore
            ' expects at positions 35-44.
            dataStr = giorno + "/" + mese + "/" + anno

            giorniTrascorsi = DateDiff(DateInterval.Day, _Data, Now.Date)
            ' Record layout: '#' at 1, serial at 2-21, '#' at 22, VAT at 23-33, '#' at 34, date at
            ' 35-44, '#' at 45, day count from 46. getDatiContatore reads these fixed positions,
            ' so the fields line up only with a 20-character serial and an 11-character VAT
            ' number.
            stringa2Criptare = "#" & _SerialeHD & "#" & _PartitaIVA & "#" & dataStr & "#" & giorniTrascorsi.ToString()
            stringa2Criptare = Encode(stringa2Criptare)
            RiscriviFile(_PathFileAttivazione, _NomeFileContatore, stringa2Criptare)
            res = True
        Catch ex As Exception
            res = False
        End Try
        Return res
    End Function
    ''' <summary>
    ''' Recomputes the elapsed days from the stored activation date and rewrites the counter, but
    ''' only if the new count is not lower than the stored one. For example, stored 40 and today 38
    ''' returns False with a trace entry, while stored 40 and today 41 writes 41.
    ''' </summary>
    Public Shared Function refreshContatore() As Boolean
        Dim res As Boolean = False
        Dim stringaDataAttivazione As String = ""
        Dim valoreContatore As Long = 0
        Dim dataAttivazione As Date
        Dim dataAttuale As Date
        Dim numeroGiorniTrascorsi As Long = 0
        Dim stringa2Criptare As String
        Dim msg As String = ""
        Try

            stringaDataAttivazione = getDatiContatore(0)
            ' CLng throws on an empty string, so a missing or rejected counter file ends in the
            ' Catch block with res False.
            valoreContatore = CLng(getDatiContatore(1))
            If stringaDataAttivazione = "" Then
                msg = "________________________________refreshDatiShareware " + vbNewLine + _
                "stringaDataAttivazione      :" & stringaDataAttivazione & vbNewLine & _
                "valoreContatore             :" & valoreContatore & vbNewLine & _
                "MODULO: getDatiShareware:GestioneAttivazioneProdotto"
                GoTo lalala
            End If

            ' The stored date uses the dd/MM/yyyy layout written by creazioneContatore: year at
            ' 7-10, month at 4-5, day at 1-2.
            dataAttivazione = New Date(CInt(Mid(stringaDataAttivazione, 7, 4)), CInt(Mid(stringaDataAttivazione, 4, 2)), CInt(Mid(stringaDataAttivazione, 1, 2)))
            dataAttuale = Now.Date

            numeroGiorniTrascorsi = DateDiff(DateInterval.Day, dataAttivazione, dataAttuale)
            ' A count lower than the stored value means today is earlier than the days already
            ' recorded, so the file is left unchanged.
            If numeroGiorniTrascorsi < valoreContatore Then
                msg = "________________________________refreshDatiShareware " + vbNewLine + _
                          "stringaDataAttivazione      :" & stringaDataAttivazione & vbNewLine & _
                          "valoreContatore             :" & valoreContatore & vbNewLine & _
                          "dataAttivazione             :" & dataAttivazione.ToString & vbNewLine & _
                          "dataAttuale                 :" & dataAttuale.ToString & vbNewLine & _
                          "numeroGiorniTrascorsi       :" & numeroGiorniTrascorsi & vbNewLine & _
                          "MODULO: getDatiShareware:GestioneAttivazioneProdotto§§§"
                GoTo lalala
            End If
            ' Keeps the original activation date and replaces only the day count.
            stringa2Criptare = "#" & _SerialeHD & "#" & _PartitaIVA & "#" & stringaDataAttivazione & "#" & numeroGiorniTrascorsi.ToString()
            stringa2Criptare = Encode(stringa2Criptare)

            RiscriviFile(_PathFileAttivazione, _NomeFileContatore, stringa2Criptare)
            res = True
        Catch ex As Exception
            msg = "refreshDatiShareware " & ex.Message & vbNewLine +
                    stringaDataAttivazione & vbNewLine +
                    valoreContatore.ToString() & vbNewLine +
                    dataAttivazione.ToString() & vbNewLine +
                    dataAttuale.ToString() & vbNewLine +
                    numeroGiorniTrascorsi.ToString() & vbNewLine +
                    "MODULO: getDatiShareware:GestioneAttivazioneProdotto***"
            res = False
        End Try

lalala:
        Try
            If msg <> "" Then
                TraceMsg(_PathFileTrace, msg, "", False)
            End If
        Catch ex As Exception
            Throw ex
        End Try

        Return res
    End Function
    ''' <summary>
    ''' Reads and decodes the counter file and accepts it only if its serial and VAT number equal
    ''' _SerialeHD and _PartitaIVA. mode 0 returns the activation date, 1 the day count, 10 the
    ''' whole decoded record, and any other mode or any rejection returns an empty string.
    ''' </summary>
    Public Shared Function getDatiContatore(ByVal mode As Integer) As String
        Dim res As String = ""
        Dim msg As String = ""
        ' Records how far the method got, so the generic error trace shows the failing step.
        Dim step_i As Integer = 0
        Try

            If System.IO.File.Exists(_PathFileAttivazione & _NomeFileContatore) = False Then
                msg = "Il file non esiste." + vbNewLine + "MODULO: getDatiShareware:GestioneAttivazioneProdotto"
                GoTo la2
            End If
            step_i = 1
            Dim stringaCriptata As String = LeggiFile(_PathFileAttivazione, _NomeFileContatore)
            step_i = 2
            Dim stringaDeCriptata As String = Decode(stringaCriptata)
            step_i = 3
            ' 46 is the shortest valid record: fixed fields up to the '#' at 45 plus at least one
            ' digit of the count.
            If Len(stringaDeCriptata) < 46 Then
                msg = "Lunghezza stringa scorretta " & stringaDeCriptata & "," & Len(stringaDeCriptata) & vbNewLine + "MODULO: getDatiShareware:GestioneAttivazioneProdotto"
                GoTo la2
            End If
            step_i = 4
            Dim seriale As String = Mid$(stringaDeCriptata, 2, 20)
            Dim ivaConfig As String = Mid$(stringaDeCriptata, 23, 11)
            Dim dataAttivazione As String = Mid$(stringaDeCriptata, 35, 10)
            Dim valore As String = Mid$(stringaDeCriptata, 46)
            step_i = 5
            Dim dataConvertita As Date

            step_i = 6
            If seriale <> _SerialeHD Or ivaConfig <> _PartitaIVA Then
                msg = seriale & " NOT = " & _SerialeHD & " or " & ivaConfig & " NOT = " & _PartitaIVA & vbNewLine + "MODULO: getDatiShareware:GestioneAttivazioneProdotto"
                GoTo la2
            End If
            step_i = 7
            ' A malformed date throws here and is reported through the Catch block with step 7.
            dataConvertita = New Date(Integer.Parse(Mid(dataAttivazione, 7, 4)), Integer.Parse(Mid(dataAttivazione, 4, 2)), Integer.Parse(Mid(dataAttivazione, 1, 2)))
            If IsDate(dataConvertita) = False Or IsNumeric(valore) = False Then
                msg = dataAttivazione & " NOT a date or " & valore & " NOT a number " + vbNewLine + "MODULO: getDatiShareware:GestioneAttivazioneProdotto"
                GoTo la2
            End If
            step_i = 8
            Select Case mode
                Case 0
                    res = dataAttivazione
                Case 1
                    res = valore
                Case 10
                    res = stringaDeCriptata
            End Select
        Catch ex As Exception
            msg = "ERRORE GENERICO: " & ex.Message & "(" & step_i.ToString & ")" + vbNewLine + "MODULO: getDatiShareware:GestioneAttivazioneProdotto"
            res = ""
        End Try
la2:
        Try
            If msg <> "" Then
                TraceMsg(_PathFileTrace, msg, "", False)
            End If
        Catch ex As Exception
            Throw ex
        End Try

        Return res
    End Function
    ''' <summary>
    ''' Reads the day count, refreshes the file if _AggiornaContatore is set, and then compares the
    ''' count read before the refresh with _LimiteMassimo. For example, a Demo count of 31 gives
    ''' DEMO_TERMINATA, while a Standard count of 200 gives RAPPORTO_OK with _TempoResiduo 165.
    ''' </summary>
    Public Shared Function PASSAGGIO_GUARDIA() As Rapporto_Guardia
        Dim res As Rapporto_Guardia = Rapporto_Guardia.ERRORE_GENERICO
        _TempoResiduo = -1
        Try

            Dim valoreContatoreStr As String = getDatiContatore(1)

            If valoreContatoreStr = "" Then
                res = Rapporto_Guardia.CONTATORE_NON_VALIDO
                GoTo fineGuardia
            End If
            If _AggiornaContatore Then
                If refreshContatore() = False Then
                    res = Rapporto_Guardia.AGGIORNAMENTO_CONTATORE_NON_RIUSCITO
                    GoTo fineGuardia
                End If
            End If
            ' Only a count strictly above the limit fails, so a count equal to the limit passes
            ' with zero remaining days.
            If Long.Parse(valoreContatoreStr) > _LimiteMassimo Then
                _HandycapProgramma = True
                If _Versione = Versioni.Demo Then
                    res = Rapporto_Guardia.DEMO_TERMINATA
                    GoTo fineGuardia
                End If
                res = Rapporto_Guardia.SERVIZI_SCADUTI
                GoTo fineGuardia
            End If
            res = Rapporto_Guardia.RAPPORTO_OK
            _TempoResiduo = _LimiteMassimo - Long.Parse(valoreContatoreStr)
        Catch ex As Exception
            res = Rapporto_Guardia.ERRORE_GENERICO
        End Try
fineGuardia:
        Return res
    End Function
    ''' <summary>
    ''' ERRORE_GENERICO is 0, so it is also the enum's default value and the starting result of
    ''' PASSAGGIO_GUARDIA.
    ''' </summary>
    Public Enum Rapporto_Guardia
        ERRORE_GENERICO = 0
        AGGIORNAMENTO_CONTATORE_NON_RIUSCITO = 1
        CONTATORE_NON_VALIDO = 2
        DEMO_TERMINATA = 3
        SERVIZI_SCADUTI = 4
        RAPPORTO_OK = 5
    End Enum
End Class
