' Declares the state of the application's main window: the designer-generated controls and timers
' it hosts, the child windows it can open, two position constants and one device reference. Every
' control, timer and child-window field uses WithEvents, so any handler with a matching Handles
' clause is attached to whatever instance the field holds at that moment. The fields start as
' Nothing until some code assigns them. Dispose releases the designer component container before
' handing off to the base form's cleanup.
Imports System.Data.OleDb
Imports LibreriaRegistratori
Imports ElriTor
Imports System.Runtime.InteropServices
Imports System.Web
Imports LIBOrdini

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A010_Principale
#Region "Dichiarazione_Variabili"
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container the designer uses for non-visual components; it is disposed only on the explicit
    ''' disposing path in Dispose below.
    ''' </summary>
    Private components As System.ComponentModel.IContainer


    ''' <summary>
    ''' WithEvents lets the events of these controls and timers be handled through Handles clauses,
    ''' so renaming or retyping a field breaks any handler bound to it.
    ''' </summary>
    Friend WithEvents _btnTEST As System.Windows.Forms.Button
    Friend WithEvents A012_Scontrino1 As Retail.A012_Scontrino
    Friend WithEvents _pbp_T07_Check As ElriTor.PictureBoxPlusChecked
    Friend WithEvents _pbp_T11_Timer As ElriTor.PictureBoxPlusTimer
    Friend WithEvents A013_Touch1 As Retail.A013_Touch
    Friend WithEvents A016_EdicolaBoundleTouch1 As Retail.A016_EdicolaBoundleTouch
    Friend WithEvents A017_VenditaLibera1 As Retail.A017_VenditaLibera
    Friend WithEvents _timerShareware As System.Windows.Forms.Timer
    Friend WithEvents _timerTesto As System.Windows.Forms.Timer
    Friend WithEvents _consoleIxnedor As ConsoleIxnedor.ConsoleIxnedor
    Friend WithEvents _mappaIxnedor As ConsoleIxnedor.ControlloConfigurazioneMappa
    Friend WithEvents A180_MapTouch1 As Retail.A180_MapTouch
    Friend WithEvents _pbp_X08 As ElriTor.PictureBoxPlus
    Friend WithEvents _pbp_X07 As ElriTor.PictureBoxPlus
    Friend WithEvents A018_SplitScontrino1 As Retail.A018_SplitScontrino
    Friend WithEvents _pbp_X09 As ElriTor.PictureBoxPlusTimer
    Friend WithEvents _timerFatturazione As System.Windows.Forms.Timer
    Friend WithEvents _pbp_X10 As ElriTor.PictureBoxPlusTimer
    Friend WithEvents _pbp_X11 As ElriTor.PictureBoxPlusTimer
    Friend WithEvents _pbp_X12 As ElriTor.PictureBoxPlusTimer
    Friend WithEvents _timerSafePay As System.Windows.Forms.Timer
    Friend WithEvents _CLSrescaleForm As ElriTor.GestioneRidimensionamentoForm

#End Region

#Region " Codice generato da Progettazione Windows Form "

    'Costanti
    Private Const NOMEFORM As String = "A010_Principale"
    ''' <summary>
    ''' Kept as a string, not a number, so its characters are used exactly as written.
    ''' </summary>
    Private Const MSGPREFX As String = "0040"

    'Dispositivi
    Friend WithEvents _AZZURRA_Device As DISPOSITIVO_GQ8CardsReader
    '-------------------------------------------------------------------------------------------------
    ' VARIABILI MODULO
    '-------------------------------------------------------------------------------------------------

    'POSIZIONE DELLA MDI (LETTERA A VIDEO)
    Const MDILOCX As Integer = 0
    ''' <summary>
    ''' Both coordinates are 0, which puts the window's top-left corner at the origin of its
    ''' container.
    ''' </summary>
    Const MDILOCY As Integer = 0

    'Panleli pannelli dinamici secondari

    'ELENCO DELLE FINESTRE FIGLIE
    Private WithEvents _formSituazioneArticoli As A020_SituazioneArticoli

    ''' <summary>
    ''' Each child-window field holds at most one instance at a time. Assigning a new instance moves
    ''' the Handles-bound event wiring from the old object to the new one. Setting the field to
    ''' Nothing unhooks those handlers.
    ''' </summary>
    Private WithEvents _formSettoriGruppiCategorie As A021_SettoriGruppiCategorie
    Private WithEvents _formListini As A022_Listini
    Private WithEvents _formOperatori As A023_Operatori
    Private WithEvents _formTipologieOperatori As A024_TipologieOperatori

    Private WithEvents _formFornitori As A040_Fornitori
    Private WithEvents _formClienti As A041_Clienti
    Private WithEvents _formTipologieClienti As A042_TipologieClienti
    Private WithEvents _formEmittentiBuoniPasto As A043_EmittentiBuoniPasto
    Private WithEvents _formVettori As A044_Vettori

    Private WithEvents _formAnagraficaEdicola As A050_AnagraficaEdicola
    Private WithEvents _formEdicolaBundle As A051_EdicolaBundle
    Private WithEvents _formEdicolaDistribuzione As A052_EdicolaDistribuzione
    Private WithEvents _formEdicolaImportazioneRalretor As A053_EdicolaImportazioniRalretor

    ''' <summary>
    ''' A field declared As a specific form type accepts only that type or a subclass of it.
    ''' </summary>
    Private WithEvents _formBanche As A060_Banche
    Private WithEvents _formPagamenti As A061_Pagamenti
    Private WithEvents _formValute As A062_Valute
    Private WithEvents _formTurni As A063_Turni
    Private WithEvents _formComuni As A064_Comuni

    Private WithEvents _formStampeAnagrafiche As A090_StampeAnagrafiche
    Private WithEvents _formStampeStatistiche As A091_StampeStatistiche
    Private WithEvents _formDispositiviStampa As A080_DispositiviStampa
    Private WithEvents _formImpostazioniTouch As A082_ImpostazioniTouch
    Private WithEvents _formImpronteBiometriche As A083_ImpronteBiometriche
    Private WithEvents _formStampaCards As A084_StampaCards
    Private WithEvents _formAggiornamentoTabacchi As A085_AggiornamentoTabacchi

    Private WithEvents _formArticoliAnagrafica As A030_ArticoliAnagrafica
    Private WithEvents _formMultifornitori As A031_Multifornitori
    Private WithEvents _formArticoliComposti As A032_ArticoliComposti
    Private WithEvents _formGestioneBarcodes As A033_GestioneBarcodes
    Private WithEvents _formMarche As A034_Marche

    Private WithEvents _formOrdini As A110_Ordini
    Private WithEvents _formOrdiniRicevuti As A111_OrdiniRicevuti
    Private WithEvents _formOrdiniCreazioneInterni As A115_OrdiniCreazioneInterni
    Private WithEvents _formDocumentistica As A130_Documentistica
    Private WithEvents _formFatturaDifferita As A131_FatturazioneDifferita
    Private WithEvents _formFatturazioneBuoniPasto As A132_FatturazioneBuoniPasto

    Private WithEvents _formImpostazioni As A140_Impostazioni

    Private WithEvents _formAnagraficaVarianti As A045_AnagraficheVarianti

    Private WithEvents _formOrdiniFast As A185_OrdiniFast
    Private WithEvents _formFatturazioneAutomatica As A186_FatturazioneAutomatica
    Private WithEvents _formMultiazOrdiniRicevuti As A187_MultiAzOrdiniRicevuti

    Private WithEvents _formDispositivoSafePay As B041_DispositivoSafePay
    Private WithEvents _formDispositivoSafePayChange As B042_DispositivoSafePayChange


    'ALTRE VARIABILI MODULO

    Private _fingerGest As ElriTor.GestioneImpronteBiometriche


    ''' <summary>
    ''' A separate window from the DISPOSITIVO_GQ8CardsReader field above. Each has its own
    ''' WithEvents wiring.
    ''' </summary>
    Private WithEvents _formDispositivoAzzurra As B040_DispositivoAzzurra

    'FORM PER SPIAGGIA
    Private WithEvents _frmSpiaggiaContatti As SpiaggiaContatti
    ''' <summary>
    ''' The beach-related windows follow the same single-instance, WithEvents pattern as the other
    ''' child windows.
    ''' </summary>
    Private WithEvents _frmSpiaggiaStampe As P050_SpiaggiaStampe
    Private WithEvents _frmSpiaggiaPrenotazioni As SpiaggiaPrenotazioni
    Private WithEvents _frmSpiaggiaConfiguraMappa As SpiaggiaConfiguraMappa
    Private WithEvents _frmSpiaggiaIngressi As SpiaggiaIngressi
    Private WithEvents _frmSpiaggiaListini As SpiaggiaListini
    Private WithEvents _frmSpiaggiaStagioni As SpiaggiaStagioni
    Private WithEvents _frmSpiaggiaOggetti As SpiaggiaOggetti
    Private WithEvents _frmSpiaggiaAccessori As SpiaggiaAccessori
    Private WithEvents _frmSpiaggiaConvenzioni As SpiaggiaConvenzioni
    Private WithEvents _frmSpiaggiaChiudiConto As SpiaggiaChiudiConto

    ''' <summary>
    ''' Plain field without WithEvents, so no event handlers are tied to this image.
    ''' </summary>
    Private _sfondoIxnedor As Image

    ''' <summary>
    ''' Form per la ricerca generalizzata degli articoli
    ''' </summary>
    ''' <remarks></remarks>
    Private WithEvents _frmRicerca As X010_RicercaGeneralizzata

    ''' <summary>
    ''' Win32 call that reads a key's state at the moment of the call rather than from the message
    ''' queue. The most significant bit of the returned Short is set while the key is down, so a
    ''' negative result means the key is pressed.
    ''' </summary>
    Private Declare Function GetAsyncKeyState Lib "user32.dll" (ByVal keyCode As Integer) As Short
#End Region

    ''' <summary>
    ''' Tells the debugger to step over this method as non-user code.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when disposing is True, meaning Dispose was called
        ' explicitly. On the finalizer path those objects may already have been finalized, so
        ' touching them is skipped.
        If disposing Then
            ' Guards the case where the designer never created the container, which would
            ' otherwise throw a NullReferenceException.
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        ' The base call is always made, on both paths, so the form's own window handle and child
        ' controls are still released.
        MyBase.Dispose(disposing)
    End Sub

End Class
