Imports System.Runtime.InteropServices
Imports System.Management
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Licence and edition module: reads the activation key (BELNEZAKeyManager.kat) and the day
''' counter under _PathFileAttivazione, and gives the edition (_Versione), the purchased modules
''' (_Mod_*) and the days left. It is the licence scheme of 007's ATTIVAZIONE (with its
''' GestioneCriptaggio and GestioneInformazioniSistema), under the names ElriTor's callers use.
''' CodificaNumero / DecodificaStringa pack the numeric fields of the request and key files.
''' </summary>
Public Module GUARDIAN
    ''' <summary>
    ''' Name of the activation key file. CTRL_KEYATT checks for it as _PathFileAttivazione &amp;
    ''' _NomeFileAtt with no separator added, so the folder must already end with one.
    ''' </summary>
    Private Const _NomeFileAtt As String = "BELNEZAKeyManager.kat"
    ''' <summary>
    ''' Counter file holding the encrypted record "#serial#VAT#dd/MM/yyyy#days". CREATE_Contatore
    ''' writes it, refreshContatore rewrites it and getDatiContatore reads it back.
    ''' </summary>
    Private Const _NomeFileContatore As String = "T_g_s_@2009@.kcr"
    ''' <summary>
    ''' Folder used as a plain prefix for both files. It must end with a path separator, because the
    ''' existence checks in CTRL_KEYATT and getDatiContatore join it straight to the file name.
    ''' </summary>
    Public _PathFileAttivazione As String = ""
    ''' <summary>
    ''' Target of every TraceMsg call in the module. Each failed check writes its reason here
    ''' instead of raising an error.
    ''' </summary>
    Public _PathFileTrace As String = ""
    ''' <summary>
    ''' Serial kind passed to GetHWSerial by CTRL_KEYATT: 0 disk, 1 processor, any other value MAC
    ''' address. The key's 20-character serial field must equal exactly the string that mode
    ''' produces.
    ''' </summary>
    Public _SerialeMode As Integer = 0
    ''' <summary>
    ''' Editions. Callers spell some of them in two ways; each pair is one value.
    ''' </summary>
    Public Enum Versioni As Integer
        [Standard] = 0
        [Professional] = 1
        [Enterprise] = 2
        [Demo] = 3
        [Not_For_Resale] = 4
        [Nessuna_Versione] = 5
        ''' <summary>
        ''' Aliases share numbers. NOTFORRESALE and RIVENDITORI are 4 like Not_For_Resale, NONE is 5
        ''' like Nessuna_Versione, VersioneBASE is 6 and Light is 7. CTRL_KEYATT only ever sets 0 to
        ''' 5.
        ''' </summary>
        [NOTFORRESALE] = Not_For_Resale
        [NONE] = Nessuna_Versione
        [BASE] = 6
        [VersioneBASE] = BASE
        [LITE] = 7
        [Light] = LITE
        [MULTI_TENANT] = 8
        [RIVENDITORI] = Not_For_Resale
        [GUARDIAN_V2] = 10
        [Ok] = 11
        [DMS] = 12
        [KIOSK] = 13
        [Guardian_Elettronica_di_Gestione] = 14
    End Enum
    ''' <summary>
    ''' When True, PASSAGGIO_GUARDIA calls refreshContatore before testing the limit, so each check
    ''' also advances the stored day count.
    ''' </summary>
    Public _AggiornaContatore As Boolean = True
    ''' <summary>
    ''' Set True as soon as the VAT number and serial match. A later failure on the date still
    ''' leaves it True while CTRL_KEYATT returns False.
    ''' </summary>
    Private _Stato As Boolean = False
    ''' <summary>
    ''' Edition read from the key letter. It is reset to Nessuna_Versione at the start of every
    ''' CTRL_KEYATT, which makes _LimiteMassimo 0 until a key is read.
    ''' </summary>
    Public _Versione As Versioni = Versioni.Nessuna_Versione
    ''' <summary>
    ''' Bit mask of purchased modules taken from the key; each _Mod_* property tests one bit of it.
    ''' </summary>
    Private _Moduli As Long = 0
    ''' <summary>
    ''' Activation date from the key. CREATE_Contatore builds the counter record from it, so
    ''' CTRL_KEYATT must have succeeded first.
    ''' </summary>
    Private _Data As Date = Nothing
    ''' <summary>
    ''' The VAT number and disk serial are kept as read from the key. getDatiContatore rejects any
    ''' counter file whose fields differ from these two values.
    ''' </summary>
    Private _PartitaIVA As String = ""
    Private _SerialeHD As String = ""
    ''' <summary>
    ''' Set True by PASSAGGIO_GUARDIA when the counter passes the limit. Nothing in this module sets
    ''' it back to False.
    ''' </summary>
    Public _HandycapProgramma As Boolean = False
    ''' <summary>
    ''' Days left after a passed check. PASSAGGIO_GUARDIA sets it to -1 on entry, and it stays -1
    ''' for every result other than CONTROLLO_OK.
    ''' </summary>
    Public _TempoResiduo As Long = -1
    ''' <summary>
    ''' Day limit for the counter: 0 with no edition, 30 for Demo, 365 for every other edition. For
    ''' example, Demo with a stored counter of 31 gives DEMO_TERMINATA, and Standard with 300 leaves
    ''' 65 days.
    ''' </summary>
    Private ReadOnly Property _LimiteMassimo() As Object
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

    ''' <summary>
    ''' Commands Plancia._Comando sends to the devices (values as Retail passes them).
    ''' </summary>
    Public Enum Comandi As Integer
        COM_OPENCASS = 1
        COM_RAPPOZ = 2
        COM_RAPPOX = 3
        COM_DSPL_2R = 8
        COM_DSPL_EST = 16
    End Enum

#Region "Moduli Acquistabili"
    Public ReadOnly Property _Mod_TABACCHI() As Boolean
        Get
            Dim res As Boolean = False
            Try
                ' Masks one bit and divides by the same bit, giving 0 or 1, which converts to
                ' False or True. Example: _Moduli = 10 (8+2) gives 10 And 2 = 2, 2/2 = 1, True; 10
                ' And 4 = 0, False. The other _Mod_* properties repeat this with 2, 4, 8, 16, 32,
                ' 64 and 128.
                res = ((_Moduli And 1) / 1)
            Catch ex As Exception
                res = False
            End Try
            Return res
        End Get
    End Property
    Public ReadOnly Property _Mod_BAR() As Boolean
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
    Public ReadOnly Property _Mod_EDICOLA() As Boolean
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
    Public ReadOnly Property _Mod_RISTORANTE() As Boolean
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
    Public ReadOnly Property _Mod_BEAUTY() As Boolean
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
    Public ReadOnly Property _Mod_IXNEDOR() As Boolean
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
    Public ReadOnly Property _Mod_MULTIAZIENDA() As Boolean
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
    ''' <summary>
    ''' The shop module takes the next bit after the seven above.
    ''' </summary>
    Public ReadOnly Property _Mod_SHOP() As Boolean
        Get
            Dim res As Boolean = False
            Try
                res = ((_Moduli And 128) / 128)
            Catch ex As Exception
                res = False
            End Try
            Return res
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Validates the key file against the configured VAT number and this machine's serial. On
    ''' success it fills the edition, modules, date, VAT and serial that the counter functions and
    ''' PASSAGGIO_GUARDIA rely on. Returns True only if every step, including the date parse,
    ''' succeeds.
    ''' </summary>
    Public Function CTRL_KEYATT(ByVal partitaIvaConfig As String) As Boolean
        ' Clears the results of any earlier call, so a failed check never leaves an old edition or
        ' module mask in place.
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

            ' Only the first 64 characters of the file count, and fewer than 64 fail. If Decode
            ' cannot decrypt, it returns its input unchanged, so a bad key still reaches the field
            ' split and then fails on the VAT comparison or the parsing.
            chiave = Mid$(LeggiFile(_PathFileAttivazione & _NomeFileAtt, ""), 1, 64)
            If Len(chiave) <> 64 Then
                msgTrace = "Lunghezza chiave errata" + vbNewLine + "MODULO: ControllaFileAttivazione:GestioneAttivazioneProdotto"
                GoTo fineControllo
            End If
            chiave = Decode(chiave)
            ' Decrypted layout by character: 1-3 days, 4-6 year, 7-26 serial, 27-32 packed VAT, 33
            ' edition letter, 34-36 packed module mask, 37-40 packed date.
            giorni = Mid$(chiave, 1, 3)
            anno = Mid$(chiave, 4, 3)
            serialeDaChiave = Mid$(chiave, 7, 20)
            ' Six packed characters give up to twelve digits. Mid(..., 2) drops the leading 1 that
            ' CodificaNumero adds, leaving an 11-digit VAT number.
            partitaIVA = Mid$(DecodificaStringa(Mid$(chiave, 27, 6)), 2)
            presenzaModulo = Mid$(chiave, 33, 1)
            ' Three packed characters give the module mask as digits, up to six of them; the mask
            ' becomes _Moduli through CLng below.
            versione = DecodificaStringa(Mid$(chiave, 34, 3))
            ' Four packed characters give eight digits in ddMMyyyy order, which the Date
            ' constructor below splits.
            data = DecodificaStringa(Mid$(chiave, 37, 4))

            ' Plain string comparison, so extra spaces or a missing leading zero in the configured
            ' value fail the check.
            If partitaIVA <> partitaIvaConfig Then
                msgTrace = "PIVA " & partitaIVA & " NOT = XMLValue" + vbNewLine + "MODULO: ControllaFileAttivazione:GestioneAttivazioneProdotto"
                GoTo fineControllo
            End If
            'Se non ho sostituito l'HD va bene questo controllo
            If serialeDaChiave <> GetHWSerial(_SerialeMode) Then
                msgTrace = "SERIAL " & serialeDaChiave & " NOT = " & GetHWSerial(_SerialeMode) & vbNewLine + "MODULO: ControllaFileAttivazione:GestioneAttivazioneProdotto"
                GoTo fineControllo
            End If

            _Stato = True

            ' Maps the edition letter. Any other letter leaves Nessuna_Versione, which gives a day
            ' limit of 0, yet the function still returns True.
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


            ' Day is taken from digits 1-2, month from 3-4 and year from 5-8. Out-of-range values
            ' throw and end in the generic error trace with a False result.
            Dim dataConvertita As Date = New Date(Integer.Parse(Mid$(data, 5, 4)), Integer.Parse(Mid$(data, 3, 2)), Integer.Parse(Mid$(data, 1, 2)))

            _Data = dataConvertita
            _PartitaIVA = partitaIVA
            _SerialeHD = serialeDaChiave

            Risultato = True

        Catch ex As Exception
            msgTrace = "ERRORE GENERICO: " & ex.Message & vbNewLine + "MODULO: ControllaFileAttivazione:GestioneAttivazioneProdotto"
            Risultato = False
        End Try
' Reached both by GoTo and by normal flow. The trace is written only when a message was set, so a
' successful check leaves no trace.
fineControllo:
        Try
            If msgTrace <> "" Then
                TraceMsg(_PathFileTrace, msgTrace, "", False)
            End If
        Catch ex As Exception
            Throw ex
        End Try

        Return Risultato
    End Function
    ''' <summary>
    ''' Splits a 64-character key with the same layout as CTRL_KEYATT, without any checks. Mode 0-6
    ''' selects days, year, serial, VAT, edition letter, module digits or date digits. A wrong
    ''' length, an unknown mode or any error returns "".
    ''' </summary>
    Public Function GETDATA_KEYATT(ByVal chiave As String, ByVal mode As Integer) As String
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
    ''' Starts a new counter record from the key data. The record holds the date as dd/MM/yyyy and
    ''' the days from activation to today, which is negative if the activation date is still ahead.
    ''' </summary>
    Public Function CREATE_Contatore() As Boolean
        Dim res As Boolean = False
        Dim giorniTrascorsi As Long
        Dim giorno As String
        Dim mese As String
        Dim anno As String
        Dim dataStr As String
        Dim stringa2Criptare As String
        Try

            giorno = _Data.Day.ToString()
            ' Zero-padding makes the date exactly 10 characters, which getDatiContatore reads back
            ' with the fixed slice Mid(..., 35, 10).
            If Len(giorno) = 1 Then
                giorno = "0" & giorno
            End If
            mese = _Data.Month.ToString
            If Len(mese) = 1 Then
                mese = "0" & mese
            End If
            anno = _Data.Year.ToString
            dataStr = giorno + "/" + mese + "/" + anno

            giorniTrascorsi = DateDiff(DateInterval.Day, _Data, Now.Date)
            ' Record positions: 1 '#', 2-21 serial, 22 '#', 23-33 VAT, 34 '#', 35-44 date, 45 '#',
            ' then the count from 46. The slices in getDatiContatore only line up when the serial
            ' has 20 characters and the VAT number 11.
            stringa2Criptare = "#" & _SerialeHD & "#" & _PartitaIVA & "#" & dataStr & "#" & giorniTrascorsi.ToString()
            stringa2Criptare = Encode(stringa2Criptare)
            ' Replaces the whole counter file; no earlier count is kept.
            RiscriviFile(_PathFileAttivazione, _NomeFileContatore, stringa2Criptare)
            res = True
        Catch ex As Exception
            res = False
        End Try
        Return res
    End Function
    ''' <summary>
    ''' Advances the stored count to today's day distance from the stored activation date. It
    ''' refuses to lower it: stored 40 and today at day 42 rewrites 42, but today at day 39 traces
    ''' and returns False.
    ''' </summary>
    Private Function refreshContatore() As Boolean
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
            ' Any failure in getDatiContatore yields "". CLng of that throws, so the catch below
            ' traces it and returns False.
            valoreContatore = CLng(getDatiContatore(1))
            If stringaDataAttivazione = "" Then
                msg = "________________________________refreshDatiShareware " + vbNewLine + _
                "stringaDataAttivazione      :" & stringaDataAttivazione & vbNewLine & _
                "valoreContatore             :" & valoreContatore & vbNewLine & _
                "MODULO: getDatiShareware:GestioneAttivazioneProdotto"
                GoTo lalala
            End If

            ' The stored date is dd/MM/yyyy: year from characters 7-10, month from 4-5, day from
            ' 1-2.
            dataAttivazione = New Date(CInt(Mid(stringaDataAttivazione, 7, 4)), CInt(Mid(stringaDataAttivazione, 4, 2)), CInt(Mid(stringaDataAttivazione, 1, 2)))
            dataAttuale = Now.Date

            numeroGiorniTrascorsi = DateDiff(DateInterval.Day, dataAttivazione, dataAttuale)
            ' The count never goes down. A clock set back before the stored value is reported and
            ' the file is left unchanged.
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
            ' Same layout as CREATE_Contatore, keeping the stored date string and replacing only
            ' the count.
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

' Shared exit. Writes the trace for both the GoTo paths and the catch, then returns the result.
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
    ''' Reads and checks the counter file. Mode 0 returns the date string, 1 the count string and 10
    ''' the whole decrypted record; any other mode or failed check returns "". step_i records how
    ''' far parsing got for the error trace.
    ''' </summary>
    Private Function getDatiContatore(ByVal mode As Integer) As String
        Dim res As String = ""
        Dim msg As String = ""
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
            ' 45 fixed characters plus at least one digit of count.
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
            ' The file must belong to the key read by CTRL_KEYATT. Before that call both fields
            ' are "", so every counter file fails here.
            If seriale <> _SerialeHD Or ivaConfig <> _PartitaIVA Then
                msg = seriale & " NOT = " & _SerialeHD & " or " & ivaConfig & " NOT = " & _PartitaIVA & vbNewLine + "MODULO: getDatiShareware:GestioneAttivazioneProdotto"
                GoTo la2
            End If
            step_i = 7
            ' An impossible day or month throws here and is traced with step 7. The following test
            ' then checks that the count is numeric.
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
    ''' Runs the periodic licence check. It reads the stored count, optionally refreshes the file,
    ''' then compares the count read before the refresh against _LimiteMassimo. It only returns
    ''' values 0 to 5 of Rapporto_Guardia.
    ''' </summary>
    Public Function PASSAGGIO_GUARDIA() As Rapporto_Guardia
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
            ' Strictly greater, so a count equal to the limit still passes with _TempoResiduo 0.
            ' Example: Standard with a count of 366 gives SERVIZI_SCADUTI; Demo with 31 gives
            ' DEMO_TERMINATA.
            If Long.Parse(valoreContatoreStr) > _LimiteMassimo Then
                _HandycapProgramma = True
                If _Versione = Versioni.Demo Then
                    res = Rapporto_Guardia.DEMO_TERMINATA
                    GoTo fineGuardia
                End If
                res = Rapporto_Guardia.SERVIZI_SCADUTI
                GoTo fineGuardia
            End If
            res = Rapporto_Guardia.CONTROLLO_OK
            ' Example: Standard (limit 365) with a stored count of 300 leaves 65 days.
            _TempoResiduo = _LimiteMassimo - Long.Parse(valoreContatoreStr)
        Catch ex As Exception
            res = Rapporto_Guardia.ERRORE_GENERICO
        End Try
fineGuardia:
        Return res
    End Function
    ''' <summary>
    ''' A passed check is one value under three names: MainModule waits for CONTROLLO_OK, the
    ''' main window's timer for PERMESSO_COMPLETO, ATTIVAZIONE calls it RAPPORTO_OK.
    ''' </summary>
    Public Enum Rapporto_Guardia
        ERRORE_GENERICO = 0
        AGGIORNAMENTO_CONTATORE_NON_RIUSCITO = 1
        CONTATORE_NON_VALIDO = 2
        DEMO_TERMINATA = 3
        SERVIZI_SCADUTI = 4
        RAPPORTO_OK = 5
        CONTROLLO_OK = RAPPORTO_OK
        PERMESSO_COMPLETO = RAPPORTO_OK
        ''' <summary>
        ''' PASSAGGIO_GUARDIA never returns GUARDIAVUOTO or SYSTEM_ALERT.
        ''' </summary>
        GUARDIAVUOTO = 6
        SYSTEM_ALERT = 7
    End Enum

#Region "Codifica della chiave"
    ''' <summary>
    ''' Packs a number (the VAT number) into the field form of the request and key files: a
    ''' leading digit 1 (callers drop it, Mid(..., 2)) and the number's digits, two digits to a
    ''' character (ChrW(17 + nn)), an odd last digit alone (ChrW(117 + n)).
    ''' </summary>
    Public Function CodificaNumero(ByVal numero As String) As String
        ' Example: "123" becomes "1123", giving pairs 11 and 23, so ChrW(28) and ChrW(40). "12"
        ' becomes "112", giving pair 11 (ChrW(28)) and a lone 2 (ChrW(119)). Pairs use codes
        ' 17-116 and lone digits 117-126, so the two never overlap.
        Dim cifre As String = "1" & numero
        Dim res As New StringBuilder()
        For i As Integer = 1 To Len(cifre) Step 2
            If i < Len(cifre) Then
                res.Append(ChrW(17 + CInt(Mid$(cifre, i, 2))))
            Else
                res.Append(ChrW(117 + CInt(Mid$(cifre, i, 1))))
            End If
        Next
        Return res.ToString()
    End Function
    ''' <summary>
    ''' Reads back the digits of a field packed as CodificaNumero packs it.
    ''' </summary>
    Private Function DecodificaStringa(ByVal stringa As String) As String
        Dim res As New StringBuilder()
        For Each c As Char In stringa
            Dim v As Integer = AscW(c) - 17
            ' Codes below 117 are pairs, formatted "00" so that 5 comes back as "05". Higher codes
            ' are a lone digit, v - 100. Example: ChrW(28), ChrW(119) gives "11" then "2", so
            ' "112".
            If v < 100 Then res.Append(v.ToString("00")) Else res.Append(v - 100)
        Next
        Return res.ToString()
    End Function

    ''' <summary>
    ''' Encode and Decode share this AES-128 key and IV, 16 ASCII characters each. Changing either
    ''' makes every existing key and counter file unreadable.
    ''' </summary>
    Const chiaveCriptaggio As String = "XfIlEs130478ErOs"
    Const ivCriptaggio As String = "FoXMuldeRRoute66"
    ''' <summary>
    ''' UTF-8 bytes are encrypted with Rijndael at 128-bit block and key size, using the class
    ''' defaults CBC and PKCS7 padding, and returned as Base64 text for the files.
    ''' </summary>
    Public Function Encode(ByVal S As String) As String
        Dim byteArray() As Byte
        Dim byteValues() As Byte
        Dim RM As New RijndaelManaged()
        RM.KeySize = 128
        RM.BlockSize = 128
        RM.Key = ASCIIEncoding.ASCII.GetBytes(chiaveCriptaggio)
        RM.IV = ASCIIEncoding.ASCII.GetBytes(ivCriptaggio)
        byteArray = ASCIIEncoding.UTF8.GetBytes(S)
        byteValues = RM.CreateEncryptor.TransformFinalBlock(byteArray, 0, byteArray.Length)
        Return Convert.ToBase64String(byteValues)
    End Function
    ''' <summary>
    ''' Reverses Encode. On any failure, such as invalid Base64 or bad padding, it returns the input
    ''' unchanged, and callers then reject it on length or content.
    ''' </summary>
    Private Function Decode(ByVal S As String) As String
        'Cryptografia
        Dim RM As New RijndaelManaged()
        RM.KeySize = 128
        RM.BlockSize = 128
        RM.Key = ASCIIEncoding.ASCII.GetBytes(chiaveCriptaggio)
        RM.IV = ASCIIEncoding.ASCII.GetBytes(ivCriptaggio)
        Try
            Dim byteArray() As Byte = Convert.FromBase64String(S)
            Dim deciferByteArray() As Byte = RM.CreateDecryptor().TransformFinalBlock(byteArray, 0, byteArray.Length)
            Return (UTF8Encoding.UTF8.GetString(deciferByteArray))
        Catch
            Return S
        End Try
    End Function
#End Region

#Region "Seriale hardware"

    Private Const FILE_SHARE_READ As Short = 1
    Private Const FILE_SHARE_WRITE As Short = 2
    ''' <summary>
    ''' The high bit of the access mask written as a signed Integer, so it can be combined with Or
    ''' into the Integer parameter of CreateFile.
    ''' </summary>
    Private Const GENERIC_READ As Integer = -2147483648
    Private Const GENERIC_WRITE As Integer = &H40000000
    Private Const OPEN_EXISTING As Short = 3
    Private Const CREATE_NEW As Short = 1
    Private Const DFP_RECEIVE_DRIVE_DATA As Integer = &H7C088
    Private Const INVALID_HANDLE_VALUE As Integer = -1

    ''' <summary>
    ''' The eight IDE register bytes sent with the drive command. The Size attribute fixes the
    ''' marshalled block at 8 bytes.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Size:=8)>
    Private Class IDEREGS
        Public Features As Byte
        Public SectorCount As Byte
        Public SectorNumber As Byte
        Public CylinderLow As Byte
        Public CylinderHigh As Byte
        Public DriveHead As Byte
        Public Command As Byte
        Public Reserved As Byte
    End Class

    ''' <summary>
    ''' Input block for DeviceIoControl: buffer size, registers, drive number and padding, fixed at
    ''' 32 bytes.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Size:=32)> Private Class SENDCMDINPARAMS
        Public BufferSize As Integer
        Public DriveRegs As New IDEREGS()
        Public DriveNumber As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)> Public Reserved As Byte() = New Byte(2) {}
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=4)> Public Reserved2 As Integer() = New Integer(3) {}
    End Class

    <StructLayout(LayoutKind.Sequential, Size:=12)> Private Class DRIVERSTATUS
        Public DriveError As Byte
        Public IDEStatus As Byte
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)> Public Reserved As Byte() = New Byte(1) {}
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=2)> Public Reserved2 As Integer() = New Integer(1) {}
    End Class

    ''' <summary>
    ''' IDENTIFY data layout. SerialNumber marshals as 20 one-byte characters, which is why mode 0
    ''' of GetHWSerial yields 20 characters to match the key's serial field.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> Private Class IDSECTOR
        Public GenConfig As Short
        Public NumberCylinders As Short
        Public Reserved As Short
        Public NumberHeads As Short
        Public BytesPerTrack As Short
        Public BytesPerSector As Short
        Public SectorsPerTrack As Short
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=3)> Public VendorUnique As Short()
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=20)> Public SerialNumber As Char()
        Public BufferClass As Short
        Public BufferSize As Short
        Public ECCSize As Short
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=8)> Public FirmwareRevision As Char()
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=40)> Public ModelNumber As Char()
        Public MoreVendorUnique As Short
        Public DoubleWordIO As Short
        Public Capabilities As Short
        Public Reserved1 As Short
        Public PIOTiming As Short
        Public DMATiming As Short
        Public BS As Short
        Public NumberCurrentCyls As Short
        Public NumberCurrentHeads As Short
        Public NumberCurrentSectorsPerTrack As Short
        Public CurrentSectorCapacity As Integer
        Public MultipleSectorCapacity As Short
        Public MultipleSectorStuff As Short
        Public TotalAddressableSectors As Integer
        Public SingleWordDMA As Short
        Public MultiWordDMA As Short
        <MarshalAs(UnmanagedType.ByValArray, SizeConst:=382)> Public Reserved2 As Byte()
    End Class

    ''' <summary>
    ''' Output block: its marshalled size goes into cmd.BufferSize and into the output size of
    ''' DeviceIoControl.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> Private Class SENDCMDOUTPARAMS
        Public BufferSize As Integer
        Public Status As New DRIVERSTATUS()
        Public IDS As New IDSECTOR()
    End Class

    Private Declare Function CreateFile Lib "kernel32" Alias "CreateFileA" (
        ByVal lpFileName As String, ByVal dwDesiredAccess As Integer,
        ByVal dwShareMode As Integer, ByVal lpSecurityAttributes As Integer,
        ByVal dwCreationDisposition As Integer, ByVal dwFlagsAndAttributes As Integer,
        ByVal hTemplateFile As Integer) As Integer

    <DllImport("kernel32.dll", EntryPoint:="CloseHandle")>
    Private Function CloseHandle(ByVal hObject As Integer) As Integer
    End Function

    <DllImport("kernel32.dll", EntryPoint:="DeviceIoControl")>
    Private Function DeviceIoControl(ByVal hDevice As Integer, ByVal dwIoControlCode As Integer,
    <[In], Out> ByVal lpInBuffer As SENDCMDINPARAMS, ByVal lpInBufferSize As Integer,
    <[In], Out> ByVal lpOutBuffer As SENDCMDOUTPARAMS,
    ByVal lpOutBufferSize As Integer, ByRef lpBytesReturned As Integer, ByVal lpOverlapped As Integer) As Integer
    End Function

    ''' <summary>
    ''' IDENTIFY strings hold their characters swapped within each 16-bit word, so each pair is
    ''' exchanged in place. Example: "BADC" becomes "ABCD". An odd last character stays where it is.
    ''' </summary>
    Private Function SwapChars(ByVal chars As Char()) As String
        For i As Integer = 0 To chars.Length - 2 Step 2
            Dim c As Char = chars(i)
            chars(i) = chars(i + 1)
            chars(i + 1) = c
        Next i

        Return New String(chars)
    End Function

    ''' <summary>
    ''' Workstation serial: mode 0 the first disk's serial, 1 "CI##" plus the processor ID, any
    ''' other value "MA#" plus a MAC address. Mode 0 gives " " when the disk cannot be opened or
    ''' queried, also where the system has no kernel32 to open it with.
    ''' </summary>
    Public Function GetHWSerial(ByVal serialMode As Integer) As String
        ' Returned unchanged whenever the disk cannot be opened or the query fails.
        Dim strToRet As String = " "
        If serialMode = 0 Then '0 per HDD...
            Dim hDevice As Integer = 0
            Dim i As Integer = 0
            Dim cmd As New SENDCMDINPARAMS()
            Dim buf As New SENDCMDOUTPARAMS()
            Dim fileSRC As String

            Try
                ' On NT systems it opens the first physical drive for reading and writing;
                ' elsewhere it opens the Smartvsd device.
                If Environment.OSVersion.Platform = PlatformID.Win32NT Then
                    fileSRC = "\\.\PhysicalDrive0"
                    hDevice = CreateFile(fileSRC, GENERIC_READ Or GENERIC_WRITE,
                      FILE_SHARE_READ Or FILE_SHARE_WRITE, 0, OPEN_EXISTING, 0, 0)
                Else
                    fileSRC = "\\.\Smartvsd"
                    hDevice = CreateFile(fileSRC, 0, 0, 0, CREATE_NEW, 0, 0)
                End If
            Catch ex As DllNotFoundException
                hDevice = INVALID_HANDLE_VALUE
            Catch ex As EntryPointNotFoundException
                hDevice = INVALID_HANDLE_VALUE
            End Try

            If hDevice <> INVALID_HANDLE_VALUE Then
                Dim bytesReturned As Integer = 0

                ' i stays 0, so drive 0 is queried and the head register is &HA0, the master
                ' drive.
                cmd.DriveNumber = CByte(i)
                cmd.BufferSize = Marshal.SizeOf(buf)
                cmd.DriveRegs.DriveHead = CByte(&HA0 Or CInt(i << 4))
                cmd.DriveRegs.Command = &HEC ' IDE_IDENTIFY_DEVICE
                cmd.DriveRegs.SectorCount = 1
                cmd.DriveRegs.SectorNumber = 1

                ' A nonzero return means the query succeeded. The handle is closed whether it
                ' succeeded or not.
                If DeviceIoControl(hDevice, DFP_RECEIVE_DRIVE_DATA, cmd, Marshal.SizeOf(cmd), buf, Marshal.SizeOf(buf), bytesReturned, 0) <> 0 Then
                    strToRet = SwapChars(buf.IDS.SerialNumber)
                End If

                CloseHandle(hDevice)
            End If
        ElseIf serialMode = 1 Then '1 per CPU...
            ' Late-bound WMI query. When several processors are listed, the last ProcessorId read
            ' wins.
            strToRet = "CI##" & CpuId()
        Else 'per MACAddress...
            strToRet = "MA#" & MACAddress()
        End If
        Return strToRet
    End Function

    Private Function CpuId() As String
        Dim strComputer As String = "."
        Dim wmi As Object, objItems As Object, item As Object, strCPUID As String
        wmi = GetObject("winmgmts:{impersonationLevel=impersonate}!\\" & strComputer & "\root\cimv2")
        objItems = wmi.ExecQuery("Select * from Win32_Processor")
        strCPUID = ""
        For Each item In objItems
            strCPUID = item.ProcessorId
        Next item
        Return strCPUID
    End Function

    ''' <summary>
    ''' Takes the MAC address of the last IP-enabled adapter listed. With none, it returns "", so
    ''' mode 2 and above give just "MA#".
    ''' </summary>
    Private Function MACAddress() As String
        Dim strMAC As String = String.Empty
        Dim mc As ManagementClass = New ManagementClass("Win32_NetworkAdapterConfiguration")
        Dim moc As ManagementObjectCollection = mc.GetInstances()
        For Each mo As ManagementObject In moc
            If mo("IPEnabled") = True Then
                strMAC = mo("MacAddress").ToString()
            End If
        Next

        Return strMAC
    End Function

#End Region

End Module
