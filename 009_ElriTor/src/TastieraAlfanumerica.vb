' Fills in the two labels of each on-screen key of a user control: for every key field,
' CONFIGURAZIONE_0 writes a text, a brush and a font size into the key's Q1 and Q3 slots. Keys
' with two symbols put the upper symbol in Q1, drawn with the ColOFF brush at the secondary size,
' and the lower symbol in Q3, drawn with ColON at the normal size. Keys with a single label put it
' in Q1 with ColON and leave Q3 empty. The keys are set row by row, from Esc down to the arrow
' keys, and every key gets all six properties written, so a later call with other sizes or brushes
' replaces the whole look. Two keys step outside the parameters: Lock takes its indicator brush
' from the _COL_LOCK_OFF field, which must hold a brush before the method runs, and Canc uses a
' fixed font size.
Partial Public Class TastieraAlfanumerica
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Brush for the indicator drawn in the Lock key's lower slot. CONFIGURAZIONE_0 reads this
    ''' field rather than a parameter, so the Lock key receives whatever value the field holds at
    ''' the moment of the call.
    ''' </summary>
    Private _COL_LOCK_OFF As SolidBrush

	''' <summary>
	''' The key controls are WithEvents fields of the nested PictureBoxKey type, so any handler
	''' bound to them with Handles follows the field if a new key object is assigned. Their numbers
	''' follow the order in which CONFIGURAZIONE_0 configures them row by row, not the order they
	''' are declared in here.
	''' </summary>
	Friend WithEvents _Key_030 As ElriTor.TastieraAlfanumerica.PictureBoxKey
	Friend WithEvents _Key_043 As ElriTor.TastieraAlfanumerica.PictureBoxKey
	Friend WithEvents _Key_044 As ElriTor.TastieraAlfanumerica.PictureBoxKey
	Friend WithEvents _Key_045 As ElriTor.TastieraAlfanumerica.PictureBoxKey
	Friend WithEvents _Key_046 As ElriTor.TastieraAlfanumerica.PictureBoxKey
	Friend WithEvents _Key_047 As ElriTor.TastieraAlfanumerica.PictureBoxKey
	Friend WithEvents _Key_048 As ElriTor.TastieraAlfanumerica.PictureBoxKey
	Friend WithEvents _Key_049 As ElriTor.TastieraAlfanumerica.PictureBoxKey
	Friend WithEvents _Key_050 As ElriTor.TastieraAlfanumerica.PictureBoxKey
	Friend WithEvents _Key_051 As ElriTor.TastieraAlfanumerica.PictureBoxKey
	Friend WithEvents _Key_052 As ElriTor.TastieraAlfanumerica.PictureBoxKey
	Friend WithEvents _Key_053 As ElriTor.TastieraAlfanumerica.PictureBoxKey
	Friend WithEvents _Key_054 As ElriTor.TastieraAlfanumerica.PictureBoxKey
	Friend WithEvents _Key_015 As ElriTor.TastieraAlfanumerica.PictureBoxKey
	Friend WithEvents _Key_029 As ElriTor.TastieraAlfanumerica.PictureBoxKey
	Friend WithEvents _Key_057 As ElriTor.TastieraAlfanumerica.PictureBoxKey
	Friend WithEvents _Key_056 As ElriTor.TastieraAlfanumerica.PictureBoxKey
	Friend WithEvents _Key_055 As ElriTor.TastieraAlfanumerica.PictureBoxKey
	Friend WithEvents _Key_058 As ElriTor.TastieraAlfanumerica.PictureBoxKey
	Friend WithEvents _Key_064 As ElriTor.TastieraAlfanumerica.PictureBoxKey
	Friend WithEvents _Key_065 As ElriTor.TastieraAlfanumerica.PictureBoxKey
	Friend WithEvents _Key_066 As ElriTor.TastieraAlfanumerica.PictureBoxKey
	Friend WithEvents _Key_067 As ElriTor.TastieraAlfanumerica.PictureBoxKey
	Friend WithEvents _Key_059 As ElriTor.TastieraAlfanumerica.PictureBoxKey
	Friend WithEvents _Key_060 As ElriTor.TastieraAlfanumerica.PictureBoxKey
	Friend WithEvents _Key_062 As ElriTor.TastieraAlfanumerica.PictureBoxKey
	Friend WithEvents _Key_063 As ElriTor.TastieraAlfanumerica.PictureBoxKey
	Friend WithEvents _Key_061 As ElriTor.TastieraAlfanumerica.PictureBoxKey

    ''' <summary>
    ''' Parametri Caratteristici della Tastiera
    ''' SFS: Secondary Font Size: Scelta del font per i caratteri secondari, su der ge shift
    ''' NarFs: Narrow Font Size: è il font per i caratteri dei tasti ALT e AltGr
    ''' NFS: Normal Font Size: è il tasto del font per Enter Tab Lock Win Shift Ctrl e Backspace
    ''' ColOFF: definisce il colore di tutti i tasti che hanno un secondo carattere (quello in alto)
    ''' ColON: Definisce il colore di tutti gli altri tasti
    ''' </summary>
    Private Sub CONFIGURAZIONE_0(ByVal SFS As Single, ByVal NarFs As Single, ByVal NFS As Single, ByVal ColOFF As SolidBrush, ByVal ColON As SolidBrush)
        ' All key assignments run inside one Try, so a failure on any key stops the rest. Keys
        ' handled before it keep their new labels, and the keys after it keep whatever they held
        ' before.
        Try
            ' First row, from Esc through the number keys to the backspace arrow. Esc has a single
            ' label, so Q1 holds it in ColON at the normal size, and Q3 is set to an empty string
            ' with the same brush and size.
            With _Key_001
                .Q1 = "Esc"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With

            ' Two-symbol pattern, used by each key from here up to the arrow at the end of the
            ' row: the upper symbol goes in Q1 with ColOFF at SFS, and the lower one goes in Q3
            ' with ColON at NFS.
            With _Key_002
                .Q1 = "|"
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = "\"
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With

            ' Worked case: with SFS = 7 and NFS = 10, this key draws ! at size 7 in the ColOFF
            ' brush above a 1 at size 10 in ColON.
            With _Key_003
                .Q1 = "!"
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = "1"
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With

            With _Key_004
                ' Chr(34) is used because a bare double quote cannot sit inside a VB string
                ' literal unless it is doubled.
                .Q1 = Chr(34) 'Virgolette: "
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

            ' The last key of the first row is single-label like Esc, so it switches back to ColON
            ' and the normal size for Q1.
            With _Key_015
                .Q1 = "←"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            '******************************************
            'Seconda FILA

            With _Key_016
                ' Second row: Tab and the letter keys are single-label, so each one stores its
                ' label in Q1 and an empty Q3, all in ColON at NFS. The letters are stored in
                ' lowercase.
                .Q1 = "Tab"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With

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

            ' The accented key and the one after it go back to the two-symbol pattern, with é and
            ' * in the upper, secondary-style slot.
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

            ' Enter closes the second row as a single-label key in the normal style.
            With _Key_029
                .Q1 = "Enter"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            '******************************************
            'Terza FILA

            With _Key_030
                ' Lock is the only key whose Q1 label keeps the normal style while Q3 is not
                ' empty. Its Q3 holds the bar glyph that serves as the lock indicator.
                .Q1 = "Lock"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = "▬"
                ' The indicator brush comes from the _COL_LOCK_OFF field instead of ColON or
                ' ColOFF. To change the indicator colour, change that field; changing the
                ' arguments of this method has no effect on it.
                .Q3_Color = _COL_LOCK_OFF
                .Q3_fontSize = NFS
            End With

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

            ' From here to the ▲ key, the keys carry two symbols again, with ç, ° and § in the
            ' upper slot above ò, à and ù.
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

            ' This key has the same ▲ label and normal style as _Key_055 on the next row. Nothing
            ' set here tells the two keys apart except their field.
            With _Key_043
                .Q1 = "▲"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            '******************************************
            'Quarta FILA

            With _Key_044
                ' Fourth row: the first key is two-symbol, with > above <. The letter keys after
                ' it follow the single-label pattern.
                .Q1 = ">"
                .Q1_Color = ColOFF
                .Q1_fontSize = SFS
                .Q3 = "<"
                .Q3_Color = ColON
                .Q3_fontSize = NFS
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

            ' The punctuation keys pair ; with a comma, : with a full stop, and _ with -. Each
            ' upper symbol uses the secondary style.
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

            ' Second key labelled ▲, configured in the same way as _Key_043.
            With _Key_055
                .Q1 = "▲"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With

            With _Key_056
                ' ↑ is set in this row. The other three arrows are configured at the end of the
                ' fifth row.
                .Q1 = "↑"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With

            With _Key_057
                .Q1 = "Canc"
                .Q1_Color = ColON
                ' Canc's label uses a fixed size of 8 instead of NFS, so it stays at 8 whatever
                ' sizes the caller passes, while its empty Q3 still follows NFS.
                .Q1_fontSize = 8
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
            '******************************************
            'Quinta FILA
            With _Key_058
                ' Fifth row: the Ctrl keys use the normal size, while Win, Alt and AltGr use
                ' NarFs, the narrow size passed by the caller.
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
                ' Both Win keys and the two Alt keys share NarFs. Changing that one argument
                ' therefore resizes all four labels together.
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

            ' Both labels of this key are empty strings, so it shows no text, but it still gets
            ' brushes and sizes like every other key.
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

            ' This left arrow shares its glyph with _Key_015 at the end of the first row. Only the
            ' field tells the two apart.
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

            ' The right arrow is the last key configured. Once this block runs without error,
            ' every key set here has all six properties written.
            With _Key_067
                .Q1 = "→"
                .Q1_Color = ColON
                .Q1_fontSize = NFS
                .Q3 = ""
                .Q3_Color = ColON
                .Q3_fontSize = NFS
            End With
        Catch ex As Exception
            ' Any exception raised while setting a key property is thrown again, so the caller
            ' receives the same exception object.
            Throw ex
        End Try

    End Sub

End Class
