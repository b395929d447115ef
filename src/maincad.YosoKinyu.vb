' Draws the special-wall element table into Picture特殊壁 as a new bitmap of twenty stacked blocks,
' one per wall entry of KabeYoso starting at index KirikaeNO. Each block has a header row with the
' wall's symbol and column titles, three rows for the outer-wall, frame and inner-wall elements,
' and a total row, each reading fixed columns of KabeYoso. A running y coordinate X is advanced in
' 10- and 14-pixel steps, text is centred vertically on X, and horizontal positions are fixed
' pixel values. TaiShindan and KanaKeisanCHK decide which headers, multiplier texts and
' strike-throughs appear. The form-level Graphics field g is created and disposed inside this
' method.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '特殊壁用
    Private Sub YosoKinyu()
        ' With On Error Resume Next, any statement that throws (for example an index outside
        ' KabeYoso) is skipped and drawing continues, so a bad cell leaves a gap instead of
        ' stopping the table.
        On Error Resume Next
        '初期化
        Picture特殊壁.Refresh()

        Dim X As Object, YY As Object
        Dim i As Integer
        Dim l1 As Single, t1 As Single
        Dim KonoMojiretu As String
        Dim picB2 As Bitmap
        Dim MS_Gothic As Font = New Font("ＭＳ ゴシック", 9, FontStyle.Regular)
        Dim SF As New StringFormat()

        ' If the picture box is under 10 pixels in either direction, it gets no new bitmap and
        ' keeps its old image.
        If Picture特殊壁.Width < 10 Then Exit Sub
        If Picture特殊壁.Height < 10 Then Exit Sub

        ' Each call builds a fresh bitmap sized to the control and disposes the previous image
        ' first, so repeated redraws do not accumulate bitmaps.
        picB2 = New Bitmap(Picture特殊壁.Width, Picture特殊壁.Height)
        If Picture特殊壁.Image IsNot Nothing Then Picture特殊壁.Image.Dispose()
        Picture特殊壁.Image = picB2
        ' g is disposed after the loop, so once this method returns the field refers to a disposed
        ' Graphics object.
        g = Graphics.FromImage(Picture特殊壁.Image)
        g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit

        ' Each pass draws one 114-pixel block for entry i + KirikaeNO. Relative to the block top
        ' s, rules fall at s, s+20, s+40, s+60, s+80 and s+108, and text rows are centred at s+10,
        ' s+30, s+50, s+70 and s+94, leaving a 6-pixel gap before the next block. Example: i = 0
        ' spans 14 to 122, and i = 19 spans 2180 to 2288; anything below the bitmap's height is
        ' clipped.
        For i = 0 To 19
            X = 14 + i * 114
            ' YY keeps the block top so the vertical rules drawn at the end span the whole block.
            YY = X

            g.DrawLine(Pens.Black, 7, X, 780, X) : X = X + 10

            '項目
            KonoMojiretu = "壁 仕 様"
            ' Left-column labels are centred on x 57, halfway between the rules at 7 and 107; Int
            ' drops the fraction of half the measured size.
            Dim MS_Size As System.Drawing.SizeF = g.MeasureString(KonoMojiretu, MS_Gothic, 1000, SF)
            l1 = 57 - Int(MS_Size.Width / 2)
            t1 = X - Int(MS_Size.Height / 2)
            g.DrawString(KonoMojiretu, MS_Gothic, Brushes.Black, l1, t1)

            ' The 10.5 pt font is used only for the wall symbol; 9 pt is restored further down, so
            ' every pass starts with 9 pt.
            MS_Gothic.Dispose() : MS_Gothic = New Font("ＭＳ ゴシック", 10.5, FontStyle.Regular)

            '①～⑳、Ａ～Ｔに変換する
            If i + KirikaeNO = 0 Then KonoMojiretu = "①"
            If i + KirikaeNO = 1 Then KonoMojiretu = "②"
            If i + KirikaeNO = 2 Then KonoMojiretu = "③"
            If i + KirikaeNO = 3 Then KonoMojiretu = "④"
            If i + KirikaeNO = 4 Then KonoMojiretu = "⑤"
            If i + KirikaeNO = 5 Then KonoMojiretu = "⑥"
            If i + KirikaeNO = 6 Then KonoMojiretu = "⑦"
            If i + KirikaeNO = 7 Then KonoMojiretu = "⑧"
            If i + KirikaeNO = 8 Then KonoMojiretu = "⑨"
            If i + KirikaeNO = 9 Then KonoMojiretu = "⑩"
            If i + KirikaeNO = 10 Then KonoMojiretu = "⑪"
            If i + KirikaeNO = 11 Then KonoMojiretu = "⑫"
            If i + KirikaeNO = 12 Then KonoMojiretu = "⑬"
            If i + KirikaeNO = 13 Then KonoMojiretu = "⑭"
            If i + KirikaeNO = 14 Then KonoMojiretu = "⑮"
            If i + KirikaeNO = 15 Then KonoMojiretu = "⑯"
            If i + KirikaeNO = 16 Then KonoMojiretu = "⑰"
            If i + KirikaeNO = 17 Then KonoMojiretu = "⑱"
            If i + KirikaeNO = 18 Then KonoMojiretu = "⑲"
            If i + KirikaeNO = 19 Then KonoMojiretu = "⑳"

            ' Index 0–19 gives ①–⑳ and 20–39 gives Ａ–Ｔ; for example KirikaeNO = 20 and i = 3 give
            ' index 23 and "Ｄ". An index of 40 or more matches no line, so the text keeps "壁 仕 様"
            ' from above and that is drawn in the symbol position.
            If i + KirikaeNO = 20 Then KonoMojiretu = "Ａ"
            If i + KirikaeNO = 21 Then KonoMojiretu = "Ｂ"
            If i + KirikaeNO = 22 Then KonoMojiretu = "Ｃ"
            If i + KirikaeNO = 23 Then KonoMojiretu = "Ｄ"
            If i + KirikaeNO = 24 Then KonoMojiretu = "Ｅ"
            If i + KirikaeNO = 25 Then KonoMojiretu = "Ｆ"
            If i + KirikaeNO = 26 Then KonoMojiretu = "Ｇ"
            If i + KirikaeNO = 27 Then KonoMojiretu = "Ｈ"
            If i + KirikaeNO = 28 Then KonoMojiretu = "Ｉ"
            If i + KirikaeNO = 29 Then KonoMojiretu = "Ｊ"
            If i + KirikaeNO = 30 Then KonoMojiretu = "Ｋ"
            If i + KirikaeNO = 31 Then KonoMojiretu = "Ｌ"
            If i + KirikaeNO = 32 Then KonoMojiretu = "Ｍ"
            If i + KirikaeNO = 33 Then KonoMojiretu = "Ｎ"
            If i + KirikaeNO = 34 Then KonoMojiretu = "Ｏ"
            If i + KirikaeNO = 35 Then KonoMojiretu = "Ｐ"
            If i + KirikaeNO = 36 Then KonoMojiretu = "Ｑ"
            If i + KirikaeNO = 37 Then KonoMojiretu = "Ｒ"
            If i + KirikaeNO = 38 Then KonoMojiretu = "Ｓ"
            If i + KirikaeNO = 39 Then KonoMojiretu = "Ｔ"

            MS_Size = g.MeasureString(KonoMojiretu, MS_Gothic, 1000, SF)
            l1 = 120
            t1 = X - Int(MS_Size.Height / 2)
            ' The symbol is red when the total in column 6 is positive, matching the red total
            ' row. Val yields 0 for text not starting with a number, so such cells count as unset.
            If Val(KabeYoso(i + KirikaeNO, 6)) > 0 Then
                g.DrawString(KonoMojiretu, MS_Gothic, Brushes.Red, l1, t1)
            Else
                g.DrawString(KonoMojiretu, MS_Gothic, Brushes.Black, l1, t1)
            End If

            '壁仕　表示
            If KanaKeisanCHK <> 0 And KabeYoso(i + KirikaeNO, 16) > 0 Then
                ' The multiplier from column 16 and the brace text appear only when KanaKeisanCHK
                ' is non-zero and column 16 is positive, both in 9 pt blue at x 300 and 387.
                MS_Gothic.Dispose() : MS_Gothic = New Font("ＭＳ ゴシック", 9, FontStyle.Regular)
                KonoMojiretu = "壁倍率= " & Format(KabeYoso(i + KirikaeNO, 16), "0.00")
                MS_Size = g.MeasureString(KonoMojiretu, MS_Gothic, 1000, SF)
                l1 = 300
                t1 = X - Int(MS_Size.Height / 2)
                g.DrawString(KonoMojiretu, MS_Gothic, Brushes.Blue, l1, t1)


                ' Column 17 codes 0, 1, 3, 4, 6, 7 and 9 each pick a brace text (0 gives an empty
                ' string). Any other value keeps the multiplier text just drawn, so that string is
                ' drawn again at x 387.
                If KabeYoso(i + KirikaeNO, 17) = 0 Then
                    KonoMojiretu = ""
                ElseIf KabeYoso(i + KirikaeNO, 17) = 1 Then
                    KonoMojiretu = "30*90 片"
                ElseIf KabeYoso(i + KirikaeNO, 17) = 3 Then
                    KonoMojiretu = "30*90 タスキ"
                ElseIf KabeYoso(i + KirikaeNO, 17) = 4 Then
                    KonoMojiretu = "45*90 片"
                ElseIf KabeYoso(i + KirikaeNO, 17) = 6 Then
                    KonoMojiretu = "45*90 タスキ"
                ElseIf KabeYoso(i + KirikaeNO, 17) = 7 Then
                    KonoMojiretu = "90*90 片"
                ElseIf KabeYoso(i + KirikaeNO, 17) = 9 Then
                    KonoMojiretu = "90*90 タスキ"
                End If

                MS_Size = g.MeasureString(KonoMojiretu, MS_Gothic, 1000, SF)
                l1 = 387
                t1 = X - Int(MS_Size.Height / 2)
                g.DrawString(KonoMojiretu, MS_Gothic, Brushes.Blue, l1, t1)
            End If
            ' Restores 9 pt whether or not the multiplier branch ran, so later rows and the next
            ' pass measure with the same font.
            MS_Gothic.Dispose() : MS_Gothic = New Font("ＭＳ ゴシック", 9, FontStyle.Regular)

            ' With TaiShindan = 1 only the strength header is drawn; any other value also draws
            ' the reduction-rate and rigidity headers, centred on x 660 and 737. Rigidity figures
            ' below are drawn whenever their cells are positive, regardless of this choice.
            If TaiShindan = 1 Then
                '基準耐力
                KonoMojiretu = "基準耐力(kN/m)"
                MS_Size = g.MeasureString(KonoMojiretu, MS_Gothic, 1000, SF)
                l1 = 584 - Int(MS_Size.Width / 2)
                t1 = X - Int(MS_Size.Height / 2)
                g.DrawString(KonoMojiretu, MS_Gothic, Brushes.Black, l1, t1)

 
            Else
                '基準耐力
                KonoMojiretu = "基準耐力(kN/m)"
                MS_Size = g.MeasureString(KonoMojiretu, MS_Gothic, 1000, SF)
                l1 = 584 - Int(MS_Size.Width / 2)
                t1 = X - Int(MS_Size.Height / 2)
                g.DrawString(KonoMojiretu, MS_Gothic, Brushes.Black, l1, t1)

                '低減率
                KonoMojiretu = "低減率"
                MS_Size = g.MeasureString(KonoMojiretu, MS_Gothic, 1000, SF)
                l1 = 660 - Int(MS_Size.Width / 2)
                t1 = X - Int(MS_Size.Height / 2)
                g.DrawString(KonoMojiretu, MS_Gothic, Brushes.Black, l1, t1)

                '剛性
                KonoMojiretu = "剛性(kN/rad/m)"
                MS_Size = g.MeasureString(KonoMojiretu, MS_Gothic, 1000, SF)
                l1 = 737 - Int(MS_Size.Width / 2)
                t1 = X - Int(MS_Size.Height / 2)
                g.DrawString(KonoMojiretu, MS_Gothic, Brushes.Black, l1, t1)

            End If

            X = X + 10

            g.DrawLine(Pens.Black, 7, X, 780, X) : X = X + 10

            '外壁要素
            KonoMojiretu = "外壁要素"
            MS_Size = g.MeasureString(KonoMojiretu, MS_Gothic, 1000, SF)
            l1 = 57 - Int(MS_Size.Width / 2)
            t1 = X - Int(MS_Size.Height / 2)
            g.DrawString(KonoMojiretu, MS_Gothic, Brushes.Black, l1, t1)


            '仕様
            KonoMojiretu = KabeYoso(i + KirikaeNO, 0)
            ' Specification text from columns 0, 1 and 2 (outer, frame, inner) is drawn as stored,
            ' left-aligned at x 120.
            MS_Size = g.MeasureString(KonoMojiretu, MS_Gothic, 1000, SF)
            l1 = 120
            t1 = X - Int(MS_Size.Height / 2)
            g.DrawString(KonoMojiretu, MS_Gothic, Brushes.Blue, l1, t1)

            '基準耐力
            If Val(KabeYoso(i + KirikaeNO, 3)) > 0 Then
                ' Strength values (columns 3, 4, 5 and total 6) are formatted to two decimals and
                ' right-aligned on x 594 inside the 534–634 column; zero or non-numeric cells stay
                ' empty.
                KonoMojiretu = Format(KabeYoso(i + KirikaeNO, 3), "0.00")
                MS_Size = g.MeasureString(KonoMojiretu, MS_Gothic, 1000, SF)
                l1 = 594 - Int(MS_Size.Width)
                t1 = X - Int(MS_Size.Height / 2)
                g.DrawString(KonoMojiretu, MS_Gothic, Brushes.Blue, l1, t1)
            End If
            '剛性
            If Val(KabeYoso(i + KirikaeNO, 8)) > 0 Then
                ' Rigidity values (columns 8, 9, 10 and total 11) are drawn unformatted,
                ' right-aligned on x 747 inside the 686–780 column.
                KonoMojiretu = KabeYoso(i + KirikaeNO, 8)
                MS_Size = g.MeasureString(KonoMojiretu, MS_Gothic, 1000, SF)
                l1 = 747 - Int(MS_Size.Width)
                t1 = X - Int(MS_Size.Height / 2)
                g.DrawString(KonoMojiretu, MS_Gothic, Brushes.Blue, l1, t1)
            End If
            X = X + 10

            g.DrawLine(Pens.Black, 7, X, 780, X) : X = X + 10

            '軸組要素
            KonoMojiretu = "軸組要素"
            MS_Size = g.MeasureString(KonoMojiretu, MS_Gothic, 1000, SF)
            l1 = 57 - Int(MS_Size.Width / 2)
            t1 = X - Int(MS_Size.Height / 2)
            g.DrawString(KonoMojiretu, MS_Gothic, Brushes.Black, l1, t1)

            '仕様
            KonoMojiretu = KabeYoso(i + KirikaeNO, 1)
            MS_Size = g.MeasureString(KonoMojiretu, MS_Gothic, 1000, SF)
            l1 = 120
            t1 = X - Int(MS_Size.Height / 2)
            g.DrawString(KonoMojiretu, MS_Gothic, Brushes.Blue, l1, t1)

            '基準耐力
            If Val(KabeYoso(i + KirikaeNO, 4)) > 0 Then
                KonoMojiretu = Format(KabeYoso(i + KirikaeNO, 4), "0.00")
                MS_Size = g.MeasureString(KonoMojiretu, MS_Gothic, 1000, SF)
                l1 = 594 - Int(MS_Size.Width)
                t1 = X - Int(MS_Size.Height / 2)
                g.DrawString(KonoMojiretu, MS_Gothic, Brushes.Blue, l1, t1)
            End If

            '低減率
            If Val(KabeYoso(i + KirikaeNO, 7)) > 0 Then
                ' Only the frame row has a reduction rate, from column 7 with one decimal, centred
                ' on x 660 between the rules at 634 and 686.
                KonoMojiretu = Format(KabeYoso(i + KirikaeNO, 7), "0.0")
                MS_Size = g.MeasureString(KonoMojiretu, MS_Gothic, 1000, SF)
                l1 = 660 - Int(MS_Size.Width / 2)
                t1 = X - Int(MS_Size.Height / 2)
                g.DrawString(KonoMojiretu, MS_Gothic, Brushes.Blue, l1, t1)
            End If

            '剛性
            If Val(KabeYoso(i + KirikaeNO, 9)) > 0 Then
                KonoMojiretu = KabeYoso(i + KirikaeNO, 9)
                MS_Size = g.MeasureString(KonoMojiretu, MS_Gothic, 1000, SF)
                l1 = 747 - Int(MS_Size.Width)
                t1 = X - Int(MS_Size.Height / 2)
                g.DrawString(KonoMojiretu, MS_Gothic, Brushes.Blue, l1, t1)
            End If
            X = X + 10

            g.DrawLine(Pens.Black, 7, X, 780, X) : X = X + 10

            '内壁要素
            KonoMojiretu = "内壁要素"
            MS_Size = g.MeasureString(KonoMojiretu, MS_Gothic, 1000, SF)
            l1 = 57 - Int(MS_Size.Width / 2)
            t1 = X - Int(MS_Size.Height / 2)
            g.DrawString(KonoMojiretu, MS_Gothic, Brushes.Black, l1, t1)

            '仕様
            KonoMojiretu = KabeYoso(i + KirikaeNO, 2)
            MS_Size = g.MeasureString(KonoMojiretu, MS_Gothic, 1000, SF)
            l1 = 120
            t1 = X - Int(MS_Size.Height / 2)
            g.DrawString(KonoMojiretu, MS_Gothic, Brushes.Blue, l1, t1)

            '基準耐力
            If Val(KabeYoso(i + KirikaeNO, 5)) > 0 Then
                KonoMojiretu = Format(KabeYoso(i + KirikaeNO, 5), "0.00")
                MS_Size = g.MeasureString(KonoMojiretu, MS_Gothic, 1000, SF)
                l1 = 594 - Int(MS_Size.Width)
                t1 = X - Int(MS_Size.Height / 2)
                g.DrawString(KonoMojiretu, MS_Gothic, Brushes.Blue, l1, t1)
            End If

            '剛性
            If Val(KabeYoso(i + KirikaeNO, 10)) > 0 Then
                KonoMojiretu = KabeYoso(i + KirikaeNO, 10)
                MS_Size = g.MeasureString(KonoMojiretu, MS_Gothic, 1000, SF)
                l1 = 747 - Int(MS_Size.Width)
                t1 = X - Int(MS_Size.Height / 2)
                g.DrawString(KonoMojiretu, MS_Gothic, Brushes.Blue, l1, t1)
            End If
            X = X + 10

            g.DrawLine(Pens.Black, 7, X, 780, X)

            ' The rule at x 107 separates the label column and stops at the inner-wall row's
            ' bottom, so the total row has no such divider.
            g.DrawLine(Pens.Black, 107, YY, 107, X)

            '合計
            X = X + 14 : KonoMojiretu = "合　計"
            ' The total row is 28 pixels tall: X moves 14 to its centre and 14 more to its bottom
            ' rule. Its label is centred on x 507, between the short rule at 480 and the rule at
            ' 534.
            MS_Size = g.MeasureString(KonoMojiretu, MS_Gothic, 1000, SF)
            l1 = 507 - Int(MS_Size.Width / 2)
            t1 = X - Int(MS_Size.Height / 2)
            g.DrawString(KonoMojiretu, MS_Gothic, Brushes.Black, l1, t1)

            ' Totals are drawn in red, strength from column 6 and rigidity from column 11, with
            ' the same positivity test and alignment as the element rows.
            If Val(KabeYoso(i + KirikaeNO, 6)) > 0 Then
                KonoMojiretu = Format(KabeYoso(i + KirikaeNO, 6), "0.00")
                MS_Size = g.MeasureString(KonoMojiretu, MS_Gothic, 1000, SF)
                l1 = 594 - Int(MS_Size.Width)
                t1 = X - Int(MS_Size.Height / 2)
                g.DrawString(KonoMojiretu, MS_Gothic, Brushes.Red, l1, t1)
            End If
            If Val(KabeYoso(i + KirikaeNO, 11)) > 0 Then
                KonoMojiretu = KabeYoso(i + KirikaeNO, 11)
                MS_Size = g.MeasureString(KonoMojiretu, MS_Gothic, 1000, SF)
                l1 = 747 - Int(MS_Size.Width)
                t1 = X - Int(MS_Size.Height / 2)
                g.DrawString(KonoMojiretu, MS_Gothic, Brushes.Red, l1, t1)
            End If
            X = X + 14

            g.DrawLine(Pens.Black, 7, X, 780, X)

            g.DrawLine(Pens.Black, 7, YY, 7, X)

            ' X is now the block bottom (s+108), so the rule at 480 runs from s+81 to s+108 and
            ' divides only the total row, while the other rules run from YY down.
            g.DrawLine(Pens.Black, 480, X - 27, 480, X)
            g.DrawLine(Pens.Black, 534, YY, 534, X)
            g.DrawLine(Pens.Black, 634, YY, 634, X)
            g.DrawLine(Pens.Black, 686, YY, 686, X)
            g.DrawLine(Pens.Black, 780, YY, 780, X)

            If TaiShindan = 2 Then
                ' For TaiShindan = 2 the reduction-rate cell (x 634–686) is struck through in the
                ' outer-wall row (s+20 to s+40), the inner-wall row (s+60 to s+80) and the total
                ' row (s+80 to s+108), leaving only the frame row's cell open.
                g.DrawLine(Pens.Black, 686, X - 88, 634, X - 68)
                g.DrawLine(Pens.Black, 686, X - 48, 634, X - 28)
                g.DrawLine(Pens.Black, 686, X - 28, 634, X)
            End If

        Next
        ' Disposes g and the final 9 pt font; the bitmap stays with Picture特殊壁 until the next call
        ' replaces and disposes it.
        g.Dispose()
        MS_Gothic.Dispose()

    End Sub

End Class
