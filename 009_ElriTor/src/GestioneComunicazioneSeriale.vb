''' <summary>
''' Gestione della comunicazione seriale.
''' Per defaultil metodo di handshake viene settato a XonXoff
''' </summary>
''' <remarks></remarks>
Public Module GestioneComunicazioneSeriale

#Region "Membri"

	''' <summary>
	''' Porta di comunicazione
	''' </summary>
	''' <remarks></remarks>
	Friend WithEvents _comunicatore As New Ports.SerialPort

	''' <summary>
	''' Ultimi dati ricevuti
	''' </summary>
	''' <remarks></remarks>
	Private _datiRicevuti As String = ""

	''' <summary>
	''' Oggetto di sincronizzazione per _datiRicevuti
	''' </summary>
	''' <remarks></remarks>
	Private ReadOnly _bloccoRicevuti As New Object

	''' <summary>
	''' Attesa massima, in millisecondi, della risposta di controllo della periferica
	''' </summary>
	''' <remarks></remarks>
	Private Const _attesaRisposta As Integer = 5000

#End Region '-------------------------------------------------------------------------------------------------------------------------
#Region "Metodi pubblici"

	''' <summary>
	''' Parity and stop bits arrive as integers and are cast to the enums. The SerialPort setters
	''' reject undefined values.
	''' </summary>
	Public Sub settaComunicazione(ByVal porta As String, ByVal velocita As Integer, ByVal parita As Integer, ByVal dataBit As Integer, ByVal stopBit As Integer)
		Try

			With _comunicatore
				.PortName = porta							' Seleziono la porta da utilizzare
				.BaudRate = velocita						' definisco la velocita l'utilizzo (es 9600)
				.Parity = CType(parita, Ports.Parity)		' Setto la parita'
				.DataBits = dataBit							' definisco data bit
				.StopBits = CType(stopBit, Ports.StopBits)	' definisco stop bit
				' ReceivedBytesThreshold keeps its default of 1 (Mono has no setter for it), so
				' DataReceived fires for each byte and _datiRicevuti grows as bytes arrive.
				.Handshake = IO.Ports.Handshake.XOnXOff
			End With

		Catch ex As Exception
			Throw ex
		End Try
	End Sub

	''' <summary>
	''' Apertura della comunicazione
	''' </summary>
	''' <remarks></remarks>
	Public Sub apriComunicazione()
		Try
			With _comunicatore
				' Open throws on a port that is already open, so an open port is closed first.
				If .IsOpen Then .Close()
				.Open()
			End With
		Catch ex As Exception
			Throw ex
		End Try
	End Sub

	''' <summary>
	''' Invio di una stringa di caratteri alla periferica
	''' </summary>
	''' <param name="stringaDati">Stringa da inviare</param>
	''' <param name="controlloRisposta">Controllo sulla risposta dell'utente
	''' (se vera, il programma si mette in attesa finchè la periferica non 
	''' restituisce la stessa stringa inviata a scopo di controllo, al massimo _attesaRisposta
	''' millisecondi: una risposta diversa, incompleta o assente solleva una TimeoutException)
	''' </param>
	''' <remarks></remarks>
	Public Sub invioDati(ByVal stringaDati As String, Optional ByVal controlloRisposta As Boolean = False)
		Try

			' Invio dei dati
			Dim carattere As String
			' Characters are written one at a time and encoded with the port's Encoding.
			For i As Integer = 1 To Len(stringaDati)
				carattere = Mid(stringaDati, i, 1)
				_comunicatore.Write(carattere)
			Next

			' Controllo sulla comunicazione
			Dim risposta As String = ""
			Dim attesa As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
			' With controlloRisposta the call waits, at most _attesaRisposta milliseconds, until the
			' accumulated reply equals exactly the sent text. The reply is filled on the
			' DataReceived thread, so it is read with Volatile.Read to see each append.
			While stringaDati <> risposta And controlloRisposta = True And attesa.ElapsedMilliseconds < _attesaRisposta
				risposta = Threading.Volatile.Read(_datiRicevuti)
			End While
			' Received text is discarded after every send, even when no check was requested or
			' the check failed.
			SyncLock _bloccoRicevuti
				_datiRicevuti = ""
			End SyncLock
			If controlloRisposta = True And stringaDati <> risposta Then
				Throw New TimeoutException("La periferica non ha restituito la stringa inviata")
			End If

		Catch ex As Exception
			Throw ex
		End Try
	End Sub

	''' <summary>
	''' Invio di una stringa di bytes
	''' </summary>
	''' <param name="stringaBytes">Stringa di *Bytes esadecimali</param>
	''' <remarks>Assumo circa bytes = len / 2</remarks>
	Public Sub invioDatiEsadecimali(ByVal stringaBytes As String)
		Try

			' Two hex digits per byte: "0A1B" sends &H0A, &H1B. An empty string sends zero bytes.
			Dim numeroBytes As Integer = CInt(Len(stringaBytes) / 2)

			Dim arrayBytes() As Byte
			ReDim arrayBytes(0 To numeroBytes - 1)

			For i As Integer = 0 To numeroBytes - 1
				arrayBytes(i) = Convert.ToByte(Mid(stringaBytes, 1 + (i * 2), 2), 16)
			Next

			_comunicatore.Write(arrayBytes, 0, numeroBytes)

		Catch ex As Exception
			Throw ex
		End Try
	End Sub

	''' <summary>
	''' Chiudi la comunicazione
	''' </summary>
	''' <remarks></remarks>
	Public Sub chiudiComunicazione()
		Try
			With _comunicatore
				' Waits until the output buffer is empty so pending bytes are sent before Close.
				While .BytesToWrite > 0
					Dim byteAttuali As Integer = .BytesToWrite
				End While
				Dim bufferL As Integer = .ReadBufferSize
				.Close()
			End With
		Catch ex As Exception
			Throw ex
		End Try
	End Sub


#End Region '-------------------------------------------------------------------------------------------------------------------------
#Region "Gestione eventi"

	''' <summary>
	''' Runs on a separate thread from the callers and appends to the shared reply string.
	''' </summary>
	Private Sub ricezioneDati(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles _comunicatore.DataReceived
		Try
			Dim valoreRicevuto As String = _comunicatore.ReadExisting
			SyncLock _bloccoRicevuti
				_datiRicevuti &= valoreRicevuto
			End SyncLock
		Catch ex As Exception
		End Try
	End Sub

	Private Sub comunicazioneErrore(ByVal sender As Object, ByVal e As System.IO.Ports.SerialErrorReceivedEventArgs) Handles _comunicatore.ErrorReceived
		Dim t As String = e.ToString()
	End Sub

#End Region
End Module
