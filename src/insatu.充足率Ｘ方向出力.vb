' Draws the X-direction wall-sufficiency block of a printed page onto a Graphics surface, starting
' at the shared vertical cursor InjiTop and moving it down row by row. The page is split into a
' left half, which takes index 3 of the area arrays and index 1 of the strength arrays, and a
' right half, which takes index 2 and index 0. The area rows come first, then the attic row and
' the totals, then a wall list, then strength and ratio totals, and last the floor-spec line.
' Values come from class-level arrays that must already be filled for the floor picked by MMkai.
' Repeated print-permission gates can end the method early.
Imports Microsoft.VisualBasic.ControlChars

Partial Public Class insatu
    Inherits Form

    ''' <summary>
    ''' Renders the section for floor MMkai into g, which is the page being printed. It reads PLeft
    ''' and InjiTop as the drawing origin. It writes the final InjiTop back to InjiTop and to
    ''' InjiBasho, so the next section knows where to start. InjiWW1 and InjiWW2 hold the
    ''' y-positions that the closing border and the centre divider reach back to.
    ''' </summary>
    Private Sub 充足率Ｘ方向出力(g As Graphics)
        Dim P As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim gBrush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim wFontSize As Single
        wFontSize = 9
        Dim myFont As New Font(InsatuFont, wFontSize, FontStyle.Regular)
        Dim wL, wT As Single
        Dim wSFormat As New StringFormat
        Dim j As Integer
        Dim RowArea(1) As Object
        ' A runtime error anywhere below jumps to Err008, which stamps a "Print Error" banner on
        ' the page instead of throwing to the caller. This includes Space getting a negative count
        ' from an over-long value.
        On Error GoTo Err008
        ' Permission gate, repeated throughout the method. When PTypeChk is 859746225 or
        ' 759746315, or is 859746220 or 759746300 with TaiShindan = 1, drawing always goes on.
        ' Otherwise drawing goes on only if Siyoban5 is non-empty and the named PrintkakuninChk
        ' field holds the listed value. A failed gate exits at once and leaves the section partly
        ' drawn.
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If Siyoban5 = "" Or PrintkakuninChk3 <> 47 Then
                Exit Sub
            End If
        End If
        ' The font is rebuilt at 9 points. Every label and value below uses this single font, so
        ' all single-line strings share one measured height.
        wFontSize = 9
        myFont.Dispose()
        myFont = New Font(InsatuFont, wFontSize, FontStyle.Regular)
        P.Width = 0.3
        ' InjiWW1 records the top edge of the block. The outer side borders drawn at the end run
        ' from here down to the final InjiTop.
        InjiTop = InjiTop + 5
        InjiWW1 = InjiTop
        ' Coordinates are offsets from PLeft in the Graphics page units. The block spans 181 units
        ' wide, and its two halves meet at PLeft + 91.
        g.DrawLine(P, PLeft, InjiTop, PLeft + 181, InjiTop)

        InjiTop = InjiTop + 3
        W = "Ｘ方向"
        Dim wSZ As SizeF = g.MeasureString(W, myFont, 5000, wSFormat)
        ' Centres the title across the first 180 units. Subtracting half the measured height puts
        ' the text's vertical middle on InjiTop, a pattern used for every text row here.
        wL = PLeft + (180 - wSZ.Width) / 2
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        P.Width = 0.1
        InjiTop = InjiTop + 3
        ' InjiWW2 is the line under the title. The vertical divider at PLeft + 91 is later drawn
        ' from this y down to the bottom of the ratio row.
        InjiWW2 = InjiTop
        g.DrawLine(P, PLeft, InjiTop, PLeft + 181, InjiTop)
        InjiTop = InjiTop + 3
        W = "上"
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        ' "上" is centred on x = 45 and "下" on x = 135, the midpoints of the left and right halves.
        ' Every later column pair is offset by about 90 units between the halves.
        wL = PLeft + 45 - wSZ.Width / 2
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        W = "下"
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 135 - wSZ.Width / 2
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        InjiTop = InjiTop + 3
        g.DrawLine(P, PLeft, InjiTop, PLeft + 181, InjiTop)
        InjiTop = InjiTop + 3
        W = "1/4 床面積"
        wL = PLeft + 6
        ' wSZ still holds the measurement of "下". Only its Height is used here, which is the same
        ' for any single-line string in this font.
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        wL = PLeft + 97
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        W = "(㎡)"
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        ' Unit labels are right-aligned: the measured width is subtracted from the column's right
        ' edge, 35 on the left and 126 on the right. The area values below use the same edges.
        wL = PLeft + 35 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        wL = PLeft + 126 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        W = "必要耐力係数"
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 58 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        wL = PLeft + 149 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        W = "必要耐力"
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 76 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        wL = PLeft + 166 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        W = "(kN)"
        ' "(kN)" starts exactly where the right-aligned "必要耐力" heading ends, so the heading and
        ' its unit read as one.
        wL = PLeft + 76
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        wL = PLeft + 166
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        InjiTop = InjiTop + 3
        g.DrawLine(P, PLeft, InjiTop, PLeft + 181, InjiTop)

        ' This gate guards the area rows. Failing it leaves only the header rows on the page.
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If Siyoban5 = "" Or PrintkakuninChk6 <> 63 Then
                Exit Sub
            End If
        End If
        InjiTop = InjiTop + 3
        ' Row one holds the area of floor MMkai. For MMkai 1 or 2, the half whose
        ' JusikuKaiMenseki(0, k) is positive is left out of row one and drawn in row two instead.
        ' When both halves are positive, row one is skipped entirely, with no row advance, and
        ' control goes straight to judge3.
        If MMkai = 1 Then
            If JusikuKaiMenseki1(0, 3) > 0 And JusikuKaiMenseki1(0, 2) > 0 Then
                GoTo judge3
            Else
                ' Area is MaxTakakuMenseki minus the attic portions, rounded half-up to two
                ' decimals by Fix(x * 100 + 0.5) / 100. For example, 30.456 gives 3045.6 + 0.5 =
                ' 3046.1, Fix gives 3046, and the result is 30.46. For a negative difference, Fix
                ' truncates toward zero, so the rounding differs.
                RowArea(0) = Fix((MaxTakakuMenseki(1, 3) - JusikuKoyaMenseki(1, 3) - JusikuKoyaMensekiTA1(2, 3) - JusikuKoyaMensekiTA1(3, 3)) * 100 + 0.5) / 100
                RowArea(1) = Fix((MaxTakakuMenseki(1, 2) - JusikuKoyaMenseki(1, 2) - JusikuKoyaMensekiTA1(2, 2) - JusikuKoyaMensekiTA1(3, 2)) * 100 + 0.5) / 100
                ' Only the right half is still to be drawn, so control skips the left-half drawing
                ' and resumes at judge2.
                If JusikuKaiMenseki1(0, 3) > 0 Then GoTo judge2
            End If
        ElseIf MMkai = 2 Then
            If JusikuKaiMenseki2(0, 3) > 0 And JusikuKaiMenseki2(0, 2) > 0 Then
                GoTo judge3
            Else
                ' For MMkai = 2, the subtraction uses JusikuKoyaMensekiTA2 index 3 only. For MMkai
                ' = 1 it uses two JusikuKoyaMensekiTA1 terms.
                RowArea(0) = Fix((MaxTakakuMenseki(2, 3) - JusikuKoyaMenseki(2, 3) - JusikuKoyaMensekiTA2(3, 3)) * 100 + 0.5) / 100
                RowArea(1) = Fix((MaxTakakuMenseki(2, 2) - JusikuKoyaMenseki(2, 2) - JusikuKoyaMensekiTA2(3, 2)) * 100 + 0.5) / 100
                If JusikuKaiMenseki2(0, 3) > 0 Then GoTo judge2
            End If
        ElseIf MMkai = 3 Then
            ' MMkai = 3 has no JusikuKaiMenseki check. Both halves of row one are always drawn,
            ' and rows two and three are never reached.
            RowArea(0) = Fix((MaxTakakuMenseki(3, 3) - JusikuKoyaMenseki(3, 3)) * 100 + 0.5) / 100
            RowArea(1) = Fix((MaxTakakuMenseki(3, 2) - JusikuKoyaMenseki(3, 2)) * 100 + 0.5) / 100
        End If
judge:
        If MMkai = 1 Then
            ' The row label depends only on MMkai. The same strings reappear at judge2 for the
            ' right half.
            W = "平　家　建"
        ElseIf MMkai = 2 Then
            W = "２階建２階"
        ElseIf MMkai = 3 Then
            W = "３階建３階"
        End If
        wL = PLeft + 6
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        W = Format(RowArea(0), "0.00")
        ' Left-pads to ten characters before the text is right-aligned. A formatted value longer
        ' than ten characters makes Space's argument negative, which raises an error and lands in
        ' Err008.
        W = Space(10 - Len(W)) & W
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 35 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If Siyoban5 = "" Or PrintkakuninChk9 <> 42 Then
                Exit Sub
            End If
        End If
        ' And binds tighter than Or, so this reads (Not Jusoku31Chk And Not RyakuHituyoTairyoku)
        ' Or RyakuHituyoTairyoku. That is true whenever Jusoku31Chk is False or
        ' RyakuHituyoTairyoku is True. Only Jusoku31Chk True with RyakuHituyoTairyoku False
        ' selects the HoseiSonotaJisinRyoku31 table.
        If Jusoku31Chk = False And RyakuHituyoTairyoku = False Or RyakuHituyoTairyoku Then
            If MMkai = 1 Then
                ' The required-strength coefficient for row one is column 0 of the chosen table,
                ' taken at row MMkai.
                W = Format(HoseiSonotaJisinRyoku(1, 0), "0.000")
            ElseIf MMkai = 2 Then
                W = Format(HoseiSonotaJisinRyoku(2, 0), "0.000")
            ElseIf MMkai = 3 Then
                W = Format(HoseiSonotaJisinRyoku(3, 0), "0.000")
            End If
        Else
            If MMkai = 1 Then
                W = Format(HoseiSonotaJisinRyoku31(1, 0), "0.000")
            ElseIf MMkai = 2 Then
                W = Format(HoseiSonotaJisinRyoku31(2, 0), "0.000")
            ElseIf MMkai = 3 Then
                W = Format(HoseiSonotaJisinRyoku31(3, 0), "0.000")
            End If
        End If
        W = Space(10 - Len(W)) & W
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 55 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        ' The ten-asterisk string is only a width template. wL is set so that the template would
        ' end at x = 76, and the real value, padded to eleven characters, is then drawn from that
        ' left edge rather than right-aligned by its own width.
        W = "**********"
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 76 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        If Jusoku31Chk = False And RyakuHituyoTairyoku = False Or RyakuHituyoTairyoku Then
            If MMkai = 1 Then
                ' Required strength is coefficient times area, truncated, not rounded, to three
                ' decimals. For example, 0.33 × 30.46 = 10.0518, times 1000 is 10051.8, Fix gives
                ' 10051, and the printed result is 10.051.
                W = Format(Fix((HoseiSonotaJisinRyoku(1, 0) * RowArea(0)) * 1000) / 1000, "0.000")
            ElseIf MMkai = 2 Then
                W = Format(Fix((HoseiSonotaJisinRyoku(2, 0) * RowArea(0)) * 1000) / 1000, "0.000")
            ElseIf MMkai = 3 Then
                W = Format(Fix((HoseiSonotaJisinRyoku(3, 0) * RowArea(0)) * 1000) / 1000, "0.000")
            End If
        Else
            If MMkai = 1 Then
                W = Format(Fix((HoseiSonotaJisinRyoku31(1, 0) * RowArea(0)) * 1000) / 1000, "0.000")
            ElseIf MMkai = 2 Then
                W = Format(Fix((HoseiSonotaJisinRyoku31(2, 0) * RowArea(0)) * 1000) / 1000, "0.000")
            ElseIf MMkai = 3 Then
                W = Format(Fix((HoseiSonotaJisinRyoku31(3, 0) * RowArea(0)) * 1000) / 1000, "0.000")
            End If
        End If
        W = Space(11 - Len(W)) & W
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        ' This gate sits between the two halves of row one. Failing it leaves the left half
        ' printed and the right half blank.
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If Siyoban5 = "" Or PrintkakuninChk7 <> 57 Then
                Exit Sub
            End If
        End If
' judge2 draws the right half of row one, using RowArea(1) and the same coefficient as the left
' half. It is reached either by falling through or by the jump taken when only the left half was
' excluded.
judge2:
        If MMkai = 1 Then
            ' A positive JusikuKaiMenseki1(0, 2) means the right half belongs to row two, so row
            ' one's right half is skipped.
            If JusikuKaiMenseki1(0, 2) > 0 Then
                GoTo judge6
            Else
                W = "平　家　建"
            End If
        ElseIf MMkai = 2 Then
            If JusikuKaiMenseki2(0, 2) > 0 Then
                GoTo judge6
            Else
                W = "２階建２階"
            End If
        ElseIf MMkai = 3 Then
            W = "３階建３階"
        End If
        wL = PLeft + 97
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        W = Format(RowArea(1), "0.00")
        W = Space(10 - Len(W)) & W
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 126 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        If Jusoku31Chk = False And RyakuHituyoTairyoku = False Or RyakuHituyoTairyoku Then
            If MMkai = 1 Then
                W = Format(HoseiSonotaJisinRyoku(1, 0), "0.000")
            ElseIf MMkai = 2 Then
                W = Format(HoseiSonotaJisinRyoku(2, 0), "0.000")
            ElseIf MMkai = 3 Then
                W = Format(HoseiSonotaJisinRyoku(3, 0), "0.000")
            End If
        Else
            If MMkai = 1 Then
                W = Format(HoseiSonotaJisinRyoku31(1, 0), "0.000")
            ElseIf MMkai = 2 Then
                W = Format(HoseiSonotaJisinRyoku31(2, 0), "0.000")
            ElseIf MMkai = 3 Then
                W = Format(HoseiSonotaJisinRyoku31(3, 0), "0.000")
            End If
        End If
        W = Space(10 - Len(W)) & W
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 146 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        ' This gate falls between the right-half coefficient and the right-half required strength.
        ' Failing it leaves that row's strength cell empty.
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If Siyoban5 = "" Or PrintkakuninChk8 <> 19 Then
                Exit Sub
            End If
        End If
        W = "**********"
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 166 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        If Jusoku31Chk = False And RyakuHituyoTairyoku = False Or RyakuHituyoTairyoku Then
            If MMkai = 1 Then
                W = Format(Fix((HoseiSonotaJisinRyoku(1, 0) * RowArea(1)) * 1000) / 1000, "0.000")
            ElseIf MMkai = 2 Then
                W = Format(Fix((HoseiSonotaJisinRyoku(2, 0) * RowArea(1)) * 1000) / 1000, "0.000")
            ElseIf MMkai = 3 Then
                W = Format(Fix((HoseiSonotaJisinRyoku(3, 0) * RowArea(1)) * 1000) / 1000, "0.000")
            End If
        Else
            If MMkai = 1 Then
                W = Format(Fix((HoseiSonotaJisinRyoku31(1, 0) * RowArea(1)) * 1000) / 1000, "0.000")
            ElseIf MMkai = 2 Then
                W = Format(Fix((HoseiSonotaJisinRyoku31(2, 0) * RowArea(1)) * 1000) / 1000, "0.000")
            ElseIf MMkai = 3 Then
                W = Format(Fix((HoseiSonotaJisinRyoku31(3, 0) * RowArea(1)) * 1000) / 1000, "0.000")
            End If
        End If
        W = Space(11 - Len(W)) & W
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
' judge6 closes row one. The four-unit advance below is applied only when row one was at least
' partly considered. The direct jump to judge3 from the top skips it.
judge6:
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If Siyoban5 = "" Or PrintkakuninChk4 <> 88 Then
                Exit Sub
            End If
        End If
        InjiTop = InjiTop + 4
        ' MMkai = 3 has no further storey rows, so control goes straight to the attic row.
        If MMkai = 3 Then GoTo judge9
' judge3 draws row two for MMkai 1 or 2. A half appears here when its JusikuKaiMenseki(0, k) is
' non-zero, which is the complement of row one's positive test for non-negative values. The area
' is recomputed with the same formula as row one.
judge3:
        If MMkai = 1 Then
            ' When both halves are zero, neither half belongs in row two. Control jumps to judge7
            ' and no row advance is made for row two.
            If JusikuKaiMenseki1(0, 3) = 0 And JusikuKaiMenseki1(0, 2) = 0 Then
                GoTo judge7
            Else
                RowArea(0) = Fix((MaxTakakuMenseki(1, 3) - JusikuKoyaMenseki(1, 3) - JusikuKoyaMensekiTA1(2, 3) - JusikuKoyaMensekiTA1(3, 3)) * 100 + 0.5) / 100
                RowArea(1) = Fix((MaxTakakuMenseki(1, 2) - JusikuKoyaMenseki(1, 2) - JusikuKoyaMensekiTA1(2, 2) - JusikuKoyaMensekiTA1(3, 2)) * 100 + 0.5) / 100
                ' A zero left-half value means only the right half of row two is drawn, so the
                ' left-half drawing is skipped.
                If JusikuKaiMenseki1(0, 3) = 0 Then GoTo judge4
            End If
        ElseIf MMkai = 2 Then
            If JusikuKaiMenseki2(0, 3) = 0 And JusikuKaiMenseki2(0, 2) = 0 Then
                GoTo judge7
            Else
                RowArea(0) = Fix((MaxTakakuMenseki(2, 3) - JusikuKoyaMenseki(2, 3) - JusikuKoyaMensekiTA2(3, 3)) * 100 + 0.5) / 100
                RowArea(1) = Fix((MaxTakakuMenseki(2, 2) - JusikuKoyaMenseki(2, 2) - JusikuKoyaMensekiTA2(3, 2)) * 100 + 0.5) / 100
                If JusikuKaiMenseki2(0, 3) = 0 Then GoTo judge4
            End If
        End If
        If MMkai = 1 Then
            ' The label for row two comes from MMkai alone. MMkai = 3 never gets here, so W is set
            ' in every case that reaches this line.
            W = "２階建１階"
        ElseIf MMkai = 2 Then
            W = "３階建２階"
        End If
        wL = PLeft + 6
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        W = Format(RowArea(0), "0.00")
        W = Space(10 - Len(W)) & W
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 35 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If Siyoban5 = "" Or PrintkakuninChk5 <> 12 Then
                Exit Sub
            End If
        End If
        If Jusoku31Chk = False And RyakuHituyoTairyoku = False Or RyakuHituyoTairyoku Then
            If MMkai = 1 Then
                ' Row two uses column 1 of the coefficient table. The table is chosen by the same
                ' Jusoku31Chk and RyakuHituyoTairyoku test as before.
                W = Format(HoseiSonotaJisinRyoku(1, 1), "0.000")
            ElseIf MMkai = 2 Then
                W = Format(HoseiSonotaJisinRyoku(2, 1), "0.000")
            End If
        Else
            If MMkai = 1 Then
                W = Format(HoseiSonotaJisinRyoku31(1, 1), "0.000")
            ElseIf MMkai = 2 Then
                W = Format(HoseiSonotaJisinRyoku31(2, 1), "0.000")
            End If
        End If
        W = Space(10 - Len(W)) & W
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 55 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        W = "**********"
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 76 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        If Jusoku31Chk = False And RyakuHituyoTairyoku = False Or RyakuHituyoTairyoku Then
            If MMkai = 1 Then
                W = Format(Fix((HoseiSonotaJisinRyoku(1, 1) * RowArea(0)) * 1000) / 1000, "0.000")
            ElseIf MMkai = 2 Then
                W = Format(Fix((HoseiSonotaJisinRyoku(2, 1) * RowArea(0)) * 1000) / 1000, "0.000")
            End If
        Else
            If MMkai = 1 Then
                W = Format(Fix((HoseiSonotaJisinRyoku31(1, 1) * RowArea(0)) * 1000) / 1000, "0.000")
            ElseIf MMkai = 2 Then
                W = Format(Fix((HoseiSonotaJisinRyoku31(2, 1) * RowArea(0)) * 1000) / 1000, "0.000")
            End If
        End If
        W = Space(11 - Len(W)) & W
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
' judge4 handles the right half of row two. It is reached both after the left half and directly
' when the left half was zero.
judge4:
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If Siyoban5 = "" Or PrintkakuninChk1 <> 98 Then
                Exit Sub
            End If
        End If
        If MMkai = 1 Then
            ' A zero JusikuKaiMenseki1(0, 2) sends control to judge5. The row advance still
            ' happens there, because the left half of this row may have been drawn.
            If JusikuKaiMenseki1(0, 2) = 0 Then
                GoTo judge5
            Else
                W = "２階建１階"
            End If
        ElseIf MMkai = 2 Then
            If JusikuKaiMenseki2(0, 2) = 0 Then
                GoTo judge5
            Else
                W = "３階建２階"
            End If
        End If
        ' The label is measured again here because the jump into judge4 can bypass the earlier
        ' measurement. Only the height feeds wT.
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 97
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        W = Format(RowArea(1), "0.00")
        W = Space(10 - Len(W)) & W
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 126 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        If Jusoku31Chk = False And RyakuHituyoTairyoku = False Or RyakuHituyoTairyoku Then
            If MMkai = 1 Then
                W = Format(HoseiSonotaJisinRyoku(1, 1), "0.000")
            ElseIf MMkai = 2 Then
                W = Format(HoseiSonotaJisinRyoku(2, 1), "0.000")
            End If
        Else
            If MMkai = 1 Then
                W = Format(HoseiSonotaJisinRyoku31(1, 1), "0.000")
            ElseIf MMkai = 2 Then
                W = Format(HoseiSonotaJisinRyoku31(2, 1), "0.000")
            End If
        End If
        W = Space(10 - Len(W)) & W
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 146 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If Siyoban5 = "" Or PrintkakuninChk0 <> 64 Then
                Exit Sub
            End If
        End If
        W = "**********"
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 166 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        If Jusoku31Chk = False And RyakuHituyoTairyoku = False Or RyakuHituyoTairyoku Then
            If MMkai = 1 Then
                W = Format(Fix((HoseiSonotaJisinRyoku(1, 1) * RowArea(1)) * 1000) / 1000, "0.000")
            ElseIf MMkai = 2 Then
                W = Format(Fix((HoseiSonotaJisinRyoku(2, 1) * RowArea(1)) * 1000) / 1000, "0.000")
            End If
        Else
            If MMkai = 1 Then
                W = Format(Fix((HoseiSonotaJisinRyoku31(1, 1) * RowArea(1)) * 1000) / 1000, "0.000")
            ElseIf MMkai = 2 Then
                W = Format(Fix((HoseiSonotaJisinRyoku31(2, 1) * RowArea(1)) * 1000) / 1000, "0.000")
            End If
        End If
        W = Space(11 - Len(W)) & W
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If Siyoban5 = "" Or PrintkakuninChk2 <> 35 Then
                Exit Sub
            End If
        End If
' judge5 ends row two with a four-unit advance.
judge5:
        InjiTop = InjiTop + 4
judge7:
        ' Only MMkai = 1 has a third storey row. MMkai = 2 goes straight to the attic row.
        If MMkai = 2 Then GoTo judge9
        If MMkai = 1 Then
            ' Row three depends on JusikuKaiMenseki1 row 1. When both halves are zero, it is
            ' skipped without any advance.
            If JusikuKaiMenseki1(1, 3) = 0 And JusikuKaiMenseki1(1, 2) = 0 Then
                GoTo judge9
            Else
                ' Unlike rows one and two, row three subtracts only JusikuKoyaMenseki, leaving the
                ' TA1 portions in the area. The result is still rounded half-up to two decimals.
                RowArea(0) = Fix((MaxTakakuMenseki(1, 3) - JusikuKoyaMenseki(1, 3)) * 100 + 0.5) / 100
                RowArea(1) = Fix((MaxTakakuMenseki(1, 2) - JusikuKoyaMenseki(1, 2)) * 100 + 0.5) / 100
                ' A zero left-half value means only the right half of row three is drawn.
                If JusikuKaiMenseki1(1, 3) = 0 Then GoTo judge8
            End If
        End If
        W = "３階建１階"
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 6
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        W = Format(RowArea(0), "0.00")
        W = Space(10 - Len(W)) & W
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 35 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        ' Row three uses column 2 of the coefficient table at row 1, and no MMkai branch is
        ' needed. Column 2 is also what the attic row falls back to when JusikuKaiMenseki1(1, k)
        ' is non-zero.
        If Jusoku31Chk = False And RyakuHituyoTairyoku = False Or RyakuHituyoTairyoku Then
            W = Format(HoseiSonotaJisinRyoku(1, 2), "0.000")
        Else
            W = Format(HoseiSonotaJisinRyoku31(1, 2), "0.000")
        End If
        W = Space(10 - Len(W)) & W
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 55 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        W = "**********"
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 76 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        If Jusoku31Chk = False And RyakuHituyoTairyoku = False Or RyakuHituyoTairyoku Then
            W = Format(Fix((HoseiSonotaJisinRyoku(1, 2) * RowArea(0)) * 1000) / 1000, "0.000")
        Else
            W = Format(Fix((HoseiSonotaJisinRyoku31(1, 2) * RowArea(0)) * 1000) / 1000, "0.000")
        End If
        W = Space(11 - Len(W)) & W
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
' judge8 is the right half of row three. It is skipped when JusikuKaiMenseki1(1, 2) is zero, in
' which case control goes to skip3, which still advances the row.
judge8:
        If JusikuKaiMenseki1(1, 2) = 0 Then GoTo skip3
        W = "３階建１階"
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 97
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        W = Format(RowArea(1), "0.00")
        W = Space(10 - Len(W)) & W
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 126 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        If Jusoku31Chk = False And RyakuHituyoTairyoku = False Or RyakuHituyoTairyoku Then
            W = Format(HoseiSonotaJisinRyoku(1, 2), "0.000")
        Else
            W = Format(HoseiSonotaJisinRyoku31(1, 2), "0.000")
        End If
        W = Space(10 - Len(W)) & W
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 146 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        W = "**********"
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 166 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        If Jusoku31Chk = False And RyakuHituyoTairyoku = False Or RyakuHituyoTairyoku Then
            W = Format(Fix((HoseiSonotaJisinRyoku(1, 2) * RowArea(1)) * 1000) / 1000, "0.000")
        Else
            W = Format(Fix((HoseiSonotaJisinRyoku31(1, 2) * RowArea(1)) * 1000) / 1000, "0.000")
        End If
        W = Space(11 - Len(W)) & W
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
skip3:
        InjiTop = InjiTop + 4
judge9:
        If MMkai = 1 Then
            ' RowArea now holds the attic areas, summed without rounding. These are the same
            ' portions subtracted from the row-one areas.
            RowArea(0) = JusikuKoyaMenseki(1, 3) + JusikuKoyaMensekiTA1(2, 3) + JusikuKoyaMensekiTA1(3, 3)
            RowArea(1) = JusikuKoyaMenseki(1, 2) + JusikuKoyaMensekiTA1(2, 2) + JusikuKoyaMensekiTA1(3, 2)
        ElseIf MMkai = 2 Then
            RowArea(0) = JusikuKoyaMenseki(2, 3) + JusikuKoyaMensekiTA2(3, 3)
            RowArea(1) = JusikuKoyaMenseki(2, 2) + JusikuKoyaMensekiTA2(3, 2)
        ElseIf MMkai = 3 Then
            RowArea(0) = JusikuKoyaMenseki(3, 3)
            RowArea(1) = JusikuKoyaMenseki(3, 2)
        End If
        ' Both attic areas are zero, so the attic row is left out and no advance is made. Control
        ' goes straight to the totals at skip1.
        If RowArea(0) = 0 And RowArea(1) = 0 Then GoTo skip1
        ' Only the right-half attic area is non-zero, so the left attic cell is skipped.
        If RowArea(0) = 0 Then GoTo skip0
        W = "小屋裏"
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 6
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        ' The attic area is printed as summed. Format rounds it to two decimals for display, but
        ' the multiplication below uses the unrounded value.
        W = Format(RowArea(0), "0.00")
        W = Space(10 - Len(W)) & W
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 35 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        If Jusoku31Chk = False And RyakuHituyoTairyoku = False Or RyakuHituyoTairyoku Then
            If MMkai = 1 Then
                ' The attic takes the coefficient of the storey row where this half was last drawn
                ' for MMkai = 1. That is column 2 when JusikuKaiMenseki1(1, 3) is non-zero, column
                ' 1 when only JusikuKaiMenseki1(0, 3) is non-zero, and column 0 otherwise.
                If JusikuKaiMenseki1(0, 3) = 0 And JusikuKaiMenseki1(1, 3) = 0 Then
                    W = Format(HoseiSonotaJisinRyoku(1, 0), "0.000")
                ElseIf JusikuKaiMenseki1(1, 3) = 0 Then
                    W = Format(HoseiSonotaJisinRyoku(1, 1), "0.000")
                Else
                    W = Format(HoseiSonotaJisinRyoku(1, 2), "0.000")
                End If
            ElseIf MMkai = 2 Then
                ' For MMkai = 2, the choice is only between row one (column 0) and row two (column
                ' 1), decided by JusikuKaiMenseki2(0, 3).
                If JusikuKaiMenseki2(0, 3) = 0 Then
                    W = Format(HoseiSonotaJisinRyoku(2, 0), "0.000")
                Else
                    W = Format(HoseiSonotaJisinRyoku(2, 1), "0.000")
                End If
            ElseIf MMkai = 3 Then
                ' MMkai = 3 has a single storey row, so its attic always uses column 0.
                W = Format(HoseiSonotaJisinRyoku(3, 0), "0.000")
            End If
        Else
            If MMkai = 1 Then
                If JusikuKaiMenseki1(0, 3) = 0 And JusikuKaiMenseki1(1, 3) = 0 Then
                    W = Format(HoseiSonotaJisinRyoku31(1, 0), "0.000")
                ElseIf JusikuKaiMenseki1(1, 3) = 0 Then
                    W = Format(HoseiSonotaJisinRyoku31(1, 1), "0.000")
                Else
                    W = Format(HoseiSonotaJisinRyoku31(1, 2), "0.000")
                End If
            ElseIf MMkai = 2 Then
                If JusikuKaiMenseki2(0, 3) = 0 Then
                    W = Format(HoseiSonotaJisinRyoku31(2, 0), "0.000")
                Else
                    W = Format(HoseiSonotaJisinRyoku31(2, 1), "0.000")
                End If
            ElseIf MMkai = 3 Then
                W = Format(HoseiSonotaJisinRyoku31(3, 0), "0.000")
            End If
        End If
        W = Space(10 - Len(W)) & W
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 55 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        W = "**********"
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 76 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        ' The same coefficient choice is repeated here. The product is truncated to three
        ' decimals, as in the storey rows.
        If Jusoku31Chk = False And RyakuHituyoTairyoku = False Or RyakuHituyoTairyoku Then
            If MMkai = 1 Then
                If JusikuKaiMenseki1(0, 3) = 0 And JusikuKaiMenseki1(1, 3) = 0 Then
                    W = Format(Fix((HoseiSonotaJisinRyoku(1, 0) * RowArea(0)) * 1000) / 1000, "0.000")
                ElseIf JusikuKaiMenseki1(1, 3) = 0 Then
                    W = Format(Fix((HoseiSonotaJisinRyoku(1, 1) * RowArea(0)) * 1000) / 1000, "0.000")
                Else
                    W = Format(Fix((HoseiSonotaJisinRyoku(1, 2) * RowArea(0)) * 1000) / 1000, "0.000")
                End If
            ElseIf MMkai = 2 Then
                If JusikuKaiMenseki2(0, 3) = 0 Then
                    W = Format(Fix((HoseiSonotaJisinRyoku(2, 0) * RowArea(0)) * 1000) / 1000, "0.000")
                Else
                    W = Format(Fix((HoseiSonotaJisinRyoku(2, 1) * RowArea(0)) * 1000) / 1000, "0.000")
                End If
            ElseIf MMkai = 3 Then
                W = Format(Fix((HoseiSonotaJisinRyoku(3, 0) * RowArea(0)) * 1000) / 1000, "0.000")
            End If
        Else
            If MMkai = 1 Then
                If JusikuKaiMenseki1(0, 3) = 0 And JusikuKaiMenseki1(1, 3) = 0 Then
                    W = Format(Fix((HoseiSonotaJisinRyoku31(1, 0) * RowArea(0)) * 1000) / 1000, "0.000")
                ElseIf JusikuKaiMenseki1(1, 3) = 0 Then
                    W = Format(Fix((HoseiSonotaJisinRyoku31(1, 1) * RowArea(0)) * 1000) / 1000, "0.000")
                Else
                    W = Format(Fix((HoseiSonotaJisinRyoku31(1, 2) * RowArea(0)) * 1000) / 1000, "0.000")
                End If
            ElseIf MMkai = 2 Then
                If JusikuKaiMenseki2(0, 3) = 0 Then
                    W = Format(Fix((HoseiSonotaJisinRyoku31(2, 0) * RowArea(0)) * 1000) / 1000, "0.000")
                Else
                    W = Format(Fix((HoseiSonotaJisinRyoku31(2, 1) * RowArea(0)) * 1000) / 1000, "0.000")
                End If
            ElseIf MMkai = 3 Then
                W = Format(Fix((HoseiSonotaJisinRyoku31(3, 0) * RowArea(0)) * 1000) / 1000, "0.000")
            End If
        End If
        W = Space(11 - Len(W)) & W
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
' skip0 starts the right-half attic cell. Its coefficient choice mirrors the left half but tests
' index 2 of JusikuKaiMenseki1 and JusikuKaiMenseki2.
skip0:
        ' A zero right-half attic area skips the cell. The row advance at skip2 still applies,
        ' because the left attic cell was drawn.
        If RowArea(1) = 0 Then GoTo skip2
        W = "小屋裏"
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 97
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        W = Format(RowArea(1), "0.00")
        W = Space(10 - Len(W)) & W
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 126 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        If Jusoku31Chk = False And RyakuHituyoTairyoku = False Or RyakuHituyoTairyoku Then
            If MMkai = 1 Then
                If JusikuKaiMenseki1(0, 2) = 0 And JusikuKaiMenseki1(1, 2) = 0 Then
                    W = Format(HoseiSonotaJisinRyoku(1, 0), "0.000")
                ElseIf JusikuKaiMenseki1(1, 2) = 0 Then
                    W = Format(HoseiSonotaJisinRyoku(1, 1), "0.000")
                Else
                    W = Format(HoseiSonotaJisinRyoku(1, 2), "0.000")
                End If
            ElseIf MMkai = 2 Then
                If JusikuKaiMenseki2(0, 2) = 0 Then
                    W = Format(HoseiSonotaJisinRyoku(2, 0), "0.000")
                Else
                    W = Format(HoseiSonotaJisinRyoku(2, 1), "0.000")
                End If
            ElseIf MMkai = 3 Then
                W = Format(HoseiSonotaJisinRyoku(3, 0), "0.000")
            End If
        Else
            If MMkai = 1 Then
                If JusikuKaiMenseki1(0, 2) = 0 And JusikuKaiMenseki1(1, 2) = 0 Then
                    W = Format(HoseiSonotaJisinRyoku31(1, 0), "0.000")
                ElseIf JusikuKaiMenseki1(1, 2) = 0 Then
                    W = Format(HoseiSonotaJisinRyoku31(1, 1), "0.000")
                Else
                    W = Format(HoseiSonotaJisinRyoku31(1, 2), "0.000")
                End If
            ElseIf MMkai = 2 Then
                If JusikuKaiMenseki2(0, 2) = 0 Then
                    W = Format(HoseiSonotaJisinRyoku31(2, 0), "0.000")
                Else
                    W = Format(HoseiSonotaJisinRyoku31(2, 1), "0.000")
                End If
            ElseIf MMkai = 3 Then
                W = Format(HoseiSonotaJisinRyoku31(3, 0), "0.000")
            End If
        End If
        W = Space(10 - Len(W)) & W
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 146 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        W = "**********"
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 166 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        If Jusoku31Chk = False And RyakuHituyoTairyoku = False Or RyakuHituyoTairyoku Then
            If MMkai = 1 Then
                If JusikuKaiMenseki1(0, 2) = 0 And JusikuKaiMenseki1(1, 2) = 0 Then
                    W = Format(Fix((HoseiSonotaJisinRyoku(1, 0) * RowArea(1)) * 1000) / 1000, "0.000")
                ElseIf JusikuKaiMenseki1(1, 2) = 0 Then
                    W = Format(Fix((HoseiSonotaJisinRyoku(1, 1) * RowArea(1)) * 1000) / 1000, "0.000")
                Else
                    W = Format(Fix((HoseiSonotaJisinRyoku(1, 2) * RowArea(1)) * 1000) / 1000, "0.000")
                End If
            ElseIf MMkai = 2 Then
                If JusikuKaiMenseki2(0, 2) = 0 Then
                    W = Format(Fix((HoseiSonotaJisinRyoku(2, 0) * RowArea(1)) * 1000) / 1000, "0.000")
                Else
                    W = Format(Fix((HoseiSonotaJisinRyoku(2, 1) * RowArea(1)) * 1000) / 1000, "0.000")
                End If
            ElseIf MMkai = 3 Then
                W = Format(Fix((HoseiSonotaJisinRyoku(3, 0) * RowArea(1)) * 1000) / 1000, "0.000")
            End If
        Else
            If MMkai = 1 Then
                If JusikuKaiMenseki1(0, 2) = 0 And JusikuKaiMenseki1(1, 2) = 0 Then
                    W = Format(Fix((HoseiSonotaJisinRyoku31(1, 0) * RowArea(1)) * 1000) / 1000, "0.000")
                ElseIf JusikuKaiMenseki1(1, 2) = 0 Then
                    W = Format(Fix((HoseiSonotaJisinRyoku31(1, 1) * RowArea(1)) * 1000) / 1000, "0.000")
                Else
                    W = Format(Fix((HoseiSonotaJisinRyoku31(1, 2) * RowArea(1)) * 1000) / 1000, "0.000")
                End If
            ElseIf MMkai = 2 Then
                If JusikuKaiMenseki2(0, 2) = 0 Then
                    W = Format(Fix((HoseiSonotaJisinRyoku31(2, 0) * RowArea(1)) * 1000) / 1000, "0.000")
                Else
                    W = Format(Fix((HoseiSonotaJisinRyoku31(2, 1) * RowArea(1)) * 1000) / 1000, "0.000")
                End If
            ElseIf MMkai = 3 Then
                W = Format(Fix((HoseiSonotaJisinRyoku31(3, 0) * RowArea(1)) * 1000) / 1000, "0.000")
            End If
        End If
        W = Space(11 - Len(W)) & W
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
skip2:
        InjiTop = InjiTop + 4
' skip1 draws the totals row. It is reached with or without an attic row, so it always appears
' once the area gates pass.
skip1:
        W = "合　　　計"
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 6
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        wL = PLeft + 97
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        ' Totals print MaxTakakuMenseki itself. For rows one and two, this equals the printed
        ' storey area plus the attic area, apart from rounding.
        W = Format(MaxTakakuMenseki(MMkai, 3), "0.00")
        W = Space(10 - Len(W)) & W
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 35 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        W = Format(MaxTakakuMenseki(MMkai, 2), "0.00")
        W = Space(10 - Len(W)) & W
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 126 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        ' The required-strength totals take HituyoKabe1P4X column 1 for the left half and column 0
        ' for the right half, which is the reverse of the area column order.
        W = Format(HituyoKabe1P4X(MMkai, 1), "0.00")
        W = Space(10 - Len(W)) & W
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 76 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        W = Format(HituyoKabe1P4X(MMkai, 0), "0.00")
        W = Space(10 - Len(W)) & W
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 166 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        InjiTop = InjiTop + 3
        ' This line closes the required-strength part of the block. The next gate decides whether
        ' the held-strength part is printed at all.
        g.DrawLine(P, PLeft, InjiTop, PLeft + 181, InjiTop)

        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If Siyoban5 = "" Or PrintkakuninChk2 <> 35 Then
                Exit Sub
            End If
        End If
        ' Each half gets its own "保有耐力" caption, centred on 45 and 135 like the "上"/"下" captions.
        InjiTop = InjiTop + 3
        W = "保有耐力"
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 45 - wSZ.Width / 2
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        wL = PLeft + 135 - wSZ.Width / 2
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        InjiTop = InjiTop + 3
        g.DrawLine(P, PLeft, InjiTop, PLeft + 181, InjiTop)

        InjiTop = InjiTop + 3
        ' Two header lines follow: captions first, then units three units lower. Each is
        ' right-aligned to the same column edges that the list values use.
        W = "Ｙ座標"
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 32 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        wL = PLeft + 122 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        W = "壁仕様"
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        ' The wall-spec caption is right-aligned at 44 and 134. The wall-spec values are
        ' left-aligned from 40 and 130 instead.
        wL = PLeft + 44 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        wL = PLeft + 134 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        W = "壁長"
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 60 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        wL = PLeft + 150 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        W = "修正耐力"
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 76 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        wL = PLeft + 166 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        InjiTop = InjiTop + 3
        W = "(m)"
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 32 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        wL = PLeft + 122 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        W = "(m)"
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 60 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        wL = PLeft + 150 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        W = "(kN)"
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 76 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        wL = PLeft + 166 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        InjiTop = InjiTop + 3
        g.DrawLine(P, PLeft, InjiTop, PLeft + 181, InjiTop)

        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If Siyoban5 = "" Or PrintkakuninChk0 <> 64 Then
                Exit Sub
            End If
        End If
        ' Moving up 1.5 cancels part of the first row's offset. List rows are placed by their top
        ' edge at InjiTop + j × 3, not centred on a line as the header rows are.
        InjiTop = InjiTop - 1.5

        ' Lists the upper-side walls of floor MMkai, one row per entry from 1 to
        ' JusokuUXcount(MMkai). The row array used depends on MMkai. A count of 0 draws nothing
        ' here.
        For j = 1 To JusokuUXcount(MMkai)
            If MMkai = 1 Then
                ' Column 0 is divided by 1000 and shown to three decimals. For example, 3640
                ' prints as 3.640.
                W = Format(KabeJusokuData1UX(j, 0) / 1000, "0.000")
            End If
            If MMkai = 2 Then
                W = Format(KabeJusokuData2UX(j, 0) / 1000, "0.000")
            End If
            If MMkai = 3 Then
                W = Format(KabeJusokuData3UX(j, 0) / 1000, "0.000")
            End If
            W = Space(10 - Len(W)) & W
            wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
            wL = PLeft + 32 - wSZ.Width
            wT = InjiTop + j * 3
            g.DrawString(W, myFont, Brushes.Black, wL, wT)
            If MMkai = 1 Then
                ' Column 1 is a wall-spec code, turned into a string for the lookup below.
                W = KabeJusokuData1UX(j, 1)
            End If
            If MMkai = 2 Then
                W = KabeJusokuData2UX(j, 1)
            End If
            If MMkai = 3 Then
                W = KabeJusokuData3UX(j, 1)
            End If
            ' Codes 1 to 20 become circled digits and 21 to 40 become fullwidth letters A to T.
            ' Code 100 becomes "窓", 101 "掃出", and both 200 and 201 "制震". Any other code is printed
            ' as it stands.
            If W = "1" Then W = "①"
            If W = "2" Then W = "②"
            If W = "3" Then W = "③"
            If W = "4" Then W = "④"
            If W = "5" Then W = "⑤"
            If W = "6" Then W = "⑥"
            If W = "7" Then W = "⑦"
            If W = "8" Then W = "⑧"
            If W = "9" Then W = "⑨"
            If W = "10" Then W = "⑩"
            If W = "11" Then W = "⑪"
            If W = "12" Then W = "⑫"
            If W = "13" Then W = "⑬"
            If W = "14" Then W = "⑭"
            If W = "15" Then W = "⑮"
            If W = "16" Then W = "⑯"
            If W = "17" Then W = "⑰"
            If W = "18" Then W = "⑱"
            If W = "19" Then W = "⑲"
            If W = "20" Then W = "⑳"
            If W = "21" Then W = "Ａ"
            If W = "22" Then W = "Ｂ"
            If W = "23" Then W = "Ｃ"
            If W = "24" Then W = "Ｄ"
            If W = "25" Then W = "Ｅ"
            If W = "26" Then W = "Ｆ"
            If W = "27" Then W = "Ｇ"
            If W = "28" Then W = "Ｈ"
            If W = "29" Then W = "Ｉ"
            If W = "30" Then W = "Ｊ"
            If W = "31" Then W = "Ｋ"
            If W = "32" Then W = "Ｌ"
            If W = "33" Then W = "Ｍ"
            If W = "34" Then W = "Ｎ"
            If W = "35" Then W = "Ｏ"
            If W = "36" Then W = "Ｐ"
            If W = "37" Then W = "Ｑ"
            If W = "38" Then W = "Ｒ"
            If W = "39" Then W = "Ｓ"
            If W = "40" Then W = "Ｔ"
            If W = "100" Then W = "窓"
            If W = "101" Then W = "掃出"
            If W = "200" Then W = "制震"
            If W = "201" Then W = "制震"
            wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
            wL = PLeft + 40
            wT = InjiTop + j * 3
            g.DrawString(W, myFont, Brushes.Black, wL, wT)
            ' KetaHyojiChk switches column 2, again divided by 1000, between four and three
            ' decimals.
            If KetaHyojiChk Then
                If MMkai = 1 Then
                    W = Format(KabeJusokuData1UX(j, 2) / 1000, "0.0000")
                End If
                If MMkai = 2 Then
                    W = Format(KabeJusokuData2UX(j, 2) / 1000, "0.0000")
                End If
                If MMkai = 3 Then
                    W = Format(KabeJusokuData3UX(j, 2) / 1000, "0.0000")
                End If
            Else
                If MMkai = 1 Then
                    W = Format(KabeJusokuData1UX(j, 2) / 1000, "0.000")
                End If
                If MMkai = 2 Then
                    W = Format(KabeJusokuData2UX(j, 2) / 1000, "0.000")
                End If
                If MMkai = 3 Then
                    W = Format(KabeJusokuData3UX(j, 2) / 1000, "0.000")
                End If
            End If
            W = Space(10 - Len(W)) & W
            wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
            wL = PLeft + 60 - wSZ.Width
            wT = InjiTop + j * 3
            g.DrawString(W, myFont, Brushes.Black, wL, wT)
            If MMkai = 1 Then
                ' Column 3 is printed to two decimals under the "修正耐力" caption.
                W = Format(KabeJusokuData1UX(j, 3), "0.00")
            End If
            If MMkai = 2 Then
                W = Format(KabeJusokuData2UX(j, 3), "0.00")
            End If
            If MMkai = 3 Then
                W = Format(KabeJusokuData3UX(j, 3), "0.00")
            End If
            W = Space(10 - Len(W)) & W
            wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
            wL = PLeft + 76 - wSZ.Width
            wT = InjiTop + j * 3
            g.DrawString(W, myFont, Brushes.Black, wL, wT)
        Next
        ' Lists the lower-side walls on the right half, at x offsets 90 greater. Rows are counted
        ' by JusokuDXcount(MMkai) and are independent of the upper list.
        For j = 1 To JusokuDXcount(MMkai)
            If MMkai = 1 Then
                W = Format(KabeJusokuData1DX(j, 0) / 1000, "0.000")
            End If
            If MMkai = 2 Then
                W = Format(KabeJusokuData2DX(j, 0) / 1000, "0.000")
            End If
            If MMkai = 3 Then
                W = Format(KabeJusokuData3DX(j, 0) / 1000, "0.000")
            End If
            W = Space(10 - Len(W)) & W
            wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
            wL = PLeft + 122 - wSZ.Width
            wT = InjiTop + j * 3
            g.DrawString(W, myFont, Brushes.Black, wL, wT)
            If MMkai = 1 Then
                W = KabeJusokuData1DX(j, 1)
            End If
            If MMkai = 2 Then
                W = KabeJusokuData2DX(j, 1)
            End If
            If MMkai = 3 Then
                W = KabeJusokuData3DX(j, 1)
            End If
            If W = "1" Then W = "①"
            If W = "2" Then W = "②"
            If W = "3" Then W = "③"
            If W = "4" Then W = "④"
            If W = "5" Then W = "⑤"
            If W = "6" Then W = "⑥"
            If W = "7" Then W = "⑦"
            If W = "8" Then W = "⑧"
            If W = "9" Then W = "⑨"
            If W = "10" Then W = "⑩"
            If W = "11" Then W = "⑪"
            If W = "12" Then W = "⑫"
            If W = "13" Then W = "⑬"
            If W = "14" Then W = "⑭"
            If W = "15" Then W = "⑮"
            If W = "16" Then W = "⑯"
            If W = "17" Then W = "⑰"
            If W = "18" Then W = "⑱"
            If W = "19" Then W = "⑲"
            If W = "20" Then W = "⑳"
            If W = "21" Then W = "Ａ"
            If W = "22" Then W = "Ｂ"
            If W = "23" Then W = "Ｃ"
            If W = "24" Then W = "Ｄ"
            If W = "25" Then W = "Ｅ"
            If W = "26" Then W = "Ｆ"
            If W = "27" Then W = "Ｇ"
            If W = "28" Then W = "Ｈ"
            If W = "29" Then W = "Ｉ"
            If W = "30" Then W = "Ｊ"
            If W = "31" Then W = "Ｋ"
            If W = "32" Then W = "Ｌ"
            If W = "33" Then W = "Ｍ"
            If W = "34" Then W = "Ｎ"
            If W = "35" Then W = "Ｏ"
            If W = "36" Then W = "Ｐ"
            If W = "37" Then W = "Ｑ"
            If W = "38" Then W = "Ｒ"
            If W = "39" Then W = "Ｓ"
            If W = "40" Then W = "Ｔ"
            If W = "100" Then W = "窓"
            If W = "101" Then W = "掃出"
            If W = "200" Then W = "制震"
            If W = "201" Then W = "制震"
            wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
            wL = PLeft + 130
            wT = InjiTop + j * 3
            g.DrawString(W, myFont, Brushes.Black, wL, wT)
            If KetaHyojiChk Then
                If MMkai = 1 Then
                    W = Format(KabeJusokuData1DX(j, 2) / 1000, "0.0000")
                End If
                If MMkai = 2 Then
                    W = Format(KabeJusokuData2DX(j, 2) / 1000, "0.0000")
                End If
                If MMkai = 3 Then
                    W = Format(KabeJusokuData3DX(j, 2) / 1000, "0.0000")
                End If
            Else
                If MMkai = 1 Then
                    W = Format(KabeJusokuData1DX(j, 2) / 1000, "0.000")
                End If
                If MMkai = 2 Then
                    W = Format(KabeJusokuData2DX(j, 2) / 1000, "0.000")
                End If
                If MMkai = 3 Then
                    W = Format(KabeJusokuData3DX(j, 2) / 1000, "0.000")
                End If
            End If
            W = Space(10 - Len(W)) & W
            wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
            wL = PLeft + 150 - wSZ.Width
            wT = InjiTop + j * 3
            g.DrawString(W, myFont, Brushes.Black, wL, wT)
            If MMkai = 1 Then
                W = Format(KabeJusokuData1DX(j, 3), "0.00")
            End If
            If MMkai = 2 Then
                W = Format(KabeJusokuData2DX(j, 3), "0.00")
            End If
            If MMkai = 3 Then
                W = Format(KabeJusokuData3DX(j, 3), "0.00")
            End If
            W = Space(10 - Len(W)) & W
            wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
            wL = PLeft + 166 - wSZ.Width
            wT = InjiTop + j * 3
            g.DrawString(W, myFont, Brushes.Black, wL, wT)
        Next
        ' j becomes the longer of the two list lengths, so the block clears whichever side has
        ' more rows. The For loops' own exit values of j are discarded.
        If JusokuUXcount(MMkai) < JusokuDXcount(MMkai) Then j = JusokuDXcount(MMkai) Else j = JusokuUXcount(MMkai)
        If TaiShindanKOHO <> 2 Then
            ' With lists of 4 and 6 rows, j = 6 and InjiTop grows by 5 + 15 + 3 = 23. The extra 3
            ' is left out when TaiShindanKOHO = 2. With both lists empty, j = 0 and the growth is
            ' 2, or 5 with the extra 3.
            InjiTop = InjiTop + 5 + (j - 1) * 3 + 3
        Else
            InjiTop = InjiTop + 5 + (j - 1) * 3
        End If
        g.DrawLine(P, PLeft, InjiTop, PLeft + 181, InjiTop)

        ' This gate guards the held-strength total row.
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If Siyoban5 = "" Or PrintkakuninChk9 <> 42 Then
                Exit Sub
            End If
        End If
        InjiTop = InjiTop + 3
        W = "保有耐力合計 (kN)"
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 22
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        wL = PLeft + 112
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        ' Held-strength totals follow the same column order as the required totals: SumKabe1P4X
        ' column 1 on the left and column 0 on the right.
        W = Format(SumKabe1P4X(MMkai, 1), "0.00")
        W = Space(10 - Len(W)) & W
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 76 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        W = Format(SumKabe1P4X(MMkai, 0), "0.00")
        W = Space(10 - Len(W)) & W
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 166 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        InjiTop = InjiTop + 3
        g.DrawLine(P, PLeft, InjiTop, PLeft + 181, InjiTop)

        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If Siyoban5 = "" Or PrintkakuninChk6 <> 63 Then
                Exit Sub
            End If
        End If
        InjiTop = InjiTop + 3
        W = "壁量充足率"
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 22
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        wL = PLeft + 112
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        ' The sufficiency ratio uses JusokuRituX column 1 on the left and column 0 on the right,
        ' printed to two decimals.
        W = Format(JusokuRituX(MMkai, 1), "0.00")
        W = Space(10 - Len(W)) & W
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 76 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        W = Format(JusokuRituX(MMkai, 0), "0.00")
        W = Space(10 - Len(W)) & W
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 166 - wSZ.Width
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        InjiTop = InjiTop + 3
        ' The vertical divider between the halves runs from InjiWW2 down to here. It covers every
        ' row from the "上"/"下" header through the ratio row, and stops above the floor-spec line.
        g.DrawLine(P, PLeft + 91, InjiWW2, PLeft + 91, InjiTop)
        g.DrawLine(P, PLeft, InjiTop, PLeft + 181, InjiTop)
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
        Else
            If Siyoban5 = "" Or PrintkakuninChk4 <> 88 Then
                Exit Sub
            End If
        End If
        InjiTop = InjiTop + 3
        ' WYukaSiyo 1 and 2 pick the first two floor-spec texts. Any other value, including 0,
        ' prints the third.
        If WYukaSiyo = 1 Then
            W = "床仕様Ⅰ：合板"
        ElseIf WYukaSiyo = 2 Then
            W = "床仕様Ⅱ：火打ち＋荒板"
        Else
            W = "床仕様Ⅲ：火打ちなし"
        End If
        ' The atrium note is appended to the same string, so it extends the text from x = 22 to
        ' the right.
        If WYukaSiyoHukinuke Then W = W & "（4m以上の吹抜有り）"
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        wL = PLeft + 22
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)
        ' The arrangement reduction factor starts at the block's midpoint, x = 91. Its vertical
        ' position reuses the height measured for the floor-spec text.
        W = "配置による低減係数 eＫfl  = " & Format(HaitiTeigenX(MMkai), "0.000")
        wL = PLeft + 91
        wT = InjiTop - wSZ.Height / 2
        g.DrawString(W, myFont, Brushes.Black, wL, wT)

        InjiBasho = 0
        InjiTop = InjiTop + 3
        ' InjiBasho receives the bottom of the block, so later output can continue from it.
        InjiBasho = InjiTop
        P.Width = 0.3
        g.DrawLine(P, PLeft, InjiTop, PLeft + 181, InjiTop)
        ' The heavier 0.3 outer frame is closed here. The bottom line and both sides run from
        ' InjiWW1 down to the final InjiTop.
        g.DrawLine(P, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(P, PLeft + 181, InjiWW1, PLeft + 181, InjiTop)
        ' The pen, the brush and the font are released once drawing has finished. Paths that leave
        ' early through a gate do not pass this point.
        P.Dispose()
        gBrush.Dispose()
        myFont.Dispose()
        ' Both branches of this last gate end the method, so its outcome changes nothing drawn.
        If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
            Exit Sub
        Else
            If Siyoban5 = "" Or PrintkakuninChk8 <> 19 Then
                Exit Sub
            End If
        End If

        Exit Sub

' Error path. It replaces the font with a 72-point bold face and stamps "Print Error" in silver
' over the page.
Err008:
        '########################
        '##### 印字エラー処理 #####
        '########################
        wFontSize = 72
        myFont.Dispose()
        myFont = New Font("ＭＳ ゴシック", wFontSize, FontStyle.Bold)
        W = "Print Error"
        wSZ = g.MeasureString(W, myFont, 5000, wSFormat)
        ' The banner is centred on x = 105 and on y = PTop + 140. These are page positions,
        ' independent of PLeft and InjiTop, so the banner lands in the same spot wherever the
        ' section was.
        wL = 105 - wSZ.Width / 2
        wT = PTop + 140 - (wSZ.Height / 2)
        g.DrawString(W, myFont, Brushes.Silver, wL, wT)
        P.Dispose()
        gBrush.Dispose()
        myFont.Dispose()
    End Sub
End Class
