Public Class Entita_MENU : Implements ICloneable

	Private _ID As String = ""

	Private _KAZI As String = ""
	Private _UTENTE As String = ""
	Private _CREATEDON As DateTime = Now
	Private _LASTMODIFIED As DateTime = Now
	Private _ELIMINATO As Boolean = False
	Private _DENOMINAZIONE As String = ""
	Private _FROMDATE As DateTime = Now
	Private _TODATE As DateTime = Now
	Private _PREDEFINITO As Boolean
	Private _PREZZOVENDITA As Decimal = 10D

	'creo la matrice per contenere l'array dei componenti ad ogni menù
	Private _MATRICE_MENU_COMPONENTI() As Entita_MENU_COMPONENTE = Nothing

	'variabile di controllo avanzamento valorizzazione della classe
	Private _SYNC As Boolean = False

	Private Const _ENTITYNAME As String = "MENU"
	Private Const _SPNAME As String = "MENU"

	Public ReadOnly Property ID() As String
		Get
			Return _ID
		End Get
	End Property
	Public ReadOnly Property KAZI() As String
		Get
			Return _KAZI
		End Get
	End Property
	Public Property DENOMINAZIONE() As String
		Get
			Return _DENOMINAZIONE
		End Get
		Set(ByVal value As String)
			_DENOMINAZIONE = value
			' Any change marks the instance as no longer matching the database.
			_SYNC = False
		End Set
	End Property
	Public Property FROMDATE() As DateTime
		Get
			Return _FROMDATE
		End Get
		Set(ByVal value As DateTime)
			_FROMDATE = value
			_SYNC = False
		End Set
	End Property
	Public Property TODATE() As DateTime
		Get
			Return _TODATE
		End Get
		Set(ByVal value As DateTime)
			_TODATE = value
			_SYNC = False
		End Set
	End Property
	Public Property PREDEFINITO() As Boolean
		Get
			Return _PREDEFINITO
		End Get
		Set(ByVal value As Boolean)
			_PREDEFINITO = value
			_SYNC = False
		End Set
	End Property
	Public Property PREZZOVENDITA() As Decimal
		Get
			Return _PREZZOVENDITA
		End Get
		Set(ByVal value As Decimal)
			_PREZZOVENDITA = value
			_SYNC = False
		End Set
	End Property
	Public Property MATRICE_MENU_COMPONENTI() As Entita_MENU_COMPONENTE()
		Get
			Return _MATRICE_MENU_COMPONENTI
		End Get
		Set(ByVal value As Entita_MENU_COMPONENTE())
			' Assigning the array does not save it. Components are written only when the menu is
			' inserted or updated.
			_MATRICE_MENU_COMPONENTI = value
			_SYNC = False
		End Set
	End Property

	Public ReadOnly Property SYNC() As Boolean
		Get
			Return _SYNC
		End Get
	End Property
	Public ReadOnly Property ENTITYNAME() As String
		Get
			Return _ENTITYNAME
		End Get
	End Property
	Public Property LOGICALDELETED() As Boolean = False


	''' <summary>
	''' "#" gives an empty instance already marked SYNC, with no database read. "" gives a blank
	''' instance for calling methods. Any other value loads that menu and throws if it is not found.
	''' </summary>
	Public Sub New(ByVal ID As String)
		Try
			Select Case ID
				Case "#"    'serve x creare new record da piazzare nella Griglia Risultati
					_SYNC = True
					Exit Sub
				Case ""    'CASO IN CUI VOGLIO CREARE UN'ISTANZA GENERICA X ESECUZIONE METODI SHARED
					_SYNC = False
					Exit Sub
			End Select

			_ID = ID

			ValorizzaEntitaDaDB()

		Catch ex As Exception
			Throw ex
		End Try
	End Sub
	Public Sub ValorizzaEntitaDaDB()
		If _ID.Trim = "" Then Exit Sub

		Dim _CONN As New SqlClient.SqlConnection
		Dim _READER As SqlClient.SqlDataReader = Nothing
		Dim Pars() As SqlClient.SqlParameter
		Try
			_CONN.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
			_CONN.Open()

			ReDim Pars(0)
			Pars(0) = GestioneDB.GetPar__IN("@ID", _ID, SqlDbType.NChar, 16)
			GestioneDB.FillReaderBySPInTransazione(_CONN, Nothing, "SP_MENU_SELECT", Pars, _READER)

			If _READER.HasRows Then
				' If the procedure returned more than one row, the last one read wins.
				While _READER.Read
					With Me
						._KAZI = _READER.Item("KAZI")
						._DENOMINAZIONE = _READER.Item("DENOMINAZIONE")
						._FROMDATE = _READER("FROMDATE")
						._TODATE = _READER("TODATE")
						._PREDEFINITO = _READER.Item("PREDEFINITO")
						._PREZZOVENDITA = _READER.Item("PREZZOVENDITA")
						'campi standard
						._UTENTE = _READER.Item("UTENTE")
						._CREATEDON = _READER("CREATEDON")
						._LASTMODIFIED = _READER("LASTMODIFIED")
						._ELIMINATO = _READER.Item("ELIMINATO")
					End With
				End While
			Else
				'record non trovato nel database
				Dim idNonTrovato As String = _ID
				' The ID is cleared before throwing, so this instance counts as not on the
				' database: insert would go ahead, while update and delete exit at once.
				_ID = ""
				Throw New SystemException("Recupero MENU con codice (" & idNonTrovato & ") da DB non riuscito")
			End If
			_READER.Close()
			_READER.Dispose()

			'va a riempire la matrice dei componenti del menù
			_MATRICE_MENU_COMPONENTI = Entita_MENU_COMPONENTE.GetMatriceEntita(_ID)

			' SYNC becomes True only after both the fields and the components have been loaded.
			_SYNC = True

		Catch ex As Exception
			Throw ex
		Finally
			GestioneDB.DestroyConnection(_CONN)
		End Try
	End Sub

	Public Sub InserisciEntitaNelDB(Optional ByVal conn As SqlClient.SqlConnection = Nothing, Optional ByVal tran As SqlClient.SqlTransaction = Nothing)
		'conn e tran sono parametri opzionali, usati col caso di inserimento entita appartenenti ad una transazione. x le altre chaimate mettici nothing o proprio ignorali
		'nel app_code ci sarà una funzione che mi restituisce questi 2 paramtri già aperti e pronti per la transazione

		'verifico lo stato dell'istanza
		If _ID.Trim <> "" Then Exit Sub     'l'entita esite gi sul db
		'***************************************************************************

		'x non dover reinventare la gestione della connessione gestisco il parametro conn viene passato dall'esterno, e quello tra nn è valorizzato allora significa che non mi è stata passata alcuna connessione
		If IsNothing(tran) Then     'la connessione nn mi è stata passata dall'esterno
			' A new connection is created only when no transaction is passed. When tran is given,
			' conn must be the already open connection of that transaction.
			conn = New SqlClient.SqlConnection
		End If

		Try
			If IsNothing(tran) Then    'quindi gestione interna della connessione

				conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
				conn.Open()
			End If


			' Nine parameters, 0 to 8. @ID is an output filled by the procedure.
			Dim pars(8) As SqlClient.SqlParameter
			pars(0) = GestioneDB.GetPar_OUT("@ID", "", SqlDbType.NChar, 16)
			pars(1) = GestioneDB.GetPar__IN("@KCLI", AppParameters.Radice.ToUpper(), SqlDbType.NChar, 3)
			pars(2) = GestioneDB.GetPar__IN("@KAZI", AppParameters.Azienda.ToUpper(), SqlDbType.NChar, 3)
			pars(3) = GestioneDB.GetPar__IN("@UTENTE", Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
			pars(4) = GestioneDB.GetPar__IN("@DENOMINAZIONE", _DENOMINAZIONE, SqlDbType.NVarChar, 200)
			pars(5) = GestioneDB.GetPar__IN("@FROMDATE", _FROMDATE, SqlDbType.SmallDateTime, 0)
			pars(6) = GestioneDB.GetPar__IN("@TODATE", _TODATE, SqlDbType.SmallDateTime, 0)
			pars(7) = GestioneDB.GetPar__IN("@PREDEFINITO", _PREDEFINITO, SqlDbType.Bit, 0)
			pars(8) = GestioneDB.GetPar__IN("@PREZZOVENDITA", _PREZZOVENDITA, SqlDbType.Float, 0)

			Dim retSp As Integer = 0
			GestioneDB.EseguiSPInTransazione(conn, tran, "SP_MENU_INSERT", pars, retSp)

			'aggiorno proprietà da SQL
			_ID = pars(0).Value

			'IMPORTANTE!! SE HO AGGIUNTO O TOLTO DEI COMPONENTI DA UN MENU, VENGONO SALVATI QUA!!
			SincronizzaMatriceMenuComponenti(conn, tran)

			' When no transaction is passed, reloads every field and the component array from the
			' database on its own connection, and sets SYNC to True.
			If IsNothing(tran) Then ValorizzaEntitaDaDB()

		Catch ex As Exception
			Throw ex
		Finally
			' Only a connection created here is destroyed. One passed in with a transaction stays
			' open for the caller.
			If IsNothing(tran) Then     'controllo allocazione della connessione
				GestioneDB.DestroyConnection(conn)
			End If
		End Try
	End Sub
	Public Sub AggiornaEntitaNelDB(Optional ByVal conn As SqlClient.SqlConnection = Nothing, Optional ByVal tran As SqlClient.SqlTransaction = Nothing)
		'conn e tran sono parametri opzionali, usati col caso di inserimento entita appartenenti ad una transazione. x le altre chaimate mettici nothing o proprio ignorali
		'nel app_code ci verà una funzione che mi restituisce questi 2 paramtri già aperti e pronti per la transazione

		'verifico lo stato dell'istanza
		If _ID.Trim = "" Then Exit Sub     'l'entita nn esite ancora sul db
		'***************************************************************************

		'x non dover reinventare la gestione della connessione gestisco il parametro conn viene passato dall'esterno, e quello tra nn è valorizzato allora significa che non mi è stata passata alcuna connessione
		If IsNothing(tran) Then     'la connessione nn mi è stata passata dall'esterno
			conn = New SqlClient.SqlConnection
		End If

		Try
			If IsNothing(tran) Then    'quindi gestione interna della connessione

				conn.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
				conn.Open()
			End If


			Dim pars(7) As SqlClient.SqlParameter
			pars(0) = GestioneDB.GetPar__IN("@ID", _ID, SqlDbType.NChar, 16)
			pars(1) = GestioneDB.GetPar__IN("@UTENTE", Libreria_Impostazioni._VG_UTENTE_codice, SqlDbType.NChar, 16)
			pars(2) = GestioneDB.GetPar__IN("@ELIMINATO", _ELIMINATO, SqlDbType.Bit, 0)
			pars(3) = GestioneDB.GetPar__IN("@DENOMINAZIONE", _DENOMINAZIONE, SqlDbType.NVarChar, 200)
			pars(4) = GestioneDB.GetPar__IN("@FROMDATE", _FROMDATE, SqlDbType.SmallDateTime, 0)
			pars(5) = GestioneDB.GetPar__IN("@TODATE", _TODATE, SqlDbType.SmallDateTime, 0)
			pars(6) = GestioneDB.GetPar__IN("@PREDEFINITO", _PREDEFINITO, SqlDbType.Bit, 0)
			pars(7) = GestioneDB.GetPar__IN("@PREZZOVENDITA", _PREZZOVENDITA, SqlDbType.Float, 0)

			Dim retSp As Integer = 0
			GestioneDB.EseguiSPInTransazione(conn, tran, "SP_MENU_UPDATE", pars, retSp)

			'IMPORTANTE!! SE HO AGGIUNTO O TOLTO DEI COMPONENTI DA UN MENU, VENGONO SALVATI QUA!!
			'se ho detto di eliminare logicamente il menu, allora distruggo tutti i componenti
			SincronizzaMatriceMenuComponenti(conn, tran, _ELIMINATO)

			If IsNothing(tran) Then ValorizzaEntitaDaDB()

		Catch ex As Exception
			Throw ex
		Finally
			If IsNothing(tran) Then     'controllo allocazione della connessione
				GestioneDB.DestroyConnection(conn)
			End If
		End Try
	End Sub
	Public Sub EliminaEntitaNelDB(Optional ByVal conn As SqlClient.SqlConnection = Nothing, Optional ByVal tran As SqlClient.SqlTransaction = Nothing)
		'verifico lo stato dell'istanza
		'***************************************************************************
		If _ID.Trim = "" Then Exit Sub     'l'entita nn esite ancora sul db
		'***************************************************************************

		Try
			' This is a soft delete: the row stays and only ELIMINATO is saved as True through the
			' update path.
			_ELIMINATO = True
			AggiornaEntitaNelDB(conn, tran)

		Catch ex As Exception
			Throw ex
		End Try
	End Sub

	''' <summary>
	''' Saves each component according to its state. DELALL forces every component down the delete
	''' path, which is how a soft-deleted menu takes its components with it. When the array is
	''' Nothing, no component is touched.
	''' </summary>
	Private Sub SincronizzaMatriceMenuComponenti(ByVal conn As SqlClient.SqlConnection, ByVal tran As SqlClient.SqlTransaction, Optional ByVal DELALL As Boolean = False)
		Try
			If IsNothing(_MATRICE_MENU_COMPONENTI) Then Exit Sub

			'mi edito il menu per le modifiche alle righe
			For I As Integer = 0 To UBound(_MATRICE_MENU_COMPONENTI)
				With _MATRICE_MENU_COMPONENTI(I)
					'di modo tale che se DELALL=T mi segna come logicalDelteed
					If (.LOGICALDELETED) Or (DELALL) Then       'record marcato per l'eliminazione o forzo eliminazione a prescindere
						' A component marked for deletion but without an ID was never saved, so
						' there is nothing to delete and it is just dropped.
						If .ID.Trim <> "" Then         'se il record è già presente sul database
							.EliminaEntitaNelDB(conn, tran)
						End If
						'se non ha ID non faccio nulla perchè l'avevo aggiunto in griglia e subito dopo tolto senza fare altre modifiche, quindi nn presente su database
					Else
						If .ID.Trim = "" Then       'il record è nuovo quindi non ancora presente sul database
							'prima di mandare in inserimento mi serve l'id del menu
							.IDMENU = _ID
							.InserisciEntitaNelDB(conn, tran)
						Else
							.AggiornaEntitaNelDB(conn, tran)
						End If
					End If

				End With
			Next

		Catch ex As Exception
			Throw ex
		End Try
	End Sub


	Public Shared Function GetMatriceEntita() As Entita_MENU()

		Dim MATR_ENTITA() As Entita_MENU = Nothing
		Try

			Dim dt_RISULTATI As DataTable = GetDataTableEntita("", 1)

			Dim rigaRISULTATI As DataRow() = dt_RISULTATI.Select()
			' With no rows the function returns Nothing, not an empty array, so callers must check
			' for Nothing.
			If rigaRISULTATI.Length = 0 Then Exit Try
			ReDim MATR_ENTITA(rigaRISULTATI.Length - 1)

			Dim dwItem As DataRow = Nothing
			Dim I As Integer = 0
			For Each dwItem In rigaRISULTATI

				' Rows are copied into "#" instances to avoid one database read per menu. Their
				' component array stays Nothing, so saving one of them leaves its components
				' untouched.
				MATR_ENTITA(I) = New Entita_MENU("#")
				With MATR_ENTITA(I)
					._ID = dwItem.Item("ID")
					._KAZI = dwItem.Item("KAZI")
					._DENOMINAZIONE = dwItem.Item("DENOMINAZIONE")
					._FROMDATE = dwItem("FROMDATE")
					._TODATE = dwItem("TODATE")
					._PREDEFINITO = dwItem.Item("PREDEFINITO")
					._PREZZOVENDITA = dwItem.Item("PREZZOVENDITA")
					'campi standard
					._UTENTE = dwItem.Item("UTENTE")
					._CREATEDON = dwItem("CREATEDON")
					._LASTMODIFIED = dwItem("LASTMODIFIED")
					._ELIMINATO = dwItem.Item("ELIMINATO")
				End With

				I += 1
			Next

		Catch ex As Exception
			Throw ex
		End Try
		Return MATR_ENTITA

	End Function

	Public Shared Function GetDataTableEntita(ByVal filtro As String, ByVal ricercaPer As Integer) As DataTable

		Dim dt As New DataTable("RISULTATI")
		Dim CONN As New SqlClient.SqlConnection
		dt.Clear()

		Try
			CONN.ConnectionString = GestioneDB.getStringConnection(Values.Applicativo.Retail)
			CONN.Open()

			Dim pars(2) As SqlClient.SqlParameter
			' The list is limited to the current company through @KAZI.
			pars(0) = GestioneDB.GetPar__IN("@KAZI", AppParameters.Azienda.ToUpper(), SqlDbType.NChar, 3)
			pars(1) = GestioneDB.GetPar__IN("@filtro", filtro, SqlDbType.NVarChar, 200)
			pars(2) = GestioneDB.GetPar__IN("@ricercaPer", ricercaPer, SqlDbType.Int, 0)
			GestioneDB.FillDataTableBySPInTransazione(CONN, Nothing, "SP_MENU_SELECT_FULL", pars, dt)


		Catch ex As Exception
			Throw ex
		Finally
			GestioneDB.DestroyConnection(CONN)
		End Try


		Return dt

	End Function

	Public Function Clone() As Object Implements System.ICloneable.Clone
		Try
			' A shallow copy: the clone and the original share the same component array and its
			' elements.
			Return Me.MemberwiseClone
		Catch ex As Exception
			Throw ex
		End Try
	End Function

End Class
