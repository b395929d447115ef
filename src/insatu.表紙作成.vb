' Draws one report cover page onto a Graphics surface in millimetres: a shadowed title box with
' centred title lines, a date header, applicant and date rows with underlines, and a lower block
' whose rows stack downward only for non-empty values. Title wording and which lines appear depend
' on shared numeric flags, and the text comes from the shared EhimeSyosiki and Komoku arrays.
' Before drawing, the method recomputes the shared PLeft and PTop margins from the printer
' offsets, and every position is measured from them. One Font object is disposed and recreated at
' each size change. Any runtime error jumps to a handler that draws a large grey error label on
' the same page.
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports System.Drawing.Font
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.FileIO

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every coordinate and size below, pen widths included, is in millimetres because PageUnit is
    ''' set on g before anything is drawn. PLeft, PTop and InjiTop are shared fields that this
    ''' method overwrites, so they keep their new values after it returns.
    ''' </summary>
    Private Sub 表紙作成(ByVal g As Graphics)

        ' The handler does not resume. Whatever was drawn before the error stays on the page, and
        ' the error label is drawn over it.
        On Error GoTo PrintError

        ' Pen
        Dim pn As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))

        ' フォントのサイズ
        Dim fs As Single
        ' fs holds the size for the next font. Every later change to it is followed by disposing
        ' the old font and creating a new one, so each font handle is released before it is
        ' replaced.
        fs = 20 ' 20ポイント
        ' フォント(フォントファミリ名, フォントサイズ, フォントスタイル)
        Dim fnt As New Font(InsatuFont, fs, FontStyle.Regular)

        ' StringFormatを作成
        Dim sf As New StringFormat()


        ' 文字列を描画するX座標,Y座標
        Dim LinX As Single
        Dim LinY As Single

        ' This rectangle is reused for the shadow, the box and the inner frame. Its integer fields
        ' receive PLeft and PTop sums.
        Dim rec As System.Drawing.Rectangle

        'テキストサイズを求める
        Dim strSize As SizeF
        Dim strPrn As String

        ' Only indices 1 to 4 are used, as x1, y1, x2, y2 for each underline.
        Dim point(4) As Single

        g.PageUnit = GraphicsUnit.Millimeter

        '印字原点のX軸オフセットを指定
        If PrOffsetX <= 5 Then
            ' The margin is chosen so that PLeft plus the offset equals 20 mm. For example, an
            ' offset of 3 gives PLeft 17 and an offset of 5 gives 15. Any offset above 5 falls
            ' back to a fixed 15.
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        '印字原点のY軸オフセットを指定
        If PrOffsetY <= 5 Then
            ' This uses the same rule with a 15 mm target. An offset of 4 gives PTop 11, and
            ' anything above 5 gives 10.
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If

        '2003/03/29
        If Check頁印刷中央下.Checked = True Then
            ' This runs after the offset choice, so the whole page shifts 4 mm left whichever
            ' branch set PLeft.
            PLeft = PLeft - 4
        End If

        '枠
        rec.X = PLeft + 31
        rec.Y = PTop + 24
        rec.Width = 119
        rec.Height = 36
        g.FillRectangle(Brushes.Black, rec)

        rec.X = PLeft + 30
        rec.Y = PTop + 23
        rec.Width = 119
        rec.Height = 36
        g.FillRectangle(Brushes.White, rec)

        ' The 0.3 mm outer border is drawn first. The 117 by 34 inner frame then sits inset 1 mm
        ' on each side with a 0.1 mm line.
        pn.Width = 0.3
        g.DrawRectangle(pn, rec)

        rec.X = PLeft + 31
        rec.Y = PTop + 24
        rec.Width = 117
        rec.Height = 34
        pn.Width = 0.1
        g.DrawRectangle(pn, rec)

        '日付
        fs = 8
        fnt.Dispose()
        fnt = New Font(InsatuFont, fs, FontStyle.Regular)
        strPrn = DATEprint
        ' Its size is measured but not used. The date is placed by its top-left corner 10 mm above
        ' PTop, outside the top margin.
        strSize = g.MeasureString(strPrn, fnt, 5000, sf)
        LinX = PLeft
        LinY = PTop - 10
        g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)

        fs = 10.5
        fnt.Dispose()
        fnt = New Font(InsatuFont, fs, FontStyle.Regular)
        strPrn = "2012年改訂版　木造住宅の耐震診断と補強方法"
        strSize = g.MeasureString(strPrn, fnt, 5000, sf)
        ' Text is centred across a 180 mm band starting at PLeft, and vertically on the PTop + 30
        ' line. For example, a 100 mm wide string gives LinX = PLeft + 40.
        LinX = PLeft + (180 - strSize.Width) / 2
        LinY = PTop + 30 - (strSize.Height / 2)
        g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)

        fs = 20
        fnt.Dispose()
        fnt = New Font(InsatuFont, fs, FontStyle.Regular)
        ' Report type 3 swaps in a different title at 14 pt. Otherwise TaiShindan 1 picks one 20
        ' pt title and any other value picks the second.
        If HokokusyoBango = 3 Then
            fs = 14
            fnt.Dispose()
            fnt = New Font(InsatuFont, fs, FontStyle.Regular)
            strPrn = "仙台市戸建木造住宅耐震診断支援事業"
        Else
            If TaiShindan = 1 Then
                strPrn = "木造住宅の耐震一般診断"
            Else
                strPrn = "木造住宅の耐震精密診断"
            End If
        End If

        strSize = g.MeasureString(strPrn, fnt, 5000, sf)
        LinX = PLeft + (180 - strSize.Width) / 2
        LinY = PTop + 40 - (strSize.Height / 2)
        g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)

        fs = 10.5
        fnt.Dispose()
        fnt = New Font(InsatuFont, fs, FontStyle.Regular)
        ' The reset means only report type 3 gets the diagnosis-type prefix. If TaiShindanKOHO is
        ' not 1, 2 or 3, the line may be empty and then draws nothing visible.
        strPrn = ""
        If HokokusyoBango = 3 Then
            If TaiShindan = 1 Then
                strPrn = "一般診断　"
            Else
                strPrn = "精密診断　"
            End If
        End If

        If TaiShindanKOHO = 1 Then
            strPrn = strPrn & "在 来 軸 組 構 法"
        ElseIf TaiShindanKOHO = 2 Then
            strPrn = strPrn & "伝 統 的 構 法"
        ElseIf TaiShindanKOHO = 3 Then
            strPrn = strPrn & "枠 組 壁 工 法"
        End If

        strSize = g.MeasureString(strPrn, fnt, 5000, sf)
        LinX = PLeft + (180 - strSize.Width) / 2
        LinY = PTop + 46 - (strSize.Height / 2)
        g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)

        '   Verの印字
        strPrn = "耐震Ｃｈｅｃｋ５　" & VERSION
        strSize = g.MeasureString(strPrn, fnt, 5000, sf)
        LinX = PLeft + (180 - strSize.Width) / 2
        LinY = PTop + 52 - (strSize.Height / 2)
        g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)

        ' A value of 0 skips the stage label entirely. Values 1 to 5 each pick one label.
        If SindanNaiyoChk = 0 Then
            GoTo PrINT
        ElseIf SindanNaiyoChk = 1 Then
            strPrn = "改 修 補 強 前"
        ElseIf SindanNaiyoChk = 2 Then
            strPrn = "改 修 補 強 後"
        ElseIf SindanNaiyoChk = 3 Then
            strPrn = "耐 震 診 断 時"
        ElseIf SindanNaiyoChk = 4 Then
            strPrn = "改 修 耐 震 診 断 時"
        ElseIf SindanNaiyoChk = 5 Then
            strPrn = "改 修 工 事 完 了 時"
        End If

        ' The stage label is 14 pt and centred at PTop + 67, below the box, which ends at PTop +
        ' 59.
        fs = 14
        fnt.Dispose()
        fnt = New Font(InsatuFont, fs, FontStyle.Regular)
        strSize = g.MeasureString(strPrn, fnt, 5000, sf)
        LinX = PLeft + (180 - strSize.Width) / 2
        LinY = PTop + 67 - (strSize.Height / 2)
        g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)

' Both the skip path and the stage-label path continue here, so the sections below are always
' drawn.
PrINT:
        '申込者
        fs = 10.5
        fnt.Dispose()
        fnt = New Font(InsatuFont, fs, FontStyle.Regular)
        strPrn = "診断申込者"
        strSize = g.MeasureString(strPrn, fnt, 5000, sf)
        LinX = PLeft + 40
        LinY = PTop + 90 - (strSize.Height / 2)
        g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)

        fs = 12
        fnt.Dispose()
        fnt = New Font(InsatuFont, fs, FontStyle.Regular)

        ' Names shorter than 13 characters are placed at PLeft + 65, with the honorific in its own
        ' column at PLeft + 125. Longer names get the honorific appended after a full-width space
        ' instead. For example, a 5-character name takes the first branch and a 13-character name
        ' takes the second.
        If Len(EhimeSyosiki(3)) < 13 Then
            strPrn = EhimeSyosiki(3)
            strSize = g.MeasureString(strPrn, fnt, 5000, sf)
            LinX = PLeft + 65
            LinY = PTop + 90 - (strSize.Height / 2)
            g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)

            strPrn = "様"
            strSize = g.MeasureString(strPrn, fnt, 5000, sf)
            LinX = PLeft + 125
            LinY = PTop + 90 - (strSize.Height / 2)
            g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)
        Else
            strPrn = EhimeSyosiki(3) & "　様"
            strSize = g.MeasureString(strPrn, fnt, 5000, sf)
            LinX = PLeft + 65
            LinY = PTop + 90 - (strSize.Height / 2)
            g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)
        End If

        pn.Width = 0.1

        ' Each underline runs from PLeft + 35 to PLeft + 145, 4 mm below its row's centre line.
        point(1) = PLeft + 35
        point(2) = PTop + 94
        point(3) = PLeft + 145
        point(4) = PTop + 94

        g.DrawLine(pn, point(1), point(2), point(3), point(4))

        '報告日
        fs = 10.5
        fnt.Dispose()
        fnt = New Font(InsatuFont, fs, FontStyle.Regular)
        strPrn = "報告年月日"
        strSize = g.MeasureString(strPrn, fnt, 5000, sf)
        LinX = PLeft + 40
        LinY = PTop + 100 - (strSize.Height / 2)
        g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)

        ' The date fields sit at fixed columns 65, 79.5, 98.5 and 117.5, with the literal unit
        ' characters at 87, 106 and 125. Widths are measured but never used, so a value's length
        ' does not move the columns.
        strPrn = EhimeSyosiki(73)
        strSize = g.MeasureString(strPrn, fnt, 5000, sf)
        LinX = PLeft + 65
        LinY = PTop + 100 - (strSize.Height / 2)
        g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)

        strPrn = EhimeSyosiki(34)
        strSize = g.MeasureString(strPrn, fnt, 5000, sf)
        LinX = PLeft + 79.5
        LinY = PTop + 100 - (strSize.Height / 2)
        g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)

        strPrn = "年"
        strSize = g.MeasureString(strPrn, fnt, 5000, sf)
        LinX = PLeft + 87
        LinY = PTop + 100 - (strSize.Height / 2)
        g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)

        strPrn = EhimeSyosiki(35)
        strSize = g.MeasureString(strPrn, fnt, 5000, sf)
        LinX = PLeft + 98.5
        LinY = PTop + 100 - (strSize.Height / 2)
        g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)

        strPrn = "月"
        strSize = g.MeasureString(strPrn, fnt, 5000, sf)
        LinX = PLeft + 106
        LinY = PTop + 100 - (strSize.Height / 2)
        g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)

        strPrn = EhimeSyosiki(36)
        strSize = g.MeasureString(strPrn, fnt, 5000, sf)
        LinX = PLeft + 117.5
        LinY = PTop + 100 - (strSize.Height / 2)
        g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)

        strPrn = "日"
        strSize = g.MeasureString(strPrn, fnt, 5000, sf)
        LinX = PLeft + 125
        LinY = PTop + 100 - (strSize.Height / 2)
        g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)

        point(1) = PLeft + 35
        point(2) = PTop + 104
        point(3) = PLeft + 145
        point(4) = PTop + 104

        g.DrawLine(pn, point(1), point(2), point(3), point(4))

        '調査日
        strPrn = "調査年月日"
        strSize = g.MeasureString(strPrn, fnt, 5000, sf)
        LinX = PLeft + 40
        LinY = PTop + 110 - (strSize.Height / 2)
        g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)

        strPrn = EhimeSyosiki(72)
        strSize = g.MeasureString(strPrn, fnt, 5000, sf)
        LinX = PLeft + 65
        LinY = PTop + 110 - (strSize.Height / 2)
        g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)

        strPrn = EhimeSyosiki(0)
        strSize = g.MeasureString(strPrn, fnt, 5000, sf)
        LinX = PLeft + 79.5
        LinY = PTop + 110 - (strSize.Height / 2)
        g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)

        strPrn = "年"
        strSize = g.MeasureString(strPrn, fnt, 5000, sf)
        LinX = PLeft + 87
        LinY = PTop + 110 - (strSize.Height / 2)
        g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)

        strPrn = EhimeSyosiki(1)
        strSize = g.MeasureString(strPrn, fnt, 5000, sf)
        LinX = PLeft + 98.5
        LinY = PTop + 110 - (strSize.Height / 2)
        g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)

        strPrn = "月"
        strSize = g.MeasureString(strPrn, fnt, 5000, sf)
        LinX = PLeft + 106
        LinY = PTop + 110 - (strSize.Height / 2)
        g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)

        strPrn = EhimeSyosiki(2)
        strSize = g.MeasureString(strPrn, fnt, 5000, sf)
        LinX = PLeft + 117.5
        LinY = PTop + 110 - (strSize.Height / 2)
        g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)

        strPrn = "日"
        strSize = g.MeasureString(strPrn, fnt, 5000, sf)
        LinX = PLeft + 125
        LinY = PTop + 110 - (strSize.Height / 2)
        g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)

        point(1) = PLeft + 35
        point(2) = PTop + 114
        point(3) = PLeft + 145
        point(4) = PTop + 114

        g.DrawLine(pn, point(1), point(2), point(3), point(4))

        '事務所印刷
        fs = 10.5
        fnt.Dispose()
        fnt = New Font(InsatuFont, fs, FontStyle.Regular)
        ' Rows are placed at PTop + InjiTop, so InjiTop holds only the offset below PTop. For
        ' example, PTop 10 puts the first present row at 10 + (194 + 6) = 210 mm.
        InjiTop = 194
        ' Each present field advances the row by 6 mm before drawing. For example, if only
        ' Komoku(1) is filled, its row lands at PTop + 200. Missing fields leave no gap.
        If Komoku(1) <> "" Then '郵便番号
            InjiTop = InjiTop + 6
            strPrn = "郵便番号"
            strSize = g.MeasureString(strPrn, fnt, 1000, sf)
            LinX = PLeft + 50
            LinY = PTop + InjiTop
            g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)

            strPrn = Komoku(1)
            strSize = g.MeasureString(strPrn, fnt, 1000, sf)
            LinX = PLeft + 75
            LinY = PTop + InjiTop
            g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)
        End If
        If Komoku(2) <> "" Then
            InjiTop = InjiTop + 6
            strPrn = "住　　所"
            strSize = g.MeasureString(strPrn, fnt, 1000, sf)
            LinX = PLeft + 50
            LinY = PTop + InjiTop
            g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)

            strPrn = Komoku(2)
            strSize = g.MeasureString(strPrn, fnt, 1000, sf)
            LinX = PLeft + 75
            LinY = PTop + InjiTop
            g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)
            ' The second line is drawn only when its parent line is present, and it advances the
            ' row by just 4 mm. So postal code, address and this line land at 200, 206 and 210
            ' below PTop.
            If Komoku(10) <> "" Then
                InjiTop = InjiTop + 4
                strPrn = Komoku(10)
                strSize = g.MeasureString(strPrn, fnt, 1000, sf)
                LinX = PLeft + 75
                LinY = PTop + InjiTop
                g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)
            End If
        End If

        If Komoku(6) <> "" Then '事務所
            InjiTop = InjiTop + 6
            strPrn = "事務所登録"
            strSize = g.MeasureString(strPrn, fnt, 1000, sf)
            LinX = PLeft + 50
            LinY = PTop + InjiTop
            g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)

            strPrn = Komoku(6)
            strSize = g.MeasureString(strPrn, fnt, 1000, sf)
            LinX = PLeft + 75
            LinY = PTop + InjiTop
            g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)
        End If

        If Komoku(3) <> "" Then '事務所
            InjiTop = InjiTop + 6
            strPrn = "事務所名"
            strSize = g.MeasureString(strPrn, fnt, 1000, sf)
            LinX = PLeft + 50
            LinY = PTop + InjiTop
            g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)

            strPrn = Komoku(3)
            strSize = g.MeasureString(strPrn, fnt, 1000, sf)
            LinX = PLeft + 75
            LinY = PTop + InjiTop
            g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)

            ' This follows the same continuation rule as the address second line: 4 mm below, and
            ' only when Komoku(3) is present.
            If Komoku(11) <> "" Then
                InjiTop = InjiTop + 4
                strPrn = Komoku(11)
                strSize = g.MeasureString(strPrn, fnt, 1000, sf)
                LinX = PLeft + 75
                LinY = PTop + InjiTop
                g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)
            End If
        End If

        If Komoku(7) <> "" Then '資格
            InjiTop = InjiTop + 6
            strPrn = "資　　格"
            strSize = g.MeasureString(strPrn, fnt, 1000, sf)
            LinX = PLeft + 50
            LinY = PTop + InjiTop
            g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)

            strPrn = Komoku(7)
            strSize = g.MeasureString(strPrn, fnt, 1000, sf)
            LinX = PLeft + 75
            LinY = PTop + InjiTop
            g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)
        End If

        If Komoku(4) <> "" Then '氏名
            InjiTop = InjiTop + 6
            strPrn = "氏　　名"
            strSize = g.MeasureString(strPrn, fnt, 1000, sf)
            LinX = PLeft + 50
            LinY = PTop + InjiTop
            g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)

            strPrn = Komoku(4)
            strSize = g.MeasureString(strPrn, fnt, 1000, sf)
            LinX = PLeft + 75
            LinY = PTop + InjiTop
            g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)
        End If

        If Komoku(5) <> "" Then '電話番号
            InjiTop = InjiTop + 6
            strPrn = "電話番号"
            strSize = g.MeasureString(strPrn, fnt, 1000, sf)
            LinX = PLeft + 50
            LinY = PTop + InjiTop
            g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)

            strPrn = Komoku(5)
            strSize = g.MeasureString(strPrn, fnt, 1000, sf)
            LinX = PLeft + 75
            LinY = PTop + InjiTop
            g.DrawString(strPrn, fnt, Brushes.Black, LinX, LinY)
        End If

        ' The normal path releases its resources here and exits so that the error handler below
        ' does not run.
        fnt.Dispose()
        pn.Dispose()
        sf.Dispose()
        Exit Sub

' The error label is centred on a fixed 105 mm horizontal position and ignores PLeft. For example,
' a 100 mm wide label starts at 55. Vertically it is centred on PTop + 140.
PrintError:
        fs = 72
        ' The Nothing checks allow for an error that happens before these objects exist.
        If fnt IsNot Nothing Then fnt.Dispose()
        fnt = New Font("ＭＳ ゴシック", fs, FontStyle.Bold)
        strPrn = "Print Error"
        strSize = g.MeasureString(strPrn, fnt, 5000, sf)
        LinX = (105) - (strSize.Width / 2)
        LinY = PTop + 140 - (strSize.Height / 2)
        g.DrawString(strPrn, fnt, Brushes.Silver, LinX, LinY)
        fnt.Dispose()
        If pn IsNot Nothing Then pn.Dispose()
        If sf IsNot Nothing Then sf.Dispose()

    End Sub
End Class
