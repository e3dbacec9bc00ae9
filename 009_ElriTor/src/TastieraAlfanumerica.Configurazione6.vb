' Lays out one complete set of key captions on the control's sixty-seven key fields, _Key_001 to
' _Key_067, which the existing comments group into five rows of 15, 14, 14, 12 and 12 keys.
' CONFIGURAZIONE_6 gives every key a text, a brush and a font size for both Q1 and Q3. Each brush
' and size comes either from the method's five arguments or from the class brushes _COL_ACTIVE and
' _COL_LOCK_OFF. Most keys get an empty Q1, and only keys with a named or symbol caption get text.
' The method keeps no state of its own: the key fields are the shared state, and each call
' rewrites the same six properties on every key.
Partial Public Class TastieraAlfanumerica
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Takes three font sizes and two brushes and applies them in a fixed pattern. A Q1 drawn with
    ''' ColOFF always gets SFS, and most Q1 values drawn with ColON get NFS. NarFs is used only for
    ''' the Q1 of the Win, Alt and AltGr captions. Q3 gets NFS on every key and ColON on every key
    ''' except the Lock key. No argument is tested for Nothing or for range, so whatever the caller
    ''' passes is assigned directly.
    ''' </summary>
    Private Sub CONFIGURAZIONE_6(ByVal SFS As Single, NarFs As Single, ByVal NFS As Single, ByVal ColOFF As SolidBrush, ByVal ColON As SolidBrush)
        ' If an assignment throws partway through, the keys already handled keep their new values.
        ' The keys after it keep whatever an earlier configuration left on them.
        Try
            'riga 1
            With Me._Key_001
                ' The first key of row 1 carries a caption, so it uses ColON and NFS. The thirteen
                ' keys after it, _Key_002 to _Key_014, are blank and use ColOFF with SFS instead.
                .Q1 = "Esc"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                ' Across all sixty-seven keys Q3 stays empty in ColON at NFS, except on the Lock
                ' key _Key_030. So Q3_fontSize is NFS everywhere, and SFS and NarFs only ever
                ' reach Q1.
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 1
            With Me._Key_002
                ' From here to _Key_014 each key follows the same blank pattern. Because a brush
                ' and a size are set even for an empty string, no brush or size from an earlier
                ' configuration survives on these keys.
                .Q1 = ""
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 1
            With Me._Key_003
                .Q1 = ""
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 1
            With Me._Key_004
                .Q1 = ""
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 1
            With Me._Key_005
                .Q1 = ""
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 1
            With Me._Key_006
                .Q1 = ""
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 1
            With Me._Key_007
                .Q1 = ""
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 1
            With Me._Key_008
                .Q1 = ""
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 1
            With Me._Key_009
                .Q1 = ""
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 1
            With Me._Key_010
                .Q1 = ""
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 1
            With Me._Key_011
                .Q1 = ""
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 1
            With Me._Key_012
                .Q1 = ""
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 1
            With Me._Key_013
                .Q1 = ""
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 1
            With Me._Key_014
                .Q1 = ""
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 1
            With Me._Key_015
                ' The last key of row 1 shows the same ← caption as _Key_065 in row 5. Both use
                ' ColON at NFS, so only their position tells them apart.
                .Q1 = "←"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 2
            With Me._Key_016
                ' Row 2 opens with Tab. Unlike row 1, its blank keys _Key_017 to _Key_026 use
                ' ColON and NFS for Q1. This shows that the choice of ColOFF with SFS is made key
                ' by key, not row by row.
                .Q1 = "Tab"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 2
            With Me._Key_017
                ' An empty Q1 drawn with ColON rather than ColOFF is the form most blank keys take
                ' in rows 2 to 4. A change to ColON therefore touches far more keys than a change
                ' to ColOFF.
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 2
            With Me._Key_018
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 2
            With Me._Key_019
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 2
            With Me._Key_020
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 2
            With Me._Key_021
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 2
            With Me._Key_022
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 2
            With Me._Key_023
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 2
            With Me._Key_024
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 2
            With Me._Key_025
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 2
            With Me._Key_026
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 2
            With Me._Key_027
                ' The bracket captions on _Key_027 and _Key_028 are the only punctuation
                ' characters placed in this configuration. The other captions are words or arrow
                ' and triangle symbols.
                .Q1 = "{"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 2
            With Me._Key_028
                .Q1 = "}"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 2
            With Me._Key_029
                ' Enter closes row 2, whose fourteen keys run from _Key_016 to _Key_029.
                .Q1 = "Enter"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 3
            With Me._Key_030
                .Q1 = "Lock"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                ' _Key_030 is the only key whose Q3 holds text. Its ▬ mark is drawn with the class
                ' field _COL_LOCK_OFF rather than with either argument, so its colour does not
                ' depend on what the caller passes.
                .Q3 = "▬"
                .Q3_Color = Me._COL_LOCK_OFF
                .Q3_fontSize = NFS
            End With
            'riga 3
            With Me._Key_031
                ' _Key_031 to _Key_041 are all blank in ColON at NFS, the same blank style as row
                ' 2.
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 3
            With Me._Key_032
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 3
            With Me._Key_033
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 3
            With Me._Key_034
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 3
            With Me._Key_035
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 3
            With Me._Key_036
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 3
            With Me._Key_037
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 3
            With Me._Key_038
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 3
            With Me._Key_039
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 3
            With Me._Key_040
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 3
            With Me._Key_041
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 3
            With Me._Key_042
                ' _Key_042 breaks the row 3 pattern. It is the only key in that row given ColOFF
                ' with SFS, matching the blank keys of row 1.
                .Q1 = ""
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 3
            With Me._Key_043
                ' _Key_043 and _Key_055 both show ▲ in _COL_ACTIVE, the class brush also used for
                ' AltGr. These three are the only keys whose Q1 brush does not come from the
                ' arguments.
                .Q1 = "▲"
                .Q1_Color = Me._COL_ACTIVE
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 4
            With Me._Key_044
                ' Row 4 mixes both blank styles. _Key_044 and _Key_052 to _Key_054 use ColOFF with
                ' SFS, while _Key_045 to _Key_051 use ColON with NFS.
                .Q1 = ""
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 4
            With Me._Key_045
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 4
            With Me._Key_046
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 4
            With Me._Key_047
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 4
            With Me._Key_048
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 4
            With Me._Key_049
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 4
            With Me._Key_050
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 4
            With Me._Key_051
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 4
            With Me._Key_052
                .Q1 = ""
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 4
            With Me._Key_053
                .Q1 = ""
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 4
            With Me._Key_054
                .Q1 = ""
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 4
            With Me._Key_055
                ' This is the last key of row 4, which has twelve keys, _Key_044 to _Key_055. Its
                ' setup is identical to _Key_043, the last key of row 3.
                .Q1 = "▲"
                .Q1_Color = Me._COL_ACTIVE
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 5
            With Me._Key_056
                ' Row 5 starts with ↑ on _Key_056. The matching ←, ↓ and → captions are the last
                ' three keys of this same row.
                .Q1 = "↑"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 5
            With Me._Key_057
                .Q1 = "Canc"
                .Q1_Color = ColON
                ' The Canc caption takes the literal size 8 instead of any argument. It stays at 8
                ' whatever SFS, NarFs or NFS the caller passes, so changing the passed sizes will
                ' not resize it.
                .Q1_fontSize = 8
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 5
            With Me._Key_058
                .Q1 = "Ctrl"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 5
            With Me._Key_059
                .Q1 = "Win"
                .Q1_Color = ColON
                ' Win, Alt and AltGr, on _Key_059, _Key_060, _Key_062 and _Key_063, are the only
                ' keys sized with NarFs. The two Ctrl captions use NFS instead.
                .Q1_fontSize = NarFs
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 5
            With Me._Key_060
                .Q1 = "Alt"
                .Q1_Color = ColON
                .Q1_fontSize = NarFs
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 5
            With Me._Key_061
                ' _Key_061, between Alt and AltGr, is the only blank key in row 5, and it is kept
                ' at ColON and NFS.
                .Q1 = ""
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 5
            With Me._Key_062
                .Q1 = "AltGr"
                ' AltGr is the only named caption drawn with _COL_ACTIVE rather than ColON. Its
                ' twin Alt on _Key_060 is otherwise set up the same way.
                .Q1_Color = Me._COL_ACTIVE
                .Q1_fontSize = NarFs
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 5
            With Me._Key_063
                .Q1 = "Win"
                .Q1_Color = ColON
                .Q1_fontSize = NarFs
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 5
            With Me._Key_064
                ' Ctrl and Win appear twice in row 5, mirrored around _Key_061: Ctrl, Win, Alt on
                ' one side and AltGr, Win, Ctrl on the other. Each twin pair gets identical
                ' settings.
                .Q1 = "Ctrl"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 5
            With Me._Key_065
                .Q1 = "←"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 5
            With Me._Key_066
                .Q1 = "↓"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            'riga 5
            With Me._Key_067
                ' _Key_067 is the last of the sixty-seven keys. Row 5 holds twelve keys, _Key_056
                ' to _Key_067, so every key field has been written once by the time execution
                ' reaches here.
                .Q1 = "→"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With

        Catch ex As Exception
            ' The exception goes back to the caller instead of being swallowed. Any keys already
            ' set before the failure stay changed.
            Throw ex
        End Try
    End Sub

End Class
