' Loads the visual resources of the A013_Touch group panel: four colors read from a color XML file
' under the image root, and eight state images for each of the fifteen group buttons and for the
' shift button. Every path is built from _VG_imageRoot, so changing that root swaps the whole set
' of files at once. The colors are stored in class fields declared outside this method. The images
' are pushed straight into each button's A0 to A7 properties. Any exception stops the remaining
' assignments and is routed through TraceErr and MSG_ERR instead of reaching the caller.
Imports ElriTor.VisualizzazioneMessaggi
Imports ElriTor.GestioneErrori
Imports ElriTor.GestioneImmagini
Imports ElriTor.GestioneXml
Imports ElriTor.Libreria_Impostazioni
Imports GrDev = LibreriaRegistratori.GestioneDevice
Imports CostantiRegistratore
Imports GestioneFile
Imports inizializza = ElriTor.inizializza
Imports LibreriaRegistratori

Partial Public Class A013_Touch
    Inherits UserControl

#Region "CARICA IMMAGINI"

    ''' <summary>
    ''' Takes no arguments and returns nothing; its whole effect is the fields and button properties
    ''' it assigns. If a button field is Nothing when it runs, the first assignment to it throws and
    ''' is caught below, leaving that button and every later one unset. Calling it again reloads the
    ''' same files and overwrites each property.
    ''' </summary>
    Private Sub CaricaImmagini()
        'qui carico le immagini in formato picture box click 
        ' e click checked per la gestione dei gruppi

        Try

            ' Each color is found by an XPath text() query in TESTI\COLOR.XML and parsed by
            ' ColorTranslator.FromHtml, which accepts forms such as #RRGGBB hex or known color
            ' names. A value FromHtml cannot parse throws, and because the colors are read first,
            ' that failure also skips all image loading below.
            colore_predefinito = ColorTranslator.FromHtml(GetValoreXML(_VG_imageRoot & "TESTI\COLOR.XML", "//GruppiTouch_colore_predefinito/text()"))
            ' Same file and query pattern, with only the element name changed.
            colore_nonselezionato = ColorTranslator.FromHtml(GetValoreXML(_VG_imageRoot & "TESTI\COLOR.XML", "//GruppiTouch_colore_nonselezionato/text()"))
            ' Read the same way as the two above.
            colore_selezionato = ColorTranslator.FromHtml(GetValoreXML(_VG_imageRoot & "TESTI\COLOR.XML", "//GruppiTouch_colore_selezionato/text()"))
            ' The four colors are independent of each other, so their order only decides which
            ' ones stay unassigned when an earlier one fails.
            colore_shift_attivo = ColorTranslator.FromHtml(GetValoreXML(_VG_imageRoot & "TESTI\COLOR.XML", "//GruppiTouch_colore_shift_attivo/text()"))

            '*******BOTTONE DEL GRUPPO
            With Me
                ' The eight properties pair each state with its CHECKED variant: back, hover,
                ' click and disable. Only four distinct files are used. gruppi.png is the
                ' unchecked back image. gruppi_MHR.png is the checked back image and both hover
                ' images. gruppi_CLK.png is both click images, and gruppi_DIS.png is both disabled
                ' images. As a result, a checked button at rest looks the same as a hovered one.
                _GRUPPO01.A0_BackImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi.png")
                _GRUPPO01.A1_BackImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO01.A2_MouseHoverImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO01.A3_MouseHoverImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                ' GetImmagine is called once per property, even when the path repeats, so each
                ' button costs eight calls: 16 buttons times 8 gives 128 calls in this method.
                _GRUPPO01.A4_MouseClickImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                _GRUPPO01.A5_MouseClickImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                ' The disabled images ignore the checked state, because both slots get
                ' gruppi_DIS.png. A disabled checked button therefore cannot be told apart from a
                ' disabled unchecked one.
                _GRUPPO01.A6_DisableImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                _GRUPPO01.A7_DisableImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")

                ' Groups 2 through 15 repeat the group 1 mapping exactly. To restyle one group
                ' alone, change only its own block, since nothing here is shared through a loop or
                ' array.
                _GRUPPO02.A0_BackImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi.png")
                _GRUPPO02.A1_BackImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO02.A2_MouseHoverImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO02.A3_MouseHoverImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO02.A4_MouseClickImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                _GRUPPO02.A5_MouseClickImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                _GRUPPO02.A6_DisableImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                _GRUPPO02.A7_DisableImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")

                _GRUPPO03.A0_BackImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi.png")
                _GRUPPO03.A1_BackImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO03.A2_MouseHoverImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO03.A3_MouseHoverImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO03.A4_MouseClickImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                _GRUPPO03.A5_MouseClickImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                _GRUPPO03.A6_DisableImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                _GRUPPO03.A7_DisableImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")

                _GRUPPO04.A0_BackImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi.png")
                _GRUPPO04.A1_BackImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO04.A2_MouseHoverImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO04.A3_MouseHoverImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO04.A4_MouseClickImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                _GRUPPO04.A5_MouseClickImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                _GRUPPO04.A6_DisableImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                _GRUPPO04.A7_DisableImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")

                _GRUPPO05.A0_BackImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi.png")
                _GRUPPO05.A1_BackImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO05.A2_MouseHoverImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO05.A3_MouseHoverImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO05.A4_MouseClickImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                _GRUPPO05.A5_MouseClickImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                _GRUPPO05.A6_DisableImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                _GRUPPO05.A7_DisableImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")

                _GRUPPO06.A0_BackImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi.png")
                _GRUPPO06.A1_BackImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO06.A2_MouseHoverImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO06.A3_MouseHoverImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO06.A4_MouseClickImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                _GRUPPO06.A5_MouseClickImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                _GRUPPO06.A6_DisableImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                _GRUPPO06.A7_DisableImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")

                ' The blocks do not depend on each other. Removing or reordering one affects no
                ' other, except that an exception in an earlier block prevents the later blocks
                ' from running.
                _GRUPPO07.A0_BackImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi.png")
                _GRUPPO07.A1_BackImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO07.A2_MouseHoverImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO07.A3_MouseHoverImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO07.A4_MouseClickImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                _GRUPPO07.A5_MouseClickImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                _GRUPPO07.A6_DisableImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                _GRUPPO07.A7_DisableImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")

                _GRUPPO08.A0_BackImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi.png")
                _GRUPPO08.A1_BackImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO08.A2_MouseHoverImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO08.A3_MouseHoverImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO08.A4_MouseClickImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                _GRUPPO08.A5_MouseClickImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                _GRUPPO08.A6_DisableImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                _GRUPPO08.A7_DisableImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")

                _GRUPPO09.A0_BackImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi.png")
                _GRUPPO09.A1_BackImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO09.A2_MouseHoverImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO09.A3_MouseHoverImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO09.A4_MouseClickImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                _GRUPPO09.A5_MouseClickImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                _GRUPPO09.A6_DisableImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                _GRUPPO09.A7_DisableImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")

                ' The group fields run from _GRUPPO01 to _GRUPPO15 with two-digit suffixes. A
                ' sixteenth group would need its own eight assignments added here.
                _GRUPPO10.A0_BackImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi.png")
                _GRUPPO10.A1_BackImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO10.A2_MouseHoverImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO10.A3_MouseHoverImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO10.A4_MouseClickImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                _GRUPPO10.A5_MouseClickImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                _GRUPPO10.A6_DisableImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                _GRUPPO10.A7_DisableImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")

                _GRUPPO11.A0_BackImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi.png")
                _GRUPPO11.A1_BackImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO11.A2_MouseHoverImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO11.A3_MouseHoverImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO11.A4_MouseClickImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                _GRUPPO11.A5_MouseClickImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                _GRUPPO11.A6_DisableImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                _GRUPPO11.A7_DisableImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")

                _GRUPPO12.A0_BackImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi.png")
                _GRUPPO12.A1_BackImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO12.A2_MouseHoverImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO12.A3_MouseHoverImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO12.A4_MouseClickImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                _GRUPPO12.A5_MouseClickImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                _GRUPPO12.A6_DisableImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                _GRUPPO12.A7_DisableImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")

                _GRUPPO13.A0_BackImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi.png")
                _GRUPPO13.A1_BackImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO13.A2_MouseHoverImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO13.A3_MouseHoverImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO13.A4_MouseClickImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                _GRUPPO13.A5_MouseClickImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                _GRUPPO13.A6_DisableImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                _GRUPPO13.A7_DisableImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")

                _GRUPPO14.A0_BackImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi.png")
                _GRUPPO14.A1_BackImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO14.A2_MouseHoverImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO14.A3_MouseHoverImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO14.A4_MouseClickImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                _GRUPPO14.A5_MouseClickImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                _GRUPPO14.A6_DisableImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                _GRUPPO14.A7_DisableImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")

                ' This is the last of the group buttons; after it, only the shift button remains.
                _GRUPPO15.A0_BackImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi.png")
                _GRUPPO15.A1_BackImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO15.A2_MouseHoverImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO15.A3_MouseHoverImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _GRUPPO15.A4_MouseClickImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                _GRUPPO15.A5_MouseClickImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                _GRUPPO15.A6_DisableImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                _GRUPPO15.A7_DisableImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")

                '*******COMANDO SHIFT
                _SHIFT.A0_BackImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi.png")
                ' The shift button takes exactly the same four files as the group buttons, so
                ' these images alone do not distinguish it from a group.
                _SHIFT.A1_BackImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _SHIFT.A2_MouseHoverImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _SHIFT.A3_MouseHoverImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_MHR.png")
                _SHIFT.A4_MouseClickImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                _SHIFT.A5_MouseClickImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_CLK.png")
                _SHIFT.A6_DisableImage = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")
                ' This is the last assignment in the method. Reaching the end of the With block
                ' means all four colors and all 128 images were assigned.
                _SHIFT.A7_DisableImageCHECKED = GetImmagine(_VG_imageRoot & "A013_Touch\gruppi_DIS.png")

            End With

        Catch ex As Exception
            ' Errors are caught here rather than thrown. The exception goes to TraceErr together
            ' with _VG_errRoot and _VG_errMode, and the result is shown through MSG_ERR.
            ' Assignments already made stay in place. For example, a failure in the _GRUPPO05
            ' block leaves groups 1 to 4 styled, while groups 5 to 15 and the shift button keep
            ' whatever images they had before.
            MSG_ERR(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub
#End Region

End Class
