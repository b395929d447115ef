' Draws the Y-direction wall-sufficiency table for the storey chosen by MMkai onto a Graphics,
' with left and right halves side by side. From top to bottom it prints a title, storey and attic
' rows of 1/4 floor area, coefficient and required force, a totals row, a wall list, the
' held-strength total, the sufficiency ratio and the floor spec. Every figure comes from shared
' form fields. InjiTop advances after each row, while InjiWW1 and InjiWW2 keep earlier heights for
' the vertical borders drawn last. GoTo labels choose which storey rows appear, print gates can
' return early, and a run-time error stamps "Print Error" before disposal.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws with g at positions built from PLeft and InjiTop. MMkai is used directly as the first
    ''' index of MaxTakakuMenseki, HituyoKabe1P4Y, SumKabe1P4Y, JusokuRituY, HaitiTeigenY and the
    ''' wall counts, so it must be a valid index there, and the row branches handle only 1, 2 and 3.
    ''' Second index 0 always feeds the left half and 1 the right half. On normal return InjiTop
    ''' sits on the table's bottom rule.
    ''' </summary>
    Private Sub 充足率Ｙ方向出力(ByVal g As System.Drawing.Graphics)
        Dim myfont As Font
        Dim myFontSize As Single
        Dim myPen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))         '黒のペン
        Dim myBrush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0))) '黒のブラシ
        myFontSize = 9                '引数を代入
        myfont = New Font(InsatuFont, myFontSize, FontStyle.Regular) '文字フォントサイズの取得
        Dim x As Single                             '文字列の一番左上のX座標
        Dim y As Single                             '文字列の一番左上のY座標
        ' Every MeasureString call passes this default format and a 5000-unit layout width, wide
        ' enough that no label here wraps, so each measurement is a single-line width and height.
        Dim myff As New System.Drawing.StringFormat        '文字列の書式
        ' Holds the left (index 0) and right (index 1) area for the row being drawn. Each storey
        ' section recomputes both values before printing, and the attic section overwrites them
        ' with the attic sums.
        Dim RowArea(1) As Object
        Dim i As Integer

        ' From here on, any run-time error jumps to Err_Renamed instead of reaching the caller.
        ' Examples are an index outside an array's bounds or a negative count passed to Space.
        On Error GoTo Err_Renamed

        ' Print gate, repeated before each later section with a different flag and expected value.
        ' And binds tighter than Or, so drawing goes ahead when PTypeChk is one of the first two
        ' values, or one of the last two with TaiShindan = 1. Otherwise Siyoban5 must be non-empty
        ' and PrintkakuninChk3 must equal 47, or the method returns before anything is drawn.
        If PTypeChk = 859746225 Or _
           PTypeChk = 759746315 Or _
           (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then

        ElseIf Siyoban5 = "" Or PrintkakuninChk3 <> 47 Then
            Exit Sub
        End If

        myfont.Dispose()
        myFontSize = 9 ''引数を代入
        myfont = New Font(InsatuFont, myFontSize, FontStyle.Regular) '文字フォントサイズの取得    
        ' The outer rules use a 0.3 pen. Inner rules after the title switch to 0.1, and the
        ' closing border goes back to 0.3.
        myPen.Width = 0.3

        ' PPP decides where the table starts. At 36 or below, it starts 2 units under InjiBasho.
        ' Above 36, it continues 5 units below whatever InjiTop the earlier drawing left.
        If PPP <= 36 Then
            InjiTop = InjiBasho + 2
        Else
            InjiTop = InjiTop + 5
        End If

        ' Keeps the height of the top rule so that the outer left and right borders can be drawn
        ' from here once the final InjiTop is known.
        InjiWW1 = InjiTop

        ' Every horizontal rule spans 181 units from PLeft. Text rows sit between rules: InjiTop
        ' steps 3 units and strings are centred vertically on it by subtracting half their height.
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 181, InjiTop)
        InjiTop = InjiTop + 3

        W = "Ｙ方向"                     '計算書ラベル
        Dim oSize1 As SizeF = g.MeasureString(W, myfont, 5000, myff)
        ' Centres the title in a 180-unit width. For example, a title 12 units wide lands at PLeft
        ' + 84.
        x = PLeft + (180 - oSize1.Width) / 2
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        myPen.Width = 0.1
        InjiTop = InjiTop + 3
        ' Marks the line under the title. The centre divider at PLeft + 91, which separates the
        ' halves, is drawn from this height near the end.
        InjiWW2 = InjiTop

        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 181, InjiTop)
        InjiTop = InjiTop + 3

        W = "左"
        oSize1 = g.MeasureString(W, myfont, 5000, myff)
        ' 左 is centred at PLeft + 45 and 右 at PLeft + 135, the middles of the two halves on either
        ' side of the divider.
        x = PLeft + 45 - oSize1.Width / 2
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        W = "右"
        oSize1 = g.MeasureString(W, myfont, 5000, myff)
        x = PLeft + 135 - oSize1.Width / 2
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        InjiTop = InjiTop + 3
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 181, InjiTop)




        ' Same gate with PrintkakuninChk5 and 12. Failing it ends the method after the 左/右 header,
        ' so the column headings, body and closing borders are not drawn.
        If PTypeChk = 859746225 Or _
           PTypeChk = 759746315 Or _
           (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then

        ElseIf Siyoban5 = "" Or PrintkakuninChk5 <> 12 Then
            Exit Sub
        End If

        InjiTop = InjiTop + 3
        W = "1/4 床面積"      
        x = PLeft + 6
        ' oSize1 still holds the measurement of 右, and only its height is used here. Every string
        ' in the table shares one font, so a one-line height is the same for each.
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        x = PLeft + 97
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        W = "(㎡)"           
        oSize1 = g.MeasureString(W, myfont, 5000, myff)
        ' Unit labels are right-aligned by subtracting the measured width, so (㎡) ends at column
        ' 35, the same right edge the area figures use below.
        x = PLeft + 35 - oSize1.Width
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        x = PLeft + 126 - oSize1.Width
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        W = "必要耐力係数"     
        oSize1 = g.MeasureString(W, myfont, 5000, myff)
        ' The left half uses right edges 35 (area), 55 or 58 (coefficient) and 76 (required
        ' force). The right half repeats them 90 or 91 units further right.
        x = PLeft + 58 - oSize1.Width
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        x = PLeft + 149 - oSize1.Width
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        W = "必要耐力"       
        oSize1 = g.MeasureString(W, myfont, 5000, myff)
        x = PLeft + 76 - oSize1.Width
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        x = PLeft + 166 - oSize1.Width
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        W = "(kN)"           
        ' (kN) starts where 必要耐力 ends, at column 76, instead of being right-aligned.
        x = PLeft + 76
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        x = PLeft + 166
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        InjiTop = InjiTop + 3
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 181, InjiTop)



        ' Gate for the storey rows. Failing it leaves only the title, the headings and their rules
        ' on the page.
        If PTypeChk = 859746225 Or _
           PTypeChk = 759746315 Or _
           (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then

        ElseIf Siyoban5 = "" Or PrintkakuninChk7 <> 57 Then
            Exit Sub
        End If

        ' For MMkai 1 and 2, a side's first-row cell (平家建 or ２階建２階) is drawn only when that side's
        ' JusikuKaiMenseki(0, side) is not positive. When both sides are positive, the jump to
        ' Pinto924 skips the whole row. It also bypasses the gate and the 4-unit advance at
        ' Pinto2, so no blank line is left.
        InjiTop = InjiTop + 3
        If MMkai = 1 Then

            If JusikuKaiMenseki1(0, 0) > 0 And JusikuKaiMenseki1(0, 1) > 0 Then
                GoTo Pinto924
            Else
                ' Area minus the attic terms, rounded to two decimals by adding 0.5 to the
                ' hundredths and truncating with Fix. For example, 52.996 - 3.5 = 49.496, then
                ' 4949.6 + 0.5 = 4950.1, Fix gives 4950, so the result is 49.50. A negative
                ' difference truncates toward zero, so -1.236 becomes -1.23.
                RowArea(0) = Fix((MaxTakakuMenseki(1, 0) - JusikuKoyaMenseki(1, 0) _
                    - JusikuKoyaMensekiTA1(2, 0) - JusikuKoyaMensekiTA1(3, 0)) * _
                    100 + 0.5) / 100
                ' Right side, same formula with second index 1 throughout.
                RowArea(1) = Fix((MaxTakakuMenseki(1, 1) - JusikuKoyaMenseki(1, 1) _
                    - JusikuKoyaMensekiTA1(2, 1) - JusikuKoyaMensekiTA1(3, 1)) * _
                    100 + 0.5) / 100

                ' The left cell is not wanted in this row, so only the right cell is drawn.
                ' RowArea(1) must be set before this jump because Pinto11 prints it.
                If JusikuKaiMenseki1(0, 0) > 0 Then
                    GoTo Pinto11
                End If
            End If

        ElseIf MMkai = 2 Then

            ' MMkai 2 follows the MMkai 1 pattern with JusikuKaiMenseki2, and the jump below skips
            ' the left cell in the same way.
            If JusikuKaiMenseki2(0, 0) > 0 And JusikuKaiMenseki2(0, 1) > 0 Then
                GoTo Pinto924
            Else
                ' For MMkai 2, only JusikuKoyaMensekiTA2(3, side) is subtracted besides
                ' JusikuKoyaMenseki(2, side).
                RowArea(0) = Fix((MaxTakakuMenseki(2, 0) - JusikuKoyaMenseki(2, 0) - _
                    JusikuKoyaMensekiTA2(3, 0)) * 100 + 0.5) / 100
                RowArea(1) = Fix((MaxTakakuMenseki(2, 1) - JusikuKoyaMenseki(2, 1) - _
                    JusikuKoyaMensekiTA2(3, 1)) * 100 + 0.5) / 100

                If JusikuKaiMenseki2(0, 0) > 0 Then
                    GoTo Pinto11
                End If
            End If

        ElseIf MMkai = 3 Then
            ' MMkai 3 has no skip test. Both cells of the ３階建３階 row are computed and, unless a
            ' gate exits, printed, with only JusikuKoyaMenseki subtracted.
            RowArea(0) = Fix((MaxTakakuMenseki(3, 0) - JusikuKoyaMenseki(3, 0)) * 100 + 0.5) / 100
            RowArea(1) = Fix((MaxTakakuMenseki(3, 1) - JusikuKoyaMenseki(3, 1)) * 100 + 0.5) / 100
        End If

        ' The label depends only on MMkai. Any other value leaves W holding the last text assigned
        ' to it.
        If MMkai = 1 Then
            W = "平　家　建"
        ElseIf MMkai = 2 Then
            W = "２階建２階"
        ElseIf MMkai = 3 Then '20210218
            W = "３階建３階"
        End If

        x = PLeft + 6
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        ' Formats to two decimals, then pads on the left to 10 characters. A string longer than 10
        ' makes the Space count negative, which raises an error handled at Err_Renamed.
        W = Format(RowArea(0), "0.00")
        W = Space(10 - Len(W)) + W
        oSize1 = g.MeasureString(W, myfont, 5000, myff)
        x = PLeft + 35 - oSize1.Width
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        ' Equivalent to RyakuHituyoTairyoku Or Not Jusoku31Chk. The HoseiSonotaJisinRyoku31 table
        ' is used only when Jusoku31Chk is True and RyakuHituyoTairyoku is False. The same test
        ' chooses the table for every coefficient and required force below.
        If (Jusoku31Chk = False And RyakuHituyoTairyoku = False) Or RyakuHituyoTairyoku Then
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



        W = Space(10 - Len(W)) + W
        oSize1 = g.MeasureString(W, myfont, 5000, myff)
        ' The coefficient's right edge is column 55, three units left of where its heading ends.
        x = PLeft + 55 - oSize1.Width
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        ' x is set from the width of ten asterisks ending at column 76, and W is then replaced by
        ' the number. The required force therefore starts at a fixed x instead of being
        ' right-aligned by its own width. The 11-character padding shifts the digits within that
        ' start.
        W = "**********"
        oSize1 = g.MeasureString(W, myfont, 5000, myff)
        x = PLeft + 76 - oSize1.Width
        y = InjiTop - oSize1.Height / 2

        If (Jusoku31Chk = False And RyakuHituyoTairyoku = False) Or RyakuHituyoTairyoku Then
            If MMkai = 1 Then
                ' Required force is the coefficient times the rounded area, truncated to three
                ' decimals. For example, 0.533 × 12.34 = 6.57722, times 1000 is 6577.22, Fix gives
                ' 6577, printed as 6.577. Fix truncates; it does not round.
                W = Format(Fix(HoseiSonotaJisinRyoku(1, 0) * RowArea(0) * 1000) / 1000, "0.000")
            ElseIf MMkai = 2 Then
                W = Format(Fix(HoseiSonotaJisinRyoku(2, 0) * RowArea(0) * 1000) / 1000, "0.000")
            ElseIf MMkai = 3 Then
                W = Format(Fix(HoseiSonotaJisinRyoku(3, 0) * RowArea(0) * 1000) / 1000, "0.000")
            End If
        Else
            If MMkai = 1 Then
                W = Format(Fix(HoseiSonotaJisinRyoku31(1, 0) * RowArea(0) * 1000) / 1000, "0.000")
            ElseIf MMkai = 2 Then
                W = Format(Fix(HoseiSonotaJisinRyoku31(2, 0) * RowArea(0) * 1000) / 1000, "0.000")
            ElseIf MMkai = 3 Then
                W = Format(Fix(HoseiSonotaJisinRyoku31(3, 0) * RowArea(0) * 1000) / 1000, "0.000")
            End If
        End If

        W = Space(11 - Len(W)) + W
        g.DrawString(W, myfont, Brushes.Black, x, y)


        ' The PrintkakuninChk3 gate is checked again before the right cell. Jumps straight to
        ' Pinto11 do not pass through it.
        If PTypeChk = 859746225 Or _
           PTypeChk = 759746315 Or _
           (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then

        ElseIf Siyoban5 = "" Or PrintkakuninChk3 <> 47 Then
            Exit Sub
        End If

' Right cell of the first row, reached by falling through after the left cell or by a jump when
' the left cell was skipped. A positive JusikuKaiMenseki(0, 1) skips this cell as well. MMkai 3
' always draws it.
Pinto11:
        If MMkai = 1 Then
            If JusikuKaiMenseki1(0, 1) > 0 Then
                GoTo Pinto2
            Else
                W = "平　家　建"
            End If
        ElseIf MMkai = 2 Then
            If JusikuKaiMenseki2(0, 1) > 0 Then
                GoTo Pinto2
            Else
                W = "２階建２階"
            End If
        ElseIf MMkai = 3 Then
            W = "３階建３階"
        End If

        ' Right-half labels start at PLeft + 97, 91 units right of the left-half labels.
        x = PLeft + 97
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        ' RowArea(1) was set before any path into Pinto11, in both the fall-through and the jump
        ' case.
        W = Format(RowArea(1), "0.00")
        W = Space(10 - Len(W)) + W
        oSize1 = g.MeasureString(W, myfont, 5000, myff)
        x = PLeft + 126 - oSize1.Width
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        ' The right cell uses the same table choice and coefficient index 0 as the left cell. Only
        ' the area and the columns differ.
        If (Jusoku31Chk = False And RyakuHituyoTairyoku = False) Or RyakuHituyoTairyoku Then
            If MMkai = 1 Then
                W = Format(HoseiSonotaJisinRyoku(1, 0), "0.000")
            ElseIf MMkai = 2 Then
                W = Format(HoseiSonotaJisinRyoku(2, 0), "0.000")
            ElseIf MMkai = 3 Then '20210218
                W = Format(HoseiSonotaJisinRyoku(3, 0), "0.000")
            End If
        Else
            If MMkai = 1 Then
                W = Format(HoseiSonotaJisinRyoku31(1, 0), "0.000")
            ElseIf MMkai = 2 Then
                W = Format(HoseiSonotaJisinRyoku31(2, 0), "0.000")
            ElseIf MMkai = 3 Then '20210218
                W = Format(HoseiSonotaJisinRyoku31(3, 0), "0.000")
            End If
        End If

        W = Space(10 - Len(W)) + W
        oSize1 = g.MeasureString(W, myfont, 5000, myff)
        ' The right coefficient ends at column 146. The required force below starts where ten
        ' asterisks ending at 166 would start.
        x = PLeft + 146 - oSize1.Width
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        W = "**********"
        oSize1 = g.MeasureString(W, myfont, 5000, myff)
        x = PLeft + 166 - oSize1.Width
        y = InjiTop - oSize1.Height / 2

        If (Jusoku31Chk = False And RyakuHituyoTairyoku = False) Or RyakuHituyoTairyoku Then
            If MMkai = 1 Then
                W = Format(Fix(HoseiSonotaJisinRyoku(1, 0) * RowArea(1) * 1000) / 1000, "0.000")
            ElseIf MMkai = 2 Then
                W = Format(Fix(HoseiSonotaJisinRyoku(2, 0) * RowArea(1) * 1000) / 1000, "0.000")
            ElseIf MMkai = 3 Then '20210218
                W = Format(Fix(HoseiSonotaJisinRyoku(3, 0) * RowArea(1) * 1000) / 1000, "0.000")
            End If
        Else
            If MMkai = 1 Then
                W = Format(Fix(HoseiSonotaJisinRyoku31(1, 0) * RowArea(1) * 1000) / 1000, "0.000")
            ElseIf MMkai = 2 Then
                W = Format(Fix(HoseiSonotaJisinRyoku31(2, 0) * RowArea(1) * 1000) / 1000, "0.000")
            ElseIf MMkai = 3 Then '20210218
                W = Format(Fix(HoseiSonotaJisinRyoku31(3, 0) * RowArea(1) * 1000) / 1000, "0.000")
            End If
        End If

        W = Space(11 - Len(W)) + W
        g.DrawString(W, myfont, Brushes.Black, x, y)

' Every path through the first row reaches here, except the jump to Pinto924 taken when both sides
' skip it. After the PrintkakuninChk2 gate, InjiTop moves down 4 units for the next row. MMkai 3
' has no second or third storey row and goes straight to Pinto3.
Pinto2:

        If PTypeChk = 859746225 Or _
           PTypeChk = 759746315 Or _
           (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then

        ElseIf Siyoban5 = "" Or PrintkakuninChk2 <> 35 Then
            Exit Sub
        End If

        InjiTop = InjiTop + 4

        If MMkai = 3 Then
            GoTo Pinto3
        End If

' Second row: ２階建１階 for MMkai 1, ３階建２階 for MMkai 2. A side's cell is drawn when its
' JusikuKaiMenseki(0, side) is non-zero, the reverse of the first row's test. So, for non-negative
' values, each side shows exactly one of the two rows. When both are zero, the row and its advance
' are skipped through Pinto928.
Pinto924:
        If MMkai = 1 Then

            If JusikuKaiMenseki1(0, 0) = 0 And JusikuKaiMenseki1(0, 1) = 0 Then
                GoTo Pinto928
            Else
                ' Recomputed with the same formula as the first row, because control can arrive
                ' here by the jump that skipped that code.
                RowArea(0) = Fix((MaxTakakuMenseki(1, 0) - JusikuKoyaMenseki(1, 0) _
                    - JusikuKoyaMensekiTA1(2, 0) - JusikuKoyaMensekiTA1(3, 0)) * _
                    100 + 0.5) / 100
                RowArea(1) = Fix((MaxTakakuMenseki(1, 1) - JusikuKoyaMenseki(1, 1) _
                    - JusikuKoyaMensekiTA1(2, 1) - JusikuKoyaMensekiTA1(3, 1)) * _
                    100 + 0.5) / 100

                ' A zero left value jumps to Pinto926 to draw only the right cell. Otherwise
                ' Pinto925 draws the left cell and falls through to the right one.
                If JusikuKaiMenseki1(0, 0) = 0 Then
                    GoTo Pinto926
                Else
                    GoTo Pinto925
                End If
            End If

        ElseIf MMkai = 2 Then

            If JusikuKaiMenseki2(0, 0) = 0 And JusikuKaiMenseki2(0, 1) = 0 Then
                GoTo Pinto928
            Else
                RowArea(0) = Fix((MaxTakakuMenseki(2, 0) - JusikuKoyaMenseki(2, 0) - _
                    JusikuKoyaMensekiTA2(3, 0)) * 100 + 0.5) / 100
                RowArea(1) = Fix((MaxTakakuMenseki(2, 1) - JusikuKoyaMenseki(2, 1) - _
                    JusikuKoyaMensekiTA2(3, 1)) * 100 + 0.5) / 100

                If JusikuKaiMenseki2(0, 0) = 0 Then
                    GoTo Pinto926
                Else
                    GoTo Pinto925
                End If
            End If

        End If

Pinto925:

        ' The second row reads coefficient index 1, with the same table choice as the first row.
        If MMkai = 1 Then
            W = "２階建１階"
        ElseIf MMkai = 2 Then
            W = "３階建２階"
        End If

        x = PLeft + 6
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        ' The area, padding and column positions match the first row's left cell.
        W = Format(RowArea(0), "0.00")
        W = Space(10 - Len(W)) + W
        oSize1 = g.MeasureString(W, myfont, 5000, myff)
        x = PLeft + 35 - oSize1.Width
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        If (Jusoku31Chk = False And RyakuHituyoTairyoku = False) Or RyakuHituyoTairyoku Then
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

        W = Space(10 - Len(W)) + W
        oSize1 = g.MeasureString(W, myfont, 5000, myff)
        x = PLeft + 55 - oSize1.Width
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        W = "**********"
        oSize1 = g.MeasureString(W, myfont, 5000, myff)
        x = PLeft + 76 - oSize1.Width
        y = InjiTop - oSize1.Height / 2

        If (Jusoku31Chk = False And RyakuHituyoTairyoku = False) Or RyakuHituyoTairyoku Then
            If MMkai = 1 Then
                W = Format(Fix(HoseiSonotaJisinRyoku(1, 1) * RowArea(0) * 1000) / 1000, "0.000")
            ElseIf MMkai = 2 Then
                W = Format(Fix(HoseiSonotaJisinRyoku(2, 1) * RowArea(0) * 1000) / 1000, "0.000")
            End If
        Else
            If MMkai = 1 Then
                W = Format(Fix(HoseiSonotaJisinRyoku31(1, 1) * RowArea(0) * 1000) / 1000, "0.000")
            ElseIf MMkai = 2 Then
                W = Format(Fix(HoseiSonotaJisinRyoku31(2, 1) * RowArea(0) * 1000) / 1000, "0.000")
            End If
        End If

        W = Space(11 - Len(W)) + W
        g.DrawString(W, myfont, Brushes.Black, x, y)

' Right cell of the second row, skipped through Pinto927 when JusikuKaiMenseki(0, 1) is zero.
' Pinto927 still advances InjiTop, so the row keeps its height even when only the left cell was
' drawn.
Pinto926:
        If MMkai = 1 Then
            If JusikuKaiMenseki1(0, 1) = 0 Then
                GoTo Pinto927
            Else
                W = "２階建１階"
            End If
        ElseIf MMkai = 2 Then
            If JusikuKaiMenseki2(0, 1) = 0 Then
                GoTo Pinto927
            Else
                W = "３階建２階"
            End If
        End If

        oSize1 = g.MeasureString(W, myfont, 5000, myff)
        x = PLeft + 97
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        ' RowArea(1) was set at Pinto924 on every path that reaches this cell.
        W = Format(RowArea(1), "0.00")
        W = Space(10 - Len(W)) + W
        oSize1 = g.MeasureString(W, myfont, 5000, myff)
        x = PLeft + 126 - oSize1.Width
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        If (Jusoku31Chk = False And RyakuHituyoTairyoku = False) Or RyakuHituyoTairyoku Then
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

        W = Space(10 - Len(W)) + W
        oSize1 = g.MeasureString(W, myfont, 5000, myff)
        x = PLeft + 146 - oSize1.Width
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        W = "**********"
        oSize1 = g.MeasureString(W, myfont, 5000, myff)
        x = PLeft + 166 - oSize1.Width
        y = InjiTop - oSize1.Height / 2

        If (Jusoku31Chk = False And RyakuHituyoTairyoku = False) Or RyakuHituyoTairyoku Then
            If MMkai = 1 Then
                W = Format(Fix(HoseiSonotaJisinRyoku(1, 1) * RowArea(1) * 1000) / 1000, "0.000")
            ElseIf MMkai = 2 Then
                W = Format(Fix(HoseiSonotaJisinRyoku(2, 1) * RowArea(1) * 1000) / 1000, "0.000")
            End If
        Else
            If MMkai = 1 Then
                W = Format(Fix(HoseiSonotaJisinRyoku31(1, 1) * RowArea(1) * 1000) / 1000, "0.000")
            ElseIf MMkai = 2 Then
                W = Format(Fix(HoseiSonotaJisinRyoku31(2, 1) * RowArea(1) * 1000) / 1000, "0.000")
            End If
        End If

        W = Space(11 - Len(W)) + W

        g.DrawString(W, myfont, Brushes.Black, x, y)

' The 4-unit advance after the second row. It runs whether one or both cells were drawn.
Pinto927:
        InjiTop = InjiTop + 4

' Third row, ３階建１階. For MMkai 2, the whole block including its advance is skipped. For MMkai 1,
' the jump to Pinto3 is taken when both JusikuKaiMenseki1(1, side) values are zero.
Pinto928:
        If MMkai <> 2 Then
            If MMkai = 1 Then
                If JusikuKaiMenseki1(1, 0) = 0 And JusikuKaiMenseki1(1, 1) = 0 Then
                    GoTo Pinto3
                Else
                    ' This row subtracts only JusikuKoyaMenseki(1, side), not the TA1 terms, with
                    ' the same two-decimal rounding as above.
                    RowArea(0) = Fix((MaxTakakuMenseki(1, 0) - JusikuKoyaMenseki(1, 0)) * 100 + 0.5) / 100
                    RowArea(1) = Fix((MaxTakakuMenseki(1, 1) - JusikuKoyaMenseki(1, 1)) * 100 + 0.5) / 100

                    If JusikuKaiMenseki1(1, 0) = 0 Then
                        GoTo Pinto929
                    End If
                End If
            End If

            If RowArea(0) = 0 And RowArea(1) = 0 Then
                GoTo Pinto3
            End If

            ' The left cell follows RowArea(0), but the right cell at Pinto929 follows
            ' JusikuKaiMenseki1(1, 1). A jump to Pinto929 still reaches the advance at the end of
            ' the block.
            If RowArea(0) = 0 Then
            Else
                W = "３階建１階"
                oSize1 = g.MeasureString(W, myfont, 5000, myff)
                x = PLeft + 6
                y = InjiTop - oSize1.Height / 2
                g.DrawString(W, myfont, Brushes.Black, x, y)

                ' The third row's left area is padded and right-aligned like the storey rows
                ' above.
                W = Format(RowArea(0), "0.00")
                W = Space(10 - Len(W)) + W
                oSize1 = g.MeasureString(W, myfont, 5000, myff)
                x = PLeft + 35 - oSize1.Width
                y = InjiTop - oSize1.Height / 2
                g.DrawString(W, myfont, Brushes.Black, x, y)

                If (Jusoku31Chk = False And RyakuHituyoTairyoku = False) Or RyakuHituyoTairyoku Then
                    ' The first index is written as 1, not MMkai, and index 2 selects the
                    ' coefficient used only by this row.
                    W = Format(HoseiSonotaJisinRyoku(1, 2), "0.000")
                Else
                    W = Format(HoseiSonotaJisinRyoku31(1, 2), "0.000")
                End If

                W = Space(10 - Len(W)) + W
                oSize1 = g.MeasureString(W, myfont, 5000, myff)
                x = PLeft + 55 - oSize1.Width
                y = InjiTop - oSize1.Height / 2
                g.DrawString(W, myfont, Brushes.Black, x, y)

                W = "**********"
                oSize1 = g.MeasureString(W, myfont, 5000, myff)
                x = PLeft + 76 - oSize1.Width
                y = InjiTop - oSize1.Height / 2

                If (Jusoku31Chk = False And RyakuHituyoTairyoku = False) Or RyakuHituyoTairyoku Then
                    W = Format(Fix(HoseiSonotaJisinRyoku(1, 2) * RowArea(0) * 1000) / 1000, "0.000")
                Else
                    W = Format(Fix(HoseiSonotaJisinRyoku31(1, 2) * RowArea(0) * 1000) / 1000, "0.000")
                End If

                W = Space(11 - Len(W)) + W
                g.DrawString(W, myfont, Brushes.Black, x, y)
            End If

Pinto929:
            If JusikuKaiMenseki1(1, 1) = 0 Then
            Else
                W = "３階建１階"
                oSize1 = g.MeasureString(W, myfont, 5000, myff)
                x = PLeft + 97
                y = InjiTop - oSize1.Height / 2
                g.DrawString(W, myfont, Brushes.Black, x, y)

                ' The right cell's area, coefficient index 2 and columns mirror the left cell.
                W = Format(RowArea(1), "0.00")
                W = Space(10 - Len(W)) + W
                oSize1 = g.MeasureString(W, myfont, 5000, myff)
                x = PLeft + 126 - oSize1.Width
                y = InjiTop - oSize1.Height / 2
                g.DrawString(W, myfont, Brushes.Black, x, y)

                If (Jusoku31Chk = False And RyakuHituyoTairyoku = False) Or RyakuHituyoTairyoku Then
                    W = Format(HoseiSonotaJisinRyoku(1, 2), "0.000")
                Else
                    W = Format(HoseiSonotaJisinRyoku31(1, 2), "0.000")
                End If

                W = Space(10 - Len(W)) + W
                oSize1 = g.MeasureString(W, myfont, 5000, myff)
                x = PLeft + 146 - oSize1.Width
                y = InjiTop - oSize1.Height / 2
                g.DrawString(W, myfont, Brushes.Black, x, y)

                W = "**********"
                oSize1 = g.MeasureString(W, myfont, 5000, myff)
                x = PLeft + 166 - oSize1.Width
                y = InjiTop - oSize1.Height / 2

                If (Jusoku31Chk = False And RyakuHituyoTairyoku = False) Or RyakuHituyoTairyoku Then
                    W = Format(Fix(HoseiSonotaJisinRyoku(1, 2) * RowArea(1) * 1000) / 1000, "0.000")
                Else
                    W = Format(Fix(HoseiSonotaJisinRyoku31(1, 2) * RowArea(1) * 1000) / 1000, "0.000")
                End If

                W = Space(11 - Len(W)) + W
                g.DrawString(W, myfont, Brushes.Black, x, y)
            End If

            ' One advance covers both cells of the third row.
            InjiTop = InjiTop + 4
        End If

' Attic row. RowArea now holds exactly the attic terms subtracted from the storey areas above. So
' for the first two rows, storey area plus attic area equals that side's MaxTakakuMenseki, the
' figure printed in the total row. With both sums zero, the row and its advance are skipped.
Pinto3:

        If MMkai = 1 Then
            ' Attic sums are used as they are, with no rounding, unlike the storey areas. They are
            ' only formatted to two decimals when printed.
            RowArea(0) = JusikuKoyaMenseki(1, 0) + JusikuKoyaMensekiTA1(2, 0) + JusikuKoyaMensekiTA1(3, 0)
            RowArea(1) = JusikuKoyaMenseki(1, 1) + JusikuKoyaMensekiTA1(2, 1) + JusikuKoyaMensekiTA1(3, 1)
        ElseIf MMkai = 2 Then
            RowArea(0) = JusikuKoyaMenseki(2, 0) + JusikuKoyaMensekiTA2(3, 0)
            RowArea(1) = JusikuKoyaMenseki(2, 1) + JusikuKoyaMensekiTA2(3, 1)
        ElseIf MMkai = 3 Then
            RowArea(0) = JusikuKoyaMenseki(3, 0)
            RowArea(1) = JusikuKoyaMenseki(3, 1)
        End If

        If RowArea(0) = 0 And RowArea(1) = 0 Then
        Else
            If RowArea(0) = 0 Then
            Else

                ' This repeats the gate with PrintkakuninChk1 and 98, but it is evaluated only
                ' before the left attic cell. When RowArea(0) is zero, the right attic cell is drawn
                ' without it.
                If PTypeChk = 859746225 Or _
                   PTypeChk = 759746315 Or _
                   (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then

                ElseIf Siyoban5 = "" Or PrintkakuninChk1 <> 98 Then
                    Exit Sub
                End If

                ' The left attic cell is drawn only when its sum is non-zero.
                W = "小屋裏"
                oSize1 = g.MeasureString(W, myfont, 5000, myff)
                x = PLeft + 6
                y = InjiTop - oSize1.Height / 2
                g.DrawString(W, myfont, Brushes.Black, x, y)

                ' The attic area is padded and placed in the same area column as the storey rows.
                W = Format(RowArea(0), "0.00")
                W = Space(10 - Len(W)) + W
                oSize1 = g.MeasureString(W, myfont, 5000, myff)
                x = PLeft + 35 - oSize1.Width
                y = InjiTop - oSize1.Height / 2
                g.DrawString(W, myfont, Brushes.Black, x, y)

                ' The attic coefficient index is chosen from the left side's JusikuKaiMenseki
                ' values. For MMkai 1, it is 0 when (0, 0) and (1, 0) are both zero, 1 when only
                ' (1, 0) is zero, and otherwise 2. For MMkai 2, it is 0 when JusikuKaiMenseki2(0,
                ' 0) is zero, else 1. MMkai 3 always uses 0.
                If (Jusoku31Chk = False And RyakuHituyoTairyoku = False) Or RyakuHituyoTairyoku Then
                    If MMkai = 1 Then
                        If JusikuKaiMenseki1(0, 0) = 0 And JusikuKaiMenseki1(1, 0) = 0 Then
                            W = Format(HoseiSonotaJisinRyoku(1, 0), "0.000")
                        ElseIf JusikuKaiMenseki1(1, 0) = 0 Then
                            W = Format(HoseiSonotaJisinRyoku(1, 1), "0.000")
                        Else
                            W = Format(HoseiSonotaJisinRyoku(1, 2), "0.000")
                        End If

                    ElseIf MMkai = 2 Then

                        If JusikuKaiMenseki2(0, 0) = 0 Then
                            W = Format(HoseiSonotaJisinRyoku(2, 0), "0.000")
                        Else
                            W = Format(HoseiSonotaJisinRyoku(2, 1), "0.000")
                        End If

                    ElseIf MMkai = 3 Then
                        W = Format(HoseiSonotaJisinRyoku(3, 0), "0.000")
                    End If
                Else
                    If MMkai = 1 Then

                        If JusikuKaiMenseki1(0, 0) = 0 And JusikuKaiMenseki1(1, 0) = 0 Then
                            W = Format(HoseiSonotaJisinRyoku31(1, 0), "0.000")
                        ElseIf JusikuKaiMenseki1(1, 0) = 0 Then
                            W = Format(HoseiSonotaJisinRyoku31(1, 1), "0.000")
                        Else
                            W = Format(HoseiSonotaJisinRyoku31(1, 2), "0.000")
                        End If
                    ElseIf MMkai = 2 Then

                        If JusikuKaiMenseki2(0, 0) = 0 Then
                            W = Format(HoseiSonotaJisinRyoku31(2, 0), "0.000")
                        Else
                            W = Format(HoseiSonotaJisinRyoku31(2, 1), "0.000")
                        End If

                    ElseIf MMkai = 3 Then
                        W = Format(HoseiSonotaJisinRyoku31(3, 0), "0.000")
                    End If
                End If

                W = Space(10 - Len(W)) + W
                oSize1 = g.MeasureString(W, myfont, 5000, myff)
                x = PLeft + 55 - oSize1.Width
                y = InjiTop - oSize1.Height / 2
                g.DrawString(W, myfont, Brushes.Black, x, y)

                W = "**********"
                oSize1 = g.MeasureString(W, myfont, 5000, myff)
                x = PLeft + 76 - oSize1.Width
                y = InjiTop - oSize1.Height / 2

                ' The required force repeats the same index choice, so a cell's coefficient and
                ' force always come from the same entry.
                If (Jusoku31Chk = False And RyakuHituyoTairyoku = False) Or RyakuHituyoTairyoku Then
                    If MMkai = 1 Then
                        If JusikuKaiMenseki1(0, 0) = 0 And JusikuKaiMenseki1(1, 0) = 0 Then
                            W = Format(Fix(HoseiSonotaJisinRyoku(1, 0) * RowArea(0) * 1000) / 1000, "0.000")
                        ElseIf JusikuKaiMenseki1(1, 0) = 0 Then
                            W = Format(Fix(HoseiSonotaJisinRyoku(1, 1) * RowArea(0) * 1000) / 1000, "0.000")
                        Else
                            W = Format(Fix(HoseiSonotaJisinRyoku(1, 2) * RowArea(0) * 1000) / 1000, "0.000")

                        End If
                    ElseIf MMkai = 2 Then
                        If JusikuKaiMenseki2(0, 0) = 0 Then
                            W = Format(Fix(HoseiSonotaJisinRyoku(2, 0) * RowArea(0) * 1000) / 1000, "0.000")
                        Else
                            W = Format(Fix(HoseiSonotaJisinRyoku(2, 1) * RowArea(0) * 1000) / 1000, "0.000")
                        End If
                    ElseIf MMkai = 3 Then
                        W = Format(Fix(HoseiSonotaJisinRyoku(3, 0) * RowArea(0) * 1000) / 1000, "0.000")
                    End If
                Else
                    If MMkai = 1 Then
                        If JusikuKaiMenseki1(0, 0) = 0 And JusikuKaiMenseki1(1, 0) = 0 Then
                            W = Format(Fix(HoseiSonotaJisinRyoku31(1, 0) * RowArea(0) * 1000) / 1000, "0.000")
                        ElseIf JusikuKaiMenseki1(1, 0) = 0 Then
                            W = Format(Fix(HoseiSonotaJisinRyoku31(1, 1) * RowArea(0) * 1000) / 1000, "0.000")
                        Else
                            W = Format(Fix(HoseiSonotaJisinRyoku31(1, 2) * RowArea(0) * 1000) / 1000, "0.000")

                        End If
                    ElseIf MMkai = 2 Then
                        If JusikuKaiMenseki2(0, 0) = 0 Then
                            W = Format(Fix(HoseiSonotaJisinRyoku31(2, 0) * RowArea(0) * 1000) / 1000, "0.000")
                        Else
                            W = Format(Fix(HoseiSonotaJisinRyoku31(2, 1) * RowArea(0) * 1000) / 1000, "0.000")
                        End If
                    ElseIf MMkai = 3 Then
                        W = Format(Fix(HoseiSonotaJisinRyoku31(3, 0) * RowArea(0) * 1000) / 1000, "0.000")
                    End If
                End If

                W = Space(11 - Len(W)) + W
                g.DrawString(W, myfont, Brushes.Black, x, y)
            End If

            ' The right attic cell applies the same rules with side index 1 in every
            ' JusikuKaiMenseki test and coefficient lookup.
            If RowArea(1) = 0 Then
            Else

                W = "小屋裏"
                oSize1 = g.MeasureString(W, myfont, 5000, myff)
                x = PLeft + 97
                y = InjiTop - oSize1.Height / 2
                g.DrawString(W, myfont, Brushes.Black, x, y)

                ' RowArea(1) here is the right attic sum set at Pinto3.
                W = Format(RowArea(1), "0.00")
                W = Space(10 - Len(W)) + W
                oSize1 = g.MeasureString(W, myfont, 5000, myff)
                x = PLeft + 126 - oSize1.Width
                y = InjiTop - oSize1.Height / 2
                g.DrawString(W, myfont, Brushes.Black, x, y)

                If (Jusoku31Chk = False And RyakuHituyoTairyoku = False) Or RyakuHituyoTairyoku Then


                    If MMkai = 1 Then
                        If JusikuKaiMenseki1(0, 1) = 0 And JusikuKaiMenseki1(1, 1) = 0 Then
                            W = Format(HoseiSonotaJisinRyoku(1, 0), "0.000")
                        ElseIf JusikuKaiMenseki1(1, 1) = 0 Then
                            W = Format(HoseiSonotaJisinRyoku(1, 1), "0.000")

                        Else
                            W = Format(HoseiSonotaJisinRyoku(1, 2), "0.000")

                        End If
                    ElseIf MMkai = 2 Then

                        If JusikuKaiMenseki2(0, 1) = 0 Then
                            W = Format(HoseiSonotaJisinRyoku(2, 0), "0.000")
                        Else
                            W = Format(HoseiSonotaJisinRyoku(2, 1), "0.000")
                        End If

                    ElseIf MMkai = 3 Then
                        W = Format(HoseiSonotaJisinRyoku(3, 0), "0.000")
                    End If
                Else


                    If MMkai = 1 Then
                        If JusikuKaiMenseki1(0, 1) = 0 And JusikuKaiMenseki1(1, 1) = 0 Then
                            W = Format(HoseiSonotaJisinRyoku31(1, 0), "0.000")
                        ElseIf JusikuKaiMenseki1(1, 1) = 0 Then
                            W = Format(HoseiSonotaJisinRyoku31(1, 1), "0.000")

                        Else
                            W = Format(HoseiSonotaJisinRyoku31(1, 2), "0.000")

                        End If
                    ElseIf MMkai = 2 Then

                        If JusikuKaiMenseki2(0, 1) = 0 Then
                            W = Format(HoseiSonotaJisinRyoku31(2, 0), "0.000")
                        Else
                            W = Format(HoseiSonotaJisinRyoku31(2, 1), "0.000")
                        End If

                    ElseIf MMkai = 3 Then
                        W = Format(HoseiSonotaJisinRyoku31(3, 0), "0.000")
                    End If
                End If

                W = Space(10 - Len(W)) + W
                oSize1 = g.MeasureString(W, myfont, 5000, myff)
                x = PLeft + 146 - oSize1.Width
                y = InjiTop - oSize1.Height / 2
                g.DrawString(W, myfont, Brushes.Black, x, y)

                W = "**********"
                oSize1 = g.MeasureString(W, myfont, 5000, myff)
                x = PLeft + 166 - oSize1.Width
                y = InjiTop - oSize1.Height / 2

                If (Jusoku31Chk = False And RyakuHituyoTairyoku = False) Or RyakuHituyoTairyoku Then
                    If MMkai = 1 Then
                        If JusikuKaiMenseki1(0, 1) = 0 And JusikuKaiMenseki1(1, 1) = 0 Then
                            W = Format(Fix(HoseiSonotaJisinRyoku(1, 0) * RowArea(1) * 1000) / 1000, "0.000")
                        ElseIf JusikuKaiMenseki1(1, 1) = 0 Then
                            W = Format(Fix(HoseiSonotaJisinRyoku(1, 1) * RowArea(1) * 1000) / 1000, "0.000")
                        Else
                            W = Format(Fix(HoseiSonotaJisinRyoku(1, 2) * RowArea(1) * 1000) / 1000, "0.000")
                        End If
                    ElseIf MMkai = 2 Then
                        If JusikuKaiMenseki2(0, 1) = 0 Then
                            W = Format(Fix(HoseiSonotaJisinRyoku(2, 0) * RowArea(1) * 1000) / 1000, "0.000")
                        Else
                            W = Format(Fix(HoseiSonotaJisinRyoku(2, 1) * RowArea(1) * 1000) / 1000, "0.000")
                        End If
                    ElseIf MMkai = 3 Then
                        W = Format(Fix(HoseiSonotaJisinRyoku(3, 0) * RowArea(1) * 1000) / 1000, "0.000")


                    End If
                Else
                    If MMkai = 1 Then
                        If JusikuKaiMenseki1(0, 1) = 0 And JusikuKaiMenseki1(1, 1) = 0 Then
                            W = Format(Fix(HoseiSonotaJisinRyoku31(1, 0) * RowArea(1) * 1000) / 1000, "0.000")
                        ElseIf JusikuKaiMenseki1(1, 1) = 0 Then
                            W = Format(Fix(HoseiSonotaJisinRyoku31(1, 1) * RowArea(1) * 1000) / 1000, "0.000")
                        Else
                            W = Format(Fix(HoseiSonotaJisinRyoku31(1, 2) * RowArea(1) * 1000) / 1000, "0.000")
                        End If
                    ElseIf MMkai = 2 Then
                        If JusikuKaiMenseki2(0, 1) = 0 Then
                            W = Format(Fix(HoseiSonotaJisinRyoku31(2, 0) * RowArea(1) * 1000) / 1000, "0.000")
                        Else
                            W = Format(Fix(HoseiSonotaJisinRyoku31(2, 1) * RowArea(1) * 1000) / 1000, "0.000")
                        End If
                    ElseIf MMkai = 3 Then
                        W = Format(Fix(HoseiSonotaJisinRyoku31(3, 0) * RowArea(1) * 1000) / 1000, "0.000")
                    End If
                End If

                W = Space(11 - Len(W)) + W
                g.DrawString(W, myfont, Brushes.Black, x, y)

            End If

            ' One advance for the attic row, taken when at least one side had a non-zero sum.
            InjiTop = InjiTop + 4
        End If


        ' Totals row. MaxTakakuMenseki for the storey goes under the area columns and
        ' HituyoKabe1P4Y under the required-force columns, both to two decimals. The coefficient
        ' columns stay blank.
        W = "合　　　計"  
        oSize1 = g.MeasureString(W, myfont, 5000, myff)
        x = PLeft + 6
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        x = PLeft + 97
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        ' Unlike the storey rows, the total area is not rounded in code; Format gives two
        ' decimals.
        W = Format(MaxTakakuMenseki(MMkai, 0), "0.00")
        W = Space(10 - Len(W)) + W
        oSize1 = g.MeasureString(W, myfont, 5000, myff)
        x = PLeft + 35 - oSize1.Width
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        W = Format(MaxTakakuMenseki(MMkai, 1), "0.00")
        W = Space(10 - Len(W)) + W
        oSize1 = g.MeasureString(W, myfont, 5000, myff)
        x = PLeft + 126 - oSize1.Width
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        ' The required-force totals are right-aligned at 76 and 166, where the per-row required
        ' forces were placed.
        W = Format(HituyoKabe1P4Y(MMkai, 0), "0.00")
        W = Space(10 - Len(W)) + W
        oSize1 = g.MeasureString(W, myfont, 5000, myff)
        x = PLeft + 76 - oSize1.Width
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        W = Format(HituyoKabe1P4Y(MMkai, 1), "0.00")
        W = Space(10 - Len(W)) + W
        oSize1 = g.MeasureString(W, myfont, 5000, myff)
        x = PLeft + 166 - oSize1.Width
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        InjiTop = InjiTop + 3
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 181, InjiTop)


        InjiTop = InjiTop + 3
        ' The 保有耐力 section heading is centred on each half at 45 and 135.
        W = "保有耐力"  
        oSize1 = g.MeasureString(W, myfont, 5000, myff)
        x = PLeft + 45 - (oSize1.Width / 2)
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)
        x = PLeft + 135 - (oSize1.Width / 2)
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        InjiTop = InjiTop + 3
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 181, InjiTop)

        InjiTop = InjiTop + 3
        ' Wall-list headings are right-aligned at 32 (position), 44 (spec), 60 (length) and 76
        ' (corrected strength), plus 90 on the right half. A unit line follows 3 units lower.
        W = "Ｘ座標"     
        oSize1 = g.MeasureString(W, myfont, 5000, myff)
        x = PLeft + 32 - oSize1.Width
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        x = PLeft + 122 - oSize1.Width
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        W = "壁仕様"      
        oSize1 = g.MeasureString(W, myfont, 5000, myff)
        ' The spec heading ends at column 44, but spec entries below start at column 40 and are
        ' not right-aligned.
        x = PLeft + 44 - oSize1.Width
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        x = PLeft + 134 - oSize1.Width
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        W = "壁長"        
        oSize1 = g.MeasureString(W, myfont, 5000, myff)
        x = PLeft + 60 - oSize1.Width
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        x = PLeft + 150 - oSize1.Width
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        W = "修正耐力"      
        oSize1 = g.MeasureString(W, myfont, 5000, myff)
        x = PLeft + 76 - oSize1.Width
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        x = PLeft + 166 - oSize1.Width
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        InjiTop = InjiTop + 3
        W = "(m)"            
        oSize1 = g.MeasureString(W, myfont, 5000, myff)
        x = PLeft + 32 - oSize1.Width
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        x = PLeft + 122 - oSize1.Width
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        W = "(m)"  
        oSize1 = g.MeasureString(W, myfont, 5000, myff)
        x = PLeft + 60 - oSize1.Width
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        x = PLeft + 150 - oSize1.Width
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        W = "(kN)"     
        oSize1 = g.MeasureString(W, myfont, 5000, myff)
        x = PLeft + 76 - oSize1.Width
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        x = PLeft + 166 - oSize1.Width
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        InjiTop = InjiTop + 3
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 181, InjiTop)

        ' List rows use y as the string's top edge, not its middle, at InjiTop + i * 3. Lifting
        ' InjiTop by 1.5 first puts row 1's top 1.5 units under the rule: with the rule at 200,
        ' rows sit at 201.5, 204.5 and 207.5.
        InjiTop = InjiTop - 1.5
        ' JusokuLYcount(MMkai) bounds the left list. Entries are read from index 1 upward, and a
        ' count of 0 draws nothing. Each column picks the storey's array with three separate MMkai
        ' tests.
        For i = 1 To JusokuLYcount(MMkai)
            If MMkai = 1 Then
                ' Stored positions are divided by 1000 and shown to three decimals under the (m)
                ' heading, so 3640 prints as 3.640.
                W = Format(KabeJusokuData1LY(i, 0) / 1000, "0.000")
            End If
            If MMkai = 2 Then
                W = Format(KabeJusokuData2LY(i, 0) / 1000, "0.000")
            End If
            If MMkai = 3 Then
                W = Format(KabeJusokuData3LY(i, 0) / 1000, "0.000")
            End If
            W = Space(10 - Len(W)) + W
            oSize1 = g.MeasureString(W, myfont, 5000, myff)
            x = PLeft + 32 - oSize1.Width
            y = InjiTop + i * 3
            g.DrawString(W, myfont, Brushes.Black, x, y)

            If MMkai = 1 Then
                ' The spec value is taken as text and then replaced by its display mark below.
                W = KabeJusokuData1LY(i, 1)
            End If
            If MMkai = 2 Then
                W = KabeJusokuData2LY(i, 1)
            End If
            If MMkai = 3 Then
                W = KabeJusokuData3LY(i, 1)
            End If

            ' Codes 1 to 20 become ① to ⑳, 21 to 40 become the full-width letters Ａ to Ｔ, 100 and
            ' 101 become 窓 and 掃出, and 200 and 201 both become 制震. Any other value is printed
            ' unchanged. A replaced mark never matches a later test, so the order of the checks
            ' does not matter.
            If W = "1" Then
                W = "①"
            End If
            If W = "2" Then
                W = "②"
            End If
            If W = "3" Then
                W = "③"
            End If
            If W = "4" Then
                W = "④"
            End If
            If W = "5" Then
                W = "⑤"
            End If
            If W = "6" Then
                W = "⑥"
            End If
            If W = "7" Then
                W = "⑦"
            End If
            If W = "8" Then
                W = "⑧"
            End If
            If W = "9" Then
                W = "⑨"
            End If
            If W = "10" Then
                W = "⑩"
            End If
            If W = "11" Then
                W = "⑪"
            End If
            If W = "12" Then
                W = "⑫"
            End If
            If W = "13" Then
                W = "⑬"
            End If
            If W = "14" Then
                W = "⑭"
            End If
            If W = "15" Then
                W = "⑮"
            End If
            If W = "16" Then
                W = "⑯"
            End If
            If W = "17" Then
                W = "⑰"
            End If
            If W = "18" Then
                W = "⑱"
            End If
            If W = "19" Then
                W = "⑲"
            End If
            If W = "20" Then
                W = "⑳"
            End If
            If W = "21" Then
                W = "Ａ"
            End If
            If W = "22" Then
                W = "Ｂ"
            End If
            If W = "23" Then
                W = "Ｃ"
            End If
            If W = "24" Then
                W = "Ｄ"
            End If
            If W = "25" Then
                W = "Ｅ"
            End If
            If W = "26" Then
                W = "Ｆ"
            End If
            If W = "27" Then
                W = "Ｇ"
            End If
            If W = "28" Then
                W = "Ｈ"
            End If
            If W = "29" Then
                W = "Ｉ"
            End If
            If W = "30" Then
                W = "Ｊ"
            End If
            If W = "31" Then
                W = "Ｋ"
            End If
            If W = "32" Then
                W = "Ｌ"
            End If
            If W = "33" Then
                W = "Ｍ"
            End If
            If W = "34" Then
                W = "Ｎ"
            End If
            If W = "35" Then
                W = "Ｏ"
            End If
            If W = "36" Then
                W = "Ｐ"
            End If
            If W = "37" Then
                W = "Ｑ"
            End If
            If W = "38" Then
                W = "Ｒ"
            End If
            If W = "39" Then
                W = "Ｓ"
            End If
            If W = "40" Then
                W = "Ｔ"
            End If

            If W = "100" Then
                W = "窓"
            End If
            If W = "101" Then
                W = "掃出"
            End If
            If W = "200" Then
                W = "制震"
            End If
            If W = "201" Then
                W = "制震"
            End If

            oSize1 = g.MeasureString(W, myfont, 5000, myff)
            ' Spec marks are left-aligned at column 40.
            x = PLeft + 40
            y = InjiTop + i * 3
            g.DrawString(W, myfont, Brushes.Black, x, y)

            ' KetaHyojiChk switches the wall length between four and three decimals, so a stored
            ' 910 prints as 0.9100 or 0.910.
            If KetaHyojiChk = True Then
                If MMkai = 1 Then
                    W = Format(KabeJusokuData1LY(i, 2) / 1000, "0.0000")
                End If
                If MMkai = 2 Then
                    W = Format(KabeJusokuData2LY(i, 2) / 1000, "0.0000")
                End If
                If MMkai = 3 Then
                    W = Format(KabeJusokuData3LY(i, 2) / 1000, "0.0000")
                End If
            Else
                If MMkai = 1 Then
                    W = Format(KabeJusokuData1LY(i, 2) / 1000, "0.000")
                End If
                If MMkai = 2 Then
                    W = Format(KabeJusokuData2LY(i, 2) / 1000, "0.000")
                End If
                If MMkai = 3 Then
                    W = Format(KabeJusokuData3LY(i, 2) / 1000, "0.000")
                End If
            End If
            W = Space(10 - Len(W)) + W
            oSize1 = g.MeasureString(W, myfont, 5000, myff)
            x = PLeft + 60 - oSize1.Width
            y = InjiTop + i * 3
            g.DrawString(W, myfont, Brushes.Black, x, y)

            If MMkai = 1 Then
                ' Corrected strength is shown unscaled to two decimals, right-aligned at 76.
                W = Format(KabeJusokuData1LY(i, 3), "0.00")
            End If
            If MMkai = 2 Then
                W = Format(KabeJusokuData2LY(i, 3), "0.00")
            End If
            If MMkai = 3 Then
                W = Format(KabeJusokuData3LY(i, 3), "0.00")
            End If
            W = Space(10 - Len(W)) + W
            oSize1 = g.MeasureString(W, myfont, 5000, myff)
            x = PLeft + 76 - oSize1.Width
            y = InjiTop + i * 3
            g.DrawString(W, myfont, Brushes.Black, x, y)
        Next i

        ' The right list uses the same layout shifted right. Position ends at 122, spec starts at
        ' 130, length ends at 150 and strength at 166. Both lists start on the same row, so left
        ' and right entries with the same i share a line.
        For i = 1 To JusokuRYcount(MMkai)
            If MMkai = 1 Then
                W = Format(KabeJusokuData1RY(i, 0) / 1000, "0.000")
            End If
            If MMkai = 2 Then
                W = Format(KabeJusokuData2RY(i, 0) / 1000, "0.000")
            End If
            If MMkai = 3 Then
                W = Format(KabeJusokuData3RY(i, 0) / 1000, "0.000")
            End If
            W = Space(10 - Len(W)) + W
            oSize1 = g.MeasureString(W, myfont, 5000, myff)
            x = PLeft + 122 - oSize1.Width
            y = InjiTop + i * 3
            g.DrawString(W, myfont, Brushes.Black, x, y)

            If MMkai = 1 Then
                ' The right-side spec value goes through the same mark mapping as the left.
                W = KabeJusokuData1RY(i, 1)
            End If
            If MMkai = 2 Then
                W = KabeJusokuData2RY(i, 1)
            End If
            If MMkai = 3 Then
                W = KabeJusokuData3RY(i, 1)
            End If

            If W = "1" Then
                W = "①"
            End If
            If W = "2" Then
                W = "②"
            End If
            If W = "3" Then
                W = "③"
            End If
            If W = "4" Then
                W = "④"
            End If
            If W = "5" Then
                W = "⑤"
            End If
            If W = "6" Then
                W = "⑥"
            End If
            If W = "7" Then
                W = "⑦"
            End If
            If W = "8" Then
                W = "⑧"
            End If
            If W = "9" Then
                W = "⑨"
            End If
            If W = "10" Then
                W = "⑩"
            End If
            If W = "11" Then
                W = "⑪"
            End If
            If W = "12" Then
                W = "⑫"
            End If
            If W = "13" Then
                W = "⑬"
            End If
            If W = "14" Then
                W = "⑭"
            End If
            If W = "15" Then
                W = "⑮"
            End If
            If W = "16" Then
                W = "⑯"
            End If
            If W = "17" Then
                W = "⑰"
            End If
            If W = "18" Then
                W = "⑱"
            End If
            If W = "19" Then
                W = "⑲"
            End If
            If W = "20" Then
                W = "⑳"
            End If
            If W = "21" Then
                W = "Ａ"
            End If
            If W = "22" Then
                W = "Ｂ"
            End If
            If W = "23" Then
                W = "Ｃ"
            End If
            If W = "24" Then
                W = "Ｄ"
            End If
            If W = "25" Then
                W = "Ｅ"
            End If
            If W = "26" Then
                W = "Ｆ"
            End If
            If W = "27" Then
                W = "Ｇ"
            End If
            If W = "28" Then
                W = "Ｈ"
            End If
            If W = "29" Then
                W = "Ｉ"
            End If
            If W = "30" Then
                W = "Ｊ"
            End If
            If W = "31" Then
                W = "Ｋ"
            End If
            If W = "32" Then
                W = "Ｌ"
            End If
            If W = "33" Then
                W = "Ｍ"
            End If
            If W = "34" Then
                W = "Ｎ"
            End If
            If W = "35" Then
                W = "Ｏ"
            End If
            If W = "36" Then
                W = "Ｐ"
            End If
            If W = "37" Then
                W = "Ｑ"
            End If
            If W = "38" Then
                W = "Ｒ"
            End If
            If W = "39" Then
                W = "Ｓ"
            End If
            If W = "40" Then
                W = "Ｔ"
            End If

            If W = "100" Then
                W = "窓"
            End If
            If W = "101" Then
                W = "掃出"
            End If
            If W = "200" Then
                W = "制震"
            End If
            If W = "201" Then
                W = "制震"
            End If

            oSize1 = g.MeasureString(W, myfont, 5000, myff)
            x = PLeft + 130
            y = InjiTop + i * 3
            g.DrawString(W, myfont, Brushes.Black, x, y)

            If KetaHyojiChk = True Then
                If MMkai = 1 Then
                    W = Format(KabeJusokuData1RY(i, 2) / 1000, "0.0000")
                End If
                If MMkai = 2 Then
                    W = Format(KabeJusokuData2RY(i, 2) / 1000, "0.0000")
                End If
                If MMkai = 3 Then
                    W = Format(KabeJusokuData3RY(i, 2) / 1000, "0.0000")
                End If
            Else
                If MMkai = 1 Then
                    W = Format(KabeJusokuData1RY(i, 2) / 1000, "0.000")
                End If
                If MMkai = 2 Then
                    W = Format(KabeJusokuData2RY(i, 2) / 1000, "0.000")
                End If
                If MMkai = 3 Then
                    W = Format(KabeJusokuData3RY(i, 2) / 1000, "0.000")
                End If
            End If
            W = Space(10 - Len(W)) + W
            oSize1 = g.MeasureString(W, myfont, 5000, myff)
            x = PLeft + 150 - oSize1.Width
            y = InjiTop + i * 3
            g.DrawString(W, myfont, Brushes.Black, x, y)

            If MMkai = 1 Then
                W = Format(KabeJusokuData1RY(i, 3), "0.00")
            End If
            If MMkai = 2 Then
                W = Format(KabeJusokuData2RY(i, 3), "0.00")
            End If
            If MMkai = 3 Then
                W = Format(KabeJusokuData3RY(i, 3), "0.00")
            End If
            W = Space(10 - Len(W)) + W
            oSize1 = g.MeasureString(W, myfont, 5000, myff)
            x = PLeft + 166 - oSize1.Width
            y = InjiTop + i * 3
            g.DrawString(W, myfont, Brushes.Black, x, y)
        Next i

        ' After a For loop, i holds its bound plus one. It is reset here to the larger of the two
        ' counts, which sizes the list area.
        If JusokuLYcount(MMkai) < JusokuRYcount(MMkai) Then
            i = JusokuRYcount(MMkai)
        Else
            i = JusokuLYcount(MMkai)
        End If

        ' Moves below the longer list, from the lifted InjiTop: add 5 plus 3 per row after the
        ' first, plus a further 3 unless TaiShindanKOHO is 2. With the rule at 200 and 4 rows:
        ' 198.5 + 5 + 9 + 3 = 215.5. With both counts 0, i is 0 and the step is 5 - 3 + 3 = 5.
        If TaiShindanKOHO <> 2 Then
            InjiTop = InjiTop + 5 + ((i - 1) * 3) + 3
        Else
            InjiTop = InjiTop + 5 + ((i - 1) * 3)
        End If

        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 181, InjiTop)

        InjiTop = InjiTop + 3
        ' The 保有耐力合計 label starts at 22 on the left half and 112 on the right.
        W = "保有耐力合計 (kN)"  
        oSize1 = g.MeasureString(W, myfont, 5000, myff)
        x = PLeft + 22
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        x = PLeft + 112
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        ' SumKabe1P4Y per side is placed in the strength columns at 76 and 166.
        W = Format(SumKabe1P4Y(MMkai, 0), "0.00")
        W = Space(10 - Len(W)) + W
        oSize1 = g.MeasureString(W, myfont, 5000, myff)
        x = PLeft + 76 - oSize1.Width
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        W = Format(SumKabe1P4Y(MMkai, 1), "0.00")
        W = Space(10 - Len(W)) + W
        oSize1 = g.MeasureString(W, myfont, 5000, myff)
        x = PLeft + 166 - oSize1.Width
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        InjiTop = InjiTop + 3
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 181, InjiTop)

        InjiTop = InjiTop + 3
        ' The 壁量充足率 row uses the same label and value positions as the strength total.
        W = "壁量充足率"     
        oSize1 = g.MeasureString(W, myfont, 5000, myff)
        x = PLeft + 22
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        x = PLeft + 112
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        ' The ratio is printed from JusokuRituY to two decimals, not computed from the totals
        ' above.
        W = Format(JusokuRituY(MMkai, 0), "0.00")
        W = Space(10 - Len(W)) + W
        oSize1 = g.MeasureString(W, myfont, 5000, myff)
        x = PLeft + 76 - oSize1.Width
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        W = Format(JusokuRituY(MMkai, 1), "0.00")
        W = Space(10 - Len(W)) + W
        oSize1 = g.MeasureString(W, myfont, 5000, myff)
        x = PLeft + 166 - oSize1.Width
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        InjiTop = InjiTop + 3
        ' The centre divider is drawn now that the bottom of the ratio row is known, from InjiWW2
        ' under the title. The floor-spec line below spans the full width without it.
        g.DrawLine(myPen, PLeft + 91, InjiWW2, PLeft + 91, InjiTop)
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 181, InjiTop)


        InjiTop = InjiTop + 3
        ' WYukaSiyo 1 and 2 select specs Ⅰ and Ⅱ. Any other value, including 0, prints spec Ⅲ.
        If WYukaSiyo = 1 Then
            W = "床仕様Ⅰ：合板"
        ElseIf WYukaSiyo = 2 Then
            W = "床仕様Ⅱ：火打ち＋荒板"
        Else
            W = "床仕様Ⅲ：火打ちなし"
        End If

        ' The open-ceiling note is appended to whichever spec text was chosen.
        If WYukaSiyoHukinuke = True Then
            W = W + "（4m以上の吹抜有り）"
        End If

        oSize1 = g.MeasureString(W, myfont, 5000, myff)
        x = PLeft + 22
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        ' HaitiTeigenY(MMkai) is printed to three decimals starting at PLeft + 91, the divider's
        ' x. y reuses the floor-spec text's height.
        W = "配置による低減係数 eＫfl  = " & Format(HaitiTeigenY(MMkai), "0.000")
        x = PLeft + 91
        y = InjiTop - oSize1.Height / 2
        g.DrawString(W, myfont, Brushes.Black, x, y)

        InjiTop = InjiTop + 3
        ' Closes the table with 0.3 lines: the bottom rule, and the two outer sides from InjiWW1,
        ' the top rule's height.
        myPen.Width = 0.3
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 181, InjiTop)
        g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(myPen, PLeft + 181, InjiWW1, PLeft + 181, InjiTop)

        ' Skips the error block, so normal completion goes straight to disposal.
        GoTo Dispose_Renamed
' Reached from any run-time error after On Error. Whatever was already drawn stays on the page,
' and the message is drawn over it.
Err_Renamed:

        ' The table font is disposed and replaced by a 72-point bold font used only for the
        ' message.
        myfont.Dispose()
        myFontSize = 72 '  文字表示が変わる
        myfont = New Font("ＭＳ ゴシック", myFontSize, FontStyle.Bold) '文字フォントサイズの取得


        W = "Print Error"
        ' 文字列の描画サイズの取得
        oSize1 = g.MeasureString(W, myfont, 5000, myff)

        ' The message is centred on x 105 and y PTop + 140. These positions do not depend on PLeft
        ' or InjiTop. It is drawn in silver.
        x = 105 - (oSize1.Width / 2)
        y = (PTop + 140) - (oSize1.Height / 2)
        g.DrawString(W, myfont, Brushes.Silver, x, y) '描画

Dispose_Renamed:
        ' Both the normal path and the error path end here. The font disposed is whichever
        ' instance myfont holds at that point.
        myfont.Dispose()
        myff.Dispose()
        myBrush.Dispose()
        myPen.Dispose()


    End Sub


End Class
