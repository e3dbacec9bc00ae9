Partial Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Loads every state picture for the price-list and account radio buttons, the document check
    ''' box, the function buttons and the numeric keypad. All files are read from the A012_Scontrino
    ''' folder under _VG_imageRoot.
    ''' </summary>
    Private Sub CaricaImmagini()
        ' All loads share this single Try, so the first call that throws stops the rest. Images
        ' assigned before that point stay set. Controls after it keep whatever images they had
        ' before the call.
        Try


            ' Paths are built by plain concatenation, so _VG_imageRoot must already end with a
            ' path separator. Otherwise the folder name runs into the last segment of the root.
            With Me
                'Radio button 
                ._rdbListino01.A0_BackImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L1.png")
                ' The checked resting image loads L1_SEL_MHR.png, the same file as the checked
                ' hover image below, so the two states show the same picture. The files this
                ' button needs are L1, L1_MHR, L1_CLK, L1_DIS, L1_SEL_MHR, L1_SEL_CLK and
                ' L1_SEL_DIS. That is seven files for eight properties.
                ._rdbListino01.A1_BackImageCHECKED = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L1_SEL_MHR.png")
                ' Inside the With Me block each leading dot refers to a member of this control.
                ' The eight A-prefixed properties form unchecked and checked pairs: A0/A1, A2/A3,
                ' A4/A5 and A6/A7. The even member of each pair reads a file without _SEL and the
                ' odd member reads the _SEL variant. Here the hover pair is L1_MHR.png for
                ' unchecked and L1_SEL_MHR.png for checked.
                ._rdbListino01.A2_MouseHoverImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L1_MHR.png")
                ' This is a second GetImmagine call with the same path as the A1 line above.
                ' Replacing that one file on disk changes both the checked resting and the checked
                ' hover picture. To give the two states different pictures, point the A1 line at a
                ' new file and leave this line as it is.
                ._rdbListino01.A3_MouseHoverImageCHECKED = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L1_SEL_MHR.png")
                ' This is the press picture for the unchecked button. Its checked partner on the
                ' next line differs only by the _SEL infix, so for Listino01 the pair is
                ' L1_CLK.png and L1_SEL_CLK.png.
                ._rdbListino01.A4_MouseClickImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L1_CLK.png")
                ' If this file fails to load, A6 and A7 of Listino01 keep their earlier images.
                ' The same holds for every control assigned after this point.
                ._rdbListino01.A5_MouseClickImageCHECKED = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L1_SEL_CLK.png")
                ' This is the disabled pair. The unchecked image reads L1_DIS.png here and the
                ' checked image reads L1_SEL_DIS.png on the next line, following the same even/odd
                ' rule as the other three pairs.
                ._rdbListino01.A6_DisableImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L1_DIS.png")
                ' This is the last of the eight Listino01 assignments. The five price-list buttons
                ' take eight assignments each, 40 in all, from 35 distinct files, because each
                ' button loads its _SEL_MHR file twice.
                ._rdbListino01.A7_DisableImageCHECKED = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L1_SEL_DIS.png")

                ' Listino02 to Listino05 repeat the Listino01 scheme with only the digit in the
                ' file name changed. Another price-list button would need the same seven files
                ' with its own digit.
                ._rdbListino02.A0_BackImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L2.png")
                ' For Listino02 the checked resting image is L2_SEL_MHR.png, the same path that A3
                ' reads two lines down. No file named L2_SEL.png is read anywhere in this method.
                ._rdbListino02.A1_BackImageCHECKED = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L2_SEL_MHR.png")
                ' The files read for the second price list are L2.png, then L2 with _MHR, _CLK and
                ' _DIS, then the _SEL_MHR, _SEL_CLK and _SEL_DIS variants.
                ._rdbListino02.A2_MouseHoverImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L2_MHR.png")
                ._rdbListino02.A3_MouseHoverImageCHECKED = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L2_SEL_MHR.png")
                ._rdbListino02.A4_MouseClickImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L2_CLK.png")
                ' The digit is typed into each literal and is not derived from the control.
                ' Copying a block for a new button means changing the digit in all eight paths, or
                ' the new button silently shows another button's pictures.
                ._rdbListino02.A5_MouseClickImageCHECKED = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L2_SEL_CLK.png")
                ._rdbListino02.A6_DisableImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L2_DIS.png")
                ' If any Listino02 load throws, Listino01 keeps the images it has just received.
                ' Listino03 to Listino05 keep their earlier ones, so the price-list buttons can
                ' end up with a mix of old and new pictures.
                ._rdbListino02.A7_DisableImageCHECKED = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L2_SEL_DIS.png")

                ' Worked path example: with _VG_imageRoot set to Images\, the concatenation gives
                ' Images\A012_Scontrino\L3.png. With Images and no trailing separator it gives
                ' ImagesA012_Scontrino\L3.png, which names a different folder.
                ._rdbListino03.A0_BackImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L3.png")
                ._rdbListino03.A1_BackImageCHECKED = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L3_SEL_MHR.png")
                ._rdbListino03.A2_MouseHoverImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L3_MHR.png")
                ' This is the second read of L3_SEL_MHR.png. It matches the A1 assignment two
                ' lines up.
                ._rdbListino03.A3_MouseHoverImageCHECKED = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L3_SEL_MHR.png")
                ._rdbListino03.A4_MouseClickImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L3_CLK.png")
                ._rdbListino03.A5_MouseClickImageCHECKED = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L3_SEL_CLK.png")
                ._rdbListino03.A6_DisableImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L3_DIS.png")
                ' Visual Basic string literals have no escape sequences, so the backslash in
                ' A012_Scontrino\L3_SEL_DIS.png is an ordinary character and needs no doubling.
                ._rdbListino03.A7_DisableImageCHECKED = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L3_SEL_DIS.png")

                ' The Listino04 block makes eight loads from seven distinct paths: L4.png, then L4
                ' with _MHR, _CLK and _DIS, then L4 with _SEL_MHR, _SEL_CLK and _SEL_DIS.
                ._rdbListino04.A0_BackImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L4.png")
                ._rdbListino04.A1_BackImageCHECKED = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L4_SEL_MHR.png")
                ._rdbListino04.A2_MouseHoverImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L4_MHR.png")
                ' This repeats the L4_SEL_MHR.png path from the A1 line, keeping the checked
                ' resting and checked hover pictures identical.
                ._rdbListino04.A3_MouseHoverImageCHECKED = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L4_SEL_MHR.png")
                ._rdbListino04.A4_MouseClickImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L4_CLK.png")
                ._rdbListino04.A5_MouseClickImageCHECKED = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L4_SEL_CLK.png")
                ._rdbListino04.A6_DisableImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L4_DIS.png")
                ' This is the checked disabled picture for Listino04. Any failure up to here
                ' leaves Listino05 and every later control untouched.
                ._rdbListino04.A7_DisableImageCHECKED = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L4_SEL_DIS.png")

                ' Listino05 is the last price-list button loaded. A failure anywhere in its block
                ' leaves all three account buttons, the check box and every plain button with
                ' their earlier images.
                ._rdbListino05.A0_BackImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L5.png")
                ._rdbListino05.A1_BackImageCHECKED = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L5_SEL_MHR.png")
                ._rdbListino05.A2_MouseHoverImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L5_MHR.png")
                ._rdbListino05.A3_MouseHoverImageCHECKED = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L5_SEL_MHR.png")
                ' This is the unchecked press picture of the fifth price list, L5_CLK.png. Its
                ' checked partner follows with the _SEL infix.
                ._rdbListino05.A4_MouseClickImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L5_CLK.png")
                ._rdbListino05.A5_MouseClickImageCHECKED = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L5_SEL_CLK.png")
                ._rdbListino05.A6_DisableImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L5_DIS.png")
                ' After this line all 40 price-list assignments are done, and loading moves on to
                ' the account buttons.
                ._rdbListino05.A7_DisableImageCHECKED = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\L5_SEL_DIS.png")


                'Radio button 
                ._rdbConto01.A0_BackImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\Conto01.png")
                ' The account buttons use the same eight-state scheme with the Conto01 prefix. The
                ' checked resting and checked hover states again share the _SEL_MHR file.
                ._rdbConto01.A1_BackImageCHECKED = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\Conto01_SEL_MHR.png")
                ' Conto01's unchecked hover image reads Conto01_MHR.png. Unlike the price lists,
                ' the account prefix carries two digits, so Conto01 and Conto02 are separate
                ' literals, and ContoXX puts letters where those digits would go.
                ._rdbConto01.A2_MouseHoverImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\Conto01_MHR.png")
                ' This is the second read of Conto01_SEL_MHR.png, matching the A1 line above it.
                ._rdbConto01.A3_MouseHoverImageCHECKED = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\Conto01_SEL_MHR.png")
                ._rdbConto01.A4_MouseClickImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\Conto01_CLK.png")
                ' This is the checked press picture, Conto01_SEL_CLK.png. The unchecked one on the
                ' line before reads Conto01_CLK.png.
                ._rdbConto01.A5_MouseClickImageCHECKED = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\Conto01_SEL_CLK.png")
                ._rdbConto01.A6_DisableImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\Conto01_DIS.png")
                ' Conto01 is done: eight assignments from seven distinct files.
                ._rdbConto01.A7_DisableImageCHECKED = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\Conto01_SEL_DIS.png")

                'Radio button 
                ._rdbConto02.A0_BackImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\Conto02.png")
                ' Same scheme as Conto01 with the Conto02 prefix. A missing file here also stops
                ' the loading of ContoXX and every button below.
                ._rdbConto02.A1_BackImageCHECKED = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\Conto02_SEL_MHR.png")
                ' Conto02's unchecked hover reads Conto02_MHR.png. Its checked hover on the next
                ' line reads the same file as the A1 line above.
                ._rdbConto02.A2_MouseHoverImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\Conto02_MHR.png")
                ._rdbConto02.A3_MouseHoverImageCHECKED = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\Conto02_SEL_MHR.png")
                ._rdbConto02.A4_MouseClickImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\Conto02_CLK.png")
                ' This is the checked press picture for Conto02. If this load throws, Conto02
                ' keeps its old disabled images while its other states are already replaced.
                ._rdbConto02.A5_MouseClickImageCHECKED = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\Conto02_SEL_CLK.png")
                ._rdbConto02.A6_DisableImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\Conto02_DIS.png")
                ' This is the last Conto02 image. ContoXX follows only if every account image so
                ' far loaded without an exception.
                ._rdbConto02.A7_DisableImageCHECKED = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\Conto02_SEL_DIS.png")


                ' ContoXX follows the same eight-state scheme. XX is part of the file name as
                ' written, so the files must be named ContoXX*.png on disk.
                ._rdbContoXX.A0_BackImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\ContoXX.png")
                ' ContoXX's checked resting image reads ContoXX_SEL_MHR.png, the same path the A3
                ' line reads two lines down. The three account buttons together make 24
                ' assignments from 21 distinct files.
                ._rdbContoXX.A1_BackImageCHECKED = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\ContoXX_SEL_MHR.png")
                ._rdbContoXX.A2_MouseHoverImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\ContoXX_MHR.png")
                ._rdbContoXX.A3_MouseHoverImageCHECKED = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\ContoXX_SEL_MHR.png")
                ' This is the unchecked press picture for ContoXX. Its checked partner on the next
                ' line is ContoXX_SEL_CLK.png.
                ._rdbContoXX.A4_MouseClickImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\ContoXX_CLK.png")
                ._rdbContoXX.A5_MouseClickImageCHECKED = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\ContoXX_SEL_CLK.png")
                ._rdbContoXX.A6_DisableImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\ContoXX_DIS.png")
                ' This is the final eight-state assignment among the radio buttons. What follows
                ' are plain buttons and one check box.
                ._rdbContoXX.A7_DisableImageCHECKED = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\ContoXX_SEL_DIS.png")

                'BUTTONS
                ._btnStampaComande_Timer.BackgroundImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\Comande.png")
                ' The plain buttons take only four images (normal, click, disabled and hover) and
                ' have no checked states. Their files follow the suffix convention of none, _CLK,
                ' _DIS and _MHR.
                ._btnStampaComande_Timer.MouseClickImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\Comande_CLK.png")
                ' The plain buttons are assigned in the order background, click, disabled, hover.
                ' The eight-state order puts hover before click instead. The order only decides
                ' which images are already set when a load throws.
                ._btnStampaComande_Timer.DisableImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\Comande_DIS.png")
                ' BackgroundImage above is the Windows Forms property for a control's background
                ' picture. MouseClickImage, DisableImage and MouseHoverImage are members of the
                ' button's own type.
                ._btnStampaComande_Timer.MouseHoverImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\Comande_MHR.png")

                ' The surcharge button reads the VariazionePos files and the discount button below
                ' reads the VariazioneNeg files. The file names do not match the control names.
                ._btnMaggiorazione.BackgroundImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\VariazionePos.png")
                ' This is the press picture for the surcharge button, VariazionePos_CLK.png.
                ._btnMaggiorazione.MouseClickImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\VariazionePos_CLK.png")
                ._btnMaggiorazione.DisableImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\VariazionePos_DIS.png")
                ' This is the hover picture for the surcharge button. If it fails, the discount
                ' button and everything after it keep their earlier images.
                ._btnMaggiorazione.MouseHoverImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\VariazionePos_MHR.png")

                ' This method only assigns pictures. Swapping Pos and Neg in these literals would
                ' swap what the two buttons look like and would change nothing in how they are
                ' handled.
                ._btnSconto.BackgroundImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\VariazioneNeg.png")
                ._btnSconto.MouseClickImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\VariazioneNeg_CLK.png")
                ._btnSconto.DisableImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\VariazioneNeg_DIS.png")
                ' This is the hover picture for the discount button, VariazioneNeg_MHR.png.
                ._btnSconto.MouseHoverImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\VariazioneNeg_MHR.png")

                ' This check box takes the eight-state set. Unchecked states read the Documentono
                ' files and checked states read the Documentosi files. There is no plain
                ' Documentosi.png: the checked resting image is Documentosi_MHR.png, the same file
                ' as the checked hover state.
                ._chkEmettiDocumento.A0_BackImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\Documentono.png")
                ' Documentosi_MHR.png is loaded again for the A3 property two lines down. Changing
                ' that file therefore alters both checked states at once.
                ._chkEmettiDocumento.A1_BackImageCHECKED = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\Documentosi_MHR.png")
                ' The check box uses two prefixes on one control. Its pairing rule is Documentono
                ' versus Documentosi, not the _SEL infix used by the radio buttons, so the
                ' unchecked hover reads Documentono_MHR.png.
                ._chkEmettiDocumento.A2_MouseHoverImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\Documentono_MHR.png")
                ._chkEmettiDocumento.A3_MouseHoverImageCHECKED = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\Documentosi_MHR.png")
                ._chkEmettiDocumento.A4_MouseClickImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\Documentono_CLK.png")
                ' This is the checked press picture, Documentosi_CLK.png. The unchecked press on
                ' the line before reads Documentono_CLK.png.
                ._chkEmettiDocumento.A5_MouseClickImageCHECKED = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\Documentosi_CLK.png")
                ._chkEmettiDocumento.A6_DisableImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\Documentono_DIS.png")
                ' The check box gets eight assignments from seven distinct files: Documentono with
                ' no suffix and with _MHR, _CLK and _DIS, and Documentosi with _MHR, _CLK and
                ' _DIS.
                ._chkEmettiDocumento.A7_DisableImageCHECKED = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\Documentosi_DIS.png")

                ' The close-account button uses the four-state suffix scheme with the ChiudiConto
                ' prefix.
                ._btnChiudiConto.BackgroundImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\ChiudiConto.png")
                ' This is the press picture for the close-account button, ChiudiConto_CLK.png.
                ._btnChiudiConto.MouseClickImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\ChiudiConto_CLK.png")
                ._btnChiudiConto.DisableImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\ChiudiConto_DIS.png")
                ' This is the hover picture, ChiudiConto_MHR.png. It completes the four images of
                ' this button.
                ._btnChiudiConto.MouseHoverImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\ChiudiConto_MHR.png")

                ' The meal-voucher button shares the TAST_ prefix with the keypad keys. Its files
                ' are TAST_BP*.png.
                ._btnPULS_BuoniPasto.BackgroundImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_BP.png")
                ' This is the press picture, TAST_BP_CLK.png. Because this button shares the TAST_
                ' prefix, a search for TAST_ files on disk turns up its four files together with
                ' the keypad's.
                ._btnPULS_BuoniPasto.MouseClickImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_BP_CLK.png")
                ._btnPULS_BuoniPasto.DisableImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_BP_DIS.png")
                ' This is the hover picture for the meal-voucher button. The function buttons FN01
                ' and FN02 follow.
                ._btnPULS_BuoniPasto.MouseHoverImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_BP_MHR.png")

                ' FN01 reads the Tastiera files, so its pictures come from names unrelated to the
                ' control name.
                ._btnPULS_FN01.BackgroundImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\Tastiera.png")
                ' This is FN01's press picture, read from Tastiera_CLK.png.
                ._btnPULS_FN01.MouseClickImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\Tastiera_CLK.png")
                ._btnPULS_FN01.DisableImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\Tastiera_DIS.png")
                ' This is FN01's hover picture, Tastiera_MHR.png. It is the last FN01 image before
                ' FN02's differently named files.
                ._btnPULS_FN01.MouseHoverImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\Tastiera_MHR.png")

                ' FN02 is the only control with a different naming scheme: _normal, _click,
                ' _disabled and _hover in lower case. Changing it to the common suffixes would
                ' require renaming its files on disk as well.
                ._btnPULS_FN02.BackgroundImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\varianti_normal.png")
                ' FN02's press image is varianti_click.png. No other control in this method uses
                ' _click, so a bulk rename of _CLK files on disk would not reach it.
                ._btnPULS_FN02.MouseClickImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\varianti_click.png")
                ._btnPULS_FN02.DisableImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\varianti_disabled.png")
                ' varianti_hover.png stands where every other control uses the _MHR suffix.
                ._btnPULS_FN02.MouseHoverImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\varianti_hover.png")


                ' Each digit key reads TAST_<digit> with the usual four suffixes. The ten digit
                ' keys differ only in that digit.
                ._btnPULS_1.BackgroundImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_1.png")
                ' This is the press picture for key 1, TAST_1_CLK.png. By the same rule key 7
                ' reads TAST_7.png, TAST_7_CLK.png, TAST_7_DIS.png and TAST_7_MHR.png.
                ._btnPULS_1.MouseClickImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_1_CLK.png")
                ._btnPULS_1.DisableImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_1_DIS.png")
                ._btnPULS_1.MouseHoverImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_1_MHR.png")

                ' The digit keys are loaded from 1 to 9 and then 0. This order only decides which
                ' keys already have new images if a load throws partway through the keypad.
                ._btnPULS_2.BackgroundImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_2.png")
                ._btnPULS_2.MouseClickImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_2_CLK.png")
                ._btnPULS_2.DisableImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_2_DIS.png")
                ' This is the hover picture for key 2. Keys 3 to 9 follow with the same four
                ' suffixes.
                ._btnPULS_2.MouseHoverImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_2_MHR.png")

                ._btnPULS_3.BackgroundImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_3.png")
                ._btnPULS_3.MouseClickImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_3_CLK.png")
                ._btnPULS_3.DisableImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_3_DIS.png")
                ' If TAST_3_MHR.png fails, keys 4 to 9, 0, C, comma and OK all keep their earlier
                ' images.
                ._btnPULS_3.MouseHoverImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_3_MHR.png")

                ._btnPULS_4.BackgroundImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_4.png")
                ._btnPULS_4.MouseClickImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_4_CLK.png")
                ._btnPULS_4.DisableImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_4_DIS.png")
                ' This is the hover picture for key 4, TAST_4_MHR.png.
                ._btnPULS_4.MouseHoverImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_4_MHR.png")

                ._btnPULS_5.BackgroundImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_5.png")
                ._btnPULS_5.MouseClickImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_5_CLK.png")
                ._btnPULS_5.DisableImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_5_DIS.png")
                ' This is the hover picture for key 5. Key 6 follows.
                ._btnPULS_5.MouseHoverImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_5_MHR.png")

                ._btnPULS_6.BackgroundImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_6.png")
                ._btnPULS_6.MouseClickImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_6_CLK.png")
                ._btnPULS_6.DisableImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_6_DIS.png")
                ' This is the hover picture for key 6, TAST_6_MHR.png.
                ._btnPULS_6.MouseHoverImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_6_MHR.png")

                ._btnPULS_7.BackgroundImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_7.png")
                ._btnPULS_7.MouseClickImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_7_CLK.png")
                ._btnPULS_7.DisableImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_7_DIS.png")
                ' This is the hover picture for key 7. It completes the four files shown as the
                ' example for this key.
                ._btnPULS_7.MouseHoverImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_7_MHR.png")

                ._btnPULS_8.BackgroundImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_8.png")
                ._btnPULS_8.MouseClickImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_8_CLK.png")
                ._btnPULS_8.DisableImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_8_DIS.png")
                ' This is the hover picture for key 8, TAST_8_MHR.png.
                ._btnPULS_8.MouseHoverImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_8_MHR.png")

                ._btnPULS_9.BackgroundImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_9.png")
                ._btnPULS_9.MouseClickImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_9_CLK.png")
                ._btnPULS_9.DisableImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_9_DIS.png")
                ' This is the hover picture for key 9. The zero key comes next, after the other
                ' digits rather than before them.
                ._btnPULS_9.MouseHoverImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_9_MHR.png")

                ' The zero key is the last digit loaded. The ten digit keys make 40 assignments
                ' from 40 distinct files, because no digit key repeats a path.
                ._btnPULS_0.BackgroundImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_0.png")
                ._btnPULS_0.MouseClickImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_0_CLK.png")
                ._btnPULS_0.DisableImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_0_DIS.png")
                ._btnPULS_0.MouseHoverImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_0_MHR.png")

                ' The C key reads the TAST_DEL files, not TAST_C.
                ._btnPULS_C.BackgroundImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_DEL.png")
                ' This is the C key's press picture, TAST_DEL_CLK.png. A file named TAST_C_CLK.png
                ' would not be read.
                ._btnPULS_C.MouseClickImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_DEL_CLK.png")
                ._btnPULS_C.DisableImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_DEL_DIS.png")
                ' This is the C key's hover picture, TAST_DEL_MHR.png.
                ._btnPULS_C.MouseHoverImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_DEL_MHR.png")

                ' The comma key reads the TAST_VIR files.
                ._btnPULS_Virgola.BackgroundImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_VIR.png")
                ' This is the comma key's press picture, TAST_VIR_CLK.png.
                ._btnPULS_Virgola.MouseClickImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_VIR_CLK.png")
                ._btnPULS_Virgola.DisableImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_VIR_DIS.png")
                ' If any comma key file fails, the OK key below keeps its earlier images.
                ._btnPULS_Virgola.MouseHoverImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_VIR_MHR.png")

                ' OK is the last load. It is only reached if every earlier file was loaded without
                ' an exception.
                ._btnPULS_OK.BackgroundImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_OK.png")
                ' Across the whole method there are 152 assignments reading 143 distinct paths.
                ' The nine repeats are the _SEL_MHR files of the eight radio buttons and
                ' Documentosi_MHR.png of the check box.
                ._btnPULS_OK.MouseClickImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_OK_CLK.png")
                ._btnPULS_OK.DisableImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_OK_DIS.png")
                ' This is the final assignment. After it, execution leaves the With block, the Try
                ' completes and the Catch is skipped.
                ._btnPULS_OK.MouseHoverImage = ElriTor.GestioneImmagini.GetImmagine(ElriTor.Libreria_Impostazioni._VG_imageRoot & "A012_Scontrino\TAST_OK_MHR.png")

            End With

        Catch ex As Exception
            ' The exception is traced with the configured error root and mode, then shown to the
            ' user. It is not rethrown, so the caller carries on with a control whose images may
            ' be only partly loaded.
            ElriTor.VisualizzazioneMessaggi.MSG_ERR(ElriTor.GestioneErrori.TraceErr(ex, ElriTor.Libreria_Impostazioni._VG_errRoot, "", "", ElriTor.Libreria_Impostazioni._VG_errMode), True)
        End Try
    End Sub

End Class
