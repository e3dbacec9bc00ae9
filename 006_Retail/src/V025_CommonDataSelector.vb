' Designer-side declarations for a Windows Form: the fields hold its buttons, labels and a timer,
' and Dispose releases the form's component container before the base form cleans up. The controls
' are declared WithEvents, so event handlers elsewhere in the class can bind to them through
' Handles clauses. The form also keeps its own name and message prefix as constants, plus
' references to an MDI container form and to a caller.
Imports ElriTor.GestioneRidimensionamentoForm
Imports ElriTor

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class V025_CommonDataSelector
    Inherits System.Windows.Forms.Form

    Private _CLSrescaleForm As ElriTor.GestioneRidimensionamentoForm

    ''' <summary>
    ''' With no access modifier, a class-level Const in VB is private.
    ''' </summary>
    Const NOMEFORM As String = "V025_CommonDataSelector"
    Private Const MSGPREFX As String = "XXXX"


    Private _contenitoreMDI As Form
    ''' <summary>
    ''' Typed as Object, so any caller can be stored, but using its members needs a cast or late
    ''' binding.
    ''' </summary>
    Private _chiamante As Object


#Region "Form & Controls"

    'Sovrascrive il Dispose per pulire la lista dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, not when called from the
        ' finalizer.
        If disposing Then
            ' The container may be Nothing if no designer component was ever added to it.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs in every case, releasing the window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesta da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach through Handles, and Friend exposes the control within the
    ''' assembly.
    ''' </summary>
    Friend WithEvents _btn3 As System.Windows.Forms.Button
    Friend WithEvents _btn4 As System.Windows.Forms.Button
    Friend WithEvents _btn5 As System.Windows.Forms.Button
    Friend WithEvents _btn6 As System.Windows.Forms.Button
    Friend WithEvents _btn7 As System.Windows.Forms.Button
    Friend WithEvents _btn8 As System.Windows.Forms.Button
    Friend WithEvents _lblLunedi As System.Windows.Forms.Label
    Friend WithEvents _lblDomenica As System.Windows.Forms.Label
    Friend WithEvents _lblSabato As System.Windows.Forms.Label
    Friend WithEvents _lblVenerdi As System.Windows.Forms.Label
    Friend WithEvents _lblGiovedi As System.Windows.Forms.Label
    Friend WithEvents _lblMercoledi As System.Windows.Forms.Label
    Friend WithEvents _lblMartedi As System.Windows.Forms.Label
    Friend WithEvents _btnMese6 As System.Windows.Forms.Button
    Friend WithEvents _btnMese5 As System.Windows.Forms.Button
    Friend WithEvents _btnMese3 As System.Windows.Forms.Button
    Friend WithEvents _btnMese4 As System.Windows.Forms.Button
    Friend WithEvents _btnMese12 As System.Windows.Forms.Button
    Friend WithEvents _btnMese7 As System.Windows.Forms.Button
    Friend WithEvents _btnMese8 As System.Windows.Forms.Button
    Friend WithEvents _btnMese11 As System.Windows.Forms.Button
    Friend WithEvents _btnMese9 As System.Windows.Forms.Button
    Friend WithEvents _btnMese10 As System.Windows.Forms.Button
    Friend WithEvents _btnMese2 As System.Windows.Forms.Button
    Friend WithEvents _btnMese1 As System.Windows.Forms.Button
    Friend WithEvents _btnAnno4 As System.Windows.Forms.Button
    Friend WithEvents _btnAnno2 As System.Windows.Forms.Button
    Friend WithEvents _btnAnno3 As System.Windows.Forms.Button
    Friend WithEvents _btnAnno1 As System.Windows.Forms.Button
    Friend WithEvents _btnNow As System.Windows.Forms.Button
    Friend WithEvents _btnSuccessivo As System.Windows.Forms.Button
    Friend WithEvents _btnPrecedente As System.Windows.Forms.Button
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can update these controls
    ''' directly.
    ''' </summary>
    Friend WithEvents _timAggiornaDataAttuale As System.Windows.Forms.Timer
    Friend WithEvents _bnConferma As System.Windows.Forms.Button
    Friend WithEvents _bnAnnulla As System.Windows.Forms.Button
    Friend WithEvents _lblGiornoSettimana As System.Windows.Forms.Label

#End Region

End Class
