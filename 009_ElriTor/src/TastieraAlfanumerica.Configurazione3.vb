' Fills in the text, brush and font size of the Q1 and Q3 slots of all 67 key fields (_Key_001 to
' _Key_067) of this keyboard control, for one layout. The work is done in CONFIGURAZIONE_3, which
' takes three font sizes and two brushes from its caller and copies them onto the keys. The
' numeric and punctuation keys get a second symbol in Q3, drawn with ColOFF and SFS, while every
' other key leaves Q3 empty. Two keys use class fields rather than parameters: the Lock key and
' the two ▲ keys. So _COL_LOCK and _COL_ACTIVE must be set before this method runs, because their
' values are read at call time. The method only writes to the key fields and never reads them
' back, so calling it again simply overwrites the previous layout.
Partial Public Class TastieraAlfanumerica
    Inherits System.Windows.Forms.UserControl

#Region "Configurazione"

    ''' <summary>
    ''' Writes the labels, brushes and font sizes of this layout onto every key, going row by row
    ''' from _Key_001 to _Key_067. NFS is the default size for Q1 and for empty Q3 slots, SFS is the
    ''' size of every non-empty Q3 symbol except Lock's, and NarFs is used only for Win, Alt and
    ''' AltGr. For example, with NFS = 10 and SFS = 7, _Key_003 shows "!" in Q1 at 10 with ColON and
    ''' "1" in Q3 at 7 with ColOFF.
    ''' </summary>
    Private Sub CONFIGURAZIONE_3(ByVal SFS As Single, _
                                 ByVal NarFs As Single, _
                                 ByVal NFS As Single, _
                                 ByVal ColOFF As Drawing.SolidBrush, _
                                 ByVal ColON As Drawing.SolidBrush)
        ' Any exception raised while assigning a key property is caught and thrown again, so a
        ' failure stops the setup partway and reaches the caller; keys already assigned keep their
        ' new values.
        Try
            ' Single-label keys such as Esc set Q3 to an empty string, but still give it ColON and
            ' NFS so that no Q3 property keeps a value from an earlier layout.
            With _Key_001
                .Q1 = "Esc"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            ' _Key_002 to _Key_014 form the number row: Q1 holds the symbol and Q3 holds the digit
            ' or base character, always with ColOFF and SFS.
            With _Key_002
                .Q1 = "|"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = "\"
                .Q3_Color = ColOFF
                .Q3_fontSize = SFS
            End With
            With _Key_003
                .Q1 = "!"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = "1"
                .Q3_Color = ColOFF
                .Q3_fontSize = SFS
            End With
            With _Key_004
                ' Inside a Visual Basic string a doubled quote is one quote character, so Q1 here
                ' is the single character ".
                .Q1 = """"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = "2"
                .Q3_Color = ColOFF
                .Q3_fontSize = SFS
            End With
            With _Key_005
                .Q1 = "£"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = "3"
                .Q3_Color = ColOFF
                .Q3_fontSize = SFS
            End With
            With _Key_006
                .Q1 = "$"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = "4"
                .Q3_Color = ColOFF
                .Q3_fontSize = SFS
            End With
            With _Key_007
                .Q1 = "%"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = "5"
                .Q3_Color = ColOFF
                .Q3_fontSize = SFS
            End With
            With _Key_008
                .Q1 = "&"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = "6"
                .Q3_Color = ColOFF
                .Q3_fontSize = SFS
            End With
            With _Key_009
                .Q1 = "/"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = "7"
                .Q3_Color = ColOFF
                .Q3_fontSize = SFS
            End With
            With _Key_010
                .Q1 = "("
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = "8"
                .Q3_Color = ColOFF
                .Q3_fontSize = SFS
            End With
            With _Key_011
                .Q1 = ")"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = "9"
                .Q3_Color = ColOFF
                .Q3_fontSize = SFS
            End With
            With _Key_012
                .Q1 = "="
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = "0"
                .Q3_Color = ColOFF
                .Q3_fontSize = SFS
            End With
            With _Key_013
                .Q1 = "?"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = "'"
                .Q3_Color = ColOFF
                .Q3_fontSize = SFS
            End With
            ' _Key_014 closes the number row with "^" over "ì", following the same ColOFF/SFS rule
            ' for Q3 as the digit keys.
            With _Key_014
                .Q1 = "^"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = "ì"
                .Q3_Color = ColOFF
                .Q3_fontSize = SFS
            End With
            ' The "←" label is used both here and on _Key_065; only the field number tells the two
            ' apart, so code that reacts to a key must go by the field and not by the text.
            With _Key_015
                .Q1 = "←"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            ' _Key_016 to _Key_029 make the second row, from Tab to Enter.
            With _Key_016
                .Q1 = "Tab"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            ' Letter keys from here on carry only a lowercase letter in Q1 and an empty Q3, so
            ' this configuration draws no separate uppercase label.
            With _Key_017
                .Q1 = "q"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_018
                .Q1 = "w"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_019
                .Q1 = "e"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_020
                .Q1 = "r"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_021
                .Q1 = "t"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_022
                .Q1 = "y"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_023
                .Q1 = "u"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_024
                .Q1 = "i"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_025
                .Q1 = "o"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_026
                .Q1 = "p"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            ' The two keys at the end of this row are the only keys in it with a Q3 symbol: "é"
            ' over "è" and "*" over "+".
            With _Key_027
                .Q1 = "é"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = "è"
                .Q3_Color = ColOFF
                .Q3_fontSize = SFS
            End With
            With _Key_028
                .Q1 = "*"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = "+"
                .Q3_Color = ColOFF
                .Q3_fontSize = SFS
            End With
            ' Enter has a single label and an empty Q3, like the other function keys.
            With _Key_029
                .Q1 = "Enter"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            ' The Lock key is the one key whose Q3 is neither empty nor drawn with ColOFF. It
            ' shows "▬" with the class field _COL_LOCK at the larger NFS size, so its colour comes
            ' from that field and not from the parameters.
            With _Key_030
                .Q1 = "Lock"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = "▬"
                .Q3_Color = _COL_LOCK
                .Q3_fontSize = NFS
            End With
            ' _Key_031 to _Key_042 make the third row, from a to the last accented key.
            With _Key_031
                .Q1 = "a"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_032
                .Q1 = "s"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_033
                .Q1 = "d"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_034
                .Q1 = "f"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_035
                .Q1 = "g"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_036
                .Q1 = "h"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_037
                .Q1 = "j"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_038
                .Q1 = "k"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_039
                .Q1 = "l"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            ' The last three keys of this row follow the two-symbol rule, with accented letters in
            ' Q3: "ç"/"ò", "°"/"à" and "§"/"ù".
            With _Key_040
                .Q1 = "ç"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = "ò"
                .Q3_Color = ColOFF
                .Q3_fontSize = SFS
            End With
            With _Key_041
                .Q1 = "°"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = "à"
                .Q3_Color = ColOFF
                .Q3_fontSize = SFS
            End With
            With _Key_042
                .Q1 = "§"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = "ù"
                .Q3_Color = ColOFF
                .Q3_fontSize = SFS
            End With
            ' _Key_043 and _Key_055 both show "▲" in Q1 with the class field _COL_ACTIVE instead
            ' of ColON. Whatever that field holds at call time is what these two keys receive.
            With _Key_043
                .Q1 = "▲"
                .Q1_Color = _COL_ACTIVE
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            ' _Key_044 to _Key_054 make the fourth row; ">" over "<" is its first key with two
            ' symbols.
            With _Key_044
                .Q1 = ">"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = "<"
                .Q3_Color = ColOFF
                .Q3_fontSize = SFS
            End With
            With _Key_045
                .Q1 = "z"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_046
                .Q1 = "x"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_047
                .Q1 = "c"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_048
                .Q1 = "v"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_049
                .Q1 = "b"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_050
                .Q1 = "n"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            With _Key_051
                .Q1 = "m"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            ' The punctuation keys ";"/",", ":"/"." and "_"/"-" put the first character in Q1 with
            ' ColON/NFS and the second in Q3 with ColOFF/SFS.
            With _Key_052
                .Q1 = ";"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ","
                .Q3_Color = ColOFF
                .Q3_fontSize = SFS
            End With
            With _Key_053
                .Q1 = ":"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = "."
                .Q3_Color = ColOFF
                .Q3_fontSize = SFS
            End With
            With _Key_054
                .Q1 = "_"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = "-"
                .Q3_Color = ColOFF
                .Q3_fontSize = SFS
            End With
            With _Key_055
                .Q1 = "▲"
                .Q1_Color = _COL_ACTIVE
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            ' "↑" here and "←", "↓", "→" on _Key_065 to _Key_067 are single-label keys, so their
            ' Q3 slots are cleared in the same way as the letters.
            With _Key_056
                .Q1 = "↑"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            ' Canc is the only key whose size is a literal value instead of a parameter: its Q1 is
            ' always 8, whatever NFS, SFS or NarFs the caller passes. Its Q3 still uses NFS.
            With _Key_057
                .Q1 = "Canc"
                .Q1_Color = ColON
                .Q1_fontSize = 8
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            ' _Key_058 to _Key_067 make the bottom row. Ctrl appears twice (_Key_058 and
            ' _Key_064), and both use NFS.
            With _Key_058
                .Q1 = "Ctrl"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            ' Win, Alt and AltGr are the only keys sized with NarFs, and only in Q1. Their empty
            ' Q3 slots keep NFS like every other single-label key.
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
            ' _Key_061 gets empty text in both Q1 and Q3. It still receives ColON and NFS, so its
            ' properties are set to known values even though it shows no label.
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
            ' The second Win key repeats the settings of _Key_059 exactly, including the NarFs
            ' size.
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
            With _Key_065
                .Q1 = "←"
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
            With _Key_067
                .Q1 = "→"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
        Catch ex As Exception
            ' The caught exception is thrown again unchanged, so this method adds no handling of
            ' its own. A caller that wants a partly configured keyboard to recover has to catch
            ' the exception itself.
            Throw ex
        End Try
    End Sub

#End Region

End Class
