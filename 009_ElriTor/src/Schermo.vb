''' <summary>
''' Carries the old and new value of Values.Risoluzione. The old value can be the initial default if
''' no resolution had been detected yet.
''' </summary>
Public Class ChangedScreenResolutionEventArgs
	Inherits System.EventArgs
	''' <summary>
	''' Variabili private interne all'oggetto 
	''' </summary>
    Private _oldRisoluzioneSchermo As Values.Risoluzione
    Private _newRisoluzioneSchermo As Values.Risoluzione

	''' <summary>
	''' Costruttore che carica la risoluzione precedente e quella nuova
	''' </summary>
	Public Sub New(ByVal oldresolution As Values.Risoluzione, ByVal newresolution As Values.Risoluzione)
		_oldRisoluzioneSchermo = oldresolution
		_newRisoluzioneSchermo = newresolution
	End Sub

	''' <summary>
	''' Risoluzione precedente
	''' </summary>
	Public ReadOnly Property OldResolution() As Values.Risoluzione
		Get
			Return _oldRisoluzioneSchermo
		End Get
	End Property

    ''' <summary>
    ''' Risoluzione nuova
    ''' </summary>
	Public ReadOnly Property NewResolution() As Values.Risoluzione
		Get
			Return _newRisoluzioneSchermo
		End Get
	End Property
End Class

''' <summary>
''' Classe che gestisce la risoluzione del monitor principale
''' </summary>
Public Class Schermo
	''' <summary>
	''' Starts as the enum's zero value. The first detection therefore raises the event unless that
	''' value already matches.
	''' </summary>
	Private _risoluzioneSchermo As Values.Risoluzione

	' creates a new event delegate  
    Public Delegate Sub dlgChangedScreenResolution(ByVal sender As Object, ByVal args As ChangedScreenResolutionEventArgs)

	' fires when the screen resolution changes
	Public Event ChangedScreenResolution As dlgChangedScreenResolution


	''' <summary>
	''' Proprieta per accedere alle informazioni relative alla risoluzione dello schermo
	''' </summary>
	Public Property Schermo() As Values.Risoluzione
		Get
			Return _risoluzioneSchermo
		End Get
        Set(ByVal Value As Values.Risoluzione)
            _risoluzioneSchermo = Value
        End Set
	End Property

	''' <summary>
	''' Metodo che aggancia la risoluzione monitor corrente
	''' </summary>
	Public Sub getRisoluzioneSchermo()
		' Only 1024x768 and 800x600 are recognised. Any other size leaves the stored value
		' unchanged and raises nothing.
		If (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width = 1024 And System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 768) Then
			If (_risoluzioneSchermo <> Values.Risoluzione._1024x768) Then
				' Raised before the field is updated, so handlers reading Schermo still see the old
				' value. If a handler throws, the update below is skipped.
				RaiseEvent ChangedScreenResolution(Me, New ChangedScreenResolutionEventArgs(_risoluzioneSchermo, Values.Risoluzione._1024x768))
			End If
			_risoluzioneSchermo = Values.Risoluzione._1024x768

		ElseIf (System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width = 800 And System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height = 600) Then
			If (_risoluzioneSchermo <> Values.Risoluzione._800x600) Then
				RaiseEvent ChangedScreenResolution(Me, New ChangedScreenResolutionEventArgs(_risoluzioneSchermo, Values.Risoluzione._800x600))
			End If
			_risoluzioneSchermo = Values.Risoluzione._800x600
		End If
	End Sub

End Class
