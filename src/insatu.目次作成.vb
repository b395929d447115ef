' Draws a table-of-contents page onto a supplied Graphics in millimetre units. The page has a
' small header line with an optional date and the version tag, the first Komoku entry, a centred
' title, and then one row for each report section whose checkboxes are ticked. Each row puts a
' label at PLeft + 40 mm and a page number from PageKiroku right-aligned to PLeft + 150 mm, then
' moves InjiTop down 10 mm. The page numbers must already be in PageKiroku before 目次作成 runs, and
' the fixed order of the If blocks sets the row order. PLeft, PTop, InjiTop and W are written here
' and keep their values after the call.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Printed before the version tag in the header, but only when Val finds a non-zero leading
    ''' number in it.
    ''' </summary>
    Private DATEprint As Object

    ''' <summary>
    ''' The caller owns only g. Each Font is disposed when the next size replaces it, and the
    ''' StringFormat, pen, brush and last font are disposed at the end.
    ''' </summary>
    Private Sub 目次作成(ByVal g As Graphics)
        Dim KF As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim ZM As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim FONT_SIZE As Single = 600.0F
        Dim InjiFONT As New Font(InsatuFont, FONT_SIZE, FontStyle.Regular)      '印刷用フォント
        Dim SF As New StringFormat
        Dim sz As System.Drawing.SizeF
        Dim x As Single
        Dim y As Single
        Dim wk() As Single = New Single(4) {}

        ' From here on all coordinates and all MeasureString results are in millimetres, while
        ' font sizes stay in points.
        g.PageUnit = GraphicsUnit.Millimeter
        ' For offsets up to 5, PLeft + PrOffsetX stays 20, so offset 3 gives PLeft 17. Above 5,
        ' PLeft is fixed at 15, which equals the value at offset 5, so there is no jump at the
        ' boundary.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        ' The top margin follows the same rule with 15 in place of 20: offset 2 gives PTop 13, and
        ' any offset above 5 gives 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If
        ' Val reads only a leading number. If DATEprint's text does not start with a non-zero
        ' number, the date part is dropped and only the version tag is printed.
        If Val(DATEprint) = 0.0 Then
            W = "/耐震Check5 " & VERSION & "/"
        Else
            W = DATEprint & "  /耐震Check5 " & VERSION & "/"
        End If
        FONT_SIZE = 8.0F                                                            'ポイント数
        InjiFONT.Dispose()
        ' Each size change disposes the previous Font before creating the next one, so only one
        ' font is held at a time.
        InjiFONT = New Font(InsatuFont, FONT_SIZE, FontStyle.Regular)               '印字用フォント設定
        x = PLeft
        y = PTop - 10
        g.DrawString(W, InjiFONT, Brushes.Black, x, y)

        W = Komoku(0)
        x = PLeft
        y = PTop - 7
        g.DrawString(W, InjiFONT, Brushes.Black, x, y)

        ' InjiTop is the running vertical centre line for the rows. It starts 15 mm below PTop and
        ' gains 20 more before the first row, so the first row is centred at PTop + 35 mm.
        InjiTop = PTop + 15

        FONT_SIZE = 14.0F                                                           'ポイント数
        InjiFONT.Dispose()
        InjiFONT = New Font(InsatuFont, FONT_SIZE, FontStyle.Regular)               '印字用フォント設定
        W = "目　　次"
        sz = g.MeasureString(W, InjiFONT, 1000, SF)                                 '文字列の長さ　sz.Width と高さ　sz.height を採る（幅180mmで中央：1行）
        ' Centres the title in a 180 mm band that starts at PLeft; a 30 mm wide title gives x =
        ' PLeft + 75. Math.Round with no mode rounds halves to even, which snaps positions to
        ' whole millimetres.
        x = PLeft + Math.Round((180.0F - sz.Width) / 2, 0)
        ' Subtracting half the measured height puts the title's vertical centre on PTop.
        y = PTop - Math.Round(sz.Height / 2, 0)
        g.DrawString(W, InjiFONT, Brushes.Black, x, y)

        FONT_SIZE = 10.0F                                                           'ポイント数
        InjiFONT.Dispose()
        InjiFONT = New Font(InsatuFont, FONT_SIZE, FontStyle.Regular)               '印字用フォント設定

        InjiTop = InjiTop + 20
        ' Every section block below follows the same pattern: draw the label, draw its page
        ' number, then move InjiTop down 10 mm. An unchecked section leaves neither a row nor a
        ' gap.
        If Check総合評価.Checked = True Then
            W = "*"
            ' "*" is measured only for its 10 pt line height, which centres both strings of the
            ' row on InjiTop; its width is never used.
            sz = g.MeasureString(W, InjiFONT, 2000, SF)                                 '文字列の長さ　sz.Width と高さ　sz.height を採る
            W = "総　合　評　価"
            x = PLeft + 40
            y = InjiTop - Math.Round(sz.Height / 2, 0)
            g.DrawString(W, InjiFONT, Brushes.Black, x, y)                              '印刷実行

            ' PageKiroku(1) to PageKiroku(18) hold the page numbers for the sections in the order
            ' of these blocks, and this row reads slot 1.
            W = PageKiroku(1)
            ' Pads the number to 10 characters with leading spaces. Entries must stay within 10
            ' characters, because a longer one would pass a negative count to Space, which raises
            ' ArgumentException.
            W = Space(10 - Len(W)) + W
            sz = g.MeasureString(W, InjiFONT, 2000, SF)                                 '文字列の長さ　sz.Width と高さ　sz.height を採る
            ' Subtracting the measured width puts the number's right end at PLeft + 150 mm
            ' whatever its length; a width of 8 gives x = PLeft + 142.
            x = PLeft + 150 - Math.Round(sz.Width, 0)
            y = InjiTop - Math.Round(sz.Height / 2, 0)
            g.DrawString(W, InjiFONT, Brushes.Black, x, y)
            InjiTop = InjiTop + 10
        End If

        ' This row appears only when the main box and at least one of the Ａ or Ｂ sub-boxes are
        ' ticked.
        If Check建物概要調査.Checked = True And (Check建物概要調査Ａ.Checked = True Or Check建物概要調査Ｂ.Checked = True) Then
            W = "*"
            sz = g.MeasureString(W, InjiFONT, 2000, SF)
            W = "建物概要調査表"
            x = PLeft + 40
            y = InjiTop - Math.Round(sz.Height / 2, 0)
            g.DrawString(W, InjiFONT, Brushes.Black, x, y)

            W = PageKiroku(2)
            W = Space(10 - Len(W)) + W
            sz = g.MeasureString(W, InjiFONT, 2000, SF)
            x = PLeft + 150 - Math.Round(sz.Width, 0)
            y = InjiTop - Math.Round(sz.Height / 2, 0)
            g.DrawString(W, InjiFONT, Brushes.Black, x, y)
            InjiTop = InjiTop + 10
        End If

        If Check聞取調査.Checked = True Then
            W = "*"
            sz = g.MeasureString(W, InjiFONT, 2000, SF)
            W = "聞き取り調査"
            x = PLeft + 40
            y = InjiTop - Math.Round(sz.Height / 2, 0)
            g.DrawString(W, InjiFONT, Brushes.Black, x, y)

            W = PageKiroku(3)
            W = Space(10 - Len(W)) + W
            sz = g.MeasureString(W, InjiFONT, 2000, SF)
            x = PLeft + 150 - Math.Round(sz.Width, 0)
            y = InjiTop - Math.Round(sz.Height / 2, 0)
            g.DrawString(W, InjiFONT, Brushes.Black, x, y)
            InjiTop = InjiTop + 10
        End If

        If Check伝統老朽度.Checked = True Then
            W = "*"
            sz = g.MeasureString(W, InjiFONT, 2000, SF)                                             '文字列の長さ　sz.Width と高さ　sz.height を採る
            W = "伝統構法　老朽度"
            x = PLeft + 40
            y = InjiTop - Math.Round(sz.Height / 2, 0)
            g.DrawString(W, InjiFONT, Brushes.Black, x, y)

            W = PageKiroku(4)
            W = Space(10 - Len(W)) + W
            sz = g.MeasureString(W, InjiFONT, 2000, SF)
            x = PLeft + 150 - Math.Round(sz.Width, 0)
            y = InjiTop - Math.Round(sz.Height / 2, 0)
            g.DrawString(W, InjiFONT, Brushes.Black, x, y)

            InjiTop = InjiTop + 10
        End If

        If Check平面図.Checked = True Then
            W = "*"
            sz = g.MeasureString(W, InjiFONT, 2000, SF)                                             '文字列の長さ　sz.Width と高さ　sz.height を採る
            W = "平　面　図"
            x = PLeft + 40
            y = InjiTop - Math.Round(sz.Height / 2, 0)
            g.DrawString(W, InjiFONT, Brushes.Black, x, y)

            W = PageKiroku(5)
            W = Space(10 - Len(W)) + W
            sz = g.MeasureString(W, InjiFONT, 2000, SF)
            x = PLeft + 150 - Math.Round(sz.Width, 0)
            y = InjiTop - Math.Round(sz.Height / 2, 0)
            g.DrawString(W, InjiFONT, Brushes.Black, x, y)

            InjiTop = InjiTop + 10
        End If

        If Check水平構面.Checked = True Then
            W = "*"
            sz = g.MeasureString(W, InjiFONT, 2000, SF)                                             '文字列の長さ　sz.Width と高さ　sz.height を採る
            W = "水　平　構　面"
            x = PLeft + 40
            y = InjiTop - Math.Round(sz.Height / 2, 0)
            g.DrawString(W, InjiFONT, Brushes.Black, x, y)

            W = PageKiroku(6)
            W = Space(10 - Len(W)) + W
            sz = g.MeasureString(W, InjiFONT, 2000, SF)
            x = PLeft + 150 - Math.Round(sz.Width, 0)
            y = InjiTop - Math.Round(sz.Height / 2, 0)
            g.DrawString(W, InjiFONT, Brushes.Black, x, y)

            InjiTop = InjiTop + 10
        End If

        If Check建物概要.Checked = True Then
            W = "*"
            sz = g.MeasureString(W, InjiFONT, 2000, SF)                                             '文字列の長さ　sz.Width と高さ　sz.height を採る
            W = "建　物　概　要"
            x = PLeft + 40
            y = InjiTop - Math.Round(sz.Height / 2, 0)
            g.DrawString(W, InjiFONT, Brushes.Black, x, y)

            W = PageKiroku(7)
            W = Space(10 - Len(W)) + W
            sz = g.MeasureString(W, InjiFONT, 2000, SF)
            x = PLeft + 150 - Math.Round(sz.Width, 0)
            y = InjiTop - Math.Round(sz.Height / 2, 0)
            g.DrawString(W, InjiFONT, Brushes.Black, x, y)

            InjiTop = InjiTop + 10
        End If

        ' Uses the same two-level rule: the wall list row needs the main box plus wall spec １ or
        ' ２.
        If Check壁仕様一覧.Checked = True And (Check壁仕様１.Checked = True Or Check壁仕様２.Checked = True) Then
            W = "*"
            sz = g.MeasureString(W, InjiFONT, 2000, SF)
            W = "壁 仕 様 一 覧"
            x = PLeft + 40
            y = InjiTop - Math.Round(sz.Height / 2, 0)
            g.DrawString(W, InjiFONT, Brushes.Black, x, y)

            W = PageKiroku(8)
            W = Space(10 - Len(W)) + W
            sz = g.MeasureString(W, InjiFONT, 2000, SF)
            x = PLeft + 150 - Math.Round(sz.Width, 0)
            y = InjiTop - Math.Round(sz.Height / 2, 0)
            g.DrawString(W, InjiFONT, Brushes.Black, x, y)

            InjiTop = InjiTop + 10
        End If

        If Check床面積.Checked = True Then
            W = "*"
            sz = g.MeasureString(W, InjiFONT, 2000, SF)                                             '文字列の長さ　sz.Width と高さ　sz.height を採る
            W = "床　面　積"
            x = PLeft + 40
            y = InjiTop - Math.Round(sz.Height / 2, 0)
            g.DrawString(W, InjiFONT, Brushes.Black, x, y)

            W = PageKiroku(9)
            W = Space(10 - Len(W)) + W
            sz = g.MeasureString(W, InjiFONT, 2000, SF)
            x = PLeft + 150 - Math.Round(sz.Width, 0)
            y = InjiTop - Math.Round(sz.Height / 2, 0)
            g.DrawString(W, InjiFONT, Brushes.Black, x, y)

            InjiTop = InjiTop + 10
        End If

        If Check耐力要素.Checked = True Then
            W = "*"
            sz = g.MeasureString(W, InjiFONT, 2000, SF)                                             '文字列の長さ　sz.Width と高さ　sz.height を採る
            W = "耐　力　要　素"
            x = PLeft + 40
            y = InjiTop - Math.Round(sz.Height / 2, 0)
            g.DrawString(W, InjiFONT, Brushes.Black, x, y)

            W = PageKiroku(10)
            W = Space(10 - Len(W)) + W
            sz = g.MeasureString(W, InjiFONT, 2000, SF)
            x = PLeft + 150 - Math.Round(sz.Width, 0)
            y = InjiTop - Math.Round(sz.Height / 2, 0)
            g.DrawString(W, InjiFONT, Brushes.Black, x, y)

            InjiTop = InjiTop + 10
        End If

        If Check劣化度低減.Checked = True Then
            W = "*"
            sz = g.MeasureString(W, InjiFONT, 2000, SF)                                             '文字列の長さ　sz.Width と高さ　sz.height を採る
            W = "劣化度による低減係数"
            x = PLeft + 40
            y = InjiTop - Math.Round(sz.Height / 2, 0)
            g.DrawString(W, InjiFONT, Brushes.Black, x, y)

            W = PageKiroku(11)
            W = Space(10 - Len(W)) + W
            sz = g.MeasureString(W, InjiFONT, 2000, SF)
            x = PLeft + 150 - Math.Round(sz.Width, 0)
            y = InjiTop - Math.Round(sz.Height / 2, 0)
            g.DrawString(W, InjiFONT, Brushes.Black, x, y)

            InjiTop = InjiTop + 10
        End If

        If Check必要保有耐力.Checked = True Then
            W = "*"
            sz = g.MeasureString(W, InjiFONT, 2000, SF)                                             '文字列の長さ　sz.Width と高さ　sz.height を採る
            ' Only TaiShindan 1 together with HokokusyoBango 2 gives 上部構造評点計算表. Both Else branches
            ' print 必要耐力・保有耐力, so every other combination gets that label.
            If TaiShindan = 1 Then
                If HokokusyoBango = 2 Then
                    W = "上部構造評点計算表"
                Else
                    W = "必要耐力・保有耐力"
                End If
            Else
                W = "必要耐力・保有耐力"
            End If
            x = PLeft + 40
            y = InjiTop - Math.Round(sz.Height / 2, 0)
            g.DrawString(W, InjiFONT, Brushes.Black, x, y)

            ' The page slot stays 12 whichever label was chosen above.
            W = PageKiroku(12)
            W = Space(10 - Len(W)) + W
            sz = g.MeasureString(W, InjiFONT, 2000, SF)
            x = PLeft + 150 - Math.Round(sz.Width, 0)
            y = InjiTop - Math.Round(sz.Height / 2, 0)
            g.DrawString(W, InjiFONT, Brushes.Black, x, y)

            InjiTop = InjiTop + 10
        End If

        ' From here on the rows use slots 13 to 18, one per block, in this order.
        If Check注意事項.Checked = True Then                                                         '注意事項（筋違接合部のチェック）
            W = "*"
            sz = g.MeasureString(W, InjiFONT, 2000, SF)                                             '文字列の長さ　sz.Width と高さ　sz.height を採る
            W = "注　意　事　項"
            x = PLeft + 40
            y = InjiTop - Math.Round(sz.Height / 2, 0)
            g.DrawString(W, InjiFONT, Brushes.Black, x, y)

            W = PageKiroku(13)
            W = Space(10 - Len(W)) + W
            sz = g.MeasureString(W, InjiFONT, 2000, SF)
            x = PLeft + 150 - Math.Round(sz.Width, 0)
            y = InjiTop - Math.Round(sz.Height / 2, 0)
            g.DrawString(W, InjiFONT, Brushes.Black, x, y)

            InjiTop = InjiTop + 10
        End If

        ' The X, Y and diagonal N-value sheets are three separate rows using slots 14, 15 and 16,
        ' so any subset of them can appear.
        If Check軸組Ｘ方向.Checked = True Then
            W = "*"
            sz = g.MeasureString(W, InjiFONT, 2000, SF)                                             '文字列の長さ　sz.Width と高さ　sz.height を採る
            W = "Ｎ値計算書　Ｘ方向"
            x = PLeft + 40
            y = InjiTop - Math.Round(sz.Height / 2, 0)
            g.DrawString(W, InjiFONT, Brushes.Black, x, y)

            W = PageKiroku(14)
            W = Space(10 - Len(W)) + W
            sz = g.MeasureString(W, InjiFONT, 2000, SF)
            x = PLeft + 150 - Math.Round(sz.Width, 0)
            y = InjiTop - Math.Round(sz.Height / 2, 0)
            g.DrawString(W, InjiFONT, Brushes.Black, x, y)

            InjiTop = InjiTop + 10
        End If

        If Check軸組Ｙ方向.Checked = True Then
            W = "*"
            sz = g.MeasureString(W, InjiFONT, 2000, SF)                                             '文字列の長さ　sz.Width と高さ　sz.height を採る
            W = "Ｎ値計算書　Ｙ方向"
            x = PLeft + 40
            y = InjiTop - Math.Round(sz.Height / 2, 0)
            g.DrawString(W, InjiFONT, Brushes.Black, x, y)

            W = PageKiroku(15)
            W = Space(10 - Len(W)) + W
            sz = g.MeasureString(W, InjiFONT, 2000, SF)
            x = PLeft + 150 - Math.Round(sz.Width, 0)
            y = InjiTop - Math.Round(sz.Height / 2, 0)
            g.DrawString(W, InjiFONT, Brushes.Black, x, y)

            InjiTop = InjiTop + 10
        End If

        If Check軸組斜め方向.Checked = True Then
            W = "*"
            sz = g.MeasureString(W, InjiFONT, 2000, SF)                                             '文字列の長さ　sz.Width と高さ　sz.height を採る
            W = "Ｎ値計算書　斜め軸"
            x = PLeft + 40
            y = InjiTop - Math.Round(sz.Height / 2, 0)
            g.DrawString(W, InjiFONT, Brushes.Black, x, y)

            W = PageKiroku(16)
            W = Space(10 - Len(W)) + W
            sz = g.MeasureString(W, InjiFONT, 2000, SF)
            x = PLeft + 150 - Math.Round(sz.Width, 0)
            y = InjiTop - Math.Round(sz.Height / 2, 0)
            g.DrawString(W, InjiFONT, Brushes.Black, x, y)

            InjiTop = InjiTop + 10
        End If

        ' This row needs the N-value list box plus either the hardware table box or the hardware
        ' plan box, and it reads slot 17.
        If CheckＮ値一覧.Checked = True And (Check金物一覧表.Checked = True Or Check平面図金物.Checked = True) Then
            W = "*"
            sz = g.MeasureString(W, InjiFONT, 2000, SF)                                             '文字列の長さ　sz.Width と高さ　sz.height を採る
            W = "表三符号・Ｎ値一覧"
            x = PLeft + 40
            y = InjiTop - Math.Round(sz.Height / 2, 0)
            g.DrawString(W, InjiFONT, Brushes.Black, x, y)

            W = PageKiroku(17)
            W = Space(10 - Len(W)) + W
            sz = g.MeasureString(W, InjiFONT, 2000, SF)
            x = PLeft + 150 - Math.Round(sz.Width, 0)
            y = InjiTop - Math.Round(sz.Height / 2, 0)
            g.DrawString(W, InjiFONT, Brushes.Black, x, y)

            InjiTop = InjiTop + 10
        End If

        ' This is the last row. After it, InjiTop is left 10 mm below the final printed row and
        ' keeps that value when the method returns.
        If Check補足説明.Checked = True Then                                                         '補足説明
            W = "*"
            sz = g.MeasureString(W, InjiFONT, 2000, SF)                                             '文字列の長さ　sz.Width と高さ　sz.height を採る
            W = "接合部の仕様Ｎ値算定補足説明"
            x = PLeft + 40
            y = InjiTop - Math.Round(sz.Height / 2, 0)
            g.DrawString(W, InjiFONT, Brushes.Black, x, y)

            W = PageKiroku(18)
            W = Space(10 - Len(W)) + W
            sz = g.MeasureString(W, InjiFONT, 2000, SF)
            x = PLeft + 150 - Math.Round(sz.Width, 0)
            y = InjiTop - Math.Round(sz.Height / 2, 0)
            g.DrawString(W, InjiFONT, Brushes.Black, x, y)

            InjiTop = InjiTop + 10
        End If
        ' Only the 10 pt font is still live at this point, since each earlier font was disposed
        ' when the next size replaced it.
        InjiFONT.Dispose()
        SF.Dispose()
        ZM.Dispose()
        KF.Dispose()
    End Sub
End Class
