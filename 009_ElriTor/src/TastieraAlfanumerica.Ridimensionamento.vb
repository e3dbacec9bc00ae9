Partial Class TastieraAlfanumerica
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Scales every key and the placeholder image from the 732×230 base layout to the current size
    ''' of the control. Width and height scale independently, so keys keep their shape only at the
    ''' 732:230 aspect ratio. At 1464×230, for example, a 40×40 key becomes 80×40. Each resize works
    ''' from the fixed base numbers and not from the current bounds, so rounding errors do not build
    ''' up over repeated resizes.
    ''' </summary>
    Private Sub TastieraAlfanumerica_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        ' Every statement up to ResumeLayout runs inside this block, so an exception from any key
        ' goes to the Catch at the end. One example is a NullReferenceException raised if a key
        ' field is still Nothing when Resize fires.
        Try
            'Inizio blocco
            Me.SuspendLayout()

            ' Every literal size and position below is in this base coordinate space. To move or
            ' resize a key, edit its base numbers, not scaled pixel values.
            Dim intMaxApplicationWidth As Integer = 732
            ' The base height is five 46-pixel row pitches less the last 6-pixel gap, plus 3-pixel
            ' margins above and below: 5 × 46 − 6 + 3 + 3 = 230. Across, the keys run from x 3 to
            ' 730, which leaves 3 pixels on the left and 2 on the right of the 732 base width.
            Dim intMaxApplicationHeight As Integer = 230
            ' Integer divided by Integer gives a Double in VB, and it is converted to Decimal
            ' here. The divisors are nonzero constants. A zero-sized control therefore gives a
            ' factor of 0, and every key collapses to 0×0 at the origin without throwing.
            Dim decPercWidth As Decimal = Me.Width / intMaxApplicationWidth
            ' At a control size of 549×345 the factors are 549 / 732 = 0.75 and 345 / 230 = 1.5,
            ' so a standard key becomes 30 wide and 60 tall. Both factors are computed once here
            ' and used for all 68 controls, so every key in one pass is scaled alike.
            Dim decPercHeight As Decimal = Me.Height / intMaxApplicationHeight

            ' Keys sit on a 46-pixel pitch in both directions: a 40-pixel key plus a 6-pixel gap.
            ' Rows are at y 3, 49, 95, 141 and 187. The last row ends at 187 + 40 = 227, which
            ' leaves 3 pixels to the base height of 230.
            With _Key_001
                ' Convert.ToInt32 on a Decimal rounds to the nearest integer, and exact halves go
                ' to the even neighbour. At half width (366 pixels, factor 0.5), x 3 becomes 2
                ' (from 1.5), x 69 becomes 34 (from 34.5) and x 115 becomes 58 (from 57.5).
                ' Positions and sizes are rounded separately, so neighbouring gaps can differ. At
                ' this width the gap after the first key is 2 pixels and the gap after the second
                ' is 4.
                .Size = New Size(Convert.ToInt32(60 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                ' Each key in a row takes its y from the same base number, so the whole row rounds
                ' to one value and stays level at any height.
                .Location = New Point(Convert.ToInt32(3 * decPercWidth), Convert.ToInt32(3 * decPercHeight))
            End With

            With _Key_002
                ' The second key starts 6 pixels after the 60-pixel first key ends (3 + 60 + 6 =
                ' 69). From here the x values step by 46 through 621.
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                ' At factor 1.5 (1098 wide), Key_001 starts at 4 (4.5 goes to the even 4) and is
                ' 90 wide, so it ends at 94. This key starts at 103.5, rounded to 104, which
                ' leaves a 10-pixel gap where 6 × 1.5 = 9 would be exact. The next key starts at
                ' 172.5, rounded to 172, so the gap after this 60-wide key is 8.
                .Location = New Point(Convert.ToInt32(69 * decPercWidth), Convert.ToInt32(3 * decPercHeight))
            End With

            With _Key_003
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(115 * decPercWidth), Convert.ToInt32(3 * decPercHeight))
            End With

            With _Key_004
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                ' Row 1's standard x values are 69 + 46 × n for n = 0 to 12. This key is n = 2: 69
                ' + 92 = 161.
                .Location = New Point(Convert.ToInt32(161 * decPercWidth), Convert.ToInt32(3 * decPercHeight))
            End With

            With _Key_005
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(207 * decPercWidth), Convert.ToInt32(3 * decPercHeight))
            End With

            With _Key_006
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                ' At a whole-number factor such as 2, every product is an integer and no rounding
                ' happens. The layout is then an exact enlargement: 253 becomes 506 and each
                ' 6-pixel gap becomes 12.
                .Location = New Point(Convert.ToInt32(253 * decPercWidth), Convert.ToInt32(3 * decPercHeight))
            End With

            With _Key_007
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(299 * decPercWidth), Convert.ToInt32(3 * decPercHeight))
            End With

            With _Key_008
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(345 * decPercWidth), Convert.ToInt32(3 * decPercHeight))
            End With

            With _Key_009
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(391 * decPercWidth), Convert.ToInt32(3 * decPercHeight))
            End With

            With _Key_010
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(437 * decPercWidth), Convert.ToInt32(3 * decPercHeight))
            End With

            With _Key_011
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(483 * decPercWidth), Convert.ToInt32(3 * decPercHeight))
            End With

            With _Key_012
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(529 * decPercWidth), Convert.ToInt32(3 * decPercHeight))
            End With

            With _Key_013
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(575 * decPercWidth), Convert.ToInt32(3 * decPercHeight))
            End With

            With _Key_014
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                ' This is the last 40-pixel key of row 1. It ends at 661, and the wider closing
                ' key begins after the usual 6-pixel gap at 667.
                .Location = New Point(Convert.ToInt32(621 * decPercWidth), Convert.ToInt32(3 * decPercHeight))
            End With

            With _Key_015
                .Size = New Size(Convert.ToInt32(63 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                ' The 63-pixel width brings the right edge of row 1 to 667 + 63 = 730.
                .Location = New Point(Convert.ToInt32(667 * decPercWidth), Convert.ToInt32(3 * decPercHeight))
            End With


            ' Row 2 opens with an 83-pixel key, so its standard keys start at x 92.
            With _Key_016
                .Size = New Size(Convert.ToInt32(83 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                ' Row 2's y of 49 is row 1's 3 plus one 46-pixel pitch.
                .Location = New Point(Convert.ToInt32(3 * decPercWidth), Convert.ToInt32(49 * decPercHeight))
            End With

            With _Key_017
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                ' Row 2's standard x values are row 1's less 23, half a pitch: 92 = 115 − 23 and
                ' 138 = 161 − 23. Row 4 reuses this grid, and so do the last three keys of row 5.
                .Location = New Point(Convert.ToInt32(92 * decPercWidth), Convert.ToInt32(49 * decPercHeight))
            End With

            With _Key_018
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(138 * decPercWidth), Convert.ToInt32(49 * decPercHeight))
            End With

            With _Key_019
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(184 * decPercWidth), Convert.ToInt32(49 * decPercHeight))
            End With


            With _Key_020
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                ' At factor 0.75 (549 wide), this x of 230 gives 172.5 and rounds to the even 172.
                ' The key before starts at 184 × 0.75 = 138 and is 30 wide, so this gap is 172 −
                ' 168 = 4. The next key starts at 276 × 0.75 = 207, so the gap after this one is
                ' 207 − 202 = 5.
                .Location = New Point(Convert.ToInt32(230 * decPercWidth), Convert.ToInt32(49 * decPercHeight))
            End With


            With _Key_021
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(276 * decPercWidth), Convert.ToInt32(49 * decPercHeight))
            End With


            With _Key_022
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(322 * decPercWidth), Convert.ToInt32(49 * decPercHeight))
            End With


            With _Key_023
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(368 * decPercWidth), Convert.ToInt32(49 * decPercHeight))
            End With


            With _Key_024
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(414 * decPercWidth), Convert.ToInt32(49 * decPercHeight))
            End With


            With _Key_025
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(460 * decPercWidth), Convert.ToInt32(49 * decPercHeight))
            End With


            With _Key_026
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(506 * decPercWidth), Convert.ToInt32(49 * decPercHeight))
            End With


            With _Key_027
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(552 * decPercWidth), Convert.ToInt32(49 * decPercHeight))
            End With


            With _Key_028
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                ' This twelfth 40-pixel key of row 2 ends at 638, 6 pixels before the tall key at
                ' 644.
                .Location = New Point(Convert.ToInt32(598 * decPercWidth), Convert.ToInt32(49 * decPercHeight))
            End With


            With _Key_029
                ' 86 = 2 × 46 − 6, so this key is two rows tall. It covers rows 2 and 3 (y 49 to
                ' 135) at the right edge and ends at x 730.
                .Size = New Size(Convert.ToInt32(86 * decPercWidth), Convert.ToInt32(86 * decPercHeight))
                ' Its x of 644 is on row 2's grid (92 + 46 × 12). At height factor 1.5 it starts
                ' at 74 (73.5 goes to the even 74) and is 129 tall, so it ends at 203. A row 3 key
                ' at the same factor starts at 142 (142.5 goes to the even 142) and ends at 202.
                .Location = New Point(Convert.ToInt32(644 * decPercWidth), Convert.ToInt32(49 * decPercHeight))
            End With

            ' Row 3 opens with a 106-pixel key, so its standard keys start at x 115 and end before
            ' the double-height key.
            With _Key_030
                .Size = New Size(Convert.ToInt32(106 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                ' Row 3's y of 95 is 49 + 46. Its 106-pixel first key is 23 pixels wider than row
                ' 2's 83-pixel one, which moves the standard keys from row 2's grid back onto row
                ' 1's.
                .Location = New Point(Convert.ToInt32(3 * decPercWidth), Convert.ToInt32(95 * decPercHeight))
            End With

            With _Key_031
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(115 * decPercWidth), Convert.ToInt32(95 * decPercHeight))
            End With

            With _Key_032
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(161 * decPercWidth), Convert.ToInt32(95 * decPercHeight))
            End With

            With _Key_033
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(207 * decPercWidth), Convert.ToInt32(95 * decPercHeight))
            End With


            With _Key_034
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(253 * decPercWidth), Convert.ToInt32(95 * decPercHeight))
            End With


            With _Key_035
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(299 * decPercWidth), Convert.ToInt32(95 * decPercHeight))
            End With

            With _Key_036
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(345 * decPercWidth), Convert.ToInt32(95 * decPercHeight))
            End With

            With _Key_037
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(391 * decPercWidth), Convert.ToInt32(95 * decPercHeight))
            End With


            With _Key_038
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(437 * decPercWidth), Convert.ToInt32(95 * decPercHeight))
            End With


            With _Key_039
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(483 * decPercWidth), Convert.ToInt32(95 * decPercHeight))
            End With

            With _Key_040
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(529 * decPercWidth), Convert.ToInt32(95 * decPercHeight))
            End With

            With _Key_041
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(575 * decPercWidth), Convert.ToInt32(95 * decPercHeight))
            End With

            With _Key_042
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                ' This key shares its base x of 621 with row 1's Key_014. Both scale from the same
                ' number, so they stay aligned at any width.
                .Location = New Point(Convert.ToInt32(621 * decPercWidth), Convert.ToInt32(95 * decPercHeight))
            End With


            ' The placeholder image is scaled with the same factors as the keys. Its base bounds
            ' run from x 600 to 666 and y 89 to 141.
            With _pcbGHOST
                ' 66 and 52 are not multiples of the key pitch, so the image does not follow the
                ' key grid. Its y of 89 is 6 pixels above row 3's 95, and its bottom at 89 + 52 =
                ' 141 meets row 4's top.
                .Size = New Size(Convert.ToInt32(66 * decPercWidth), Convert.ToInt32(52 * decPercHeight))
                ' At factors of 2 it sits at 1200, 178 and measures 132×104.
                .Location = New Point(Convert.ToInt32(600 * decPercWidth), Convert.ToInt32(89 * decPercHeight))
            End With

            ' Row 4 has no double-height key. Its standard keys run from x 92 to 690 + 40 = 730.
            With _Key_043
                .Size = New Size(Convert.ToInt32(83 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                ' Row 4's y is 95 + 46 = 141. Its first key repeats row 2's 83-pixel width, so the
                ' standard keys return to row 2's x grid starting at 92.
                .Location = New Point(Convert.ToInt32(3 * decPercWidth), Convert.ToInt32(141 * decPercHeight))
            End With

            With _Key_044
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                ' Fourteen 40-pixel keys follow, at 92 + 46 × n for n = 0 to 13. That is why this
                ' row reaches x 730 without a wider closing key.
                .Location = New Point(Convert.ToInt32(92 * decPercWidth), Convert.ToInt32(141 * decPercHeight))
            End With

            With _Key_045
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(138 * decPercWidth), Convert.ToInt32(141 * decPercHeight))
            End With

            With _Key_046
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(184 * decPercWidth), Convert.ToInt32(141 * decPercHeight))
            End With


            With _Key_047
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(230 * decPercWidth), Convert.ToInt32(141 * decPercHeight))
            End With


            With _Key_048
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(276 * decPercWidth), Convert.ToInt32(141 * decPercHeight))
            End With


            With _Key_049
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                ' At factor 0.5 this x of 322 gives exactly 161, and the next key's 368 gives 184.
                ' Even base values scale exactly at one half, while odd ones such as 69 land on a
                ' .5 and go to the even neighbour.
                .Location = New Point(Convert.ToInt32(322 * decPercWidth), Convert.ToInt32(141 * decPercHeight))
            End With


            With _Key_050
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(368 * decPercWidth), Convert.ToInt32(141 * decPercHeight))
            End With


            With _Key_051
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(414 * decPercWidth), Convert.ToInt32(141 * decPercHeight))
            End With


            With _Key_052
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(460 * decPercWidth), Convert.ToInt32(141 * decPercHeight))
            End With


            With _Key_053
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(506 * decPercWidth), Convert.ToInt32(141 * decPercHeight))
            End With


            With _Key_054
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(552 * decPercWidth), Convert.ToInt32(141 * decPercHeight))
            End With

            With _Key_055
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(598 * decPercWidth), Convert.ToInt32(141 * decPercHeight))
            End With

            With _Key_056
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(644 * decPercWidth), Convert.ToInt32(141 * decPercHeight))
            End With


            With _Key_057
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                ' This key ends at 730, the same right edge as Key_015, Key_029 and Key_067, so
                ' every row shares one right border in the base layout.
                .Location = New Point(Convert.ToInt32(690 * decPercWidth), Convert.ToInt32(141 * decPercHeight))
            End With


            With _Key_058
                .Size = New Size(Convert.ToInt32(60 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                ' The bottom row's y of 187 is 141 + 46. Its first key repeats Key_001's 60-pixel
                ' width, so the next two keys return to row 1's grid at 69 and 115.
                .Location = New Point(Convert.ToInt32(3 * decPercWidth), Convert.ToInt32(187 * decPercHeight))
            End With

            With _Key_059
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(69 * decPercWidth), Convert.ToInt32(187 * decPercHeight))
            End With

            With _Key_060
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(115 * decPercWidth), Convert.ToInt32(187 * decPercHeight))
            End With

            With _Key_061
                ' 270 = 6 × 46 − 6, so this key fills six standard slots, from x 161 to 431. The
                ' next key picks up the 46-pixel pitch again at 437.
                .Size = New Size(Convert.ToInt32(270 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                ' At factor 0.5 this key starts at 80 (80.5 goes to the even 80) and is 135 wide,
                ' so it ends at 215. Key_062 starts at 218.5, rounded to 218, which leaves a
                ' 3-pixel gap, half the base 6.
                .Location = New Point(Convert.ToInt32(161 * decPercWidth), Convert.ToInt32(187 * decPercHeight))
            End With

            With _Key_062
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(437 * decPercWidth), Convert.ToInt32(187 * decPercHeight))
            End With

            With _Key_063
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                ' Key_063 at 483 is still on row 1's grid (69 + 46 × 9), so it lines up with
                ' Key_011 and Key_039 above it.
                .Location = New Point(Convert.ToInt32(483 * decPercWidth), Convert.ToInt32(187 * decPercHeight))
            End With

            With _Key_064
                ' This 63-pixel key ends at 592, and the next key at 598 lines up with row 2's
                ' grid again (598 + 46 = 644).
                .Size = New Size(Convert.ToInt32(63 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(529 * decPercWidth), Convert.ToInt32(187 * decPercHeight))
            End With

            With _Key_065
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                .Location = New Point(Convert.ToInt32(598 * decPercWidth), Convert.ToInt32(187 * decPercHeight))
            End With

            With _Key_066
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                ' This key takes the same base x of 644 as row 4's Key_056 and the tall Key_029,
                ' so all three stay aligned after scaling.
                .Location = New Point(Convert.ToInt32(644 * decPercWidth), Convert.ToInt32(187 * decPercHeight))
            End With


            With _Key_067
                .Size = New Size(Convert.ToInt32(40 * decPercWidth), Convert.ToInt32(40 * decPercHeight))
                ' The blocks can run in any order, because each one reads only the two factors and
                ' its own constants and sets no shared state.
                .Location = New Point(Convert.ToInt32(690 * decPercWidth), Convert.ToInt32(187 * decPercHeight))
            End With

            ' One layout pass applies all the new bounds together.
            Me.ResumeLayout()
        Catch ex As Exception
            ' The Catch handles nothing itself. The exception is thrown again to the code that
            ' raised Resize, so a failure here reaches the caller instead of being swallowed.
            Throw ex
        End Try

    End Sub

End Class
