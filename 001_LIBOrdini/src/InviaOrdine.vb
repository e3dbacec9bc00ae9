' Sends a stored order to its supplier by e-mail with a fixed-width order file attached.
' SpedisciOrdine puts the order code in a field and asks the database whether the supplier is
' internal. It resolves the supplier code and recipient address through stored procedures,
' prompting the user when no address is stored. It then writes the order file under a name built
' from order number, company and shipping date, and mails it through the SMTP host looked up for
' the sender account read from the settings file. The steps pass data through fields
' (_codiceOrdine, _codeItemSelected, _indirizzoMailSelected, _pathFile), so each must run after
' the one that fills what it reads. Helpers report failure by setting a ByRef errCode to -1 after
' tracing the exception, and the caller stops at the first nonzero value.
Option Explicit On
Imports System.Data.SqlClient
Imports System.IO
Imports System.Net.Mail
Imports System.Net.Mime
Imports ElriTor
Imports ElriTor.Values

Partial Public Class InviaOrdine
    ''' <summary>
    ''' The message codes read in SendMail, from "08020501" to "08020508", all begin with this
    ''' prefix.
    ''' </summary>
    Const MSGPREFX = "0802"
    ''' <summary>
    ''' Success value of every errCode in this class. Helpers here only ever set errCode to -1 and
    ''' never back to zero, so a call sequence must start with errCode at zero.
    ''' </summary>
    Const NESSUN_ERRORE = 0
    Const NOMECLASSE = "InviaOrdine"
    Const RIGHEORDINE = "RIGHE_ORDINE"
    ''' <summary>
    ''' Folder for written order files, built once per instance from AppParameters.Path. The
    ''' trailing backslash lets OpenFileReportOrd append the file name directly.
    ''' </summary>
    Private PATH_FILE_ORD As String = AppParameters.Path & "\ORDINI INTERNI SPEDITI\"
    Private _mdiContainer As Form
    Private _formCaller As Form
    Private _codiceOrdine As String
    Private _codeItemSelected As String
    Private _indirizzoMailSelected As String
    ''' <summary>
    ''' Full path of the last order file written. OpenFileReportOrd sets it,
    ''' CreateFileOrdByCodOrdine deletes it on a write failure, and SendMail attaches it.
    ''' </summary>
    Private _pathFile As String
    ''' <summary>
    ''' Writer for the order file. OpenFileReportOrd opens it, WriteRiga writes lines to it, and
    ''' CreateFileOrdByCodOrdine closes it before the file is attached.
    ''' </summary>
    Private _streamToWriteErr As StreamWriter
    ''' <summary>
    ''' Order data that WriteRiga turns into a file row and SendMail quotes in the subject and body.
    ''' </summary>
    Private _structOrdineSpedito As OrdineSpedito
    ''' <summary>
    ''' Sender account from the settings file. It is the From address, the SMTP user name, and the
    ''' key for looking up the mail server.
    ''' </summary>
    Private _mailMittente As String
    Private _password As String
    Private _conn As SqlConnection
    Private _da As SqlDataAdapter
    Private _ds As DataSet
    Private _handFileXmlApp As SostitutoHandlerXml

    ''' <summary>
    ''' Reads the sender account and password from the settings XML. A failure is shown through
    ''' MSG_ERR and not rethrown, so the instance can exist with no sender or password set.
    ''' </summary>
    Sub New(ByVal formCaller As Form, ByVal mdicontainer As Form)
        Try
            _handFileXmlApp = New SostitutoHandlerXml("..\..\Configs\Impostazioni.xml")
            _ds = New DataSet
            _formCaller = formCaller
            _mdiContainer = mdicontainer
            _mailMittente = _handFileXmlApp.GetValue("//mail/account1/@userid")
            _password = _handFileXmlApp.GetValue("//mail/account1/@pwd")
        Catch ex As Exception
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' With esegui False, the default, nothing is looked up or sent and the result is True.
    ''' Otherwise the result is True only if SendMail leaves errCode at NESSUN_ERRORE; an exception
    ''' in this method sets errCode to -1 and returns False.
    ''' </summary>
    Public Function SpedisciOrdine(ByVal codiceOrdine As String, ByRef errCode As Short, _
                                                  Optional ByVal esegui As Boolean = False) As Boolean
        Dim retval As Boolean = False
        If esegui = True Then
            Try
                ' Must be set before any lookup, since every stored procedure call below reads the
                ' order code from this field.
                _codiceOrdine = codiceOrdine
                ' Internal supplier: the address comes from the order. Any other supplier: the
                ' supplier code is read first, then its address. Either way an order file is written
                ' for attachment.
                If IsFornitoreInterno(errCode) Then
                    ' The supplier code is read for internal suppliers too, because the address
                    ' prompt in GetIndirizzoMailByCodOrdine saves a typed address under it.
                    _codeItemSelected = GetCodeFornitoreByCodeOrdine(errCode)
                    _indirizzoMailSelected = GetIndirizzoMailByCodOrdine(errCode)
                    If errCode Then Exit Function
                    CreateFileOrdByCodOrdine(errCode)
                    If errCode Then Exit Function
                Else
                    _codeItemSelected = GetCodeFornitoreByCodeOrdine(errCode)
                    If errCode Then Exit Function
                    ' Reads _codeItemSelected from the line above, so these two calls cannot swap
                    ' places.
                    _indirizzoMailSelected = GetIndirizzoMailByCodFornitore(errCode)
                    If errCode Then Exit Function
                    CreateFileOrdByCodOrdine(errCode)
                    If errCode Then Exit Function
                End If
                ' SendMail needs the path set by CreateFileOrdByCodOrdine and the address resolved
                ' above. A failure there leaves errCode nonzero and the result False.
                SendMail(errCode)
                If errCode = NESSUN_ERRORE Then
                    retval = True
                Else
                    Exit Function
                End If
            Catch ex As Exception
                TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
                errCode = -1
            End Try
        Else
            retval = True
        End If
        Return retval
    End Function

    ''' <summary>
    ''' Writes the order file for the current order and leaves its path in _pathFile for SendMail.
    ''' </summary>
    Private Sub CreateFileOrdByCodOrdine(ByRef errCode As Short)
        Try
            _streamToWriteErr = OpenFileReportOrd(errCode)
            If errCode Then Exit Sub
            WriteFileOrd(errCode)
            ' The stream is closed before errCode is checked, so the file is flushed and released
            ' either way. Deleting it needs it closed, and so does attaching it later.
            _streamToWriteErr.Close()
            ' On a write failure the incomplete file is removed so it cannot be mailed or left
            ' behind.
            If errCode Then System.IO.File.Delete(_pathFile)
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
    End Sub
    ''' <summary>
    ''' Trims str, then pads it with carRiemp to exactly lun characters: allSin True pads on the
    ''' right, False on the left. For example ("7", 2, False, "0") gives "07", and (" AB ", 5) gives
    ''' "AB" plus three spaces. A string already at or over lun is returned trimmed but not
    ''' shortened, so an overlong field widens the row and shifts every later column.
    ''' </summary>
    Private Function UniformaStringa(ByRef errCode As Short, ByVal str As String, ByVal lun As Integer, _
                                                  Optional ByVal allSin As Boolean = True, _
                                                  Optional ByVal carRiemp As String = " ") As String
        Dim s As String = str.Trim
        Dim l As Integer
        Try
            l = Len(s)
            If l = lun Then Return s
            If l > lun Then Return s
            If allSin Then
                Do
                    s += carRiemp
                Loop Until Len(s) = lun
            Else
                Do
                    s = carRiemp + s
                Loop Until Len(s) = lun
            End If
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
        Return s
    End Function
    ''' <summary>
    ''' Builds one fixed-width line from _structOrdineSpedito, every field left-padded. When no
    ''' field overflows the line is 67 characters: order number 8, company 3, operator 16, state 1,
    ''' then a 12-digit yyyyMMddHHmm block, article 16 and quantity 11.
    ''' </summary>
    Private Sub WriteRiga(ByRef errCode As Short)
        Dim row As String
        Try
            row = ""
            'codice ordine
            row += UniformaStringa(errCode, _structOrdineSpedito.NumeroOrdine, 8, False, " ")
            'codAzienda
            row += UniformaStringa(errCode, _structOrdineSpedito.CodAzienda, 3, False, " ")
            'OPERATORE
            row += UniformaStringa(errCode, _structOrdineSpedito.CodOperatore, 16, False, " ")
            'stato CHIUSO(1)-APERTO(0)
            If _structOrdineSpedito.Stato = False Then
                row += UniformaStringa(errCode, "0", 1, False, " ")
            Else
                row += UniformaStringa(errCode, "1", 1, False, " ")
            End If
            'ANNO ORDINE
            row += UniformaStringa(errCode, _structOrdineSpedito.DataOrdine.Year.ToString, 4, False, " ")
            'MESE ORDINE
            row += UniformaStringa(errCode, _structOrdineSpedito.DataOrdine.Month.ToString, 2, False, "0")
            'GIORNO ORDINE
            row += UniformaStringa(errCode, _structOrdineSpedito.DataOrdine.Day.ToString, 2, False, "0")
            'ORE ORDINE
            row += UniformaStringa(errCode, _structOrdineSpedito.DataOrdine.Hour.ToString, 2, False, "0")
            'MINUTI ORDINE
            row += UniformaStringa(errCode, _structOrdineSpedito.DataOrdine.Minute.ToString, 2, False, "0")
            'codice articolo
            row += UniformaStringa(errCode, _structOrdineSpedito.CodArticolo, 16, False, " ")
            'quantita
            row += UniformaStringa(errCode, CStr(_structOrdineSpedito.Qta), 11, False, " ")

            _streamToWriteErr.WriteLine(row)
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
    End Sub
    ''' <summary>
    ''' Opening with append False overwrites any file of the same name, so resending an order
    ''' replaces its earlier file. On an exception the result is Nothing and errCode is -1, and
    ''' CreateFileOrdByCodOrdine then exits before writing.
    ''' </summary>
    Private Function OpenFileReportOrd(ByRef errCode As Short) As StreamWriter
        Dim st As StreamWriter = Nothing
        Try
            _pathFile = PATH_FILE_ORD & ExtractNomeFileOrdByCodOrdine(errCode) & ".ord"
            st = New StreamWriter(_pathFile, False)
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
        Return st
    End Function
    ''' <summary>
    ''' Builds the order file name as the order number, the company code, the two-digit shipping day
    ''' and month, then the year as returned. For example, number 417, company "A01", day 5 and
    ''' month 11 give "417A010511" followed by the year digits.
    ''' </summary>
    Private Function ExtractNomeFileOrdByCodOrdine(ByRef errCode As Short) As String
        Dim retval As String = Nothing
        Dim conTransaction As SqlConnection = Nothing
        Dim cmdTransaction As SqlCommand = Nothing
        Dim paramNumOrdine, paramGGSpedizione, paramMMSpedizione, paramAASpedizione As SqlParameter
        Try
            If IsNothing(conTransaction) Then conTransaction = New SqlConnection
            conTransaction.ConnectionString = getStringConnection(Values.Applicativo.Server)
            conTransaction.Open()
            cmdTransaction = conTransaction.CreateCommand
            paramNumOrdine = Nothing : paramGGSpedizione = Nothing : paramMMSpedizione = Nothing : paramAASpedizione = Nothing
            With cmdTransaction
                .CommandText = "SP_SELECT_NUMEROORDINE_DATASPEDIZIONE_BY_CODEORDINE"
                .CommandType = CommandType.StoredProcedure
            End With
            ' The order code and company key go in as fixed-length NChar values of 16 and 3
            ' characters. The four shipping values come back through output parameters.
            AddParameter(cmdTransaction, "@codiceOrdine", ParameterDirection.Input, _codiceOrdine, SqlDbType.NChar, 16)
            AddParameter(cmdTransaction, "@keyaz", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 3)
            paramNumOrdine = AddParameter(cmdTransaction, "@numOrdine", ParameterDirection.Output, 0, SqlDbType.Int, 0)
            paramGGSpedizione = AddParameter(cmdTransaction, "@ggSpedizione", ParameterDirection.Output, 0, SqlDbType.TinyInt, 0)
            paramMMSpedizione = AddParameter(cmdTransaction, "@mmSpedizione", ParameterDirection.Output, 0, SqlDbType.TinyInt, 0)
            paramAASpedizione = AddParameter(cmdTransaction, "@aaSpedizione", ParameterDirection.Output, 0, SqlDbType.SmallInt, 0)
            cmdTransaction.ExecuteNonQuery()
            ' Each output value is turned into text. A NULL output gives an empty string, which
            ' drops out of the name.
            retval = (paramNumOrdine.Value.ToString & AppParameters.Azienda & InserisciZero(paramGGSpedizione.Value.ToString, errCode) & InserisciZero(paramMMSpedizione.Value.ToString, errCode) & paramAASpedizione.Value.ToString).ToString.Trim
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        Finally
            ' Runs in Finally, so the connection is handed to CheckConnection on success and on
            ' failure alike.
            CheckConnection(conTransaction)
        End Try
        Return retval
    End Function
    ''' <summary>
    ''' Adds a leading "0" only when the text is exactly one character: "5" becomes "05", while "11"
    ''' and "" stay unchanged. Passing Nothing throws on Length, which is traced, sets errCode to -1
    ''' and returns Nothing.
    ''' </summary>
    Private Function InserisciZero(ByVal testo As String, ByRef errCode As Short) As String
        Dim retVal As String = Nothing
        Try
            Dim length As New Integer
            length = testo.Length
            If length = 1 Then
                testo = "0" & testo
            End If
            retVal = testo
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
        Return retVal
    End Function
    ''' <summary>
    ''' Asks the database whether the order's supplier is internal. The bit output is read through
    ''' its text form ("True" or "False"). A NULL output gives an empty string that CBool cannot
    ''' convert, so the result is False with errCode -1.
    ''' </summary>
    Private Function IsFornitoreInterno(ByRef errCode As Short) As Boolean
        Dim retval As Boolean = False
        Dim conTransaction As SqlConnection = Nothing
        Dim cmdTransaction As SqlCommand = Nothing
        Dim paramResult As SqlParameter
        Try
            If IsNothing(conTransaction) Then conTransaction = New SqlConnection
            conTransaction.ConnectionString = getStringConnection(Values.Applicativo.Server)
            conTransaction.Open()
            cmdTransaction = conTransaction.CreateCommand
            paramResult = Nothing
            With cmdTransaction
                .CommandText = "SP_SELECT_ISFORNITOREINTERNO_BY_CODORDINE"
                .CommandType = CommandType.StoredProcedure
            End With
            AddParameter(cmdTransaction, "@codiceOrdine", ParameterDirection.Input, _codiceOrdine, SqlDbType.NChar, 16)
            paramResult = AddParameter(cmdTransaction, "@isFornitoreInterno", ParameterDirection.Output, False, SqlDbType.Bit, 1)
            cmdTransaction.ExecuteNonQuery()
            retval = CBool(paramResult.Value.ToString)
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        Finally
            CheckConnection(conTransaction)
        End Try
        Return retval
    End Function

    ''' <summary>
    ''' Mails the order file to _indirizzoMailSelected using texts from Libreria_Impostazioni.
    ''' </summary>
    Private Sub SendMail(ByRef errCode As Short)
        Dim strBody As String
        Dim strObject As String
        Dim serverSmtp As ServerMail
        Try
            ' The server is looked up by the sender address, not the recipient's. If the lookup
            ' fails, nothing is built or sent.
            serverSmtp = GetServerPropertyByIndirizzoMail(errCode)
            If errCode Then Exit Sub
            ' The order date is formatted with DateTime's default ToString, so its form follows
            ' the current culture.
            strObject = Libreria_Impostazioni._DG("08020501") & _
                                        _structOrdineSpedito.NumeroOrdine & Libreria_Impostazioni._DG("08020502") & _
                                        _structOrdineSpedito.DataOrdine.ToString
            ' The body greets the recipient address, repeats the order number and date, and ends
            ' with the sender address as signature.
            strBody = Libreria_Impostazioni._DG("08020503") & _
                                      _indirizzoMailSelected & ControlChars.NewLine & ControlChars.NewLine & _
                                      Libreria_Impostazioni._DG("08020504") & _
                                      _structOrdineSpedito.NumeroOrdine & Libreria_Impostazioni._DG("08020505") & _
                                      _structOrdineSpedito.DataOrdine.ToString & "," & ControlChars.NewLine & _
                                      Libreria_Impostazioni._DG("08020506") & ControlChars.NewLine & ControlChars.NewLine & _
                                      Libreria_Impostazioni._DG("08020507") & ControlChars.NewLine & ControlChars.NewLine & _
                                      Libreria_Impostazioni._DG("08020508") & ControlChars.NewLine & _mailMittente
            ' The attachment has its own Using, which releases the order file: Mono's MailMessage
            ' leaves it open on Dispose, and the next order's file of the same name is then locked.
            Using msg As New MailMessage(_mailMittente, _indirizzoMailSelected, strObject, strBody),
                  attachment As New Attachment(_pathFile, New ContentType(CONTENT_TYPE_FILE_ORD_IN_INVIAORDINE))
                msg.Attachments.Add(attachment)
                ' The host comes from the looked-up server row; the port is the SmtpClient
                ' default.
                Dim smtp As New SmtpClient(serverSmtp.smtp)
                smtp.Credentials = New System.Net.NetworkCredential(_mailMittente, _password)
                smtp.Send(msg)
            End Using

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try
    End Sub
    ''' <summary>
    ''' Reads the supplier code for the current order through an output parameter. It returns
    ''' Nothing on an exception and an empty string for a NULL output.
    ''' </summary>
    Private Function GetCodeFornitoreByCodeOrdine(ByRef errCode As Short) As String
        Dim retval As String = Nothing
        Dim conTransaction As SqlConnection = Nothing
        Dim cmdTransaction As SqlCommand = Nothing
        Dim paramCodeFornitore As SqlParameter
        Try
            If IsNothing(conTransaction) Then conTransaction = New SqlConnection
            conTransaction.ConnectionString = getStringConnection(Values.Applicativo.Server)
            conTransaction.Open()
            cmdTransaction = conTransaction.CreateCommand
            paramCodeFornitore = Nothing
            With cmdTransaction
                .CommandText = "SP_SELECT_CODEFORNITORE_BY_CODEORDINE"
                .CommandType = CommandType.StoredProcedure
            End With
            AddParameter(cmdTransaction, "@codiceOrdine", ParameterDirection.Input, _codiceOrdine, SqlDbType.NChar, 16)
            paramCodeFornitore = AddParameter(cmdTransaction, "@codiceFornitore", ParameterDirection.Output, "", SqlDbType.NChar, 16)
            cmdTransaction.ExecuteNonQuery()
            retval = paramCodeFornitore.Value.ToString
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        Finally
            CheckConnection(conTransaction)
        End Try
        Return retval
    End Function
    ''' <summary>
    ''' Reads the mail server row for the sender address. With several rows the last one wins; with
    ''' none the ServerMail fields keep their initial values.
    ''' </summary>
    Private Function GetServerPropertyByIndirizzoMail(ByRef errcode As Short) As ServerMail
        Dim objmail As New ServerMail
        Dim conn As SqlConnection = Nothing
        Dim comm As SqlCommand = Nothing
        Try
            If IsNothing(conn) Then conn = New SqlConnection
            conn.ConnectionString = getStringConnection(Values.Applicativo.Server)
            conn.Open()
            comm = conn.CreateCommand
            With comm
                .CommandText = "SP_SELECT_SERVER_MAIL_BY_INDIRIZZO_PROVIDER"
                .CommandType = CommandType.StoredProcedure
            End With
            AddParameter(comm, "@indirizzoMail", ParameterDirection.Input, _mailMittente, SqlDbType.VarChar, 100)
            Dim reader As SqlDataReader = comm.ExecuteReader
            While reader.Read
                objmail.indirizzo = reader("INDIRIZZO").ToString
                objmail.descrizione = reader("DESCRIZIONE").ToString
                objmail.pop3 = reader("POP3").ToString
                objmail.smtp = reader("SMTP").ToString
                objmail.imap = reader("IMAP").ToString
            End While
            reader.Close()
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errcode = -1
        Finally
            CheckConnection(conn)
        End Try
        Return objmail
    End Function
    ''' <summary>
    ''' Looks up the supplier's address by _codeItemSelected and asks the user for one when none is
    ''' stored.
    ''' </summary>
    Private Function GetIndirizzoMailByCodFornitore(ByRef errCode As Short) As String
        Dim retval As String = Nothing
        Dim conTransaction As SqlConnection = Nothing
        Dim cmdTransaction As SqlCommand = Nothing
        Dim paramIndirizzoMail As SqlParameter
        Dim inseisciIndirizzoMail As InserisciIndirizzoMail
        Try
            If IsNothing(conTransaction) Then conTransaction = New SqlConnection
            conTransaction.ConnectionString = getStringConnection(Values.Applicativo.Server)
            conTransaction.Open()
            cmdTransaction = conTransaction.CreateCommand
            paramIndirizzoMail = Nothing
            With cmdTransaction
                .CommandText = "SP_SELECT_INDIRIZZO_MAIL_BY_CODFORNITORE"
                .CommandType = CommandType.StoredProcedure
            End With
            AddParameter(cmdTransaction, "@codiceFornitore", ParameterDirection.Input, _codeItemSelected, SqlDbType.NChar, 16)
            paramIndirizzoMail = AddParameter(cmdTransaction, "@indirizzoMailFornitore", ParameterDirection.Output, "", SqlDbType.VarChar, 100)
            cmdTransaction.ExecuteNonQuery()
            retval = paramIndirizzoMail.Value.ToString
            ' A NULL output arrives as an empty string through ToString, so the empty check covers
            ' it and the user is prompted.
            If retval = Nothing Or retval.GetType.ToString.Equals("System.DbNull") Or retval.Equals("") Then
                inseisciIndirizzoMail = New InserisciIndirizzoMail(_formCaller, Nothing, Values.Modality.Show)
                With inseisciIndirizzoMail
                    Dim exit_ As Boolean = False
                    Dim retError As Short
                    ' The dialog repeats until an exit. OK with a successful save takes the typed
                    ' address. OK with a failed save only leaves the Select, so the dialog opens
                    ' again. Cancel leaves with retval still empty, and any other result reopens
                    ' the dialog.
                    While exit_ = False
                        Select Case .ShowDialog(_mdiContainer)
                            Case Windows.Forms.DialogResult.OK
                                retError = NESSUN_ERRORE
                                .InserisciMailFornitore(_codeItemSelected, retError)
                                If retError = NESSUN_ERRORE Then
                                    ' The address used is the one held by the dialog's control
                                    ' after InserisciMailFornitore has saved it.
                                    retval = ._ctrlInserisciMail.Mail
                                    exit_ = True
                                Else
                                    Exit Select
                                End If
                            Case Windows.Forms.DialogResult.Cancel
                                exit_ = True
                        End Select
                    End While
                End With
            End If
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        Finally
            CheckConnection(conTransaction)
        End Try
        Return retval
    End Function

    ''' <summary>
    ''' Used for internal suppliers: reads the address tied to the order itself. A typed address is
    ''' saved against _codeItemSelected, so the supplier code must already be read.
    ''' </summary>
    Private Function GetIndirizzoMailByCodOrdine(ByRef errCode As Short) As String
        Dim retval As String = Nothing
        Dim conTransaction As SqlConnection = Nothing
        Dim cmdTransaction As SqlCommand = Nothing
        Dim paramIndirizzoMail As SqlParameter
        Dim inseisciIndirizzoMail As InserisciIndirizzoMail
        Try
            If IsNothing(conTransaction) Then conTransaction = New SqlConnection
            conTransaction.ConnectionString = getStringConnection(Values.Applicativo.Server)
            conTransaction.Open()
            cmdTransaction = conTransaction.CreateCommand
            paramIndirizzoMail = Nothing
            With cmdTransaction
                .CommandText = "SP_SELECT_INDIRIZZO_MAIL_BY_CODORDINE"
                .CommandType = CommandType.StoredProcedure
            End With
            AddParameter(cmdTransaction, "@codiceOrdine", ParameterDirection.Input, _codiceOrdine, SqlDbType.NChar, 16)
            paramIndirizzoMail = AddParameter(cmdTransaction, "@indirizzoMailAzienda", ParameterDirection.Output, "", SqlDbType.VarChar, 100)
            cmdTransaction.ExecuteNonQuery()
            retval = paramIndirizzoMail.Value.ToString
            ' Same prompt loop as the lookup by supplier code.
            If retval = Nothing Or retval.GetType.ToString.Equals("System.DbNull") Or retval.Equals("") Then
                inseisciIndirizzoMail = New InserisciIndirizzoMail(_formCaller, Nothing, Values.Modality.Show)
                With inseisciIndirizzoMail
                    Dim exit_ As Boolean = False
                    Dim retError As Short
                    While exit_ = False
                        Select Case .ShowDialog(_mdiContainer)
                            Case Windows.Forms.DialogResult.OK
                                retError = NESSUN_ERRORE
                                .InserisciMailFornitore(_codeItemSelected, retError)
                                If retError = NESSUN_ERRORE Then
                                    retval = ._ctrlInserisciMail.Mail
                                    exit_ = True
                                Else
                                    Exit Select
                                End If
                            ' Cancel returns an empty address without touching errCode. The order
                            ' file is still written, and the empty recipient then makes the
                            ' MailMessage constructor in SendMail throw, ending with errCode -1.
                            Case Windows.Forms.DialogResult.Cancel
                                exit_ = True
                        End Select
                    End While
                End With
            End If
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        Finally
            CheckConnection(conTransaction)
        End Try
        Return retval
    End Function
End Class
