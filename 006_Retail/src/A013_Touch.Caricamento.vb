' On load, styles the touch control with images taken from picture boxes and sets its operating
' mode. Once global initialization has happened, it loads the touch group matrix and opens the
' default group.
Imports ElriTor

Partial Public Class A013_Touch
    Inherits System.Windows.Forms.UserControl

    Private Sub A013_Touch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Runs before the With block, which reads the picture boxes' background images.
            CaricaImmagini()

            With _CTRLTouch

                ' impostazione immagine di sfondo
                .SETBACKGROUND(_picSfondo3.BackgroundImage)

                ' impostazione format button
                .TOUCHNormalImage = _pcbBackground.BackgroundImage
                .TOUCHMouseHoverImage = _pcbMouseHover.BackgroundImage
                .TOUCHMouseClickImage = _pcbClickRed.BackgroundImage
                .TOUCHDisableImage = _pcbDisable.BackgroundImage

                .MODALITAFUNZIONAMENTO = _modalitaProgrammazione

            End With


            ' Without the initialization flag, only the visual setup above is applied and no
            ' groups are loaded.
            If Libreria_Impostazioni._VG_inizializzazioneAvvenuta Then
                CaricaMatriceGruppiTouch()
                'Caricamento della Versione "Default" al lancio della vetrina
                If _gruppoPredefinito <> 0 Then
                    _gruppoVisualizzato = _gruppoPredefinito
                    AggiornaVisualizzazioneGruppi()
                    CaricaPulsantiGruppo(_gruppoPredefinito)
                End If
            End If


        Catch ex As Exception
            ' Any load failure is traced and shown as an error message instead of leaving Load.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub


End Class
