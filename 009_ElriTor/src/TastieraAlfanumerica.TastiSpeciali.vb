Partial Public Class TastieraAlfanumerica
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Core of the keyboard: construction, the two events, the modifier state and the keys that are
    ''' not characters. _MODE is the sum of Lock = 1, Shift = 2 and AltGr = 4, the order in which
    ''' the character handlers and the layouts CONFIGURAZIONE_n read it.
    ''' </summary>
    Friend WithEvents _pcbGHOST As System.Windows.Forms.PictureBox

    Public Event KeyClick As KeyClickEventHandler
    Public Event SpecialKeyClick As SpecialKeyClickEventHandler

    Private _LOCK_IS_PRESS As Boolean = False
    Private _SHIFT_IS_PRESS As Boolean = False
    Private _ALTGR_IS_PRESS As Boolean = False

    'SFS Font piccolo, NarFs Font stretto, NFS Font grande
    Private Const _SFS As Single = 9
    Private Const _NarFs As Single = 8
    Private Const _NFS As Single = 12
    Private _COL_OFF As SolidBrush = Brushes.Silver
    Private _COL_ON As SolidBrush = Brushes.White

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        _COL_LOCK = Brushes.Lime
        _COL_LOCK_OFF = Brushes.Gray
        _COL_ACTIVE = Brushes.Lime
        SCANNING(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Computes _MODE from the modifiers and shows the labels of that layout. Layout 4 (AltGr
    ''' alone) types what layout 5 types, so it shows layout 5 with the Lock marker off.
    ''' </summary>
    Private Sub SCANNING(ByVal sender As Object, ByVal e As EventArgs)
        _MODE = If(_LOCK_IS_PRESS, 1, 0) + If(_SHIFT_IS_PRESS, 2, 0) + If(_ALTGR_IS_PRESS, 4, 0)
        Select Case _MODE
            Case 0 : CONFIGURAZIONE_0(_SFS, _NarFs, _NFS, _COL_OFF, _COL_ON)
            Case 1 : CONFIGURAZIONE_1(_SFS, _NarFs, _NFS, _COL_OFF, _COL_ON)
            Case 2 : CONFIGURAZIONE_2(_SFS, _NarFs, _NFS, _COL_OFF, _COL_ON)
            Case 3 : CONFIGURAZIONE_3(_SFS, _NarFs, _NFS, _COL_OFF, _COL_ON)
            Case 4
                CONFIGURAZIONE_5(_SFS, _NarFs, _NFS, _COL_OFF, _COL_ON)
                _Key_030.Q3_Color = _COL_LOCK_OFF
            Case 5 : CONFIGURAZIONE_5(_SFS, _NarFs, _NFS, _COL_OFF, _COL_ON)
            Case 6 : CONFIGURAZIONE_6(_SFS, _NarFs, _NFS, _COL_OFF, _COL_ON)
            Case 7 : CONFIGURAZIONE_7(_SFS, _NarFs, _NFS, _COL_OFF, _COL_ON)
        End Select
        Me.Invalidate(True)
    End Sub

    ''' <summary>
    ''' A key with no character in the current layout sends nothing.
    ''' </summary>
    Private Sub RaiseEventKeyClick(ByVal stringa As String)
        If stringa <> "" Then RaiseEvent KeyClick(stringa)
    End Sub

    ''' <summary>
    ''' Raises the key, then releases Shift and AltGr like the character keys do.
    ''' </summary>
    Private Sub TastoSpeciale(ByVal sender As Object, ByVal tasto As SPECIAL_KEYS)
        RaiseEvent SpecialKeyClick(tasto)
        If Not IsNothing(sender) Then RilasciaSHIFTALTGR()
    End Sub

#Region "Modificatori"

    'Lock
    Private Sub _Key_030_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Key_030.Click, _Key_030.DoubleClick
        _LOCK_IS_PRESS = Not _LOCK_IS_PRESS
        SCANNING(Nothing, Nothing)
        If Not IsNothing(sender) Then RaiseEvent SpecialKeyClick(SPECIAL_KEYS.CAPSLOCK)
    End Sub

    ''' <summary>
    ''' Shift (both ▲ keys) and AltGr toggle; called with sender Nothing (RilasciaSHIFTALTGR) they
    ''' only change the state and leave SCANNING to the caller.
    ''' </summary>
    Private Sub _Key_043_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Key_043.Click, _Key_043.DoubleClick, _Key_055.Click, _Key_055.DoubleClick
        _SHIFT_IS_PRESS = Not _SHIFT_IS_PRESS
        If Not IsNothing(sender) Then
            SCANNING(Nothing, Nothing)
            RaiseEvent SpecialKeyClick(If(sender Is _Key_055, SPECIAL_KEYS.SHIFTDX, SPECIAL_KEYS.SHIFTSX))
        End If
    End Sub

    Private Sub _Key_062_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Key_062.Click, _Key_062.DoubleClick
        _ALTGR_IS_PRESS = Not _ALTGR_IS_PRESS
        If Not IsNothing(sender) Then
            SCANNING(Nothing, Nothing)
            RaiseEvent SpecialKeyClick(SPECIAL_KEYS.ALTGR)
        End If
    End Sub

#End Region

#Region "Tasti speciali"

    Private Sub _Key_001_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Key_001.Click, _Key_001.DoubleClick
        TastoSpeciale(sender, SPECIAL_KEYS.ESC)
    End Sub

    Private Sub _Key_016_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Key_016.Click, _Key_016.DoubleClick
        TastoSpeciale(sender, If(_SHIFT_IS_PRESS, SPECIAL_KEYS.TABBACK, SPECIAL_KEYS.TAB))
    End Sub

    Private Sub _Key_015_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Key_015.Click, _Key_015.DoubleClick
        TastoSpeciale(sender, SPECIAL_KEYS.BACKSPACE)
    End Sub

    Private Sub _Key_029_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Key_029.Click, _Key_029.DoubleClick
        TastoSpeciale(sender, SPECIAL_KEYS.ENTER)
    End Sub

    Private Sub _Key_057_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Key_057.Click, _Key_057.DoubleClick
        TastoSpeciale(sender, SPECIAL_KEYS.CANC)
    End Sub

    Private Sub _Key_056_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Key_056.Click, _Key_056.DoubleClick
        TastoSpeciale(sender, SPECIAL_KEYS.UP)
    End Sub

    Private Sub _Key_065_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Key_065.Click, _Key_065.DoubleClick
        TastoSpeciale(sender, SPECIAL_KEYS.LEFT)
    End Sub

    Private Sub _Key_066_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Key_066.Click, _Key_066.DoubleClick
        TastoSpeciale(sender, SPECIAL_KEYS.DOWN)
    End Sub

    Private Sub _Key_067_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Key_067.Click, _Key_067.DoubleClick
        TastoSpeciale(sender, SPECIAL_KEYS.RIGHT)
    End Sub

    Private Sub _Key_058_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Key_058.Click, _Key_058.DoubleClick
        TastoSpeciale(sender, SPECIAL_KEYS.CTRLSX)
    End Sub

    Private Sub _Key_064_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Key_064.Click, _Key_064.DoubleClick
        TastoSpeciale(sender, SPECIAL_KEYS.CTRLDX)
    End Sub

    Private Sub _Key_059_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Key_059.Click, _Key_059.DoubleClick
        TastoSpeciale(sender, SPECIAL_KEYS.WINDOWSSX)
    End Sub

    Private Sub _Key_063_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Key_063.Click, _Key_063.DoubleClick
        TastoSpeciale(sender, SPECIAL_KEYS.WINDOWSDX)
    End Sub

    Private Sub _Key_060_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Key_060.Click, _Key_060.DoubleClick
        TastoSpeciale(sender, SPECIAL_KEYS.ALT)
    End Sub

#End Region

#Region "Tasti carattere senza gestore"

    'spazio
    Private Sub _Key_061_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Key_061.Click, _Key_061.DoubleClick
        RaiseEventKeyClick(" ")
        If Not IsNothing(sender) Then RilasciaSHIFTALTGR()
    End Sub

    ''' <summary>
    ''' ". :" and "- _": the base character in modes 0 and 1, the shifted one in 2 and 3, none
    ''' with AltGr, as _Key_052.
    ''' </summary>
    Private Sub _Key_053_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Key_053.Click, _Key_053.DoubleClick
        RaiseEventKeyClick(If(_MODE < 2, ".", If(_MODE < 4, ":", "")))
        If Not IsNothing(sender) Then RilasciaSHIFTALTGR()
    End Sub

    Private Sub _Key_054_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Key_054.Click, _Key_054.DoubleClick
        RaiseEventKeyClick(If(_MODE < 2, "-", If(_MODE < 4, "_", "")))
        If Not IsNothing(sender) Then RilasciaSHIFTALTGR()
    End Sub

#End Region

End Class
