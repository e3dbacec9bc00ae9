' Wraps a native cash-handling library, declared below, in shared functions. These functions build
' the connection string, start and stop the protocol, log operators in and out, take deposits,
' dispense change, and read counts and status words. Connection settings come from the imported
' settings module, so a caller selects the channel, starts the protocol and logs in before money
' operations, then logs out and stops. Cash counts travel as text made of denomination:count pairs
' in cents, with commas inside a group and a semicolon between the coin group and the note group;
' SafePay_TOTALbyString sums this text. When SIMULA is True, many wrappers skip the library and
' update SIMULA_Tot and SIMULA_Dep instead, and every wrapper rethrows any exception it catches.
Imports ElriTor.Libreria_Impostazioni

Public Class DISPOSITIVO_SafePay

    ''' <summary>
    ''' Declare passes ByVal String arguments as ANSI buffers that the library may write into, and
    ''' the written text is copied back into the String. This is why callers fill output strings
    ''' with 1536 null characters before a call and cut them at the first null afterwards. ByRef
    ''' Integer parameters likewise bring back amounts and status words.
    ''' </summary>
    Private Declare Function CCC_ProtocolSelect Lib "CCC.dll" (ByVal Connection As String) As Integer
    Private Declare Function CCC_ProtocolStartV Lib "CCC.dll" (ByVal Major As Short, ByVal Minor As Short) As Integer
    Private Declare Function CCC_ProtocolStop Lib "CCC.dll" () As Integer
    Private Declare Sub CCC_LoggingStart Lib "CCC.dll" (ByVal Level As Byte, ByVal LogFile As String)
    Private Declare Sub CCC_LoggingStop Lib "CCC.dll" ()
    Private Declare Function CCC_RAW Lib "CCC.dll" (ByVal Op As Byte, ByVal Idx As Short, ByVal Data As String, ByVal Length As Short) As Integer
    Private Declare Function CCC_LogIn Lib "CCC.dll" (ByVal OperatorId As String, ByVal DateTime As String) As Integer
    Private Declare Function CCC_LogOut Lib "CCC.dll" () As Integer
    Private Declare Function CCC_Deposit Lib "CCC.dll" (ByRef Amount As Integer) As Integer
    Private Declare Function CCC_GetDeposit Lib "CCC.dll" (ByRef Amount As Integer, ByVal Trans_Type As Byte, ByVal Cash_Cnt As String, ByVal ISO4217 As String) As Integer
    Private Declare Function CCC_Dispense Lib "CCC.dll" (ByRef Amount As Integer, ByVal Trans_Type As Byte, ByVal Cash_Cnt As String, ByVal ISO4217 As String, ByVal Exchange_Mode As Byte) As Integer
    Private Declare Function CCC_SimulateDispense Lib "CCC.dll" (ByRef Amount As Integer, ByVal Trans_Type As Byte, ByVal Cash_Cnt As String, ByVal ISO4217 As String, ByVal Exchange_Mode As Byte) As Integer
    Private Declare Function CCC_Check Lib "CCC.dll" () As Integer
    Private Declare Function CCC_Message Lib "CCC.dll" (ByVal Buf As String) As Integer
    Private Declare Function CCC_Status Lib "CCC.dll" (ByRef Status As Integer) As Integer
    Private Declare Function CCC_FullStatus Lib "CCC.dll" (ByRef FullStatus As Integer) As Integer
    Private Declare Function CCC_EmptyStatus Lib "CCC.dll" (ByRef EmptyStatus As Integer) As Integer
    Private Declare Function CCC_OpenCover Lib "CCC.dll" (ByVal Cover_Id As Byte) As Integer
    Private Declare Function CCC_NoteTransfer Lib "CCC.dll" (ByVal Cassette_Loc As Byte, ByVal Dump_Mode As Short) As Integer
    Private Declare Function CCC_SetCassetteState Lib "CCC.dll" (ByVal Cassette_Loc As Byte, ByVal New_State As Byte) As Integer
    Private Declare Function CCC_GetCurrencyInfo Lib "CCC.dll" (ByVal Currency_Support As String, ByVal Currency_Accept As String) As Integer
    Private Declare Function CCC_GetCurrencyUnitInfo Lib "CCC.dll" (ByVal ISO4217 As String, ByVal Unit_Support As String, ByVal Unit_Accept As String) As Integer
    Private Declare Function CCC_GetCashCount Lib "CCC.dll" (ByVal ISO4217 As String, ByVal Cash_Cnt As String) As Integer
    Private Declare Function CCC_RegisterEventHandler Lib "CCC.dll" (ByVal EventHandler As Integer, ByVal EvMask As Byte, ByVal Param As Integer) As Integer
    Private Declare Function CCC_ForceNoteAs Lib "CCC.dll" (ByVal NoteValue As Integer) As Integer
    Private Declare Function SP_Deposit Lib "CCC.dll" (ByRef Amount As Integer, ByVal Cash_Cnt As String, ByVal ISO4217 As String) As Integer

    ''' <summary>
    ''' When True, the wrappers that test it answer from the two counters below instead of the
    ''' device. SafePay_ProtocolSelect, SafePay_Deposit, SafePay_Message, the currency-info
    ''' functions, cover and cassette operations, and the three status functions call the library
    ''' regardless.
    ''' </summary>
    Public Shared SIMULA As Boolean = False
    ''' <summary>
    ''' Simulated cash in the device, in cents. The two dispense functions lower it,
    ''' SafePay_DEPOSITA raises it and SafePay_TOTALE returns it.
    ''' </summary>
    Public Shared SIMULA_Tot As Decimal = 105050
    ''' <summary>
    ''' Simulated deposit still pending, in cents. SafePay_SIMULA_ADD grows it, SafePay_DEPOSITO
    ''' reports it, and SafePay_DEPOSITA moves it into SIMULA_Tot and resets it to zero.
    ''' </summary>
    Public Shared SIMULA_Dep As Decimal = 0

    ''' <summary>
    ''' Builds the connection description from the settings module and returns the library's code
    ''' for it. The simulation flag is not consulted here.
    ''' </summary>
    Public Shared Function SafePay_ProtocolSelect() As Integer
        SafePay_ProtocolSelect = -1
        Try
            Dim connection As String = ""
            ' The comparisons are case-sensitive, and any channel other than "rs232" or "tcp"
            ' passes an empty string. Tcp yields
            ' pro:<protocol>;cha:tcp;addr:<address>;port:<port>;reentrant:<flag>, while rs232
            ' stops after the address.
            If _VG_SafePay_cha = "rs232" Then
                connection = "pro:" & _VG_SafePay_pro & ";cha:rs232;addr:" & _VG_SafePay_addr
            ElseIf _VG_SafePay_cha = "tcp" Then
                connection = "pro:" & _VG_SafePay_pro & ";cha:tcp;addr:" & _VG_SafePay_addr & ";port:" & _VG_SafePay_port & ";reentrant:" & _VG_SafePay_reentrant
            End If

            SafePay_ProtocolSelect = CCC_ProtocolSelect(connection)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Starts protocol major version 2, taking the minor version from the third character of the
    ''' configured version text.
    ''' </summary>
    Public Shared Function SafePay_ProtocolStart() As Integer
        SafePay_ProtocolStart = -1

        Try
            If SIMULA Then
                ' A fixed code is returned in simulation without touching the library.
                SafePay_ProtocolStart = &H202
                Exit Function
            End If

            Dim minor As Short = 2

            ' Only the digits 0 to 2 are accepted; any other character keeps minor 2, and so does
            ' a version shorter than three characters, where Mid returns "". Example: "2.1" gives
            ' minor 1, and "2.7" gives minor 2.
            Select Case Mid(_VG_SafePay_version, 3, 1)
                Case "0", "1", "2"
                    minor = CShort(Mid(_VG_SafePay_version, 3, 1))
            End Select

            SafePay_ProtocolStart = CCC_ProtocolStartV(2, minor)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Shared Function SafePay_ProtocolStop() As Integer
        SafePay_ProtocolStop = -1

        Try
            If SIMULA Then
                SafePay_ProtocolStop = 0
                Exit Function
            End If

            SafePay_ProtocolStop = CCC_ProtocolStop()
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Logs the operator in, stamping the call with local time in yyyyMMddHHmmss form, a 14-digit
    ''' text. In simulation it returns 0 without a call.
    ''' </summary>
    Public Shared Function SafePay_LogIn(ByVal userName As String) As Integer
        SafePay_LogIn = -1
        Try
            If SIMULA Then
                SafePay_LogIn = 0
                Exit Function
            End If
            Dim dataoggi = Format(Now, "yyyyMMddHHmmss")
            SafePay_LogIn = CCC_LogIn(userName, dataoggi)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Shared Function SafePay_LogOut() As Integer
        SafePay_LogOut = -1
        Try
            If SIMULA Then
                SafePay_LogOut = 0
                Exit Function
            End If
            SafePay_LogOut = CCC_LogOut()
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' A nonzero library code converts to True and leaves the result at -1; otherwise the amount
    ''' deposited so far is returned. SafePay_DEPOSITO does the same but also honours simulation.
    ''' </summary>
    Public Shared Function SafePay_Deposit() As Integer
        SafePay_Deposit = -1
        Try
            Dim deposit As Integer = 0
            If CCC_Deposit(deposit) Then Exit Function
            SafePay_Deposit = deposit
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Shared Function SafePay_Message() As String
        SafePay_Message = ""
        Try
            ' A 1536-character null buffer receives the device's message text.
            Dim messaggio As String = New String(vbNullChar, 1536)
            CCC_Message(messaggio)
            ' Keeps the text before the first null, which relies on a null still being present in
            ' the buffer after the call. The library is called even in simulation, where the text
            ' is then prefixed with "(SIM) ".
            messaggio = messaggio.Substring(0, InStr(1, messaggio, vbNullChar) - 1)
            SafePay_Message = messaggio
            If SIMULA Then
                SafePay_Message = "(SIM) " & SafePay_Message
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns "[currency]pairs" from the device count, or "---" when the library returns a nonzero
    ''' code.
    ''' </summary>
    Public Shared Function SafePay_GetCashCount() As String
        SafePay_GetCashCount = ""
        Try
            If SIMULA Then
                ' A canned count in the pair format, with the semicolon placed between the 200 and
                ' 500 entries.
                SafePay_GetCashCount = "1:97,2:96,5:95,10:97,20:45,100:20,200:20;500:14,1000:4,2000:3,5000:1,10000:1"
                Exit Function
            End If

            Dim iso4217 As String = New String(vbNullChar, 1536)
            Dim cash_cnt As String = New String(vbNullChar, 1536)
            Dim ValoreRitornoAPI As Integer = CCC_GetCashCount(iso4217, cash_cnt)
            ' Splitting on the null character and taking element 0 keeps the text before the first
            ' null, or the whole buffer if there is none.
            iso4217 = Split(iso4217, vbNullChar)(0)
            cash_cnt = Split(cash_cnt, vbNullChar)(0)
            SafePay_GetCashCount = IIf(ValoreRitornoAPI = 0, "[" & iso4217 & "]" & cash_cnt, "---")
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Uses the same buffer pattern and returns "[supported]accepted", or "" on a nonzero code.
    ''' </summary>
    Public Shared Function SafePay_GetCurrencyInfo() As String
        SafePay_GetCurrencyInfo = ""
        Try
            Dim currency_support As String = New String(vbNullChar, 1536)
            Dim currency_accept As String = New String(vbNullChar, 1536)
            Dim ValoreRitornoAPI As Integer = CCC_GetCurrencyInfo(currency_support, currency_accept)
            currency_support = Split(currency_support, vbNullChar)(0)
            currency_accept = Split(currency_accept, vbNullChar)(0)
            SafePay_GetCurrencyInfo = IIf(ValoreRitornoAPI = 0, "[" & currency_support & "]" & currency_accept, "")
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Shared Function SafePay_GetCurrencyUnitInfo() As String
        SafePay_GetCurrencyUnitInfo = ""
        Try
            Dim ISO4217 As String = New String(vbNullChar, 1536)
            Dim Unit_Support As String = New String(vbNullChar, 1536)
            Dim Unit_Accept As String = New String(vbNullChar, 1536)
            ' All three buffers are filled, but only the currency and the supported units go into
            ' the result.
            Dim ValoreRitornoAPI As Integer = CCC_GetCurrencyUnitInfo(ISO4217, Unit_Support, Unit_Accept)
            ISO4217 = Split(ISO4217, vbNullChar)(0)
            Unit_Support = Split(Unit_Support, vbNullChar)(0)
            Unit_Accept = Split(Unit_Accept, vbNullChar)(0)
            SafePay_GetCurrencyUnitInfo = IIf(ValoreRitornoAPI = 0, "[" & ISO4217 & "]" & Unit_Support, "")
        Catch ex As Exception
            Throw ex
        End Try
    End Function


    Public Shared Function SafePay_OpenCover() As Integer
        SafePay_OpenCover = -1
        Try
            ' The String "1" is converted to the Byte cover id when the call is made, so cover 1
            ' is always the one requested.
            Dim ValoreRitornoAPI As Integer = CCC_OpenCover("1")
            SafePay_OpenCover = ValoreRitornoAPI
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Shared Function SafePay_SetCassetteState(ByVal numeroCassetto As String) As Integer
        SafePay_SetCassetteState = -1
        Try
            ' Only the first character of numeroCassetto is used as the cassette location, and
            ' state 0 is always requested. Example: "2" or "2A" both give location 2. An empty
            ' string or a non-digit first character throws, and the exception is rethrown.
            Dim ValoreRitorno As Integer = CCC_SetCassetteState(CByte(numeroCassetto.Substring(0, 1)), 0)
            SafePay_SetCassetteState = ValoreRitorno
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Shared Function SafePay_NoteTransfer(ByVal numeroCassetto As String, ByVal mode As String) As Integer
        SafePay_NoteTransfer = -1
        Try
            Dim ValoreRitorno As Integer = -1

            ' The cassette location is the first character, and the dump mode is the first two
            ' characters of mode read as a Short. Example: "03" gives 3. A mode shorter than two
            ' characters makes Substring throw.
            Dim c As Byte = CByte(numeroCassetto.Substring(0, 1))
            Dim md As Short = CShort(mode.Substring(0, 2))

            ValoreRitorno = CCC_NoteTransfer(c, md)
            SafePay_NoteTransfer = ValoreRitorno
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Shared Function SafePay_DEPOSITA(ByVal tipoTransazione As Byte) As Integer
        SafePay_DEPOSITA = -1
        Try
            If SIMULA Then
                ' In simulation the pending deposit is committed to the total and cleared.
                SIMULA_Tot = SIMULA_Tot + SIMULA_Dep
                SIMULA_Dep = 0
                SafePay_DEPOSITA = 0
                Exit Function
            End If

            Dim Amount As Integer = 0
            Dim Cash_Cnt As String = New String(vbNullChar, 1536)
            Dim ISO4217 As String = New String(vbNullChar, 1536)
            Dim Trans_Type As Byte = tipoTransazione
            ' The Mid statement overwrites the first three characters in place, so the buffer
            ' keeps its 1536 length as "EUR" followed by nulls.
            Mid(ISO4217, 1) = "EUR"

            ' The library writes into Amount and Cash_Cnt, but only its return code is passed
            ' back.
            SafePay_DEPOSITA = CCC_GetDeposit(Amount, Trans_Type, Cash_Cnt, ISO4217)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Dispenses an amount in cents with exchange mode 0, leaving the choice of pieces to the
    ''' library.
    ''' </summary>
    Public Shared Function SafePay_EMETTI(ByVal valoreDaEmettereInCentesimi As Integer, Optional ByVal tipoTransazione As Byte = 0) As Integer
        SafePay_EMETTI = -1
        Try
            If SIMULA Then
                ' The simulated total is reduced without any check against the cash available.
                SIMULA_Tot = SIMULA_Tot - valoreDaEmettereInCentesimi
                SafePay_EMETTI = 0
                Exit Function
            End If

            Dim Amount As Integer = valoreDaEmettereInCentesimi
            Dim Cash_Cnt As String = New String(vbNullChar, 1536)
            Dim ISO4217 As String = New String(vbNullChar, 1536)
            Dim Trans_Type As Byte = tipoTransazione
            Mid(ISO4217, 1) = "EUR"
            Dim Exchange_Mode As Byte = 0

            SafePay_EMETTI = CCC_Dispense(Amount, Trans_Type, Cash_Cnt, ISO4217, Exchange_Mode)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Dispenses an explicit mix of pieces, where each parameter is a count of one denomination
    ''' rather than an amount.
    ''' </summary>
    Public Shared Function SafePay_EMETTI_Controllato(ByVal moneta001 As Integer, ByVal moneta002 As Integer, ByVal moneta005 As Integer, ByVal moneta010 As Integer, ByVal moneta020 As Integer, ByVal moneta050 As Integer, ByVal moneta100 As Integer, ByVal moneta200 As Integer, ByVal banconota005 As Integer, ByVal banconota010 As Integer, ByVal banconota020 As Integer, ByVal banconota050 As Integer, ByVal banconota100 As Integer, ByVal banconota200 As Integer, ByVal banconota500 As Integer, Optional ByVal tipoTransazione As Byte = 0) As Integer
        SafePay_EMETTI_Controllato = -1
        Try
            If SIMULA Then
                ' Coin counts are weighted by their value in cents and note counts by their value
                ' in euros times 100. Example: moneta050 = 2 and banconota010 = 1 remove 2*50 +
                ' 10*100 = 1100.
                SIMULA_Tot = SIMULA_Tot - (moneta001 * 1 + moneta002 * 2 + moneta005 * 5 + moneta010 * 10 + moneta020 * 20 + moneta050 * 50 + moneta100 * 100 + moneta200 * 200 + (banconota005 * 5 + banconota010 * 10 + banconota020 * 20 + banconota050 * 50 + banconota100 * 100 + banconota200 * 200 + banconota500 * 500) * 100)
                SafePay_EMETTI_Controllato = 0
                Exit Function
            End If

            ' Amount stays 0, so the library receives the request only through the composition in
            ' Cash_Cnt.
            Dim Amount As Integer = 0
            Dim nominale As String = ""
            ' Despite its name, this holds the piece count of the current denomination.
            Dim valoreDaEmettereInCentesimi As Integer = 0
            Dim Cash_Cnt As String = New String(vbNullChar, 1536)
            Cash_Cnt = ""
            Dim Separatore As String = ""

            'PRENDO E CALCOLO LE MONETE
            nominale = "1"
            valoreDaEmettereInCentesimi = moneta001
            ' Counts of zero or less are skipped. Separatore is "" before the first pair and ","
            ' after it, so no leading comma appears.
            If valoreDaEmettereInCentesimi > 0 Then
                Cash_Cnt = Cash_Cnt & Separatore & nominale & ":" & valoreDaEmettereInCentesimi.ToString
                Separatore = ","
            End If

            nominale = "2"
            valoreDaEmettereInCentesimi = moneta002
            If valoreDaEmettereInCentesimi > 0 Then
                Cash_Cnt = Cash_Cnt & Separatore & nominale & ":" & valoreDaEmettereInCentesimi.ToString
                Separatore = ","
            End If

            nominale = "5"
            valoreDaEmettereInCentesimi = moneta005
            If valoreDaEmettereInCentesimi > 0 Then
                Cash_Cnt = Cash_Cnt & Separatore & nominale & ":" & valoreDaEmettereInCentesimi.ToString
                Separatore = ","
            End If

            nominale = "10"
            valoreDaEmettereInCentesimi = moneta010
            If valoreDaEmettereInCentesimi > 0 Then
                Cash_Cnt = Cash_Cnt & Separatore & nominale & ":" & valoreDaEmettereInCentesimi.ToString
                Separatore = ","
            End If

            nominale = "20"
            valoreDaEmettereInCentesimi = moneta020
            If valoreDaEmettereInCentesimi > 0 Then
                Cash_Cnt = Cash_Cnt & Separatore & nominale & ":" & valoreDaEmettereInCentesimi.ToString
                Separatore = ","
            End If

            nominale = "50"
            valoreDaEmettereInCentesimi = moneta050
            If valoreDaEmettereInCentesimi > 0 Then
                Cash_Cnt = Cash_Cnt & Separatore & nominale & ":" & valoreDaEmettereInCentesimi.ToString
                Separatore = ","
            End If

            nominale = "100"
            valoreDaEmettereInCentesimi = moneta100
            If valoreDaEmettereInCentesimi > 0 Then
                Cash_Cnt = Cash_Cnt & Separatore & nominale & ":" & valoreDaEmettereInCentesimi.ToString
                Separatore = ","
            End If

            nominale = "200"
            valoreDaEmettereInCentesimi = moneta200
            If valoreDaEmettereInCentesimi > 0 Then
                Cash_Cnt = Cash_Cnt & Separatore & nominale & ":" & valoreDaEmettereInCentesimi.ToString
                Separatore = ","
            End If

            ' The note group opens with ";" only if a coin pair was written. Example: moneta050 =
            ' 2 with banconota010 = 1 builds "50:2;1000:1", while banconota010 = 1 alone builds
            ' "1000:1".
            If Cash_Cnt <> "" Then
                Separatore = ";"
            Else
                Separatore = ""
            End If

            'PRENDO E CALCOLO LE BANCONOTE
            nominale = "500"
            ' Note denominations are written in cents, so a 5 euro note appears as "500" and a 500
            ' euro note as "50000".
            valoreDaEmettereInCentesimi = banconota005

            If valoreDaEmettereInCentesimi > 0 Then
                Cash_Cnt = Cash_Cnt & Separatore & nominale & ":" & valoreDaEmettereInCentesimi.ToString
                Separatore = ","
            End If

            nominale = "1000"
            valoreDaEmettereInCentesimi = banconota010
            If valoreDaEmettereInCentesimi > 0 Then
                Cash_Cnt = Cash_Cnt & Separatore & nominale & ":" & valoreDaEmettereInCentesimi.ToString
                Separatore = ","
            End If

            nominale = "2000"
            valoreDaEmettereInCentesimi = banconota020
            If valoreDaEmettereInCentesimi > 0 Then
                Cash_Cnt = Cash_Cnt & Separatore & nominale & ":" & valoreDaEmettereInCentesimi.ToString
                Separatore = ","
            End If

            nominale = "5000"
            valoreDaEmettereInCentesimi = banconota050
            If valoreDaEmettereInCentesimi > 0 Then
                Cash_Cnt = Cash_Cnt & Separatore & nominale & ":" & valoreDaEmettereInCentesimi.ToString
                Separatore = ","
            End If

            nominale = "10000"
            valoreDaEmettereInCentesimi = banconota100
            If valoreDaEmettereInCentesimi > 0 Then
                Cash_Cnt = Cash_Cnt & Separatore & nominale & ":" & valoreDaEmettereInCentesimi.ToString
                Separatore = ","
            End If

            nominale = "20000"
            valoreDaEmettereInCentesimi = banconota200
            If valoreDaEmettereInCentesimi > 0 Then
                Cash_Cnt = Cash_Cnt & Separatore & nominale & ":" & valoreDaEmettereInCentesimi.ToString
                Separatore = ","
            End If

            nominale = "50000"
            valoreDaEmettereInCentesimi = banconota500
            If valoreDaEmettereInCentesimi > 0 Then
                Cash_Cnt = Cash_Cnt & Separatore & nominale & ":" & valoreDaEmettereInCentesimi.ToString
                Separatore = ","
            End If


            ' When every count is zero, success is returned without calling the library.
            If Cash_Cnt = "" Then
                'il resto è zero, non devo emettere alcun valore
                SafePay_EMETTI_Controllato = 0
                Exit Function
            End If

            'EMETTI IL RESTO
            Dim ISO4217 As String = New String(vbNullChar, 1536)
            Dim Trans_Type As Byte = tipoTransazione
            Mid(ISO4217, 1) = "EUR"
            Dim Exchange_Mode As Byte = 0

            SafePay_EMETTI_Controllato = CCC_Dispense(Amount, Trans_Type, Cash_Cnt, ISO4217, Exchange_Mode)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Expands the 32-bit status word into 32 Booleans, with STATUS(i) True when bit i is set.
    ''' </summary>
    Public Shared Function SafePay_Status(ByRef STATUS() As Boolean) As Integer
        SafePay_Status = -1
        Try
            Dim AppoStato As Integer = 0
            SafePay_Status = CCC_Status(AppoStato)
            If SafePay_Status = 0 Then
                ' Mask is a Long so it can reach 2^31 without Integer overflow. Because the
                ' Integer word is widened with its sign, bit 31 of a negative word still tests
                ' True.
                Dim mask As Long = &H1
                ReDim STATUS(31)

                For idx = 0 To 31
                    STATUS(idx) = False
                    If AppoStato And mask Then
                        STATUS(idx) = True

                    End If
                    mask = mask * 2
                Next
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Reads ten two-bit fields, where entry idx uses bits 2*idx and 2*idx+1 and the higher bit
    ''' overrides the lower. Example: word &amp;H6 gives STATUS(0)=2 and STATUS(1)=1. Bits above 19
    ''' are ignored.
    ''' </summary>
    Public Shared Function SafePay_FullStatus(ByRef STATUS() As Byte) As Integer
        SafePay_FullStatus = -1
        Try
            Dim AppoStato As Integer = 0
            SafePay_FullStatus = CCC_FullStatus(AppoStato)
            If SafePay_FullStatus = 0 Then
                Dim mask As Integer = &H1
                ReDim STATUS(9)
                For idx = 0 To 9
                    STATUS(idx) = 0
                    If AppoStato And mask Then
                        STATUS(idx) = 1
                    End If
                    mask = mask * 2
                    If AppoStato And mask Then
                        STATUS(idx) = 2
                    End If
                    mask = mask * 2
                Next
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Reads eight three-bit fields at bits 3*idx to 3*idx+2, and the highest set bit decides the
    ''' value, so the result is 1, 2 or 4 and never a sum. Example: bits 101 for entry 0 give 4.
    ''' Bits above 23 are ignored.
    ''' </summary>
    Public Shared Function SafePay_EmptyStatus(ByRef STATUS() As Byte) As Integer
        SafePay_EmptyStatus = -1
        Try
            Dim AppoStato As Integer = 0
            SafePay_EmptyStatus = CCC_EmptyStatus(AppoStato)
            If SafePay_EmptyStatus = 0 Then
                Dim mask As Integer = &H1

                ReDim STATUS(7)
                For idx = 0 To 7
                    STATUS(idx) = 0
                    If AppoStato And mask Then
                        STATUS(idx) = 1
                    End If
                    mask = mask * 2
                    If AppoStato And mask Then
                        STATUS(idx) = 2
                    End If
                    mask = mask * 2
                    If AppoStato And mask Then
                        STATUS(idx) = 4
                    End If
                    mask = mask * 2
                Next
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Shared Function SafePay_TOTALbyString(ByVal stringa As String) As Integer
        SafePay_TOTALbyString = 0
        Try
            Dim str As String
            ' Turning ":" and ";" into "," flattens the count into a list that alternates
            ' denomination and count. Example: "200:20;500:14" totals 200*20 + 500*14 = 11000
            ' cents. Empty or Nothing input returns 0.
            str = Replace(stringa, ":", ",")
            str = Replace(str, ";", ",")

            If IsNothing(str) OrElse str = "" Then Exit Function

            Dim array() As String = Split(str, ",")
            ' Step 2 reads each denomination at i and its count at i+1, so the list must hold an
            ' even number of items.
            For i = 0 To UBound(array) Step 2
                SafePay_TOTALbyString = SafePay_TOTALbyString + CDbl(array(i)) * CDbl(array(i + 1))
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns the device's total cash in cents by summing the pairs of its count, or -1 when the
    ''' library code is nonzero. In simulation it returns SIMULA_Tot.
    ''' </summary>
    Public Shared Function SafePay_TOTALE() As Integer
        SafePay_TOTALE = -1
        Try
            If SIMULA Then
                SafePay_TOTALE = SIMULA_Tot
                Exit Function
            End If

            Dim iso4217 As String = New String(vbNullChar, 1536)
            Dim cash_cnt As String = New String(vbNullChar, 1536)
            Dim ValoreRitornoAPI As Integer = CCC_GetCashCount(iso4217, cash_cnt)
            iso4217 = Split(iso4217, vbNullChar)(0)
            cash_cnt = Split(cash_cnt, vbNullChar)(0)
            If ValoreRitornoAPI = 0 Then
                SafePay_TOTALE = SafePay_TOTALbyString(cash_cnt)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns the amount deposited so far; in simulation it reports SIMULA_Dep instead of asking
    ''' the device.
    ''' </summary>
    Public Shared Function SafePay_DEPOSITO() As Integer
        SafePay_DEPOSITO = -1
        Try
            If SIMULA Then
                SafePay_DEPOSITO = CInt(SIMULA_Dep)
                Exit Function
            End If

            Dim deposit As Integer = 0
            If CCC_Deposit(deposit) Then Exit Function
            SafePay_DEPOSITO = deposit
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Only grows the pending simulated deposit, which reaches SIMULA_Tot when SafePay_DEPOSITA
    ''' runs. The parameter has no declared type, so the addition is resolved at run time.
    ''' </summary>
    Public Shared Sub SafePay_SIMULA_ADD(ByVal valoreInCentesimi)
        Try
            SIMULA_Dep = SIMULA_Dep + valoreInCentesimi
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class
