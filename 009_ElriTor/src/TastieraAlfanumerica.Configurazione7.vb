' Sets up one layout of the TastieraAlfanumerica key captions and emits characters for the
' number-row keys. CONFIGURAZIONE_7 gives each of the 67 key controls, _Key_001 to _Key_067, a Q1
' and a Q3 string, brush and font size, using the sizes and two brushes its caller passes plus the
' _COL_LOCK and _COL_ACTIVE fields. The handlers for keys 002 to 012 pick a character from the
' shared _MODE field and pass it to RaiseEventKeyClick. When a real event fires them (non-Nothing
' sender), they then call RilasciaSHIFTALTGR. That method checks _SHIFT_IS_PRESS and
' _ALTGR_IS_PRESS, fires the key 043 and key 062 handlers for whichever flag is set, then runs
' SCANNING once.
Imports System.Drawing.Drawing2D
Partial Public Class TastieraAlfanumerica
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Writes captions only and attaches no behaviour: the handlers below choose characters from
    ''' _MODE, not from these strings. Three sizes are used: SFS goes only with ColOFF on blank Q1
    ''' slots, NFS is the default, and NarFs is used for Win, Alt and AltGr. The brushes are passed
    ''' in, so this method neither creates nor disposes them.
    ''' </summary>
    Private Sub CONFIGURAZIONE_7(ByVal SFS As Single, ByVal NarFs As Single, ByVal NFS As Single, _
                                 ByVal ColOFF As SolidBrush, ByVal ColON As SolidBrush) 'per tasti specifici
        ' Every step is a plain property write with no rollback. If a setter throws partway
        ' through, keys already handled keep their new values, the rest keep their old ones, and
        ' the exception reaches the caller.
        Try

#Region "RIGA 1"

            ' Every Q3 in this method gets ColON at NFS, except key 030, whose Q3 brush is
            ' _COL_LOCK. Apart from that key, all Q3 strings are empty, so the Q3 lines mostly
            ' reset earlier values.
            With Me._Key_001
                .Q1 = "Esc"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            ' Keys 002 through 014 all follow this pattern: empty Q1 drawn with ColOFF at SFS. The
            ' Q1 caption does not drive output: key 002's handler below still emits "\" in modes 0
            ' and 1 and "|" in modes 2 and 3.
            With Me._Key_002
                .Q1 = ""
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_003
                .Q1 = ""
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_004
                .Q1 = ""
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_005
                .Q1 = ""
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_006
                .Q1 = ""
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_007
                .Q1 = ""
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_008
                .Q1 = ""
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_009
                .Q1 = ""
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_010
                .Q1 = ""
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_011
                .Q1 = ""
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_012
                .Q1 = ""
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_013
                .Q1 = ""
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_014
                .Q1 = ""
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            ' Key 015 breaks the row-1 pattern and returns to ColON at NFS with a "←" caption. Key
            ' 065 reuses the same glyph, so the glyph alone does not identify a key.
            With Me._Key_015
                .Q1 = "←"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With

#End Region

#Region "RIGA 2"

            ' Row 2 starts with Tab. Keys 017 to 026 below are blank but stay on ColON and NFS,
            ' unlike the dimmed ColOFF/SFS blanks of row 1.
            With Me._Key_016
                .Q1 = "Tab"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            ' In row 2 only keys 016, 027, 028 and 029 get a Q1 caption; the ten keys from here to
            ' key 026 keep an empty Q1 with normal styling.
            With Me._Key_017
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_018
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_019
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_020
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_021
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_022
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_023
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_024
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_025
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_026
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_027
                ' Keys 027 and 028 carry the brace captions "{" and "}", the only bracket captions
                ' in this layout.
                .Q1 = "{"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_028
                .Q1 = "}"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_029
                ' Enter closes row 2 with the default ColON/NFS styling.
                .Q1 = "Enter"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With

#End Region

#Region "RIGA 3"

            ' Key 030 is the only key with a non-empty Q3 ("▬") and the only Q3 not drawn with
            ' ColON. _COL_LOCK is read at call time, so to change the indicator colour the field
            ' must be updated and this method run again.
            With Me._Key_030
                .Q1 = "Lock"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = "▬"
                ' Q1 "Lock" stays ColON; only the Q3 marker uses the lock brush.
                .Q3_Color = _COL_LOCK
                .Q3_fontSize = NFS
            End With
            ' Keys 031 to 041 make up the rest of row 3. All of them are blank Q1 with ColON at
            ' NFS, the same as the row-2 blanks.
            With Me._Key_031
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_032
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_033
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_034
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_035
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_036
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_037
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_038
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_039
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_040
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_041
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With

#End Region

#Region "RIGA 4"

            ' Row 4 mixes both blank styles: keys 042, 044, 052, 053 and 054 are dimmed
            ' (ColOFF/SFS), while keys 045 to 051 are blank at ColON/NFS.
            With Me._Key_042
                .Q1 = ""
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            ' Both "▲" keys, 043 and 055, are drawn with _COL_ACTIVE instead of ColON. Key 043's
            ' handler is the one RilasciaSHIFTALTGR fires when _SHIFT_IS_PRESS is set.
            With Me._Key_043
                .Q1 = "▲"
                .Q1_Color = _COL_ACTIVE
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_044
                .Q1 = ""
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_045
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_046
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_047
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_048
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_049
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_050
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_051
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_052
                .Q1 = ""
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_053
                .Q1 = ""
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_054
                .Q1 = ""
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            ' Second "▲" key, with the same _COL_ACTIVE brush and NFS size as key 043.
            ' RilasciaSHIFTALTGR does not fire this key's handler.
            With Me._Key_055
                .Q1 = "▲"
                .Q1_Color = _COL_ACTIVE
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            ' Key 056 is the up arrow. Together with keys 065 to 067 in row 5 it completes the
            ' four arrow captions.
            With Me._Key_056
                .Q1 = "↑"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_057
                .Q1 = "Canc"
                .Q1_Color = ColON
                ' The size is the literal 8, not one of the parameters, so this caption does not
                ' follow the caller's scaling. For example, with NFS = 12 and NarFs = 10, "Canc"
                ' is still drawn at 8.
                .Q1_fontSize = 8
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With

#End Region

#Region "RIGA 5"

            ' Row 5 starts with Ctrl at NFS. Both Ctrl keys, 058 and 064, stay at NFS, while the
            ' Win, Alt and AltGr captions use NarFs.
            With Me._Key_058
                .Q1 = "Ctrl"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_059
                .Q1 = "Win"
                .Q1_Color = ColON
                ' NarFs applies to exactly four captions: Win (059), Alt (060), AltGr (062) and
                ' Win (063).
                .Q1_fontSize = NarFs
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_060
                .Q1 = "Alt"
                .Q1_Color = ColON
                .Q1_fontSize = NarFs
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            ' Key 061 is the only blank in row 5 and keeps ColON at NFS.
            With Me._Key_061
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_062
                .Q1 = "AltGr"
                ' AltGr is drawn with _COL_ACTIVE. Its handler, _Key_062_Click, is the one
                ' RilasciaSHIFTALTGR fires when _ALTGR_IS_PRESS is set.
                .Q1_Color = _COL_ACTIVE
                .Q1_fontSize = NarFs
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_063
                .Q1 = "Win"
                .Q1_Color = ColON
                .Q1_fontSize = NarFs
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_064
                .Q1 = "Ctrl"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            ' Keys 065, 066 and 067 carry left, down and right arrows at ColON/NFS. Only captions
            ' are set here; no keyboard keys are mapped.
            With Me._Key_065
                .Q1 = "←"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_066
                .Q1 = "↓"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With Me._Key_067
                .Q1 = "→"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With


#End Region
        Catch ex As Exception
            ' Rethrows the error to the caller with nothing logged or reverted, so any caption
            ' writes done before the failure remain in place.
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Releases the two modifier states after a character key is handled, so each modifier applies
    ''' to one character. It only reads the flags; it changes state only by firing the key 043 and
    ''' key 062 handlers and then SCANNING.
    ''' </summary>
    Private Sub RilasciaSHIFTALTGR()
        Try

            ' If neither flag is set, the method does nothing, and SCANNING is not called either.
            If _SHIFT_IS_PRESS Or _ALTGR_IS_PRESS Then

                ' Passes Nothing as the sender. In the handlers of this file a Nothing sender
                ' skips the call back into RilasciaSHIFTALTGR, so this chain does not re-enter the
                ' method through that route.
                If _SHIFT_IS_PRESS Then _Key_043_Click(Nothing, Nothing)
                ' _ALTGR_IS_PRESS is read after the key 043 handler has run, so any change that
                ' handler makes to the flag is already visible here.
                If _ALTGR_IS_PRESS Then _Key_062_Click(Nothing, Nothing)
                ' SCANNING runs once, after both possible releases. It is reached only when at
                ' least one flag was set on entry.
                SCANNING(Nothing, Nothing)
            End If
        Catch ex As Exception
            ' Exceptions from the handlers or SCANNING reach the caller, which here is a key
            ' handler that has already raised its character.
            Throw ex
        End Try
    End Sub

#Region "RIGA 1"

    ''' <summary>
    ''' Handles both Click and DoubleClick. A fast second tap raises DoubleClick rather than a
    ''' second Click, so without it the second character would be lost. Modes 0 and 1 emit "\",
    ''' modes 2 and 3 emit "|", and all other modes emit "".
    ''' </summary>
    Private Sub _Key_002_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Key_002.Click, _Key_002.DoubleClick
        Try
            Dim ch As String = ""

            ' No Case Else: any _MODE outside 0 to 7 leaves ch as "", the same as modes 4 to 7.
            Select Case _MODE
                Case 0 'minuscolo
                    ch = "\"
                Case 1 'minuscolo
                    ch = "\"
                Case 2 'maiuscolo
                    ch = "|"
                Case 3 'maiuscolo
                    ch = "|"
                ' Modes 4 to 7 give this key no character. The empty string is still passed to
                ' RaiseEventKeyClick, so receivers must accept "".
                Case 4 'alfa ortografico 
                    ch = ""
                Case 5 'alfa grafico 
                    ch = ""
                Case 6 'numerico 
                    ch = ""
                Case 7 'speciale 
                    ch = ""
            End Select

            ' The event is raised with the character chosen under the current modifiers before
            ' they are released. For example, with _MODE 2 this sends "|", then the release runs.
            RaiseEventKeyClick(ch)
            ' Skipped when sender is Nothing, which lets code call a handler to emit a character
            ' without clearing shift or AltGr.
            If Not IsNothing(sender) Then RilasciaSHIFTALTGR()
        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    ''' <summary>
    ''' Key 003 gives "1" in modes 0 and 1 and "!" in modes 2 and 3. The other modes give "", with
    ''' the same raise-then-release order as key 002.
    ''' </summary>
    Private Sub _Key_003_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Key_003.Click, _Key_003.DoubleClick
        Try
            Dim ch As String = ""

            ' Example: with _MODE = 3, Case 3 sets ch to "!", and that string goes to
            ' RaiseEventKeyClick.
            Select Case _MODE
                Case 0 'minuscolo
                    ch = "1"
                Case 1 'minuscolo
                    ch = "1"
                Case 2 'maiuscolo
                    ch = "!"
                Case 3 'maiuscolo
                    ch = "!"
                Case 4 'alfa ortografico 
                    ch = ""
                Case 5 'alfa grafico 
                    ch = ""
                Case 6 'numerico 
                    ch = ""
                Case 7 'speciale 
                    ch = ""
            End Select

            RaiseEventKeyClick(ch)
            If Not IsNothing(sender) Then RilasciaSHIFTALTGR()
        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    ''' <summary>
    ''' Key 004 gives "2" in modes 0 and 1 and a double quote in modes 2 and 3.
    ''' </summary>
    Private Sub _Key_004_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Key_004.Click, _Key_004.DoubleClick
        Try
            Dim ch As String = ""

            Select Case _MODE
                Case 0 'minuscolo
                    ch = "2"
                Case 1 'minuscolo
                    ch = "2"
                Case 2 'maiuscolo
                    ' The VB literal of four quote marks is a one-character string holding a
                    ' single double quote.
                    ch = """"
                Case 3 'maiuscolo
                    ch = """"
                Case 4 'alfa ortografico 
                    ch = ""
                Case 5 'alfa grafico 
                    ch = ""
                Case 6 'numerico 
                    ch = ""
                Case 7 'speciale 
                    ch = ""
            End Select

            RaiseEventKeyClick(ch)
            If Not IsNothing(sender) Then RilasciaSHIFTALTGR()
        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    ''' <summary>
    ''' Key 005 gives "3" unshifted and "£" in modes 2 and 3. "£" is outside ASCII, so receivers
    ''' must handle non-ASCII strings.
    ''' </summary>
    Private Sub _Key_005_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Key_005.Click, _Key_005.DoubleClick
        Try
            Dim ch As String = ""

            Select Case _MODE
                Case 0 'minuscolo
                    ch = "3"
                Case 1 'minuscolo
                    ch = "3"
                Case 2 'maiuscolo
                    ch = "£"
                Case 3 'maiuscolo
                    ch = "£"
                Case 4 'alfa ortografico 
                    ch = ""
                Case 5 'alfa grafico 
                    ch = ""
                Case 6 'numerico 
                    ch = ""
                Case 7 'speciale 
                    ch = ""
            End Select

            RaiseEventKeyClick(ch)
            If Not IsNothing(sender) Then RilasciaSHIFTALTGR()
        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    ''' <summary>
    ''' Key 006 gives "4", or "$" in modes 2 and 3. Modes 0/1 and 2/3 always give the same result
    ''' here, as in every handler in this file.
    ''' </summary>
    Private Sub _Key_006_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Key_006.Click, _Key_006.DoubleClick
        Try
            Dim ch As String = ""

            Select Case _MODE
                Case 0 'minuscolo
                    ch = "4"
                Case 1 'minuscolo
                    ch = "4"
                Case 2 'maiuscolo
                    ch = "$"
                Case 3 'maiuscolo
                    ch = "$"
                Case 4 'alfa ortografico 
                    ch = ""
                Case 5 'alfa grafico 
                    ch = ""
                Case 6 'numerico 
                    ch = ""
                Case 7 'speciale 
                    ch = ""
            End Select

            RaiseEventKeyClick(ch)
            If Not IsNothing(sender) Then RilasciaSHIFTALTGR()
        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    ''' <summary>
    ''' Key 007 gives "5", or "%" in modes 2 and 3. For example, _MODE 1 yields "5" and _MODE 6
    ''' yields "".
    ''' </summary>
    Private Sub _Key_007_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Key_007.Click, _Key_007.DoubleClick
        Try
            Dim ch As String = ""

            Select Case _MODE
                Case 0 'minuscolo
                    ch = "5"
                Case 1 'minuscolo
                    ch = "5"
                Case 2 'maiuscolo
                    ch = "%"
                Case 3 'maiuscolo
                    ch = "%"
                Case 4 'alfa ortografico 
                    ch = ""
                Case 5 'alfa grafico 
                    ch = ""
                Case 6 'numerico 
                    ch = ""
                Case 7 'speciale 
                    ch = ""
            End Select

            RaiseEventKeyClick(ch)
            If Not IsNothing(sender) Then RilasciaSHIFTALTGR()
        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    ''' <summary>
    ''' Key 008 gives "6", or "&amp;" in modes 2 and 3. The ampersand is passed on as a plain
    ''' one-character string.
    ''' </summary>
    Private Sub _Key_008_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Key_008.Click, _Key_008.DoubleClick
        Try
            Dim ch As String = ""

            Select Case _MODE
                Case 0 'minuscolo
                    ch = "6"
                Case 1 'minuscolo
                    ch = "6"
                Case 2 'maiuscolo
                    ch = "&"
                Case 3 'maiuscolo
                    ch = "&"
                Case 4 'alfa ortografico 
                    ch = ""
                Case 5 'alfa grafico 
                    ch = ""
                Case 6 'numerico 
                    ch = ""
                Case 7 'speciale 
                    ch = ""
            End Select

            RaiseEventKeyClick(ch)
            If Not IsNothing(sender) Then RilasciaSHIFTALTGR()
        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    ''' <summary>
    ''' Key 009 gives "7", or "/" in modes 2 and 3. The slash sits on the 7 key here, not on a key
    ''' of its own.
    ''' </summary>
    Private Sub _Key_009_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Key_009.Click, _Key_009.DoubleClick
        Try
            Dim ch As String = ""

            Select Case _MODE
                Case 0 'minuscolo
                    ch = "7"
                Case 1 'minuscolo
                    ch = "7"
                Case 2 'maiuscolo
                    ch = "/"
                Case 3 'maiuscolo
                    ch = "/"
                Case 4 'alfa ortografico 
                    ch = ""
                Case 5 'alfa grafico 
                    ch = ""
                Case 6 'numerico 
                    ch = ""
                Case 7 'speciale 
                    ch = ""
            End Select

            RaiseEventKeyClick(ch)
            If Not IsNothing(sender) Then RilasciaSHIFTALTGR()
        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    ''' <summary>
    ''' Key 010 gives "8", or "(" in modes 2 and 3. Key 011 supplies the matching ")".
    ''' </summary>
    Private Sub _Key_010_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Key_010.Click, _Key_010.DoubleClick
        Try
            Dim ch As String = ""

            Select Case _MODE
                Case 0 'minuscolo
                    ch = "8"
                Case 1 'minuscolo
                    ch = "8"
                Case 2 'maiuscolo
                    ch = "("
                Case 3 'maiuscolo
                    ch = "("
                Case 4 'alfa ortografico 
                    ch = ""
                Case 5 'alfa grafico 
                    ch = ""
                Case 6 'numerico 
                    ch = ""
                Case 7 'speciale 
                    ch = ""
            End Select

            RaiseEventKeyClick(ch)
            If Not IsNothing(sender) Then RilasciaSHIFTALTGR()
        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    ''' <summary>
    ''' Key 011 gives "9", or ")" in modes 2 and 3, the same pattern as key 010.
    ''' </summary>
    Private Sub _Key_011_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Key_011.Click, _Key_011.DoubleClick
        Try
            Dim ch As String = ""

            Select Case _MODE
                Case 0 'minuscolo
                    ch = "9"
                Case 1 'minuscolo
                    ch = "9"
                Case 2 'maiuscolo
                    ch = ")"
                Case 3 'maiuscolo
                    ch = ")"
                Case 4 'alfa ortografico 
                    ch = ""
                Case 5 'alfa grafico 
                    ch = ""
                Case 6 'numerico 
                    ch = ""
                Case 7 'speciale 
                    ch = ""
            End Select

            RaiseEventKeyClick(ch)
            If Not IsNothing(sender) Then RilasciaSHIFTALTGR()
        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    ''' <summary>
    ''' Key 012 gives "0", or "=" in modes 2 and 3. Keys 013 and 014 also have blank ColOFF captions
    ''' in this layout, but they have no handler here.
    ''' </summary>
    Private Sub _Key_012_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _Key_012.Click, _Key_012.DoubleClick
        Try
            Dim ch As String = ""

            ' Example: with _MODE = 0, ch becomes "0" and is raised. If a real click triggered the
            ' handler, a set shift or AltGr flag is then released.
            Select Case _MODE
                Case 0 'minuscolo
                    ch = "0"
                Case 1 'minuscolo
                    ch = "0"
                Case 2 'maiuscolo
                    ch = "="
                Case 3 'maiuscolo
                    ch = "="
                Case 4 'alfa ortografico 
                    ch = ""
                Case 5 'alfa grafico 
                    ch = ""
                Case 6 'numerico 
                    ch = ""
                Case 7 'speciale 
                    ch = ""
            End Select

            RaiseEventKeyClick(ch)
            If Not IsNothing(sender) Then RilasciaSHIFTALTGR()
        Catch ex As Exception
            Throw ex
        End Try

    End Sub
#End Region

End Class
