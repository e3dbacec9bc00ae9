Imports System.Data.SqlClient
Imports ElriTor
Partial  Public Class A180_MapTouch
    Inherits UserControl
#Region "CURD TOUCH"
    ''' <summary>
    ''' Assigns the images for every state of the eight group toggles and of the map buttons, all
    ''' read from the A180_MapTouch folder under _VG_imageRoot. Each slot gets its own GetImmagine
    ''' call, even where the same file fills several slots.
    ''' </summary>
    Private Sub CaricaImmagini()
        ' Every assignment sits in one Try, so the first call that throws skips all the lines
        ' after it. Controls assigned before that point show their new images and the rest keep
        ' whatever images they had, so the map can end up only partly styled.
        Try
            ' Inside this With block each "._NAME" target is a control field of the current
            ' A180_MapTouch instance. Every right side builds its path the same way, so the blocks
            ' below differ only in control, slot and file name.
            With Me
                ' The root is joined to the relative path by plain string concatenation with no
                ' separator added, so _VG_imageRoot has to end with a backslash. A root of
                ' "D:\Retail\img\" gives "D:\Retail\img\A180_MapTouch\gruppi.png", while
                ' "D:\Retail\img" would give "D:\Retail\imgA180_MapTouch\gruppi.png".
                ._GRUPPO01.A0_BackImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi.png")
                ' In the checked state the resting image is the same gruppi_MHR.png file used for
                ' hover, so a selected group looks like a hovered one and hover adds no change
                ' once it is checked. Click and disabled use one file for both states, so only the
                ' resting image tells checked from unchecked.
                ._GRUPPO01.A1_BackImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_MHR.png")
                ' Unchecked hover also takes gruppi_MHR.png, the same file as the checked resting
                ' image on the line above. Pointing at an unchecked group therefore makes it look
                ' exactly like a selected one at rest.
                ._GRUPPO01.A2_MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_MHR.png")
                ' With the checked hover slot also on gruppi_MHR.png, three of the eight slots in
                ' each group share this file. A new hover look for groups means changing three
                ' lines in each block, 24 lines in all.
                ._GRUPPO01.A3_MouseHoverImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_MHR.png")
                ' Both click slots load gruppi_CLK.png, so while a group is pressed it shows the
                ' same image whatever its Checked value is.
                ._GRUPPO01.A4_MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_CLK.png")
                ._GRUPPO01.A5_MouseClickImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_CLK.png")
                ' Both disabled slots load gruppi_DIS.png, so a disabled group shows no sign of
                ' whether it is checked.
                ._GRUPPO01.A6_DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_DIS.png")
                ._GRUPPO01.A7_DisableImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_DIS.png")

                ' Groups 02 to 08 repeat the four files of group 01 in the same slots. A change to
                ' how one group looks has to be made in all eight blocks, or the groups will no
                ' longer match.
                ._GRUPPO02.A0_BackImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi.png")
                ' Each group makes eight GetImmagine calls over four files: gruppi.png once,
                ' gruppi_MHR.png three times, and gruppi_CLK.png and gruppi_DIS.png twice each.
                ' Over the eight groups that is 64 calls.
                ._GRUPPO02.A1_BackImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO02.A2_MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO02.A3_MouseHoverImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO02.A4_MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_CLK.png")
                ._GRUPPO02.A5_MouseClickImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_CLK.png")
                ._GRUPPO02.A6_DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_DIS.png")
                ._GRUPPO02.A7_DisableImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_DIS.png")


                ' Group 03 starts here. A throw in either earlier group block skips this group and
                ' every group and button after it, and they keep their previous images.
                ._GRUPPO03.A0_BackImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi.png")
                ._GRUPPO03.A1_BackImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO03.A2_MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO03.A3_MouseHoverImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO03.A4_MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_CLK.png")
                ._GRUPPO03.A5_MouseClickImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_CLK.png")
                ._GRUPPO03.A6_DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_DIS.png")
                ._GRUPPO03.A7_DisableImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_DIS.png")

                ' Group 04's block lines up slot for slot with group 01's: A0 and A1 for resting,
                ' A2 and A3 for hover, A4 and A5 for click, A6 and A7 for disabled. The CHECKED
                ' suffix marks the checked half of each pair.
                ._GRUPPO04.A0_BackImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi.png")
                ._GRUPPO04.A1_BackImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO04.A2_MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO04.A3_MouseHoverImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO04.A4_MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_CLK.png")
                ._GRUPPO04.A5_MouseClickImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_CLK.png")
                ._GRUPPO04.A6_DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_DIS.png")
                ._GRUPPO04.A7_DisableImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_DIS.png")

                ' Slot A0 is the only slot in each group that is given gruppi.png. A change to
                ' that file alters only the unchecked resting look of the groups.
                ._GRUPPO05.A0_BackImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi.png")
                ._GRUPPO05.A1_BackImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO05.A2_MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO05.A3_MouseHoverImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO05.A4_MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_CLK.png")
                ._GRUPPO05.A5_MouseClickImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_CLK.png")
                ._GRUPPO05.A6_DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_DIS.png")
                ._GRUPPO05.A7_DisableImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_DIS.png")

                ' All eight group blocks read the same four files. Nothing in this method gives
                ' one group an image different from another's.
                ._GRUPPO06.A0_BackImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi.png")
                ._GRUPPO06.A1_BackImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO06.A2_MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO06.A3_MouseHoverImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO06.A4_MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_CLK.png")
                ._GRUPPO06.A5_MouseClickImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_CLK.png")
                ._GRUPPO06.A6_DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_DIS.png")
                ._GRUPPO06.A7_DisableImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_DIS.png")

                ' A group placed beyond 08 gets no images from this method unless a ninth block
                ' like these is written. Its slots would keep whatever images they held before.
                ._GRUPPO07.A0_BackImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi.png")
                ._GRUPPO07.A1_BackImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO07.A2_MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO07.A3_MouseHoverImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO07.A4_MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_CLK.png")
                ._GRUPPO07.A5_MouseClickImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_CLK.png")
                ._GRUPPO07.A6_DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_DIS.png")
                ._GRUPPO07.A7_DisableImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_DIS.png")

                ' Group 08 is the last group block. Once its eight lines run, all 64 group slots
                ' are filled, so a throw later in the button section still leaves every group
                ' fully styled.
                ._GRUPPO08.A0_BackImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi.png")
                ._GRUPPO08.A1_BackImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO08.A2_MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO08.A3_MouseHoverImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_MHR.png")
                ._GRUPPO08.A4_MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_CLK.png")
                ._GRUPPO08.A5_MouseClickImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_CLK.png")
                ._GRUPPO08.A6_DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_DIS.png")
                ._GRUPPO08.A7_DisableImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\gruppi_DIS.png")

                ' Close, like login at _pbp_S06, uses the _MHR, _CLK and _DIS suffixes and has a
                ' hover image distinct from its background, unlike the _normal, _click and
                ' _disabled buttons in between. A new file for any button has to follow the suffix
                ' scheme that button already uses.
                ._pbp_T01.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\A14_Chiudi.png")
                ' Within a button the order of the four assignments does not change the result,
                ' because each one sets a different property. The order only decides which
                ' properties a throw leaves unset. Close sets disabled before hover and click,
                ' while most buttons below set click, disabled, then hover.
                ._pbp_T01.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\A14_Chiudi_DIS.png")
                ._pbp_T01.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\A14_Chiudi_MHR.png")
                ' Close reads four distinct files: A14_Chiudi.png plus its _DIS, _MHR and _CLK
                ' variants. It is one of only two plain buttons here whose hover image is not its
                ' background file.
                ._pbp_T01.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\A14_Chiudi_CLK.png")
                ' From here through _pbp_S05 the hover image is the same _normal file as the
                ' background, so these buttons show no change on hover. Only click and disabled
                ' have files of their own.
                ._pbp_T02.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\contotavolo_normal.png")
                ' These click and disabled files use the lowercase _click and _disabled suffixes.
                ' A file saved with _CLK or _DIS under this stem would not be picked up by these
                ' lines.
                ._pbp_T02.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\contotavolo_click.png")
                ._pbp_T02.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\contotavolo_disabled.png")
                ' Hover is set last and repeats the background path, so contotavolo_normal.png is
                ' read twice for this button. The same repeat happens for 13 buttons: T02 to T09
                ' and S01 to S05.
                ._pbp_T02.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\contotavolo_normal.png")
                ' Each plain button block from here on has four lines in the same order as the
                ' block above: background, click, disabled, hover. All four share one file stem,
                ' and only the suffix changes.
                ._pbp_T03.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\prenotatavolo_normal.png")
                ._pbp_T03.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\prenotatavolo_click.png")
                ._pbp_T03.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\prenotatavolo_disabled.png")
                ._pbp_T03.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\prenotatavolo_normal.png")
                ' The stem can itself contain underscores, as stampa_preconto does. The state is
                ' marked by the final suffix, not by the first underscore.
                ._pbp_T04.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\stampa_preconto_normal.png")
                ._pbp_T04.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\stampa_preconto_click.png")
                ._pbp_T04.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\stampa_preconto_disabled.png")
                ._pbp_T04.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\stampa_preconto_normal.png")
                ._pbp_T05.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\totaletavolo_normal.png")
                ._pbp_T05.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\totaletavolo_click.png")
                ._pbp_T05.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\totaletavolo_disabled.png")
                ._pbp_T05.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\totaletavolo_normal.png")
                ' The unisci_tavoli stem also carries an inner underscore and follows the same
                ' four-line pattern with a hover that repeats the background file.
                ._pbp_T06.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\unisci_tavoli_normal.png")
                ._pbp_T06.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\unisci_tavoli_click.png")
                ._pbp_T06.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\unisci_tavoli_disabled.png")
                ._pbp_T06.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\unisci_tavoli_normal.png")
                ' T07 is a plain button set through BackgroundImage and the other single-state
                ' properties. The _pbp_T07_Check toggle set just below is a separate control, and
                ' it uses the A0 to A7 slots of the group toggles instead.
                ._pbp_T07.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\liberatavolo_normal.png")
                ._pbp_T07.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\liberatavolo_click.png")
                ._pbp_T07.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\liberatavolo_disabled.png")
                ' Mixing up the two property sets, BackgroundImage against A0_BackImage, between
                ' _pbp_T07 and _pbp_T07_Check would put these images on the wrong control or the
                ' wrong kind of property.
                ._pbp_T07.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\liberatavolo_normal.png")
                ' Each unchecked slot of the map toggle takes a sbloccamappa file and each checked
                ' slot takes the matching bloccamappa file, so the shown image follows the Checked
                ' value of _pbp_T07_Check. Within each state hover reuses that state's normal
                ' image, while click and disabled have their own file per state.
                ._pbp_T07_Check.A0_BackImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\sbloccamappa_normal.png")

                ' For example, when Checked is True and the control is at rest it shows
                ' bloccamappa_normal.png, and on hover it shows the same file from A3. Only
                ' pressing or disabling changes the look of the checked toggle.
                ._pbp_T07_Check.A1_BackImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\bloccamappa_normal.png")
                ._pbp_T07_Check.A2_MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\sbloccamappa_normal.png")
                ._pbp_T07_Check.A3_MouseHoverImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\bloccamappa_normal.png")
                ' The groups share one file across their two click slots, but this toggle's press
                ' image depends on its state: sbloccamappa_click.png while unchecked and
                ' bloccamappa_click.png while checked.
                ._pbp_T07_Check.A4_MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\sbloccamappa_click.png")
                ._pbp_T07_Check.A5_MouseClickImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\bloccamappa_click.png")
                ' The disabled slots also differ by state, so a disabled toggle here still shows
                ' whether it is checked, which a disabled group cannot.
                ._pbp_T07_Check.A6_DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\sbloccamappa_disabled.png")
                ._pbp_T07_Check.A7_DisableImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\bloccamappa_disabled.png")

                ' T08 and T09 follow the plain-button order with the stems precedente and
                ' successivo, and each reuses its _normal file for hover.
                ._pbp_T08.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\precedente_normal.png")
                ._pbp_T08.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\precedente_click.png")
                ._pbp_T08.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\precedente_disabled.png")
                ._pbp_T08.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\precedente_normal.png")
                ._pbp_T09.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\successivo_normal.png")
                ._pbp_T09.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\successivo_click.png")
                ._pbp_T09.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\successivo_disabled.png")
                ._pbp_T09.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\successivo_normal.png")

                ' The S buttons start here. This method treats them exactly as it treats the T
                ' buttons, with the same four properties and the same suffix scheme.
                ._pbp_S01.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\occupa_tavolo_normal.png")
                ._pbp_S01.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\occupa_tavolo_click.png")
                ._pbp_S01.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\occupa_tavolo_disabled.png")
                ._pbp_S01.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\occupa_tavolo_normal.png")
                ' The stems aumenta_coperti and diminuisci_coperti each have their own click and
                ' disabled files, and each repeats its _normal file for hover.
                ._pbp_S02.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\aumenta_coperti_normal.png")
                ._pbp_S02.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\aumenta_coperti_click.png")
                ._pbp_S02.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\aumenta_coperti_disabled.png")
                ._pbp_S02.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\aumenta_coperti_normal.png")
                ._pbp_S03.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\diminuisci_coperti_normal.png")
                ._pbp_S03.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\diminuisci_coperti_click.png")
                ._pbp_S03.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\diminuisci_coperti_disabled.png")
                ._pbp_S03.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\diminuisci_coperti_normal.png")
                ' senza_prenotazione follows the same pattern, so its four properties draw on
                ' three distinct files.
                ._pbp_S04.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\senza_prenotazione_normal.png")
                ._pbp_S04.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\senza_prenotazione_click.png")
                ._pbp_S04.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\senza_prenotazione_disabled.png")
                ._pbp_S04.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\senza_prenotazione_normal.png")
                ' S05 is the last button whose hover reuses its background. The next block
                ' switches to the _MHR scheme.
                ._pbp_S05.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\sposta_tavolo_normal.png")
                ._pbp_S05.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\sposta_tavolo_click.png")
                ._pbp_S05.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\sposta_tavolo_disabled.png")
                ._pbp_S05.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\sposta_tavolo_normal.png")
                ' Login follows the same suffix scheme as close and has its own _MHR hover file
                ' instead of reusing the background.
                ._pbp_S06.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\Login.png")
                ' Login's click and disabled files carry the _CLK and _DIS suffixes, not the
                ' _click and _disabled ones used by the buttons just above.
                ._pbp_S06.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\Login_CLK.png")
                ._pbp_S06.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\Login_DIS.png")
                ' This is the last statement in the Try. If it alone throws, every other control
                ' already has its new images, and only the hover image of _pbp_S06 keeps its
                ' previous value.
                ._pbp_S06.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot + "A180_MapTouch\Login_MHR.png")
            End With
        Catch ex As Exception
            ' The exception is traced with the error root and mode from Libreria_Impostazioni and
            ' then shown through MSG_ERR. It is not rethrown, so the caller carries on with the
            ' map even when loading stopped partway.
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub


#End Region



End Class
