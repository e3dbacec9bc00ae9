' Writes the captions, brushes and font sizes of one complete layout into the label slots Q1 and
' Q3 of the control's 67 key fields, _Key_001 to _Key_067. CONFIGURAZIONE_2 takes three font sizes
' and two brushes from its caller and fills the keys in key-number order, from Esc at _Key_001 to
' the "→" key at _Key_067. Keys that carry two characters get the second one in Q3, with the
' ColOFF brush and the SFS size. Keys with a single caption leave Q3 as an empty string, but still
' set its brush and size. Two more brushes are read from the class fields _COL_ACTIVE and
' _COL_LOCK_OFF, so those fields and every key field must be set before the call.
Imports System.Drawing.Text
Imports System.Data.SQLite

Partial Public Class TastieraAlfanumerica
    Inherits UserControl

#Region "Attributi"

    ''' <summary>
    ''' Brush for Q1 of the two "▲" keys, _Key_043 and _Key_055, in place of ColON. CONFIGURAZIONE_2
    ''' only reads it and never assigns it, so it has to be set before the call. Otherwise those two
    ''' keys receive Nothing as their Q1 brush.
    ''' </summary>
    Dim _COL_ACTIVE As SolidBrush    ' Colore CURSORI attivi

#End Region

#Region "Sub e Function"

    ''' <summary>
    ''' SFS is used only for the non-empty second character in Q3. NarFs is used only for Q1 of the
    ''' Win, Alt and AltGr keys. NFS covers every other Q1 except Canc, plus every empty or
    ''' indicator Q3. ColON goes to every Q1 except the "▲" keys, and to every empty Q3. ColOFF goes
    ''' only to non-empty second characters. A second call simply overwrites every slot written here
    ''' with the new arguments.
    ''' </summary>
    Private Sub CONFIGURAZIONE_2(ByVal SFS As Single, _
                                 ByVal NarFs As Single, ByVal NFS As Single, _
                                 ByVal ColOFF As SolidBrush, ByVal ColON As SolidBrush)

        ' Every With block dereferences a key field, so a key that has not been created raises
        ' NullReferenceException inside this block. Keys already written before the failure keep
        ' their new values, and later keys keep whatever they had.
        Try


            ' Command keys such as Esc carry their caption only in Q1. Q3 is still set to an empty
            ' string with ColON and NFS, so a second character left by an earlier configuration is
            ' cleared rather than kept.
            With _Key_001
                .Q1 = "Esc"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With

            ' From here to _Key_014, each key holds one character in Q1 and a second one in Q3. Q3
            ' is written with the separate ColOFF brush and SFS size, so the caller can style the
            ' second character on its own.
            With _Key_002
                .Q1 = "|"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = "\"
                .Q3_Color = ColOFF
                .Q3_fontSize = SFS
            End With

            ' _Key_003 gets "!" in Q1 and "1" in Q3. The same pairing continues through _Key_012,
            ' whose Q3 is "0", so keys 003 to 012 carry the digits 1 to 9 and then 0 in Q3.
            With _Key_003
                .Q1 = "!"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = "1"
                .Q3_Color = ColOFF
                .Q3_fontSize = SFS
            End With

            With _Key_004
                ' In Visual Basic the four-quote literal is a string of one double-quote
                ' character, which becomes the Q1 caption of _Key_004.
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

            ' Keys 013 and 014 follow the digit keys with the same two-character scheme: "?" with
            ' "'", and "^" with "ì".
            With _Key_013
                .Q1 = "?"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = "'"
                .Q3_Color = ColOFF
                .Q3_fontSize = SFS
            End With

            With _Key_014
                .Q1 = "^"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = "ì"
                .Q3_Color = ColOFF
                .Q3_fontSize = SFS
            End With

            ' _Key_015 and _Key_065 both get "←" as their Q1 caption, so the caption text alone
            ' does not tell the two keys apart; only the key field does.
            With _Key_015
                .Q1 = "←"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With

            ' Tab, like Esc and Enter, has its caption only in Q1 and an empty Q3 with the
            ' ColON/NFS pair.
            With _Key_016
                .Q1 = "Tab"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With

            ' The single-letter keys 017 to 026, 031 to 039 and 045 to 051 each carry one
            ' uppercase letter in Q1 and an empty Q3 styled with ColON and NFS.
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

            ' Keys 027, 028, 040, 041 and 042 pair two characters, for example "é" with "è" and
            ' "°" with "à". They use the same ColOFF and SFS styling for Q3 as the digit keys.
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

            With _Key_029
                .Q1 = "Enter"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With

            ' Lock is the only key whose Q3 holds a symbol but is not styled with the passed-in
            ' brush and SFS.
            With _Key_030
                .Q1 = "Lock"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = "▬"
                ' The "▬" bar takes its brush from the _COL_LOCK_OFF field instead of ColOFF, and
                ' its size is NFS. Its starting look therefore depends on that field, which must
                ' be set before the call, just like _COL_ACTIVE.
                .Q3_Color = _COL_LOCK_OFF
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

            With _Key_032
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

            ' _Key_043 and _Key_055 both show "▲", and their Q1 brush is _COL_ACTIVE rather than
            ' ColON. Both keys therefore change colour together whenever that field changes before
            ' this method runs.
            With _Key_043
                .Q1 = "▲"
                .Q1_Color = _COL_ACTIVE
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With

            ' _Key_044 pairs ">" in Q1 with "<" in Q3, styled like the other two-character keys.
            With _Key_044
                .Q1 = ">"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = "<"
                .Q3_Color = ColOFF
                .Q3_fontSize = SFS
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

            ' Keys 052 to 054 pair ";" with ",", ":" with "." and "_" with "-", all using ColOFF
            ' and SFS for Q3.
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

            ' "↑" on _Key_056 is a different caption from the "▲" on keys 043 and 055, and it uses
            ' the ordinary ColON brush.
            With _Key_056
                .Q1 = "↑"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With

            ' Canc is the only key whose Q1 size does not come from a parameter.
            With _Key_057
                .Q1 = "Canc"
                .Q1_Color = ColON
                ' The fixed size 8 ignores NFS and NarFs. For example, with NFS = 12 the Ctrl keys
                ' get 12 while Canc still gets 8.
                .Q1_fontSize = 8
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With

            With _Key_058
                .Q1 = "Ctrl"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With

            ' Win, Alt, AltGr and the second Win take NarFs for Q1, while both Ctrl keys, _Key_058
            ' and _Key_064, keep NFS. Changing NarFs resizes only those four captions.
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

            ' _Key_061 ends up with both slots empty and no text at all, but its brushes and sizes
            ' are still written so that no earlier values are left behind.
            With _Key_061
                .Q1 = "" 'Spazio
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

            ' _Key_063 repeats the "Win" caption and NarFs size of _Key_059, just as _Key_064
            ' repeats the "Ctrl" caption of _Key_058.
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

            ' The last three keys, 065 to 067, carry "←", "↓" and "→" in Q1 with empty Q3 slots.
            ' Together with "↑" on _Key_056 they give four arrow captions.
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
            ' Any exception from the With blocks above is passed on to the caller. No key is
            ' restored, so a failed call can leave the layout partly written.
            Throw ex
        End Try


    End Sub


#End Region

End Class
