' Draws the report's cover page onto a Graphics surface measured in millimetres. It lays out a
' shadowed title box, a centred title block, the applicant and two date rows, and then a
' reporter-details block whose length depends on which fields are filled in. Every position is an
' offset from the shared PLeft and PTop margins, which are computed first, and W is reused as the
' scratch string for each piece of text. In the reporter block, InjiTop acts as a running vertical
' cursor. If any step raises an error, a large grey "Print Error" mark is drawn over whatever has
' already been printed.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Centred lines use StrX = PLeft + (180 - width) / 2, treating 180 mm as the content width, so
    ''' a 100 mm wide string starts at PLeft + 40. StrY = PTop + y - height / 2 makes y the vertical
    ''' centre of the text rather than its top.
    ''' </summary>
    Private Sub 表紙作成２(ByVal g As Graphics)
        Dim Rct As New Rectangle
        ' An error anywhere below jumps to Err_Renamed, and output already drawn on the page stays
        ' there.
        On Error GoTo Err_Renamed

        ' Only indexes 1 to 4 are used, holding x1, y1, x2, y2 for each DrawLine call; index 0
        ' stays unused.
        Dim Siten(4) As Single
        Dim Pen1 As New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim Fsize1 As Single = 20
        Dim Font1 As New Font(InsatuFont, Fsize1, FontStyle.Regular)
        Dim StrX As Single
        Dim StrY As Single

        Dim sf As New StringFormat()
        Dim sizeStr As SizeF

        ' From here on, every coordinate, width and pen thickness is in millimetres.
        g.PageUnit = System.Drawing.GraphicsUnit.Millimeter
        ' When the printer's hard offset is 5 mm or less, the offset and margin together always
        ' total 20 mm; for example, an offset of 4.2 gives PLeft = 15.8. A larger offset falls
        ' back to a fixed 15 mm.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        ' Uses the same rule for the top edge with a 15 mm total, for example an offset of 3 gives
        ' PTop = 12, or a fixed 10 mm when the offset is larger.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If
        '中央下印刷なら
        If Check頁印刷中央下.Checked = True Then
            ' Moves the whole page content 4 mm left when page numbers are printed at the bottom
            ' centre.
            PLeft = PLeft - 4
        End If

        ' Draws a drop shadow: this black box sits 1 mm right of and below the white box drawn
        ' next, so a 1 mm black strip shows only along the right and bottom edges.
        Rct.X = PLeft + 31 '正式位置範囲
        Rct.Y = PTop + 24
        Rct.Width = 119
        Rct.Height = 36
        g.FillRectangle(Brushes.Black, Rct)
        Rct.X = PLeft + 30 '正式位置範囲
        Rct.Y = PTop + 23
        Rct.Width = 119
        Rct.Height = 36
        g.FillRectangle(Brushes.White, Rct)
        Pen1.Width = 0.3
        g.DrawRectangle(Pen1, Rct)

        ' This inner rule is inset 1 mm on every side, so 117 x 34 fits inside 119 x 36 and gives
        ' a double border.
        Rct.X = PLeft + 31 '正式位置範囲
        Rct.Y = PTop + 24
        Rct.Width = 117
        Rct.Height = 34
        Pen1.Width = 0.1
        g.DrawRectangle(Pen1, Rct)

        Fsize1 = 8
        Font1.Dispose()
        Font1 = New Font(InsatuFont, Fsize1, FontStyle.Regular)
        W = DATEprint
        sizeStr = g.MeasureString(W, Font1, 5000, sf)
        StrX = PLeft
        StrY = PTop - 10
        g.DrawString(W, Font1, Brushes.Black, StrX, StrY)

        Fsize1 = 10.5
        Font1.Dispose()
        Font1 = New Font(InsatuFont, Fsize1, FontStyle.Regular)
        W = "2012年改訂版　木造住宅の耐震診断と補強方法"
        sizeStr = g.MeasureString(W, Font1, 5000, sf)
        StrX = PLeft + (180 - sizeStr.Width) / 2
        StrY = PTop + 30 - sizeStr.Height / 2
        g.DrawString(W, Font1, Brushes.Black, StrX, StrY)

        Fsize1 = 20
        Font1.Dispose()
        Font1 = New Font(InsatuFont, Fsize1, FontStyle.Regular)
        ' A value of 1 selects one title wording; any other value selects the alternative.
        If TaiShindan = 1 Then
            W = "木造住宅の耐震一般診断報告書"
        Else
            W = "木造住宅の耐震精密診断報告書"
        End If
        sizeStr = g.MeasureString(W, Font1, 5000, sf)
        StrX = PLeft + (180 - sizeStr.Width) / 2
        StrY = PTop + 38 - sizeStr.Height / 2
        g.DrawString(W, Font1, Brushes.Black, StrX, StrY)

        Fsize1 = 10.5
        Font1.Dispose()
        Font1 = New Font(InsatuFont, Fsize1, FontStyle.Regular)
        W = ""
        ' The diagnosis-type prefix is added only when HokokusyoBango is 3. A construction-method
        ' value outside 1 to 3 appends nothing, so W can be empty and is still drawn.
        If HokokusyoBango = 3 Then
            If TaiShindan = 1 Then
                W = "一般診断　"
            Else
                W = "精密診断　"
            End If
        End If
        If TaiShindanKOHO = 1 Then
            W = W + "在 来 軸 組 構 法"
        ElseIf TaiShindanKOHO = 2 Then
            W = W + "伝 統 的 構 法"
        ElseIf TaiShindanKOHO = 3 Then
            W = W + "枠 組 壁 工 法"
        End If

        sizeStr = g.MeasureString(W, Font1, 5000, sf)
        StrX = PLeft + (180 - sizeStr.Width) / 2
        StrY = PTop + 46 - sizeStr.Height / 2
        g.DrawString(W, Font1, Brushes.Black, StrX, StrY)
        W = "耐震Ｃｈｅｃｋ５　" & VERSION
        sizeStr = g.MeasureString(W, Font1, 5000, sf)
        StrX = PLeft + (180 - sizeStr.Width) / 2
        StrY = PTop + 52 - sizeStr.Height / 2
        g.DrawString(W, Font1, Brushes.Black, StrX, StrY)

        ' A value of 0 leaves W unchanged here, and the next block then skips drawing altogether.
        If SindanNaiyoChk = 0 Then
        ElseIf SindanNaiyoChk = 1 Then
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
        If SindanNaiyoChk = 0 Then
        Else
            ' Uses a larger 14 pt font for this stage label, centred 67 mm below PTop, just
            ' beneath the title box.
            Fsize1 = 14
            Font1.Dispose()
            Font1 = New Font(InsatuFont, Fsize1, FontStyle.Regular)
            sizeStr = g.MeasureString(W, Font1, 5000, sf)
            StrX = PLeft + (180 - sizeStr.Width) / 2
            StrY = PTop + 67 - sizeStr.Height / 2
            g.DrawString(W, Font1, Brushes.Black, StrX, StrY)
        End If

        Fsize1 = 10.5
        Font1.Dispose()
        Font1 = New Font(InsatuFont, Fsize1, FontStyle.Regular)
        W = "診断申込者"
        sizeStr = g.MeasureString(W, Font1, 5000, sf)
        StrX = PLeft + 40
        StrY = PTop + 90 - sizeStr.Height / 2
        g.DrawString(W, Font1, Brushes.Black, StrX, StrY)

        Fsize1 = 12
        Font1.Dispose()
        Font1 = New Font(InsatuFont, Fsize1, FontStyle.Regular)
        ' A name shorter than 13 characters is drawn at +65 with the honorific placed separately
        ' at +125, so the suffix lines up from one report to the next. A longer name would run
        ' past +125, so the honorific follows it directly after a full-width space instead.
        If Len(EhimeSyosiki(3)) < 13 Then
            W = EhimeSyosiki(3)
            sizeStr = g.MeasureString(W, Font1, 5000, sf)
            StrX = PLeft + 65
            StrY = PTop + 90 - sizeStr.Height / 2
            g.DrawString(W, Font1, Brushes.Black, StrX, StrY)
            W = "様"
            sizeStr = g.MeasureString(W, Font1, 5000, sf)
            StrX = PLeft + 125
            StrY = PTop + 90 - sizeStr.Height / 2
            g.DrawString(W, Font1, Brushes.Black, StrX, StrY)
        Else
            W = EhimeSyosiki(3) & "　様"
            sizeStr = g.MeasureString(W, Font1, 5000, sf)
            StrX = PLeft + 65
            StrY = PTop + 90 - sizeStr.Height / 2
            g.DrawString(W, Font1, Brushes.Black, StrX, StrY)
        End If

        Pen1.Width = 0.1
        ' Each underline spans +35 to +145 and sits 4 mm below the centre of its row.
        Siten(1) = PLeft + 35
        Siten(2) = PTop + 94 '下線
        Siten(3) = PLeft + 145
        Siten(4) = PTop + 94
        g.DrawLine(Pen1, Siten(1), Siten(2), Siten(3), Siten(4))

        Fsize1 = 10.5
        Font1.Dispose()
        Font1 = New Font(InsatuFont, Fsize1, FontStyle.Regular)
        W = "診断年月日"
        sizeStr = g.MeasureString(W, Font1, 5000, sf)
        StrX = PLeft + 40
        StrY = PTop + 100 - sizeStr.Height / 2
        g.DrawString(W, Font1, Brushes.Black, StrX, StrY)
        ' The prefix field and each number field start at fixed x positions, and each unit
        ' character also has a fixed position. Because both date rows use the same x values, their
        ' columns line up under each other.
        W = EhimeSyosiki(72)
        sizeStr = g.MeasureString(W, Font1, 5000, sf)
        StrX = PLeft + 65
        StrY = PTop + 100 - sizeStr.Height / 2
        g.DrawString(W, Font1, Brushes.Black, StrX, StrY)
        W = EhimeSyosiki(0) '年
        sizeStr = g.MeasureString(W, Font1, 5000, sf)
        StrX = PLeft + 79.5
        StrY = PTop + 100 - sizeStr.Height / 2
        g.DrawString(W, Font1, Brushes.Black, StrX, StrY)
        W = "年"
        sizeStr = g.MeasureString(W, Font1, 5000, sf)
        StrX = PLeft + 87
        StrY = PTop + 100 - sizeStr.Height / 2
        g.DrawString(W, Font1, Brushes.Black, StrX, StrY)
        W = EhimeSyosiki(1) '月
        sizeStr = g.MeasureString(W, Font1, 5000, sf)
        StrX = PLeft + 98.5
        StrY = PTop + 100 - sizeStr.Height / 2
        g.DrawString(W, Font1, Brushes.Black, StrX, StrY)
        W = "月"
        sizeStr = g.MeasureString(W, Font1, 5000, sf)
        StrX = PLeft + 106
        StrY = PTop + 100 - sizeStr.Height / 2
        g.DrawString(W, Font1, Brushes.Black, StrX, StrY)
        W = EhimeSyosiki(2) '日
        sizeStr = g.MeasureString(W, Font1, 5000, sf)
        StrX = PLeft + 117.5
        StrY = PTop + 100 - sizeStr.Height / 2
        g.DrawString(W, Font1, Brushes.Black, StrX, StrY)
        W = "日"
        sizeStr = g.MeasureString(W, Font1, 5000, sf)
        StrX = PLeft + 125
        StrY = PTop + 100 - sizeStr.Height / 2
        g.DrawString(W, Font1, Brushes.Black, StrX, StrY)

        Siten(1) = PLeft + 35
        Siten(2) = PTop + 104 '下線
        Siten(3) = PLeft + 145
        Siten(4) = PTop + 104
        g.DrawLine(Pen1, Siten(1), Siten(2), Siten(3), Siten(4))

        ' This row reuses the 10.5 pt font created for the date row above.
        W = "報告年月日"
        sizeStr = g.MeasureString(W, Font1, 5000, sf)
        StrX = PLeft + 40
        StrY = PTop + 110 - sizeStr.Height / 2
        g.DrawString(W, Font1, Brushes.Black, StrX, StrY)
        W = EhimeSyosiki(73)
        sizeStr = g.MeasureString(W, Font1, 5000, sf)
        StrX = PLeft + 65
        StrY = PTop + 110 - sizeStr.Height / 2
        g.DrawString(W, Font1, Brushes.Black, StrX, StrY)
        W = EhimeSyosiki(34) '年
        sizeStr = g.MeasureString(W, Font1, 5000, sf)
        StrX = PLeft + 79.5
        StrY = PTop + 110 - sizeStr.Height / 2
        g.DrawString(W, Font1, Brushes.Black, StrX, StrY)
        W = "年"
        sizeStr = g.MeasureString(W, Font1, 5000, sf)
        StrX = PLeft + 87
        StrY = PTop + 110 - sizeStr.Height / 2
        g.DrawString(W, Font1, Brushes.Black, StrX, StrY)
        W = EhimeSyosiki(35) '月
        sizeStr = g.MeasureString(W, Font1, 5000, sf)
        StrX = PLeft + 98.5
        StrY = PTop + 110 - sizeStr.Height / 2
        g.DrawString(W, Font1, Brushes.Black, StrX, StrY)
        W = "月"
        sizeStr = g.MeasureString(W, Font1, 5000, sf)
        StrX = PLeft + 106
        StrY = PTop + 110 - sizeStr.Height / 2
        g.DrawString(W, Font1, Brushes.Black, StrX, StrY)
        W = EhimeSyosiki(36) '日
        sizeStr = g.MeasureString(W, Font1, 5000, sf)
        StrX = PLeft + 117.5
        StrY = PTop + 110 - sizeStr.Height / 2
        g.DrawString(W, Font1, Brushes.Black, StrX, StrY)
        W = "日"
        sizeStr = g.MeasureString(W, Font1, 5000, sf)
        StrX = PLeft + 125
        StrY = PTop + 110 - sizeStr.Height / 2
        g.DrawString(W, Font1, Brushes.Black, StrX, StrY)

        Siten(1) = PLeft + 35
        Siten(2) = PTop + 114
        Siten(3) = PLeft + 145
        Siten(4) = PTop + 114
        g.DrawLine(Pen1, Siten(1), Siten(2), Siten(3), Siten(4))

        Fsize1 = 10.5
        Font1.Dispose()
        Font1 = New Font(InsatuFont, Fsize1, FontStyle.Regular)
        ' Lines are placed at PTop + InjiTop, so InjiTop holds only the offset below PTop. With PTop
        ' = 10 this heading lands at 10 + 154 = 164 mm.
        InjiTop = 154
        W = "報告・作成者"
        sizeStr = g.MeasureString(W, Font1, 5000, sf)
        StrX = PLeft + 25
        StrY = PTop + InjiTop
        g.DrawString(W, Font1, Brushes.Black, StrX, StrY)

        ' The underline is as long as the measured heading width, so it matches the text exactly.
        Siten(1) = PLeft + 25
        Siten(2) = PTop + InjiTop + 4 '下線
        Siten(3) = PLeft + 25 + sizeStr.Width
        Siten(4) = PTop + InjiTop + 4
        g.DrawLine(Pen1, Siten(1), Siten(2), Siten(3), Siten(4))

        Fsize1 = 10.5
        Font1.Dispose()
        Font1 = New Font(InsatuFont, Fsize1, FontStyle.Regular)

        ' Each optional field adds 6 mm only when it is non-empty, so missing fields leave no
        ' gaps. Continuation lines from Komoku(10) and Komoku(11) add only 4 mm, which keeps them
        ' close to their parent line.
        If Komoku(1) <> "" Then '郵便番号
            InjiTop = InjiTop + 6
            W = "郵便番号"
            StrX = PLeft + 28.5
            StrY = PTop + InjiTop
            g.DrawString(W, Font1, Brushes.Black, StrX, StrY)
            W = Komoku(1)
            StrX = PLeft + 55
            StrY = PTop + InjiTop
            g.DrawString(W, Font1, Brushes.Black, StrX, StrY)
        End If
        If Komoku(2) <> "" Then '住所
            InjiTop = InjiTop + 6
            W = "住　　所"
            StrX = PLeft + 28.5
            StrY = PTop + InjiTop
            g.DrawString(W, Font1, Brushes.Black, StrX, StrY)
            W = Komoku(2)

            StrX = PLeft + 55
            StrY = PTop + InjiTop
            g.DrawString(W, Font1, Brushes.Black, StrX, StrY)
            If Komoku(10) <> "" Then
                InjiTop = InjiTop + 4
                W = Komoku(10)

                StrX = PLeft + 55
                StrY = PTop + InjiTop
                g.DrawString(W, Font1, Brushes.Black, StrX, StrY)
            End If
        End If
        If Komoku(6) <> "" Then '事務所登録
            InjiTop = InjiTop + 6
            W = "事務所登録"
            StrX = PLeft + 28.5
            StrY = PTop + InjiTop
            g.DrawString(W, Font1, Brushes.Black, StrX, StrY)
            W = Komoku(6)

            StrX = PLeft + 55
            StrY = PTop + InjiTop
            g.DrawString(W, Font1, Brushes.Black, StrX, StrY)
        End If
        If Komoku(3) <> "" Then '事務所名
            InjiTop = InjiTop + 6
            W = "事務所名"
            StrX = PLeft + 28.5
            StrY = PTop + InjiTop
            g.DrawString(W, Font1, Brushes.Black, StrX, StrY)
            W = Komoku(3)
            StrX = PLeft + 55
            StrY = PTop + InjiTop
            g.DrawString(W, Font1, Brushes.Black, StrX, StrY)
            If Komoku(11) <> "" Then
                InjiTop = InjiTop + 4
                W = Komoku(11)

                StrX = PLeft + 55
                StrY = PTop + InjiTop
                g.DrawString(W, Font1, Brushes.Black, StrX, StrY)
            End If
        End If
        If Komoku(7) <> "" Then '資格
            InjiTop = InjiTop + 6
            W = "資　　格"
            StrX = PLeft + 28.5
            StrY = PTop + InjiTop
            g.DrawString(W, Font1, Brushes.Black, StrX, StrY)
            W = Komoku(7)

            StrX = PLeft + 55
            StrY = PTop + InjiTop
            g.DrawString(W, Font1, Brushes.Black, StrX, StrY)
        End If
        If Komoku(4) <> "" Then '氏名
            InjiTop = InjiTop + 6
            W = "氏　　名"
            StrX = PLeft + 28.5
            StrY = PTop + InjiTop
            g.DrawString(W, Font1, Brushes.Black, StrX, StrY)
            W = Komoku(4)

            StrX = PLeft + 55
            StrY = PTop + InjiTop
            g.DrawString(W, Font1, Brushes.Black, StrX, StrY)
        End If
        If Komoku(5) <> "" Then '電話番号
            InjiTop = InjiTop + 6
            W = "電話番号"
            StrX = PLeft + 28.5
            StrY = PTop + InjiTop
            g.DrawString(W, Font1, Brushes.Black, StrX, StrY)
            W = Komoku(5)

            StrX = PLeft + 55
            StrY = PTop + InjiTop
            g.DrawString(W, Font1, Brushes.Black, StrX, StrY)
        End If
        ' The heading appears when any of the three names is filled, 12 mm below the previous
        ' line. Each name is drawn on the heading's row or below it, and every name except the
        ' third advances the cursor 6 mm. With only Komoku(16) set, for example, the cursor ends 6
        ' mm below the heading, and the next block adds another 12 mm.
        If Komoku(16) <> "" Or Komoku(17) <> "" Or Komoku(18) <> "" Then
            InjiTop = InjiTop + 12
            W = "現場調査者氏名"
            sizeStr = g.MeasureString(W, Font1, 5000, sf)
            StrX = PLeft + 25
            StrY = PTop + InjiTop
            g.DrawString(W, Font1, Brushes.Black, StrX, StrY)
            Siten(1) = PLeft + 25
            Siten(2) = PTop + InjiTop + 4 '下線
            Siten(3) = PLeft + 25 + sizeStr.Width
            Siten(4) = PTop + InjiTop + 4
            g.DrawLine(Pen1, Siten(1), Siten(2), Siten(3), Siten(4))
            If Komoku(16) <> "" Then
                W = "静岡県耐震診断補強相談士　" & Komoku(16)
                StrX = PLeft + 55
                StrY = PTop + InjiTop
                g.DrawString(W, Font1, Brushes.Black, StrX, StrY)
                InjiTop = InjiTop + 6
            End If

            If Komoku(17) <> "" Then
                W = "静岡県耐震診断補強相談士　" & Komoku(17)
                StrX = PLeft + 55
                StrY = PTop + InjiTop
                g.DrawString(W, Font1, Brushes.Black, StrX, StrY)
                InjiTop = InjiTop + 6
            End If

            If Komoku(18) <> "" Then
                W = "静岡県耐震診断補強相談士　" & Komoku(18)

                StrX = PLeft + 55
                StrY = PTop + InjiTop
                g.DrawString(W, Font1, Brushes.Black, StrX, StrY)
            End If

        End If

        ' The inspector block is always printed, whether or not the block above appeared.
        InjiTop = InjiTop + 12
        W = "検収者氏名"
        sizeStr = g.MeasureString(W, Font1, 5000, sf)
        StrX = PLeft + 25
        StrY = PTop + InjiTop
        g.DrawString(W, Font1, Brushes.Black, StrX, StrY)

        Siten(1) = PLeft + 25
        Siten(2) = PTop + InjiTop + 4 '下線
        Siten(3) = PLeft + 25 + sizeStr.Width
        Siten(4) = PTop + InjiTop + 4
        g.DrawLine(Pen1, Siten(1), Siten(2), Siten(3), Siten(4))
        If Komoku(19) <> "" Then
            W = "静岡県耐震診断補強相談士　" & Komoku(19) & "　印"
        Else
            ' When no name is stored, a row of full-width spaces leaves room to write one by hand
            ' before the seal mark.
            W = "静岡県耐震診断補強相談士　　　　　　　　　　　　　　印"
        End If
        StrX = PLeft + 55
        StrY = PTop + InjiTop
        g.DrawString(W, Font1, Brushes.Black, StrX, StrY)

        ' Resources are disposed on the normal path, and Exit Sub stops execution from falling
        ' into the error handler.
        Font1.Dispose()
        sf.Dispose()
        Pen1.Dispose()
        Exit Sub

Err_Renamed:
        ' The mark uses a 72 pt bold font in silver, which is lighter than the black report text.
        Fsize1 = 72
        ' Font1 may already hold a font when the error occurs, so it is disposed before being
        ' replaced.
        If Font1 IsNot Nothing Then Font1.Dispose()
        Font1 = New Font("ＭＳ ゴシック", Fsize1, FontStyle.Bold)
        W = "Print Error"
        sizeStr = g.MeasureString(W, Font1, 5000, sf)
        ' The mark is centred on x = 105 mm with no PLeft added, so it is placed on the absolute
        ' page position rather than inside the margins.
        StrX = 105 - sizeStr.Width / 2
        StrY = PTop + 140 - sizeStr.Height / 2
        g.DrawString(W, Font1, Brushes.Silver, StrX, StrY)
        Font1.Dispose()
        If sf IsNot Nothing Then sf.Dispose()
        If Pen1 IsNot Nothing Then Pen1.Dispose()

    End Sub
End Class
