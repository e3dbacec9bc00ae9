' Sets the caption, brush and font size of the Q1 and Q3 text slots on each of the 67 key controls
' _Key_001 to _Key_067, which gives the on-screen keyboard one fixed layout. One routine takes
' three font sizes and two brushes and assigns them to keys by role. Keys with a caption, and
' blank keys in the ON brush, get NFS. Blank keys in ColOFF get SFS. The Win, Alt and AltGr
' captions get NarFs. Two keys use brushes held by the control instead of the parameters, and no
' other key property is written here.
Partial Class TastieraAlfanumerica
    Inherits System.Windows.Forms.UserControl

#Region "keys"
#End Region

#Region "CONFIGURAZIONI"
    ''' <summary>
    ''' Every key gets all six of its Q1/Q3 properties written, so calling this again with other
    ''' sizes or brushes overwrites those slots on every key. The parameters are only read and are
    ''' not kept in any field.
    ''' </summary>
    Private Sub CONFIGURAZIONE_5(ByVal SFS As Single, ByVal NarFs As Single, ByVal NFS As Single, ByVal ColOFF As System.Drawing.SolidBrush, ByVal ColON As System.Drawing.SolidBrush)
        ' Any exception raised while a key property is assigned is caught below and thrown again.
        ' Assignment stops at the failing key, so the keys after it keep whatever values they had
        ' before.
        Try
            With Me._Key_001
                ' Key 1 shows a caption in the ON brush. On this key and on every other key except
                ' key 30, Q3 is set to an empty string with ColON and NFS.
                .Q1 = "Esc" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_002
                ' Keys 2 to 14 are a run of blank keys drawn with ColOFF at size SFS. The same
                ' blank-off pattern comes back on keys 42, 44 and 52 to 54.
                .Q1 = "" : .Q1_Color = ColOFF : .Q1_fontSize = SFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_003
                .Q1 = "" : .Q1_Color = ColOFF : .Q1_fontSize = SFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_004
                .Q1 = "" : .Q1_Color = ColOFF : .Q1_fontSize = SFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_005
                .Q1 = "" : .Q1_Color = ColOFF : .Q1_fontSize = SFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_006
                .Q1 = "" : .Q1_Color = ColOFF : .Q1_fontSize = SFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_007
                .Q1 = "" : .Q1_Color = ColOFF : .Q1_fontSize = SFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_008
                .Q1 = "" : .Q1_Color = ColOFF : .Q1_fontSize = SFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_009
                .Q1 = "" : .Q1_Color = ColOFF : .Q1_fontSize = SFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_010
                .Q1 = "" : .Q1_Color = ColOFF : .Q1_fontSize = SFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_011
                .Q1 = "" : .Q1_Color = ColOFF : .Q1_fontSize = SFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_012
                .Q1 = "" : .Q1_Color = ColOFF : .Q1_fontSize = SFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_013
                .Q1 = "" : .Q1_Color = ColOFF : .Q1_fontSize = SFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_014
                .Q1 = "" : .Q1_Color = ColOFF : .Q1_fontSize = SFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_015
                ' Key 15 is the last key of the first run and has a left-arrow caption. Key 65
                ' uses the same symbol, so a caption alone does not identify one key.
                .Q1 = "←" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_016
                ' Blank keys from here on, such as keys 17, 18 and 20 to 26, use ColON at NFS, not
                ' the ColOFF/SFS pair used by keys 2 to 14.
                .Q1 = "Tab" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_017
                .Q1 = "" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_018
                .Q1 = "" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_019
                ' Key 19 is one of the symbol keys in this layout, together with keys 27, 28, 40
                ' and 41.
                .Q1 = "€" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_020
                .Q1 = "" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_021
                .Q1 = "" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_022
                .Q1 = "" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_023
                .Q1 = "" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_024
                .Q1 = "" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_025
                .Q1 = "" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_026
                .Q1 = "" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_027
                ' Keys 27 and 28 have a pair of bracket captions, each in the ON brush at NFS.
                .Q1 = "[" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_028
                .Q1 = "]" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_029
                .Q1 = "Enter" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_030
                .Q1 = "Lock" : .Q1_Color = ColON : .Q1_fontSize = NFS
                ' Key 30 is the only key whose Q3 is not empty. It shows a bar glyph in the
                ' control's own _COL_LOCK brush, so its colour comes from that field and not from
                ' the caller.
                .Q3 = "▬" : .Q3_Color = Me._COL_LOCK : .Q3_fontSize = NFS
            End With
            With Me._Key_031
                .Q1 = "" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_032
                .Q1 = "" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_033
                .Q1 = "" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_034
                .Q1 = "" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_035
                .Q1 = "" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_036
                .Q1 = "" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_037
                .Q1 = "" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_038
                .Q1 = "" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_039
                .Q1 = "" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_040
                ' Keys 31 to 39 before this point are blank ON keys; keys 40 and 41 then show
                ' symbol captions.
                .Q1 = "@" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_041
                .Q1 = "#" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_042
                ' Keys 42 and 44 go back to the blank ColOFF/SFS pattern, one on each side of key
                ' 43.
                .Q1 = "" : .Q1_Color = ColOFF : .Q1_fontSize = SFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_043
                ' Key 43 and key 55 both show the same up-triangle caption.
                .Q1 = "▲" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_044
                .Q1 = "" : .Q1_Color = ColOFF : .Q1_fontSize = SFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_045
                .Q1 = "" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_046
                .Q1 = "" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_047
                .Q1 = "" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_048
                .Q1 = "" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_049
                .Q1 = "" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_050
                .Q1 = "" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_051
                .Q1 = "" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_052
                ' Keys 52 to 54 are the last blank ColOFF/SFS run before the bottom-row captions.
                .Q1 = "" : .Q1_Color = ColOFF : .Q1_fontSize = SFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_053
                .Q1 = "" : .Q1_Color = ColOFF : .Q1_fontSize = SFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_054
                .Q1 = "" : .Q1_Color = ColOFF : .Q1_fontSize = SFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_055
                .Q1 = "▲" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_056
                .Q1 = "↑" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_057
                ' Key 57 is the only key whose caption size is a fixed 8 and not one of the
                ' parameters, so its size does not follow the caller. For example, if NFS is 12,
                ' the captions around it are drawn at 12 while this one stays at 8.
                .Q1 = "Canc" : .Q1_Color = ColON : .Q1_fontSize = 8
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_058
                .Q1 = "Ctrl" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_059
                ' Win, Alt and AltGr (keys 59, 60, 62 and 63) use NarFs for their captions, while
                ' both Ctrl keys (58 and 64) keep NFS.
                .Q1 = "Win" : .Q1_Color = ColON : .Q1_fontSize = NarFs
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_060
                .Q1 = "Alt" : .Q1_Color = ColON : .Q1_fontSize = NarFs
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_061
                ' Key 61, between Alt and AltGr, is a blank ON key at NFS.
                .Q1 = "" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_062
                ' AltGr takes its caption brush from the control's _COL_ACTIVE field, not ColON,
                ' so it is the second key whose colour the caller does not set.
                .Q1 = "AltGr" : .Q1_Color = Me._COL_ACTIVE : .Q1_fontSize = NarFs
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_063
                .Q1 = "Win" : .Q1_Color = ColON : .Q1_fontSize = NarFs
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_064
                .Q1 = "Ctrl" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_065
                ' Keys 65 to 67 end the layout with left, down and right arrow captions; the up
                ' arrow is on key 56.
                .Q1 = "←" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_066
                .Q1 = "↓" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
            With Me._Key_067
                .Q1 = "→" : .Q1_Color = ColON : .Q1_fontSize = NFS
                .Q3 = "" : .Q3_Color = ColON : .Q3_fontSize = NFS
            End With
        Catch ex As Exception
            ' Throws the caught exception on to the caller. Nothing here undoes the keys that were
            ' already assigned before the failure.
            Throw ex
        End Try
    End Sub

#End Region

End Class
