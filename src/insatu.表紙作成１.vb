' Draws the first cover page of a wooden-house seismic diagnosis result report onto a
' caller-supplied Graphics, working in millimetres from left and top margins derived from the
' printer offsets. Text and values come from the shared EhimeSyosiki string array and a few shared
' settings (SindanNaiyoChk, TaiShindan, InsatuFont, Check頁印刷中央下). The method writes its layout
' state into the non-local PLeft, PTop, InjiTop, InjiWW1 and W, which stay set after it returns.
' It lays out a header block, a centred title, applicant and date rows with underlines, a table of
' office and engineer details with 9 mm rows, and an empty review box, switching fonts by
' disposing and recreating one Font. Any runtime error jumps to a handler that stamps a large
' silver Print Error on the page instead.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub 表紙作成１(ByVal g As Graphics)
        ' Any runtime error from here on skips the rest of the layout and jumps to MyErr1, which
        ' draws an error marker on the same page; a bad font name or a missing array element are
        ' examples.
        On Error GoTo MyErr1

        ' A single pen is reused for every rule, and its width is switched between 0.3, 0.5 and
        ' 0.1 mm as the page moves from underlines to table borders.
        Dim myPen As Pen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0))) '黒色
        Dim myFont As Font
        Dim FontS As Single
        Dim myCenterX As Single
        Dim myCenterY As Single
        ' A default StringFormat is used only for measuring; none of the DrawString calls here
        ' pass a format.
        Dim myFormat As StringFormat = New StringFormat()
        Dim mySize As SizeF
        ' Only indices 1 to 4 are used, holding the start X, start Y, end X and end Y of each
        ' underline.
        Dim X(4) As Single

        '計算
        FontS = 20
        ' This first 20-point font is never drawn with; it is disposed and replaced before the
        ' first string is drawn.
        myFont = New Font(InsatuFont, FontS, FontStyle.Regular)

        '印刷開始
        g.PageUnit = GraphicsUnit.Millimeter

        ' When the printer's hard offset is small, it is subtracted so the printed margin lands
        ' near 20 mm from the paper edge: an offset of 3 gives a PLeft of 17. Offsets above 5 fall
        ' back to a fixed 15.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        ' The same rule applies vertically with a 15 mm target: an offset of 4 gives a PTop of 11,
        ' and any offset above 5 gives 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If

        ' When page numbers are printed centred at the bottom, the whole page shifts 4 mm left, so
        ' a PLeft of 17 becomes 13.
        If Check頁印刷中央下.Checked = True Then
            PLeft -= 4
        End If

        myFont.Dispose()
        ' The header uses small type: 8 point for the date, then 10.5 point for the distribution
        ' note and the reception rows that start at PLeft+80.
        FontS = 8
        myFont = New Font(InsatuFont, FontS, FontStyle.Regular)
        W = DATEprint
        ' The 5000 mm layout width is far wider than any line, so every measured size here is for
        ' a single line; for left-anchored text only the height is ever used, and for the date not
        ' even that.
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft
        ' The print date sits 10 mm above PTop and is anchored by its top-left corner rather than
        ' centred on a line.
        myCenterY = PTop - 10
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)


        myFont.Dispose()
        FontS = 10.5
        myFont = New Font(InsatuFont, FontS, FontStyle.Regular)
        W = "【申込者用・市町村用・受託団体用・診断員用】"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 80
        ' Subtracting half the measured height centres the text vertically on the PTop line; every
        ' row below uses the same pattern with its own offset from PTop.
        myCenterY = PTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)


        W = "市町村名－受付番号："
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 80
        myCenterY = PTop + 10 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        ' Values at +120 and +155 are left-anchored on either side of the dash at +143.5, unlike
        ' the date parts further down, which are centred on their columns.
        W = EhimeSyosiki(454)
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 120
        myCenterY = PTop + 10 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = "－"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        ' The dash and 号 sit at fixed columns, and only the values between them move with their
        ' length.
        myCenterX = PLeft + 143.5
        myCenterY = PTop + 10 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = EhimeSyosiki(455)
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 155
        myCenterY = PTop + 10 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = "号"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 174
        myCenterY = PTop + 10 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)


        ' The label and the era value from EhimeSyosiki(78) are drawn as one string starting at
        ' PLeft+80.
        W = "市町村受付年月日　" & EhimeSyosiki(78)
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 80
        myCenterY = PTop + 20 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = EhimeSyosiki(456)
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        ' The year, month and day values are centred on fixed columns by subtracting half their
        ' width, so one- and two-digit numbers sit at the same spot before 年, 月 and 日. For
        ' example, a value 4 mm wide is drawn from PLeft+126.5.
        myCenterX = PLeft + 128.5 - mySize.Width / 2
        myCenterY = PTop + 20 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = "年"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 136
        myCenterY = PTop + 20 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = EhimeSyosiki(457)
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 147.5 - mySize.Width / 2
        myCenterY = PTop + 20 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = "月"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 155
        myCenterY = PTop + 20 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = EhimeSyosiki(458)
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 166.5 - mySize.Width / 2
        myCenterY = PTop + 20 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = "日"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 174
        myCenterY = PTop + 20 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)


        myFont.Dispose()
        FontS = 20
        myFont = New Font(InsatuFont, FontS, FontStyle.Regular)
        W = "木造住宅耐震診断結果報告書"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        ' The title is centred across the 180 mm content width, so a title 120 mm wide starts at
        ' PLeft+30 and ends at PLeft+150.
        myCenterX = PLeft + (180 - mySize.Width) / 2
        myCenterY = PTop + 60 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        ' A value of zero leaves the subtitle line blank; values 1 to 5 pick one of five stage
        ' captions, printed 15 mm below the title in 14 point and centred the same way as the
        ' title.
        If SindanNaiyoChk = 0 Then
            '白紙回帰
        Else
            If SindanNaiyoChk = 1 Then
                W = "改 修 補 強 前"
            ElseIf SindanNaiyoChk = 2 Then
                W = "改 修 補 強 後"
            ElseIf SindanNaiyoChk = 3 Then
                W = "耐 震 診 断 時"
            ElseIf SindanNaiyoChk = 4 Then
                W = "改 修 耐 震 診 断 時"
            ElseIf SindanNaiyoChk = 5 Then
                W = "改 修 工 事 完 了 時"
            End If
            myFont.Dispose()
            FontS = 14
            myFont = New Font(InsatuFont, FontS, FontStyle.Regular)
            mySize = g.MeasureString(W, myFont, 5000, myFormat)
            myCenterX = PLeft + ((180 - mySize.Width) / 2)
            myCenterY = PTop + 75 - mySize.Height / 2
            g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)
        End If

        ' The font returns to 10.5 point for the labels; the applicant's name itself is drawn in
        ' 12 point.
        myFont.Dispose()
        FontS = 10.5
        myFont = New Font(InsatuFont, FontS, FontStyle.Regular)
        W = "診断申込者"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 40
        myCenterY = PTop + 100 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        '文字列
        myFont.Dispose()
        FontS = 12
        myFont = New Font(InsatuFont, FontS, FontStyle.Regular)
        ' Names shorter than 13 characters get 様 at the fixed column PLeft+125, so short names
        ' line up. Longer names get 様 appended after a full-width space, so it follows the name
        ' instead of overlapping it.
        If Len(EhimeSyosiki(3)) < 13 Then
            W = EhimeSyosiki(3)
            mySize = g.MeasureString(W, myFont, 5000, myFormat)
            myCenterX = PLeft + 75
            myCenterY = PTop + 100 - mySize.Height / 2
            g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)
            W = "様"
            mySize = g.MeasureString(W, myFont, 5000, myFormat)
            myCenterX = PLeft + 125
            myCenterY = PTop + 100 - mySize.Height / 2
            g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)
        Else
            W = EhimeSyosiki(3) & "　様"
            mySize = g.MeasureString(W, myFont, 5000, myFormat)
            myCenterX = PLeft + 75
            myCenterY = PTop + 100 - mySize.Height / 2
            g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)
        End If

        ' A 0.3 mm underline runs from PLeft+35 to PLeft+145 just below the applicant row; the
        ' date rows below keep this pen width.
        myPen.Width = 0.3
        X(1) = PLeft + 35
        X(2) = PTop + 104
        X(3) = PLeft + 145
        X(4) = PTop + 104
        g.DrawLine(myPen, X(1), X(2), X(3), X(4))


        myFont.Dispose()
        FontS = 10.5
        myFont = New Font(InsatuFont, FontS, FontStyle.Regular)
        ' Only the opening bracket is measured, and the full bracketed caption is then drawn that
        ' far left of PLeft+40. This lines up the text after the bracket with 報告年月日 on the next
        ' row.
        W = "（"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        W = "（診断申込者へ）"
        myCenterX = PLeft + 40 - mySize.Width
        myCenterY = PTop + 108 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = "報告年月日"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 40
        myCenterY = PTop + 112 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        ' Each date row prints an era value at +65, then the year, month and day values
        ' left-aligned at +79.5, +98.5 and +117.5, with the unit characters at fixed columns
        ' between them.
        W = EhimeSyosiki(73)
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 65
        myCenterY = PTop + 112 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        ' This row takes its year, month and day from indices 34 to 36; the evaluation-body row
        ' uses 65 to 67 and the survey row uses 0 to 2.
        W = EhimeSyosiki(34)
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 79.5
        myCenterY = PTop + 112 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = "年"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 87
        myCenterY = PTop + 112 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = EhimeSyosiki(35)
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 98.5
        myCenterY = PTop + 112 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = "月"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 106
        myCenterY = PTop + 112 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = EhimeSyosiki(36)
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 117.5
        myCenterY = PTop + 112 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = "日"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 125
        myCenterY = PTop + 112 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)


        ' This underline for the first report-date row sits 4 mm below the row's centre line; the
        ' next rows repeat the pattern at 128 and 138.
        X(1) = PLeft + 35
        X(2) = PTop + 116
        X(3) = PLeft + 145
        X(4) = PTop + 116
        g.DrawLine(myPen, X(1), X(2), X(3), X(4))


        W = "（"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        W = "（評価機関へ）"
        myCenterX = PLeft + 40 - mySize.Width
        myCenterY = PTop + 120 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = "報告年月日"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 40
        myCenterY = PTop + 124 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        ' The second report date takes its era from index 74.
        W = EhimeSyosiki(74)
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 65
        myCenterY = PTop + 124 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = EhimeSyosiki(65)
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 79.5
        myCenterY = PTop + 124 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = "年"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 87
        myCenterY = PTop + 124 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = EhimeSyosiki(66)
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 98.5
        myCenterY = PTop + 124 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = "月"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 106
        myCenterY = PTop + 124 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = EhimeSyosiki(67)
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 117.5
        myCenterY = PTop + 124 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = "日"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 125
        myCenterY = PTop + 124 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        X(1) = PLeft + 35
        X(2) = PTop + 128
        X(3) = PLeft + 145
        X(4) = PTop + 128
        g.DrawLine(myPen, X(1), X(2), X(3), X(4))

        ' The survey date row sits 6 mm below the previous underline, a wider gap than the 4 mm
        ' step between the two report rows.
        W = "調査年月日"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 40
        myCenterY = PTop + 134 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = EhimeSyosiki(72)
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 65
        myCenterY = PTop + 134 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = EhimeSyosiki(0)
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 79.5
        myCenterY = PTop + 134 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = "年"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 87
        myCenterY = PTop + 134 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = EhimeSyosiki(1)
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 98.5
        myCenterY = PTop + 134 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = "月"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 106
        myCenterY = PTop + 134 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = EhimeSyosiki(2)
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 117.5
        myCenterY = PTop + 134 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = "日"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 125
        myCenterY = PTop + 134 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        X(1) = PLeft + 35
        X(2) = PTop + 138
        X(3) = PLeft + 145
        X(4) = PTop + 138
        g.DrawLine(myPen, X(1), X(2), X(3), X(4))


        myFont.Dispose()
        FontS = 10.5
        myFont = New Font(InsatuFont, FontS, FontStyle.Regular)

        ' The details table starts 151 mm below PTop. InjiWW1 keeps this top edge so that the
        ' vertical borders can be drawn down to the final InjiTop once every row height is known.
        InjiTop = PTop + 151
        myPen.Width = 0.5
        InjiWW1 = InjiTop
        ' The top border uses the 0.5 mm pen, while the inner row rules switch to 0.1 mm.
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' Each row is 9 mm tall: InjiTop moves 4.5 mm to the text centre line, the text is drawn,
        ' and InjiTop moves another 4.5 mm to the rule below.
        InjiTop = InjiTop + 4.5
        W = "建築士事務所名称"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 3
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)
        If Len(EhimeSyosiki(440)) > 26 Then
            W = Strings.Left(EhimeSyosiki(440), 26)
            mySize = g.MeasureString(W, myFont, 5000, myFormat)
            myCenterX = PLeft + 75
            myCenterY = InjiTop - mySize.Height / 2
            g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)
            InjiTop = InjiTop + 4.5
            W = Mid(EhimeSyosiki(440), 27)
            mySize = g.MeasureString(W, myFont, 5000, myFormat)
            myCenterX = PLeft + 75
            myCenterY = InjiTop - mySize.Height / 2
            g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)
        Else
            W = EhimeSyosiki(440)
            mySize = g.MeasureString(W, myFont, 5000, myFormat)
            myCenterX = PLeft + 75
            myCenterY = InjiTop - mySize.Height / 2
            g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)
        End If
        InjiTop = InjiTop + 4.5
        myPen.Width = 0.1
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 4.5

        W = "建築士事務所種別"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 3
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        ' W is cleared first so that no earlier text is drawn when no type flag is set. The flags
        ' are compared with the text True, and if several are set the later check wins.
        W = ""
        If EhimeSyosiki(470) = "True" Then W = "一級建築士事務所"
        If EhimeSyosiki(471) = "True" Then W = "二級建築士事務所"
        If EhimeSyosiki(472) = "True" Then W = "木造級建築士事務所"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 75
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)
        InjiTop = InjiTop + 4.5
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)


        InjiTop = InjiTop + 4.5
        W = "建築士事務所登録年月日番号"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 3
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        ' In the registration row, the era is at +75 and the year, month and day values are
        ' centred on +89.5, +108.5 and +127.5. The number is centred on +160, between 第 at +145
        ' and 号 at +170.
        W = EhimeSyosiki(75)
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 75
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = EhimeSyosiki(441)
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 89.5 - mySize.Width / 2
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = "年"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 97
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = EhimeSyosiki(442)
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 108.5 - mySize.Width / 2
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = "月"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 116
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = EhimeSyosiki(443)
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 127.5 - mySize.Width / 2
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = "日"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 135
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = "第"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 145
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = EhimeSyosiki(444)
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 160 - mySize.Width / 2
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = "号"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 170
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)


        InjiTop = InjiTop + 4.5
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 4.5

        W = "耐震診断事務所登録年月日番号"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 3
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        ' This row uses the same column layout as the architect office row, with index 76 for the
        ' era and 445 to 448 for the date and number.
        W = EhimeSyosiki(76)
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 75
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = EhimeSyosiki(445)
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 89.5 - mySize.Width / 2
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = "年"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 97
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = EhimeSyosiki(446)
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 108.5 - mySize.Width / 2
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = "月"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 116
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = EhimeSyosiki(447)
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 127.5 - mySize.Width / 2
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = "日"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 135
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = "第"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 145
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = EhimeSyosiki(448)
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 160 - mySize.Width / 2
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = "号"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 170
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)


        InjiTop = InjiTop + 4.5
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 4.5

        W = "耐震診断技術者氏名"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 3
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        ' The engineer's name is left-aligned at the value column, and 印 marks the seal position
        ' at PLeft+145.
        W = EhimeSyosiki(449)
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 75
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = "印"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 145
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)


        InjiTop = InjiTop + 4.5
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 4.5

        W = "耐震診断技術者名簿登録年月日番号"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 3
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        ' This row repeats the same layout, with index 77 for the era and 450 to 453 for the date
        ' and number.
        W = EhimeSyosiki(77)
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 75
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = EhimeSyosiki(450)
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 89.5 - mySize.Width / 2
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = "年"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 97
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = EhimeSyosiki(451)
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 108.5 - mySize.Width / 2
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = "月"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 116
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = EhimeSyosiki(452)
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 127.5 - mySize.Width / 2
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = "日"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 135
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = "第"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 145
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = EhimeSyosiki(453)
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 160 - mySize.Width / 2
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        W = "号"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 170
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)


        InjiTop = InjiTop + 4.5
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 4.5

        W = "耐震診断プログラム名"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 3
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        myFont.Dispose()
        ' The program name is drawn in a proportional face: proportional Gothic when the print
        ' face is ＭＳ ゴシック, otherwise proportional Mincho, at the same size.
        If InsatuFont = "ＭＳ ゴシック" Then
            myFont = New Font("ＭＳ Ｐゴシック", FontS, FontStyle.Regular)
        Else
            myFont = New Font("ＭＳ Ｐ明朝", FontS, FontStyle.Regular)
        End If

        ' TaiShindan 1 selects the general-method caption and 2 selects the precise-method
        ' caption.
        If TaiShindan = 1 Then W = "耐震Ｃｈｅｃｋ５　一般診断法"
        If TaiShindan = 2 Then W = "耐震Ｃｈｅｃｋ５　精密診断法１"

        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        myCenterX = PLeft + 75
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)

        myFont.Dispose()
        ' The normal print face is restored at the same 10.5 point size for the review box label.
        myFont = New Font(InsatuFont, FontS, FontStyle.Regular) 'ゴシックに戻す
        myPen.Width = 0.5
        InjiTop = InjiTop + 4.5
        ' These lines close the table: the bottom rule and both outer sides are drawn in 0.5 mm
        ' from InjiWW1 down, then the 0.1 mm divider at PLeft+65 separates labels from values.
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(myPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        myPen.Width = 0.1
        g.DrawLine(myPen, PLeft + 65, InjiWW1, PLeft + 65, InjiTop)

        ' The review box starts 10 mm below the table and is 30 mm tall, with its caption centred
        ' vertically 15 mm down.
        InjiTop += 10
        InjiWW1 = InjiTop
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop += 15
        W = "審　査　欄"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        ' 32.5 is half of the 65 mm label column, so the caption is centred horizontally within
        ' that column.
        myCenterX = PLeft + 32.5 - mySize.Width / 2
        myCenterY = InjiTop - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, myCenterX, myCenterY)
        myPen.Width = 0.5

        InjiTop += 15
        ' The review box uses the same border scheme as the table: a thick outer frame and a thin
        ' divider at PLeft+65, leaving the right-hand cell empty.
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(myPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        myPen.Width = 0.1
        g.DrawLine(myPen, PLeft + 65, InjiWW1, PLeft + 65, InjiTop)

        ' On the normal exit, the method releases the font, pen and format and returns before
        ' reaching the handler.
        myFont.Dispose()
        myPen.Dispose()
        myFormat.Dispose()
        Exit Sub
' Whatever was drawn before the error stays on the page, and a 72 point bold silver Print Error is
' drawn over it, about 140 mm below PTop.
MyErr1:
        FontS = 72
        ' myFont may still hold a font from the main path, so it is disposed before being replaced
        ' by a fixed Gothic face rather than InsatuFont.
        If myFont IsNot Nothing Then myFont.Dispose()
        myFont = New Font("ＭＳ ゴシック", FontS, FontStyle.Bold)
        W = "Print Error"
        mySize = g.MeasureString(W, myFont, 5000, myFormat)
        ' The horizontal centre is fixed at 105 mm from the page origin rather than measured from
        ' PLeft, so margin shifts do not move the marker.
        myCenterX = 105 - mySize.Width / 2
        myCenterY = PTop + 140 - mySize.Height / 2
        g.DrawString(W, myFont, Brushes.Silver, myCenterX, myCenterY)
        myFont.Dispose()
        myPen.Dispose()
        myFormat.Dispose()

    End Sub


End Class
