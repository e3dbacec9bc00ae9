' Saves the touch-screen button layout of this user control to the database, with one private
' routine each to update, insert and delete a button row through a stored procedure. Each routine
' opens its own connection from the Touch connection string and fills a fixed-size array of typed
' input parameters. The parameters identify the button by client, company, station code, group
' number and grid coordinates, and the array goes to GestioneDB.EseguiSPInTransazione. Exceptions
' are traced and shown on screen instead of being rethrown, and the connection is destroyed in
' Finally on both paths. The routines share no state and need no call order.
Imports ElriTor
Imports ElriTor.Libreria_Impostazioni
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneErrori
Imports ElriTor.GestioneDB
Imports ElriTor.GestioneStringhe
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports ElriTor.Values


Partial Public Class A013_Touch
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Handler signature that receives the code string of a touched button.
    ''' </summary>
    Public Delegate Sub TOUCH_PULSANTE_CLICKEventHandler(ByVal codice As String)
    Public Delegate Sub richiestaAperturaRemotaAnagraficaProdottoEventHandler(ByVal codiceProdotto As String)

    ''' <summary>
    ''' The row to change is found by client, company, station, group and the old coordinates (oldX,
    ''' oldY), while newX and newY carry its new position, so one call can both edit the contents
    ''' and move the button. For example, moving a button from cell (2,3) to (4,1) passes oldX=2,
    ''' oldY=3, newX=4, newY=1. Coordinates are Byte, so they stay within the 0–255 range that
    ''' TinyInt holds.
    ''' </summary>
    Private Sub Update_PulsanteTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, _
                                     ByVal codicePostazione As String, ByVal numeroGruppo As Byte, _
                                     ByVal oldX As Byte, ByVal oldY As Byte, ByVal forma As Byte, _
                                     ByVal codice As String, ByVal testo As String, ByVal immagine As String, _
                                     ByVal prezzo As Decimal, ByVal quantita As Decimal, _
                                     ByVal futureUse As String, ByVal newX As Byte, ByVal newY As Byte)

        ' Variabili
        Dim dbMyConDati As New SqlConnection
        ' Fifteen slots, 0 to 14, one per parameter set below. Adding a stored procedure argument
        ' means growing this bound as well as adding its assignment, or the slot is left Nothing
        ' or out of range.
        Dim dbMyParDati(0 To 14) As SqlParameter
        Dim eccezione As Exception

        Try

            '***********************************
            '*** DICHIARAZIONE TRANSAZIONE    ***
            '***********************************

            ' Connessione al DB
            dbMyConDati.ConnectionString = GestioneDB.getStringConnection(Applicativo.Touch)
            ' If Open throws, the Catch block reports it and Finally still disposes the
            ' connection, so no parameters are built and nothing is executed.
            dbMyConDati.Open()

            ' Creazione dei parametri
            dbMyParDati(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            dbMyParDati(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            dbMyParDati(2) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", codicePostazione, SqlDbType.NChar, 10)
            dbMyParDati(3) = GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)
            dbMyParDati(4) = GestioneDB.GetPar__IN("@OLDX", oldX, SqlDbType.TinyInt, 0)
            dbMyParDati(5) = GestioneDB.GetPar__IN("@OLDY", oldY, SqlDbType.TinyInt, 0)
            dbMyParDati(6) = GestioneDB.GetPar__IN("@FORMA", forma, SqlDbType.TinyInt, 0)
            dbMyParDati(7) = GestioneDB.GetPar__IN("@CODICE", codice, SqlDbType.NVarChar, 100)
            dbMyParDati(8) = GestioneDB.GetPar__IN("@TESTO", testo, SqlDbType.NVarChar, 100)
            dbMyParDati(9) = GestioneDB.GetPar__IN("@IMMAGINE", immagine, SqlDbType.NVarChar, 255)
            ' Price and quantity arrive as Decimal but are declared Float, so they are sent as
            ' double-precision values.
            dbMyParDati(10) = GestioneDB.GetPar__IN("@PREZZO", prezzo, SqlDbType.Float, 0)
            dbMyParDati(11) = GestioneDB.GetPar__IN("@QUANTITA", quantita, SqlDbType.Float, 0)
            ' The reserved field is a fixed-length NChar of 16.
            dbMyParDati(12) = GestioneDB.GetPar__IN("@FU", futureUse, SqlDbType.NChar, 16)
            dbMyParDati(13) = GestioneDB.GetPar__IN("@NEWX", newX, SqlDbType.TinyInt, 0)
            dbMyParDati(14) = GestioneDB.GetPar__IN("@NEWY", newY, SqlDbType.TinyInt, 0)

            ' Dichiarazione transazione
            Dim dbMyTrnDati As SqlTransaction = Nothing

            ' The transaction variable is passed still set to Nothing, so beginning and ending the
            ' transaction on this connection is handled inside EseguiSPInTransazione.
            GestioneDB.EseguiSPInTransazione(dbMyConDati, dbMyTrnDati, "SP_TOUCH_P_UPDATE_PULSANTE", dbMyParDati, 0)

        Catch ex As Exception
            eccezione = ex
            ' The exception is formatted through TraceErr with the control's error root and mode
            ' and displayed. It is not rethrown, so the caller carries on as if the update had
            ' completed.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(eccezione, _VG_errRoot, "", "", _VG_errMode), True) '' VISUALIZZAZIONE A VIDEO DEL MESSAGGIO

        Finally
            ' Distruzione della connessione
            GestioneDB.DestroyConnection(dbMyConDati)
        End Try
    End Sub

    ''' <summary>
    ''' Creates a button at cell (X, Y) of the given group and station. Unlike the update, it sends
    ''' one coordinate pair and no new position, so it takes 13 parameters.
    ''' </summary>
    Private Sub Insert_PulsanteTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, _
                                     ByVal codicePostazione As String, ByVal numeroGruppo As Byte, _
                                     ByVal X As Byte, ByVal Y As Byte, ByVal forma As Byte, _
                                     ByVal codice As String, ByVal testo As String, ByVal immagine As String, _
                                     ByVal prezzo As Decimal, ByVal quantita As Decimal, _
                                     ByVal futureUse As String)

        ' Variabili
        Dim dbMyConDati As New SqlConnection
        ' Thirteen slots, 0 to 12, matching the parameter assignments that follow.
        Dim dbMyParDati(0 To 12) As SqlParameter
        Dim eccezione As Exception

        Try

            '***********************************
            '*** DICHIARAZIONE TRANSAZIONE    ***
            '***********************************

            ' Connessione al DB
            dbMyConDati.ConnectionString = GestioneDB.getStringConnection(Applicativo.Touch)
            dbMyConDati.Open()

            ' Creazione dei parametri
            dbMyParDati(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            dbMyParDati(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            dbMyParDati(2) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", codicePostazione, SqlDbType.NChar, 10)
            dbMyParDati(3) = GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)
            dbMyParDati(4) = GestioneDB.GetPar__IN("@X", X, SqlDbType.TinyInt, 0)
            dbMyParDati(5) = GestioneDB.GetPar__IN("@Y", Y, SqlDbType.TinyInt, 0)
            dbMyParDati(6) = GestioneDB.GetPar__IN("@FORMA", forma, SqlDbType.TinyInt, 0)
            dbMyParDati(7) = GestioneDB.GetPar__IN("@CODICE", codice, SqlDbType.NVarChar, 100)
            dbMyParDati(8) = GestioneDB.GetPar__IN("@TESTO", testo, SqlDbType.NVarChar, 100)
            dbMyParDati(9) = GestioneDB.GetPar__IN("@IMMAGINE", immagine, SqlDbType.NVarChar, 255)
            dbMyParDati(10) = GestioneDB.GetPar__IN("@PREZZO", prezzo, SqlDbType.Float, 0)
            dbMyParDati(11) = GestioneDB.GetPar__IN("@QUANTITA", quantita, SqlDbType.Float, 0)
            dbMyParDati(12) = GestioneDB.GetPar__IN("@FU", futureUse, SqlDbType.NChar, 16)

            ' Dichiarazione transazione
            Dim dbMyTrnDati As SqlTransaction = Nothing

            ' Same execution path as the update, but this time through the insert procedure.
            GestioneDB.EseguiSPInTransazione(dbMyConDati, dbMyTrnDati, "SP_TOUCH_P_INSERT_PULSANTE", dbMyParDati, 0)

        Catch ex As Exception
            eccezione = ex
            ' A failed insert is only shown to the user, and the caller gets no indication of it.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(eccezione, _VG_errRoot, "", "", _VG_errMode), True) '' VISUALIZZAZIONE A VIDEO DEL MESSAGGIO

        Finally
            ' Distruzione della connessione
            GestioneDB.DestroyConnection(dbMyConDati)
        End Try
    End Sub

    ''' <summary>
    ''' A button is identified for removal by its key fields and cell coordinates alone. Its text,
    ''' image, price and quantity play no part.
    ''' </summary>
    Private Sub Delete_PulsanteTouch(ByVal codiceCliente As String, ByVal codiceAzienda As String, _
                                     ByVal codicePostazione As String, ByVal numeroGruppo As Byte, _
                                     ByVal X As Byte, ByVal Y As Byte)
        ' Variabili
        Dim dbMyConDati As New SqlConnection
        ' Six slots, 0 to 5: four key fields plus the two coordinates.
        Dim dbMyParDati(0 To 5) As SqlParameter
        Dim eccezione As Exception

        Try

            '***********************************
            '*** DICHIARAZIONE TRANSAZIONE    ***
            '***********************************

            ' Connessione al DB
            dbMyConDati.ConnectionString = GestioneDB.getStringConnection(Applicativo.Touch)
            dbMyConDati.Open()

            ' Creazione dei parametri
            dbMyParDati(0) = GestioneDB.GetPar__IN("@KCLI", codiceCliente, SqlDbType.NChar, 3)
            dbMyParDati(1) = GestioneDB.GetPar__IN("@KAZI", codiceAzienda, SqlDbType.NChar, 3)
            dbMyParDati(2) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", codicePostazione, SqlDbType.NChar, 10)
            dbMyParDati(3) = GestioneDB.GetPar__IN("@NUMGRUPPO", numeroGruppo, SqlDbType.TinyInt, 0)
            dbMyParDati(4) = GestioneDB.GetPar__IN("@X", X, SqlDbType.TinyInt, 0)
            dbMyParDati(5) = GestioneDB.GetPar__IN("@Y", Y, SqlDbType.TinyInt, 0)

            ' Dichiarazione transazione
            Dim dbMyTrnDati As SqlTransaction = Nothing

            ' Runs the delete procedure with the same transaction handling as the insert and the
            ' update.
            GestioneDB.EseguiSPInTransazione(dbMyConDati, dbMyTrnDati, "SP_TOUCH_P_DELETE_PULSANTE", dbMyParDati, 0)

        Catch ex As Exception
            eccezione = ex
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(eccezione, _VG_errRoot, "", "", _VG_errMode), True) '' VISUALIZZAZIONE A VIDEO DEL MESSAGGIO

        Finally
            ' Distruzione della connessione
            GestioneDB.DestroyConnection(dbMyConDati)
        End Try
    End Sub
End Class
