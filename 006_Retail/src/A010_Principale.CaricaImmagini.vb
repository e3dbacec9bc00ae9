Imports System.IO.Ports
Imports System.Data.OleDb
Imports System.Media
Imports System.Drawing.Printing
Imports System.Web.Services.Protocols

Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports ElriTor


Imports LibreriaRegistratori

Partial Public Class A010_Principale
    Inherits System.Windows.Forms.Form

#Region "PROPERTY"
#End Region
#Region "GET / SET"
#End Region
#Region "METODI"
    ''' <summary>
    ''' Loads every image of the main screen from the A010_Principale folder under _VG_imageRoot.
    ''' The whole body sits in one Try, so if any load throws, every assignment after it is skipped
    ''' and those buttons keep the images they already had. Buttons X07 to X11 depend on the active
    ''' modules. With RISTORANTE on and BEAUTY off, all five get their images. With only BAR on, X07
    ''' and X10 do, and X08, X09 and X11 are blanked. With BEAUTY on, all five are blanked whatever
    ''' BAR or RISTORANTE say. X12 follows only the SafePay setting.
    ''' </summary>
    Private Sub CaricaImmagini()
        ' Every image load below is reached through this single Try, so the order of the
        ' statements decides what a failure leaves behind. If loading PSU_Reso_CLK.png throws, the
        ' background, all of T01 and T02, and T03's background are already new. T03's other three
        ' images and every button from T04 to X12 keep their previous images.
        Try
            ' Inside this With block each leading dot resolves to Me, so every ._pbp_ name is a
            ' member of this form. _sfondoIxnedor has no dot and is reached by its own name.
            With Me
                ' The folder name is appended straight after _VG_imageRoot, so the root must end
                ' with a backslash. With a root of "Img\" this gives
                ' "Img\A010_Principale\Z_SfondoIxnedor.png". This is a form field, not a control,
                ' and it is loaded for every business type.
                _sfondoIxnedor = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Z_SfondoIxnedor.png")

                '' < PULSANTIERA 1 >

                ' 01 - Mappa
                ._pbp_T01.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_Mappe.png")
                ' A full run makes 109 GetImmagine calls. That is 1 for the background, 4 each for
                ' T01 to T06 and T08 to T14, 8 for T07, 4 each for X01 to X06, and 4 for each of
                ' X07 to X12 whichever branch is taken.
                ._pbp_T01.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_Mappe_DIS.png")
                ' The four paths of a button share one base name and differ only by suffix, so
                ' renaming a base image means editing all four lines together. Here PSU_Mappe
                ' becomes PSU_Mappe_DIS, PSU_Mappe_MHR and PSU_Mappe_CLK.
                ._pbp_T01.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_Mappe_MHR.png")
                ' The click image is T01's last assignment. A failure on it leaves T01 with new
                ' background, disabled and hover images but its previous click image.
                ._pbp_T01.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_Mappe_CLK.png")

                '' < PULSANTIERA 2 >
                ._pbp_T02.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_TipiPagamento.png")
                ' From T02 on, the click image is set right after the background. A failure on
                ' this line leaves T02 with a new background and its previous click, disabled and
                ' hover images.
                ._pbp_T02.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_TipiPagamento_CLK.png")
                ._pbp_T02.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_TipiPagamento_DIS.png")
                ._pbp_T02.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_TipiPagamento_MHR.png")

                '' < PULSANTIERA 3 >

                ' 03 - Reso
                ._pbp_T03.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_Reso.png")
                ' Every path repeats Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" in
                ' full, and no shared prefix variable exists in this method. Moving the image
                ' folder therefore means editing each of these lines.
                ._pbp_T03.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_Reso_CLK.png")
                ._pbp_T03.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_Reso_DIS.png")
                ._pbp_T03.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_Reso_MHR.png")

                ' T04 has no label comment, unlike its neighbours. Its four files share the base
                ' name PSU_VenditaLibera, with the background file carrying no suffix.
                ._pbp_T04.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_VenditaLibera.png")
                ._pbp_T04.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_VenditaLibera_CLK.png")
                ._pbp_T04.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_VenditaLibera_DIS.png")
                ._pbp_T04.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_VenditaLibera_MHR.png")

                ' 05 - Raggruppa
                ._pbp_T05.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_VenditaRaggruppata.png")
                ' If T05's background loads but PSU_VenditaRaggruppata_CLK.png throws, T05 shows
                ' the new background with its previous click, disabled and hover images.
                ._pbp_T05.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_VenditaRaggruppata_CLK.png")
                ._pbp_T05.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_VenditaRaggruppata_DIS.png")
                ._pbp_T05.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_VenditaRaggruppata_MHR.png")

                '' < PULSANTIERA 4 >

                ._pbp_T06.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_DuplicazioneScontrino.png")
                ' Like every plain button here, T06 gets exactly four images, in BackgroundImage,
                ' MouseClickImage, DisableImage and MouseHoverImage, all from the
                ' PSU_DuplicazioneScontrino set.
                ._pbp_T06.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_DuplicazioneScontrino_CLK.png")
                ._pbp_T06.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_DuplicazioneScontrino_DIS.png")
                ._pbp_T06.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_DuplicazioneScontrino_MHR.png")

                ' 07 - Locker
                ._pbp_T07_Check.A0_BackImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_SbloccaTouch.png")
                ' The unchecked properties take the Sblocca images and the CHECKED properties take
                ' the Blocca images. Keep each unchecked/checked pair matched when replacing
                ' files.
                ._pbp_T07_Check.A1_BackImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_BloccaTouch.png")
                ' T07 takes eight images instead of four because it keeps one image per state in
                ' both its unchecked and CHECKED form. The A0 to A7 properties are filled in
                ' pairs, unchecked first and then CHECKED.
                ._pbp_T07_Check.A2_MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_SbloccaTouch_MHR.png")
                ._pbp_T07_Check.A3_MouseHoverImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_BloccaTouch_MHR.png")
                ._pbp_T07_Check.A4_MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_SbloccaTouch_CLK.png")
                ._pbp_T07_Check.A5_MouseClickImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_BloccaTouch_CLK.png")
                ' The disabled pair is the last of T07's block. Any load failure inside the block
                ' therefore leaves at least T07's two disabled images as they were before this
                ' call.
                ._pbp_T07_Check.A6_DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_SbloccaTouch_DIS.png")
                ._pbp_T07_Check.A7_DisableImageCHECKED = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_BloccaTouch_DIS.png")

                ' 08 - Clienti
                ._pbp_T08_Timer.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_Clienti.png")
                ' T08_Timer, like T11_Timer further down, receives the same four properties as the
                ' plain buttons, with the _CLK, _DIS and _MHR suffixes.
                ._pbp_T08_Timer.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_Clienti_CLK.png")
                ._pbp_T08_Timer.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_Clienti_DIS.png")
                ._pbp_T08_Timer.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_Clienti_MHR.png")

                '' < PULSANTIERA 5 >

                ' 09 - Venditavar
                ._pbp_T09.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_VenditaValore.png")
                ' The lookup uses the file base PSU_VenditaValore, not the 09 - Venditavar label
                ' above. Only the file name has to match what is on disk.
                ._pbp_T09.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_VenditaValore_CLK.png")
                ._pbp_T09.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_VenditaValore_DIS.png")
                ._pbp_T09.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_VenditaValore_MHR.png")

                ' 10 - Aumenta
                ._pbp_T10.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_AumentaQuantità.png")
                ' These file names contain an accented "à", so the image files on disk must carry
                ' the same character, otherwise the lookup uses a different name.
                ._pbp_T10.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_AumentaQuantità_CLK.png")
                ._pbp_T10.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_AumentaQuantità_DIS.png")
                ._pbp_T10.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_AumentaQuantità_MHR.png")

                ' 11 - Cancella
                ._pbp_T11_Timer.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_CancellaRiga.png")
                ' None of T01 to T14 or X01 to X06 reads a module or setting flag, so these
                ' buttons get the same images on every run. Only X07 to X12 are conditional.
                ._pbp_T11_Timer.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_CancellaRiga_CLK.png")
                ._pbp_T11_Timer.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_CancellaRiga_DIS.png")
                ._pbp_T11_Timer.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_CancellaRiga_MHR.png")

                ' 12 - Scontino
                ._pbp_T12.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_ScontinoParlante.png")
                ._pbp_T12.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_ScontinoParlante_CLK.png")
                ._pbp_T12.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_ScontinoParlante_DIS.png")
                ._pbp_T12.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_ScontinoParlante_MHR.png")

                ' T13's base name PSU_ResTo mixes upper and lower case. The path goes to
                ' GetImmagine exactly as written here, so this spelling is what the lookup
                ' receives.
                ._pbp_T13.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_ResTo.png")
                ._pbp_T13.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_ResTo_CLK.png")
                ._pbp_T13.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_ResTo_DIS.png")
                ._pbp_T13.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_ResTo_MHR.png")

                ' 14 - CASSA
                ._pbp_T14.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_RegistratoriCassa.png")
                ' T14 is the last of the T buttons. A failure after this point leaves all of T01
                ' to T14 and the background updated.
                ._pbp_T14.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_RegistratoriCassa_CLK.png")
                ._pbp_T14.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_RegistratoriCassa_DIS.png")
                ._pbp_T14.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "PSU_RegistratoriCassa_MHR.png")

                '' < PULSANTIERA da X01 a X06 >
                ._pbp_X01.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "aprivendita_normal.png")
                ' X01 and X02 use the _normal, _click, _disabled and _hover suffixes, while the
                ' other buttons use _CLK, _DIS and _MHR. A replacement image file must follow the
                ' suffix style of the button it belongs to.
                ._pbp_X01.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "aprivendita_click.png")
                ' X01 and X02 use lower-case base names with underscores, aprivendita and
                ' mappa_spiaggia, unlike the capitalised PSU_ names of the T buttons.
                ._pbp_X01.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "aprivendita_disabled.png")
                ._pbp_X01.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "aprivendita_hover.png")

                ' Ombrelloni
                ._pbp_X02.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "mappa_spiaggia_normal.png")
                ._pbp_X02.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "mappa_spiaggia_click.png")
                ._pbp_X02.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "mappa_spiaggia_disabled.png")
                ._pbp_X02.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "mappa_spiaggia_hover.png")

                ' X03 to X06 drop the PSU_ prefix used by the T buttons. Their files are named
                ' Settaggi, Documenti, Stampe and Login with the usual suffixes.
                ._pbp_X03.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Settaggi.png")
                ._pbp_X03.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Settaggi_CLK.png")
                ._pbp_X03.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Settaggi_DIS.png")
                ._pbp_X03.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Settaggi_MHR.png")

                ._pbp_X04.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Documenti.png")
                ._pbp_X04.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Documenti_CLK.png")
                ._pbp_X04.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Documenti_DIS.png")
                ._pbp_X04.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Documenti_MHR.png")

                ._pbp_X05.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Stampe.png")
                ._pbp_X05.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Stampe_CLK.png")
                ._pbp_X05.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Stampe_DIS.png")
                ._pbp_X05.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Stampe_MHR.png")

                ' X06 is the last button loaded without a condition. Everything after it branches
                ' on the GUARDIAN module flags or on the SafePay setting.
                ._pbp_X06.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Login.png")
                ._pbp_X06.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Login_CLK.png")
                ._pbp_X06.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Login_DIS.png")
                ._pbp_X06.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Login_MHR.png")


                ' The parentheses matter. And binds tighter than Or, so without them BAR = True
                ' with BEAUTY = True would still load the split-bill images. With them, BEAUTY
                ' overrides both BAR and RISTORANTE.
                If (GUARDIAN._Mod_BAR = True Or GUARDIAN._Mod_RISTORANTE = True) And GUARDIAN._Mod_BEAUTY = False Then
                    ' Unlike the images of X08 to X12, this set uses the _normal, _click,
                    ' _disabled and _hover suffix style of X01 and X02. New conti_separati files
                    ' must follow that style.
                    ._pbp_X07.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "conti_separati_normal.png")
                    ._pbp_X07.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "conti_separati_click.png")
                    ._pbp_X07.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "conti_separati_disabled.png")
                    ._pbp_X07.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "conti_separati_hover.png")
                Else
                    ' Tappabuchi goes into all four image slots, so the button looks like the same
                    ' blank tile whether it is idle, hovered, clicked or disabled.
                    ._pbp_X07.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Tappabuchi.png")
                    ' Each of the four slots makes its own GetImmagine call with the same path. A
                    ' run where every condition from X07 to X12 is false makes 24 calls for
                    ' Tappabuchi.png.
                    ._pbp_X07.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Tappabuchi.png")
                    ._pbp_X07.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Tappabuchi.png")
                    ._pbp_X07.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Tappabuchi.png")
                    ' Enabled is only ever set to False here, and the True branch never sets it
                    ' back. If this method runs again after the module flags change, a button
                    ' disabled on an earlier run stays disabled. The same holds for X08 to X12.
                    ._pbp_X07.Enabled = False
                End If

                ' Takeaway needs RISTORANTE. BAR alone is not enough here, unlike X07 and X10.
                If GUARDIAN._Mod_RISTORANTE = True And GUARDIAN._Mod_BEAUTY = False Then
                    ' With RISTORANTE = True and BEAUTY = False this loads the Asporto set. With
                    ' BAR = True alone the condition is False, so X08 is blanked and disabled.
                    ._pbp_X08.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Asporto.png")
                    ._pbp_X08.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Asporto_CLK.png")
                    ._pbp_X08.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Asporto_DIS.png")
                    ._pbp_X08.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Asporto_MHR.png")
                Else
                    ' The blank branch loads all four images before it sets Enabled. If
                    ' Tappabuchi.png throws, Enabled is left unchanged for this button and for
                    ' every button after it.
                    ._pbp_X08.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Tappabuchi.png")
                    ._pbp_X08.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Tappabuchi.png")
                    ._pbp_X08.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Tappabuchi.png")
                    ._pbp_X08.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Tappabuchi.png")
                    ._pbp_X08.Enabled = False
                End If

                ' Same condition as X08, so the menu buttons X09 and X11 appear and disappear
                ' together with takeaway.
                If GUARDIAN._Mod_RISTORANTE = True And GUARDIAN._Mod_BEAUTY = False Then
                    ' With RISTORANTE = True and BEAUTY = True this condition is False, so X09 is
                    ' blanked even though RISTORANTE is on.
                    ._pbp_X09.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Menu.png")
                    ._pbp_X09.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Menu_CLK.png")
                    ._pbp_X09.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Menu_DIS.png")
                    ._pbp_X09.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Menu_MHR.png")
                Else
                    ._pbp_X09.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Tappabuchi.png")
                    ._pbp_X09.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Tappabuchi.png")
                    ._pbp_X09.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Tappabuchi.png")
                    ._pbp_X09.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Tappabuchi.png")
                    ._pbp_X09.Enabled = False
                End If


                ' INIBISCI COMANDA
                If (GUARDIAN._Mod_BAR = True Or GUARDIAN._Mod_RISTORANTE = True) And GUARDIAN._Mod_BEAUTY = False Then
                    ' Same condition as X07: bar or restaurant, never with BEAUTY.
                    ._pbp_X10.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "InibisciComanda.png")
                    ' With BAR = True, RISTORANTE = False and BEAUTY = False, (True Or False) And
                    ' True gives True and InibisciComanda loads. Turning BEAUTY on makes the whole
                    ' test False.
                    ._pbp_X10.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "InibisciComanda_CLK.png")
                    ._pbp_X10.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "InibisciComanda_DIS.png")
                    ._pbp_X10.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "InibisciComanda_MHR.png")
                Else
                    ._pbp_X10.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Tappabuchi.png")
                    ._pbp_X10.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Tappabuchi.png")
                    ._pbp_X10.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Tappabuchi.png")
                    ._pbp_X10.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Tappabuchi.png")
                    ._pbp_X10.Enabled = False
                End If

                ' The condition is written out again instead of being shared with X08 and X09.
                ' Changing which setups get these buttons means editing three identical If lines,
                ' plus the two copies used for X07 and X10.
                If GUARDIAN._Mod_RISTORANTE = True And GUARDIAN._Mod_BEAUTY = False Then
                    ' X11 loads the MenuFIX set, separate from X09's Menu set, with the same _CLK,
                    ' _DIS and _MHR suffixes.
                    ._pbp_X11.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "MenuFIX.png")
                    ._pbp_X11.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "MenuFIX_CLK.png")
                    ._pbp_X11.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "MenuFIX_DIS.png")
                    ._pbp_X11.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "MenuFIX_MHR.png")
                Else
                    ._pbp_X11.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Tappabuchi.png")
                    ._pbp_X11.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Tappabuchi.png")
                    ._pbp_X11.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Tappabuchi.png")
                    ._pbp_X11.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Tappabuchi.png")
                    ._pbp_X11.Enabled = False
                End If

                ' This button ignores the BAR, RISTORANTE and BEAUTY flags and depends only on the
                ' SafePay setting, so it can be active even with BEAUTY on.
                If Libreria_Impostazioni._VG_SafePay_state = True Then
                    ' SAFEPAY
                    ._pbp_X12.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "SafePay.png")
                    ' _VG_SafePay_state is read from Libreria_Impostazioni, not from GUARDIAN like
                    ' the flags above. Changing the module flags alone never changes which images
                    ' X12 gets.
                    ._pbp_X12.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "SafePay_CLK.png")
                    ._pbp_X12.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "SafePay_DIS.png")
                    ._pbp_X12.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "SafePay_MHR.png")
                Else
                    ' SAFEPAY
                    ._pbp_X12.BackgroundImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Tappabuchi.png")
                    ' With the setting False, X12 is blanked and disabled exactly like the
                    ' module-dependent buttons. With BEAUTY = True and the setting True, X12 is
                    ' the only button from X07 to X12 that gets real images.
                    ._pbp_X12.MouseClickImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Tappabuchi.png")
                    ._pbp_X12.DisableImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Tappabuchi.png")
                    ._pbp_X12.MouseHoverImage = GestioneImmagini.GetImmagine(Libreria_Impostazioni._VG_imageRoot & "A010_Principale\" & "Tappabuchi.png")
                    ._pbp_X12.Enabled = False
                End If
            End With

        Catch ex As Exception
            ' The error is traced under _VG_errRoot with _VG_errMode and shown as a message. The
            ' method then returns normally, so the caller cannot tell that some images were not
            ' loaded.
            VisualizzazioneMessaggi.MSG_ERR(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True)
        End Try

    End Sub

#End Region


End Class
