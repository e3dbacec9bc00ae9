''' <summary>
''' Changes Windows system colours and glass colorization for the whole desktop, not just this
''' process. Originals are kept in module-level buffers so they can be restored.
''' </summary>
Public Module GestioneColoriSistema

    ''' <summary>
    ''' The two arrays are parallel and cElements is their length: element indices and COLORREF
    ''' values laid out as 0x00BBGGRR.
    ''' </summary>
    Private Declare Function SetSysColors Lib "user32" (ByVal cElements As Integer, ByVal lpaElements As Integer(), ByVal lpaRgbValues As UInteger()) As Boolean
    Private Declare Function GetSysColor Lib "user32" (ByVal nIndex As Integer) As Integer

    '<summary>
    'Parametri di colorizzazione (Vetro)
    '</summary>
    Private Structure DWM_COLORIZATION_PARAMS
        'color, I haven't figured this one out.
        Dim Par1 As Long
        'color
        Dim Par2 As Long
        'changes saturation from 0 up to "some value" when "increasing".
        Dim Par3 As Long
        'has to do with how intense the blur of glass looks, 0 min, 1-2 is everything is super blurred and no one can read a thing
        Dim Par4 As Long
        'as above, this also has to do with the blur. "Glass Reflection Intensity"
        Dim Par5 As Long
        'doesn't do a thing that I can see. If I had to guess it relates to blur too. "Glass Opacity"
        Dim Par6 As Long
        'color, same as Param1.
        Dim Par7 As Long
    End Structure

    ''' <summary>
    ''' These are imported by ordinal, so the structure layout must match what dwmapi.dll reads
    ''' and writes.
    ''' </summary>
    Private Declare Sub DwmSetColorizationParameters Lib "dwmapi.dll" Alias "#131" (ByRef parameters As DWM_COLORIZATION_PARAMS, ByVal uUnknown As Long)
    Private Declare Sub DwmGetColorizationParameters Lib "dwmapi.dll" Alias "#127" (ByRef parameters As DWM_COLORIZATION_PARAMS)

    ''' <summary>
    ''' Holds the glass settings captured by the first ImpostaVetro call with salvaSuBuffer True.
    ''' Until then it keeps default field values.
    ''' </summary>
    Private bufferVetro As DWM_COLORIZATION_PARAMS
    Private bufferVetroSalvato As Boolean = False

    'buffer in cui vengono salvati i colori iniziali del sistema così da permettere un ripristino
    Private bufferColori(30) As System.Drawing.Color

#Region "Colori Sistema"

    'Metodo che permette di cambiare il colore di un elemento del sistema
    Public Function ImpostaColoreSistema(ByVal idColore As Integer, ByVal colore As System.Drawing.Color, Optional ByVal salvaSuBuffer As Boolean = True) As Boolean
        Dim ritorno As Boolean = False

        Try

            Dim MieColoriDaModificare(0) As Integer
            MieColoriDaModificare(0) = idColore

            Dim MieRGB(0) As UInteger
            ' RGB() packs as 0x00BBGGRR, the order SetSysColors expects. For example R=255,
            ' G=0, B=0 gives 255.
            MieRGB(0) = CUInt(RGB(colore.R, colore.G, colore.B))

            'mi salvo sempre il colore originale di sistema nel momento in cui lo modifico da codice, così da permettere un suo
            'successivo ripristino
            If salvaSuBuffer = True AndAlso bufferColori(idColore).IsEmpty Then
                ' The current colour is read before the change so the buffer holds the
                ' pre-change value. A slot already saved is kept, so repeat changes keep the
                ' first original. idColore must be 0..30 or the array access throws.
                bufferColori(idColore) = GestioneColoriSistema.RitornaColoreSistema(idColore)
            End If

            'effettuo la modifica
            ritorno = GestioneColoriSistema.SetSysColors(1, MieColoriDaModificare, MieRGB)

        Catch ex As Exception
            Throw ex
        End Try

        Return ritorno
    End Function

    'ripristino il colore originale di sistema del colore di sistema richiesto
    Public Function RipristinaColoreSistema(ByVal idColore As Integer) As Boolean

        Dim ritorno As Boolean = False

        Try

            ' A slot never saved is Color.Empty, so nothing is applied and False is returned.
            If Not bufferColori(idColore).IsEmpty Then
                Dim MieColoriDaModificare(0) As Integer
                MieColoriDaModificare(0) = idColore

                Dim MieRGB(0) As UInteger
                MieRGB(0) = CUInt(RGB(bufferColori(idColore).R, bufferColori(idColore).G, bufferColori(idColore).B))

                ritorno = GestioneColoriSistema.SetSysColors(1, MieColoriDaModificare, MieRGB)

            End If

        Catch ex As Exception
            Throw ex
        End Try

        Return ritorno
    End Function


    Public Function RitornaColoreSistema(ByVal idColore As Integer) As System.Drawing.Color
        Dim ritorno As New System.Drawing.Color

        Try
            Dim valore As Integer = GetSysColor(idColore)
            ' GetSysColor returns 0x00BBGGRR, and FromArgb reads it as AARRGGBB, which leaves
            ' red and blue swapped and alpha at 0.
            ritorno = System.Drawing.Color.FromArgb(valore)
            ' Swaps R and B back and forces full opacity. For example, system red 0x000000FF
            ' first reads as B=255, and after the swap it is R=255, A=255.
            ritorno = System.Drawing.Color.FromArgb(255, ritorno.B, ritorno.G, ritorno.R)

        Catch ex As Exception
            Throw ex
        End Try

        Return ritorno
    End Function

#End Region

#Region "Colori Sistema Vetro"

    'Modifica colori vetro/finestre native windows OS
    Public Sub ImpostaVetro(ByVal colore As System.Drawing.Color, ByVal saturazione As Byte, ByVal distorsione As Byte, ByVal riflesso As Byte, ByVal trasparenza As Boolean, ByVal livelloTrasparenza As Byte, Optional ByVal salvaSuBuffer As Boolean = True)
        Dim coloreNumerico As String
        Dim altriSettaggi1 As String
        Dim altriSettaggi2 As String

        Try

            'mi salvo il colore originale del vetro nel momento in cui lo modifico da codice, così da permettere un suo
            'successivo ripristino
            Dim tempBuf As New DWM_COLORIZATION_PARAMS
            ' The snapshot is taken before any field is overwritten. Afterwards, every field
            ' of tempBuf is replaced anyway.
            If salvaSuBuffer = True AndAlso Not bufferVetroSalvato Then
                GestioneColoriSistema.DwmGetColorizationParameters(tempBuf)
                bufferVetro = tempBuf
                bufferVetroSalvato = True
            End If

            ' ARGB written twice gives 16 hex digits. For example A=FF R=10 G=20 B=30 gives
            ' "FF102030FF102030". With A of 128 or more, the parsed Long is negative but has
            ' the same bit pattern.
            coloreNumerico = GestioneColoriSistema.ByteToHex(colore.A) & _
                GestioneColoriSistema.ByteToHex(colore.R) & _
                GestioneColoriSistema.ByteToHex(colore.G) & _
                GestioneColoriSistema.ByteToHex(colore.B) & _
                GestioneColoriSistema.ByteToHex(colore.A) & _
                GestioneColoriSistema.ByteToHex(colore.R) & _
                GestioneColoriSistema.ByteToHex(colore.G) & _
                GestioneColoriSistema.ByteToHex(colore.B)

            ' Packs one byte into each 32-bit half. For example distorsione=0x10 and
            ' saturazione=0x20 give 0x0000001000000020.
            altriSettaggi1 = "000000" & ByteToHex(distorsione) & "000000" & GestioneColoriSistema.ByteToHex(saturazione)
            altriSettaggi2 = "000000" & GestioneColoriSistema.ByteToHex(riflesso) & "000000" & GestioneColoriSistema.ByteToHex(livelloTrasparenza)

            tempBuf.Par1 = Long.Parse(coloreNumerico, System.Globalization.NumberStyles.HexNumber)
            tempBuf.Par2 = Long.Parse(altriSettaggi1, System.Globalization.NumberStyles.HexNumber)
            tempBuf.Par3 = Long.Parse(altriSettaggi2, System.Globalization.NumberStyles.HexNumber)
            ' trasparenza True writes 0 and False writes 1.
            tempBuf.Par4 = CLng(IIf(trasparenza = True, 0, 1))
            ' The remaining fields are always zeroed, whatever the saved settings held.
            tempBuf.Par5 = 0
            tempBuf.Par6 = 0
            tempBuf.Par7 = 0

            GestioneColoriSistema.DwmSetColorizationParameters(tempBuf, 0)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    'ripristino il colore originale del vetro
    Public Sub RipristinaVetro()
        Try

            ' Without a previous saving call to ImpostaVetro, the default structure is what
            ' gets applied.
            GestioneColoriSistema.DwmSetColorizationParameters(bufferVetro, 0)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Trasforma un Long in Esadecimale con 16 caratteri (imposta a zero gli spazi non utilizzati)
    ''' </summary>
    Private Function LongToHex(ByVal valore As Long) As String

        Dim ritorno As String = New String("0"c, 16)

        Try

            ' A negative value formats as its 16-digit two's complement, so -1 gives
            ' "FFFFFFFFFFFFFFFF". Shorter results are left-padded to 16.
            Dim buffer As String = valore.ToString("X")
            buffer = New String("0"c, (16 - buffer.Length)) & buffer
            ritorno = buffer

        Catch ex As Exception
            Throw ex
        End Try

        Return ritorno

    End Function

    ''' <summary>
    ''' Trasforma un Byte in Esadecimale con 2 caratteri (imposta a zero gli spazi non utilizzati)
    ''' </summary>
    Private Function ByteToHex(ByVal valore As Byte) As String
        Dim ritorno As String = New String("0"c, 2)

        Try

            ' For example 10 gives "A", padded to "0A". A Byte never exceeds two hex digits,
            ' so the pad length is never negative.
            Dim buffer As String = valore.ToString("X")
            buffer = New String("0"c, (2 - buffer.Length)) & buffer
            ritorno = buffer

        Catch ex As Exception
            Throw ex
        End Try

        Return ritorno
    End Function

#End Region

End Module
