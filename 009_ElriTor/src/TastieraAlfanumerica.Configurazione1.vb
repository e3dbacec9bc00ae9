' Writes the label text, brush and font size of every on-screen key of this keyboard control, for
' one Italian-style layout. Each of the 67 key fields, _Key_001 through _Key_067, gets exactly six
' properties: text, color and size for two label slots, Q1 and Q3. The one method takes its three
' sizes and two brushes from the caller and reads the _COL_LOCK field for the Lock indicator. The
' method only assigns properties, so calling it again with other sizes or brushes simply
' overwrites the previous layout.
Imports System.Threading
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Drawing
Imports ElriTor.FunctionLIB

Partial Public Class TastieraAlfanumerica
    Inherits System.Windows.Forms.UserControl

#Region "Configurazione"
    ''' <summary>
    ''' Brush for the "▬" mark in the second slot of the Lock key (_Key_030). CONFIGURAZIONE_1 reads
    ''' it at call time and does not assign it, so it must already hold the wanted brush when the
    ''' method runs.
    ''' </summary>
    Private _COL_LOCK As SolidBrush
    ''' <summary>
    ''' Fills both label slots of each key in one pass. Keys with two characters put the upper
    ''' character in Q1, using ColOFF and the small size SFS, and the base character in Q3, using
    ''' ColON and NFS. Keys with one label, such as letters and control keys, put the label in Q1
    ''' and leave Q3 empty, but still set Q3's brush and size. Every With block writes to a
    ''' different key, so the blocks can be reordered freely.
    ''' </summary>
    Private Sub CONFIGURAZIONE_1(ByVal SFS As Single, ByVal NarFs As Single, ByVal NFS As Single, ByVal ColOFF As SolidBrush, ByVal ColON As SolidBrush)
        'SFS Font piccolo, NarFs Font stretto, NFS Font grande, ColOFF ColoreOFF, ColOn ColoreON
        Try

#Region "ESCAPE - TAB - CANC - BACKSPACE"
            ' Control keys carry their whole label in Q1 at the large size. Q3 is cleared to an
            ' empty string, and its brush and size are still set so that both slots are always
            ' initialised.
            With _Key_001
                .Q1 = "Esc"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With

            ' _Key_015 uses the same "←" glyph as the arrow key _Key_065 further down. The two are
            ' separate fields and are set independently.
            With _Key_015
                .Q1 = "←"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With

            With _Key_016
                .Q1 = "Tab"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With

            ' Canc is the only key whose Q1 size is a fixed 8 rather than one of the parameters,
            ' so changing SFS, NarFs or NFS does not resize this label.
            With _Key_057
                .Q1 = "Canc"
                .Q1_Color = ColON
                .Q1_fontSize = 8
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
#End Region

#Region "segni speciali"
            ' From here on each key shows two characters. For example, _Key_003 gets "!" in Q1,
            ' drawn with ColOFF at SFS, and "1" in Q3, drawn with ColON at NFS. The base character
            ' is therefore drawn larger and in the "on" brush.
            With _Key_002
                .Q1 = "|"
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = "\"
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_003
                .Q1 = "!"
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = "1"
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_004
                ' Chr(34) is the double-quote character. Building it this way avoids writing an
                ' escaped quote inside a string literal.
                .Q1 = Chr(34)
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = "2"
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_005
                .Q1 = "£"
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = "3"
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_006
                .Q1 = "$"
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = "4"
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_007
                .Q1 = "%"
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = "5"
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_008
                .Q1 = "&"
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = "6"
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_009
                .Q1 = "/"
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = "7"
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_010
                .Q1 = "("
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = "8"
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_011
                .Q1 = ")"
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = "9"
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_012
                .Q1 = "="
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = "0"
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            ' The last two keys of the number row follow the same upper/base pattern but carry
            ' punctuation and an accented letter in place of digits.
            With _Key_013
                .Q1 = "?"
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = "'"
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_014
                .Q1 = "^"
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = "ì"
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With

#End Region

#Region "A-Z"
            ' Letter keys hold a single uppercase letter in Q1 with ColON at NFS, and an empty Q3,
            ' like the control keys.
            With _Key_017
                .Q1 = "Q"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_018
                .Q1 = "W"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_019
                .Q1 = "E"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_020
                .Q1 = "R"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_021
                .Q1 = "T"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_022
                .Q1 = "Y"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_023
                .Q1 = "U"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_024
                .Q1 = "I"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_025
                .Q1 = "O"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_026
                .Q1 = "P"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            ' Accented and punctuation keys mixed into the letter rows go back to the
            ' two-character pattern. Here "é" is the small ColOFF upper label and "è" is the large
            ' ColON base label.
            With _Key_027
                .Q1 = "é"
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = "è"
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_028
                .Q1 = "*"
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = "+"
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            ' Enter is a single-label key, so it uses the same settings as the letter keys.
            With _Key_029
                .Q1 = "Enter"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            ' Lock is the only key whose Q3 takes a brush from a field instead of from ColOFF or
            ' ColON. If _COL_LOCK is changed and this method runs again, the "▬" mark is redrawn
            ' with the new brush.
            With _Key_030
                .Q1 = "Lock"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = "▬"
                .Q3_Color = _COL_LOCK
                .Q3_fontSize = NFS
            End With
            With _Key_031
                .Q1 = "A"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_032 'S
                .Q1 = "S"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_033
                .Q1 = "D"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_034
                .Q1 = "F"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_035
                .Q1 = "G"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_036
                .Q1 = "H"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_037
                .Q1 = "J"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_038
                .Q1 = "K"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_039
                .Q1 = "L"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            ' The three keys from here on pair a symbol or cedilla with an accented vowel
            ' ("ç"/"ò", "°"/"à", "§"/"ù"), again with the upper label in Q1 and the base label in
            ' Q3.
            With _Key_040
                .Q1 = "ç"
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = "ò"
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_041
                .Q1 = "°"
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = "à"
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_042
                .Q1 = "§"
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = "ù"
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            ' _Key_043 and _Key_055 are both labelled "▲" with identical settings. Code that tells
            ' them apart has to use the field, not the label text.
            With _Key_043
                .Q1 = "▲"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            ' On this key the base label is "<" and the upper label is ">", following the same
            ' two-slot order as the keys above.
            With _Key_044
                .Q1 = ">"
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = "<"
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With

            With _Key_045
                .Q1 = "Z"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_046
                .Q1 = "X"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_047
                .Q1 = "C"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_048
                .Q1 = "V"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_049
                .Q1 = "B"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_050
                .Q1 = "N"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_051
                .Q1 = "M"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            ' The punctuation keys of the bottom row use the two-character pattern: ";" over ",",
            ' ":" over ".", and "_" over "-".
            With _Key_052
                .Q1 = ";"
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = ","
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_053
                .Q1 = ":"
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = "."
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_054
                .Q1 = "_"
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = "-"
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_055
                .Q1 = "▲"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With

#End Region

#Region "CTRL - WIN - ALT"
            ' In this row, Ctrl keeps the large size NFS, while Win, Alt and AltGr use the narrow
            ' size NarFs for Q1. Q3 is empty on all of them and still sized with NFS.
            With _Key_058
                .Q1 = "Ctrl"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_059
                .Q1 = "Win"
                .Q1_Color = ColON
                .Q1_fontSize = NarFs
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_060
                .Q1 = "Alt"
                .Q1_Color = ColON
                .Q1_fontSize = NarFs
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            ' _Key_061 gets empty text in both slots. Its brushes and sizes are still set, so
            ' drawing code finds every property assigned, even though nothing is printed.
            With _Key_061
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_062
                .Q1 = "AltGr"
                .Q1_Color = ColON
                .Q1_fontSize = NarFs
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_063
                .Q1 = "Win"
                .Q1_Color = ColON
                .Q1_fontSize = NarFs
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_064
                .Q1 = "Ctrl"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
#End Region


#Region "FRECCE"
            ' The four arrow keys are set in the order 067, 056, 066, 065 rather than by number.
            ' This has no effect, because each block touches only its own key.
            With _Key_067
                .Q1 = "→"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With

            With _Key_056
                .Q1 = "↑"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With

            With _Key_066
                .Q1 = "↓"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With

            With _Key_065
                .Q1 = "←"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
#End Region
        Catch ex As Exception
            ' Any exception, for example a NullReferenceException from a key field that is still
            ' Nothing, is passed back to the caller. Keys handled before the failing one keep
            ' their new labels, and the remaining keys keep whatever they held before.
            Throw ex
        End Try

    End Sub

#End Region

End Class
