' Starts the retail application by refusing a second instance, loading the parameters and the
' settings file two folders above the startup folder, then checking activation and the licence
' result, and exiting on any failure. On success it shows the splash form, clears the
' connected-user globals and applies the colour and glass options. It then either logs in the
' default user or shows the login form before opening the main form. The main form opens inside a
' message loop started without a main form. An exception reaching the outer handler is traced and
' ends the process.
Imports ElriTor
Imports System.IO
Imports Retail.A010_Principale

Module mainModule
    Const MSGPREFX As String = "0041"

    Public Sub Main()
        Try
            If GestioneIstanzeProgramma.GiaInEsecuzione Then
                MSG_INFO("Programma già in esecuzione", True)
                Return
            End If

            ' Parameters are initialized before the activation check, which reads
            ' AppParameters.ProprietarioPIVA.
            AppParameters.Initialize()
            Try
                _VG_startupPath = Application.StartupPath & "\"
                ' Each of these two lines climbs one level, because GetParent of a path ending in
                ' a backslash returns that same folder. For example, C:\App\src\bin\Debug\ becomes
                ' C:\App\src\bin\ and then C:\App\src\.
                _VG_mainRoot = Directory.GetParent(_VG_startupPath).Parent.FullName & "\"
                _VG_mainRoot = Directory.GetParent(_VG_mainRoot).Parent.FullName & "\"

                InizializzaVariabiliGlobali(_VG_mainRoot & "Configs\Impostazioni.xml")
            Catch ex As Exception
                Throw ex
            End Try

            ' If the key is not active, the activation dialog gets one chance. A second failed
            ' check, or a counter that cannot be created, exits.
            If Not GUARDIAN.CTRL_KEYATT(AppParameters.ProprietarioPIVA) Then
                '' apparentemente prodotto non attivato.
                '' Lancio form attivazione
                Dim _A002_Attivazione As New A002_Attivazione(Nothing, Nothing, 0, 0)
                _A002_Attivazione.ShowDialog()
                If GUARDIAN.CTRL_KEYATT(AppParameters.ProprietarioPIVA) Then
                    If Not GUARDIAN.CREATE_Contatore() Then
                        MSG_INFO(_DG("00410504") & vbCrLf & _DG("00410505"), True)
                        ' Application.Exit only asks open forms to close and then returns, so the
                        ' End that follows is what stops Main from running on.
                        Application.Exit()
                        End
                    End If
                Else
                    MSG_INFO(_DG("00410501") & vbCrLf & _DG("00410502"), True)
                    Application.Exit()
                    End
                End If
            End If

            '' controllo licenza, aggiornameno contatore e rilascio licenza
            Dim SERVIZI_DISPONIBILI As Boolean = True
            ' Only SERVIZI_SCADUTI and CONTROLLO_OK let startup continue. Every other result,
            ' including unexpected ones, shows a message, writes a trace and exits.
            Select Case GUARDIAN.PASSAGGIO_GUARDIA
                Case GUARDIAN.Rapporto_Guardia.GUARDIAVUOTO
                    MSG_INFO(_DG("00410516") & vbCr & _DG("00410517"), True)
                    GestioneErrori.TraceMsg(_VG_errRoot, "ATTIVA_GUARDIA.ERRORE_GENERICO", "", False)
                    Application.Exit()
                    End
                Case GUARDIAN.Rapporto_Guardia.AGGIORNAMENTO_CONTATORE_NON_RIUSCITO
                    MSG_INFO(_DG("00410560") & vbCr & _DG("00410561"), True)
                    GestioneErrori.TraceMsg(_VG_errRoot, "ATTIVA_GUARDIA.AGGIORNAMENTO_CONTATORE_NON_RIUSCITO", "", False)
                    Application.Exit()
                    End
                Case GUARDIAN.Rapporto_Guardia.CONTATORE_NON_VALIDO
                    MSG_INFO(_DG("00410516") & vbCr & _DG("00410517"), True)
                    GestioneErrori.TraceMsg(_VG_errRoot, "ATTIVA_GUARDIA.CONTATORE_NON_VALIDO", "", False)
                    Application.Exit()
                    End
                Case GUARDIAN.Rapporto_Guardia.DEMO_TERMINATA
                    MSG_INFO(_DG("00410508") & vbCr & _DG("00410509"), True)
                    GestioneErrori.TraceMsg(_VG_errRoot, "ATTIVA_GUARDIA.DEMO_TERMINATA", "", False)
                    Application.Exit()
                    End
                Case GUARDIAN.Rapporto_Guardia.SERVIZI_SCADUTI
                    MSG_INFO(_DG("00410513") & vbCr & _DG("00410514"), True)
                    ' The value handed to the splash form's serviziScaduti parameter is True only
                    ' on this path and False on CONTROLLO_OK.
                    SERVIZI_DISPONIBILI = True
                Case GUARDIAN.Rapporto_Guardia.CONTROLLO_OK
                    SERVIZI_DISPONIBILI = False
                Case Else
                    MSG_INFO(_DG("00410516") & vbCr & _DG("00410517"), True)
                    GestioneErrori.TraceMsg(_VG_errRoot, "RISULTATO IMPREVISTO", "", False)
                    Application.Exit()
                    End
            End Select


            '' visualizza splash form
            visualizzaSplashForm(SERVIZI_DISPONIBILI)

            '' inizializza solo variabili
            Libreria_Impostazioni._VG_UTENTE_connesso = False
            Libreria_Impostazioni._VG_UTENTE_codice = ""
            Libreria_Impostazioni._VG_UTENTE_nome = ""
            Libreria_Impostazioni._VG_UTENTE_password = ""
            Libreria_Impostazioni._VG_UTENTE_tipologia = ""
            Libreria_Impostazioni._VG_UTENTE_permessi = GETEMPTY_tipologiaOperatore()

            System.Windows.Forms.Cursor.Current = Cursors.AppStarting

            '' attiva subito i colori sistema
            If _VG_ASPETTO_coloriSistema Then
                ImpostaColoreSistema(13, Color.Blue, True)
                ImpostaColoreSistema(14, Color.White, True)
            End If
            If _VG_ASPETTO_effettoVetro Then
                ImpostaVetro(Color.Black, 120, 6, 120, True, 24, True)
            End If


            ' Error modes 800 and 801 switch the SafePay device into simulation before any login
            ' can use it.
            Select Case _VG_errMode
                Case 800, 801
                    LibreriaRegistratori.DISPOSITIVO_SafePay.SIMULA = True
            End Select


            '' se impostato accedi automaticamente
            '' ad utente di default
            If _VG_accesso_defaultUID <> "" Then
                ' Auto-login needs both a user ID and a password. The login form is skipped only
                ' if that login succeeds and _VG_SafePay_state is False, and is shown in every
                ' other case.
                If _VG_accesso_defaultPWD <> "" Then
                    If ElriTor.ACCESSOUTENTE_LOGIN(_VG_accesso_defaultUID, _VG_accesso_defaultPWD) Then
                        If Not _VG_SafePay_state Then
                            GoTo exitLog
                        End If
                    End If
                End If
            End If

            '' visualizza form di accesso
            Dim _A005_LogForm As New A005_LogForm(True)
            ' ShowDialog blocks until the form closes. Any result other than OK ends the program.
            _A005_LogForm.ShowDialog()

            '' gestione dello stato risultato
            If _A005_LogForm.DialogResult <> DialogResult.OK Then
                '' risalita ordinata attraverso le varie form
                Application.Exit()
                End
            End If

exitLog:
            Dim _A010_Principale As New A010_Principale
            _A010_Principale.Show()


            Cursor.Current = Cursors.Default
            ' Run without a form keeps the loop going until Application.Exit or ExitThread is
            ' called, so closing the main form does not end it by itself.
            Application.Run()
        Catch ex As Exception
            ' TraceErr's result is the text shown to the user, after which the process is ended.
            MSG_ERR(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
            Application.Exit()
            End
        End Try
    End Sub


    Private Sub visualizzaSplashForm(ByVal serviziScaduti As Boolean)
        Try
            Dim temp As String = ""
            ' A version not listed here leaves the label empty.
            Select Case GUARDIAN._Versione
                Case GUARDIAN.Versioni.STANDARD
                    temp = "Standard"
                Case GUARDIAN.Versioni.PROFESSIONAL
                    temp = "Professional"
                Case GUARDIAN.Versioni.ENTERPRISE
                    temp = "Enterprise"
                Case GUARDIAN.Versioni.DEMO
                    temp = "Demo"
                Case GUARDIAN.Versioni.NOTFORRESALE
                    temp = "Not For Resale"
            End Select

            ' Each active module adds its name plus a line break, so the text ends with a trailing
            ' line break, or is empty when no module is active.
            Dim moduliAttivi As String = ""
            If GUARDIAN._Mod_TABACCHI Then moduliAttivi &= "Tabacchi" & vbCrLf
            If GUARDIAN._Mod_BAR Then moduliAttivi &= "Bar" & vbCrLf
            If GUARDIAN._Mod_EDICOLA Then moduliAttivi &= "Edicola" & vbCrLf
            If GUARDIAN._Mod_RISTORANTE Then moduliAttivi &= "Ristorante" & vbCrLf
            If GUARDIAN._Mod_BEAUTY Then moduliAttivi &= "Beauty" & vbCrLf
            If GUARDIAN._Mod_IXNEDOR Then moduliAttivi &= "Ixnedor" & vbCrLf
            If GUARDIAN._Mod_MULTIAZIENDA Then moduliAttivi &= "Multiazienda" & vbCrLf
            If GUARDIAN._Mod_SHOP Then moduliAttivi &= "EasyShop" & vbCrLf

            If GUARDIAN._Versione = GUARDIAN.Versioni.NOTFORRESALE Then
                MSG_INFO("ATTENZIONE questa è una Versione" & vbCrLf & " NOT FOR RESALE a scopo dimostrativo riservata ai Rivenditori", True)
            End If
            Dim sf As New A003_SplashScreen(AppParameters.Proprietario, temp, moduliAttivi, serviziScaduti)
            sf.ShowDialog()
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            sf.Dispose()
            sf = Nothing
        Catch ex As Exception

            Throw ex
        End Try
    End Sub

End Module
