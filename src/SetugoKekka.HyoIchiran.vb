' Draws a joint-result table for one floor into a new bitmap that becomes PictureBox1.Image. The
' image has legend lines at the top, a grid with one 40-by-34-pixel cell per axis intersection,
' and a reference table of KanaITIRAN rows at the bottom. KaiHyoji picks the data set: the arrays
' ending in 1 for 0, and those ending in 2 for 1. Kaidate and Check接合 change the legends and which
' cells are marked, and each HDhyojiChk flag turns on one N-value band that earns a cross. Cell
' fills, frames and crosses are painted first, then grid lines and text are drawn over them on the
' same kY coordinates, so the two layers line up. SetugoKekka values are rewritten in place,
' truncated to two decimals, and axis names may be resolved through JikumeiHenko using the shared
' JikumeiHoko, JikumeiSuji and JikuNameHen fields.
Partial Public Class SetugoKekka
    Inherits System.Windows.Forms.Form

    '表1一覧作成
    Private Sub HyoIchiran()

        Dim myBitmap As Bitmap
        Dim fnt As Font
        Dim g As Graphics
        Dim kY As Object
        Dim oldY As Object
        Dim i, h, j As Integer
        Dim brs As SolidBrush
        Dim myPen As Pen
        Dim mzx, mzy As Single
        Dim SF1 As StringFormat
        Dim fontsizeF1 As SizeF
        Dim HyoName As String = ""
        Dim HyoCell As String = ""
        Dim tempcell As String = ""
        Dim rct As Rectangle

        ' A failing statement, such as an index beyond an array's bounds, is skipped and drawing
        ' carries on, so the result can be a partly drawn image rather than an exception.
        On Error Resume Next

        ' ブラシとペンを作成 
        myPen = New Pen(ColorTranslator.FromOle(RGB(55, 208, 255)))
        ' The pink brush fills through-pillar cells, and the light-blue pen is never drawn with
        ' before it is replaced by per-cell pens.
        brs = New SolidBrush(ColorTranslator.FromOle(RGB(255, 208, 255)))

        ' A fixed-width font is used only for the legend lines; the table text is drawn later with
        ' a proportional font.
        fnt = New Font("ＭＳ ゴシック", 9, FontStyle.Regular)

        SF1 = New StringFormat

        ' Returning here, before the bitmap is replaced, leaves the previous image shown when the
        ' box is too small to draw into.
        If PictureBox1.Width < 10 Then Exit Sub

        If PictureBox1.Height < 10 Then Exit Sub

        'ビットマップ作成
        myBitmap = New Bitmap(PictureBox1.Width, PictureBox1.Height)
        ' The old image is disposed before the new bitmap takes its place, so each redraw does not
        ' leave the previous bitmap undisposed.
        If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
        PictureBox1.Image = myBitmap

        'コンテキストを取得
        g = Graphics.FromImage(PictureBox1.Image)
        ' Grid-fitted anti-aliasing keeps the 9-point text legible at small size.
        g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit

        ' kY is the running vertical position, and every block below is placed relative to it.
        kY = 7 'Starting Y value.
        'Print out the headings.
        If KaiHyoji = 0 Then
            ' A non-zero Kaidate adds the legend marks for the second-floor correction and for red
            ' hold-down marks.
            If Kaidate = 0 Then
                HyoName = "１階柱　　　上段：表三の符号　　下段：柱Ｎ値　　　×：ホールダウン金物"
            Else
                HyoName = "１階柱　　　上段：表三の符号　　下段：柱Ｎ値　　　 *：２階からの補正　　　×：ホールダウン金物（赤：１階柱無２階ＨＤ有）"
            End If

            fontsizeF1 = g.MeasureString(HyoName, fnt, 10000, SF1)

            mzx = 17 'X position.
            mzy = kY 'Y position.
            g.DrawString(HyoName, fnt, Brushes.Black, mzx, mzy)

            ' The flags record whether any CadData row has code 9, which shows the double-frame
            ' legend, or code 8, which shows the pink legend.
            Dim TD, BD As Integer
            TD = 0
            BD = 0
            For j = 1 To LineCount
                If CadData(j, 0) = 9 Then
                    TD = 1
                ElseIf CadData(j, 0) = 8 Then
                    BD = 1
                End If
            Next j
            ' With both codes present, Kaidate 0 shows only the double-frame legend and Kaidate 1
            ' shows both.
            If (TD = 1 And BD = 1) Then
                If Kaidate = 0 Then
                    HyoName = "　　　　　　出隅柱：２重枠"
                ElseIf Kaidate = 1 Then
                    HyoName = "　　　　　　通し柱：ピンク色　　出隅柱：２重枠"
                End If
            ElseIf (TD = 1 And BD = 0) Then
                HyoName = "　　　　　　出隅柱：２重枠"
            ElseIf (TD = 0 And BD = 1) Then
                HyoName = "　　　　　　通し柱：ピンク色"
            Else
                ' Jumping past the second legend line also skips its 14-pixel advance, so the next
                ' block follows the heading directly.
                GoTo FirstLineSkip
            End If
            kY = kY + 14

            fontsizeF1 = g.MeasureString(HyoName, fnt, 10000, SF1)

            mzx = 17 'X position.
            mzy = kY 'Y position.
            g.DrawString(HyoName, fnt, Brushes.Black, mzx, mzy)
        ElseIf KaiHyoji = 1 Then
            ' The second-floor heading has no Kaidate variants.
            HyoName = "２階柱　　　上段：表三の符号　　下段：柱Ｎ値　　　×：ホールダウン金物"

            fontsizeF1 = g.MeasureString(HyoName, fnt, 10000, SF1)

            mzx = 17 'X position.
            mzy = kY 'Y position.
            g.DrawString(HyoName, fnt, Brushes.Black, mzx, mzy)

            Dim TD, BD As Integer
            TD = 0
            BD = 0
            For j = 1 To LineCount
                If CadData(j, 0) = 9 Then
                    TD = 1
                ElseIf CadData(j, 0) = 8 Then
                    BD = 1
                End If
            Next j
            ' For the second floor, both codes present always show both legends, regardless of
            ' Kaidate.
            If (TD = 1 And BD = 1) Then
                HyoName = "　　　　　　通し柱：ピンク色　　出隅柱：２重枠"
            ElseIf (TD = 1 And BD = 0) Then
                HyoName = "　　　　　　出隅柱：２重枠"
            ElseIf (TD = 0 And BD = 1) Then
                HyoName = "　　　　　　通し柱：ピンク色"
            Else
                GoTo FirstLineSkip
            End If
            kY = kY + 14

            fontsizeF1 = g.MeasureString(HyoName, fnt, 10000, SF1)

            mzx = 17 'X position.
            mzy = kY 'Y position.
            g.DrawString(HyoName, fnt, Brushes.Black, mzx, mzy)
        End If
FirstLineSkip:

        ' The joint-specification legend adds one more 14-pixel line only when that check box is
        ' on.
        If Check接合.Checked Then
            kY = kY + 14
            HyoName = "　　　　　　Ⅱ・Ⅲ・Ⅳ：接合部仕様　　　●：接合部仕様不明"
            fontsizeF1 = g.MeasureString(HyoName, fnt, 10000, SF1)

            mzx = 17 'X position.
            mzy = kY 'Y position.
            g.DrawString(HyoName, fnt, Brushes.Black, mzx, mzy)

        End If


        ' kY becomes the table origin here, and the first cell row starts 20 pixels below it.
        kY = kY + 20 'Starting Y value.
        '出断面
        If Kaidate = 1 Then
            ' Here i is the column and h is the row, the reverse of the text loops below. For
            ' example, with kY = 50, cell (3, 2) fills x 130–170 and y 104–138.
            For i = 1 To 50
                For h = 1 To 50
                    tempcell = ""
                    ' Val returns a Double, and comparing it with Nothing tests for 0, so only
                    ' text that reads as zero, such as a non-numeric mark, is copied into tempcell
                    ' for the comparison.
                    If (Val(ToshiHasira(i, h))) = Nothing Then
                        tempcell = ToshiHasira(i, h)
                    End If
                    If tempcell = "有" Then
                        rct.X = 50 + (i - 1) * 40
                        rct.Y = kY + 20 + (h - 1) * 34
                        rct.Width = 40
                        rct.Height = 34
                        g.FillRectangle(brs, rct)
                    End If
                Next h
            Next i
        End If


        ' The blue double frame is an inner rectangle inset 4 pixels on the left, 3 on the right
        ' and 2 at top and bottom. For cell (1, 1) it runs from x 54 to 87 and from kY+22 to
        ' kY+52.
        If KaiHyoji = 0 Then
            For i = 1 To 50
                For h = 1 To 50
                    tempcell = ""
                    If (Val(SumiHashira1(i, h))) = Nothing Then
                        tempcell = SumiHashira1(i, h)
                    End If
                    If tempcell = "有" Then
                        ' Each pen is created for a single frame and disposed right after its four
                        ' lines.
                        myPen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 255)))
                        g.DrawLine(myPen, 50 + 4 + (i - 1) * 40, kY + 22 + (h - 1) * 34, 47 + i * 40, kY + 22 + (h - 1) * 34)
                        g.DrawLine(myPen, 50 + 4 + (i - 1) * 40, kY + 18 + h * 34, 47 + i * 40, kY + 18 + h * 34)
                        g.DrawLine(myPen, 50 + 4 + (i - 1) * 40, kY + 22 + (h - 1) * 34, 50 + 4 + (i - 1) * 40, kY + 18 + h * 34)
                        g.DrawLine(myPen, 47 + i * 40, kY + 22 + (h - 1) * 34, 47 + i * 40, kY + 18 + h * 34)
                        myPen.Dispose()
                    End If
                Next h
            Next i

        ElseIf KaiHyoji = 1 Then
            For i = 1 To 50
                For h = 1 To 50
                    tempcell = ""
                    If (Val(SumiHashira2(i, h))) = Nothing Then
                        tempcell = SumiHashira2(i, h)
                    End If
                    If tempcell = "有" Then
                        myPen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 255)))
                        g.DrawLine(myPen, 50 + 4 + (i - 1) * 40, kY + 22 + (h - 1) * 34, 47 + i * 40, kY + 22 + (h - 1) * 34)
                        g.DrawLine(myPen, 50 + 4 + (i - 1) * 40, kY + 18 + h * 34, 47 + i * 40, kY + 18 + h * 34)
                        g.DrawLine(myPen, 50 + 4 + (i - 1) * 40, kY + 22 + (h - 1) * 34, 50 + 4 + (i - 1) * 40, kY + 18 + h * 34)
                        g.DrawLine(myPen, 47 + i * 40, kY + 22 + (h - 1) * 34, 47 + i * 40, kY + 18 + h * 34)
                        myPen.Dispose()

                    End If
                Next h
            Next i
        End If
        ' Truncation always rounds toward zero, so 2.789 becomes 278.9, then 278, then 2.78. The
        ' band tests and the value row both use the truncated figure.
        If KaiHyoji = 0 Then
            For i = 1 To 50
                For h = 1 To 50
                    ' Indexes are offset by one because row 1 and column 1 hold the axis names
                    ' that are read later for the headers.
                    SetugoKekka1(i + 1, h + 1) = Fix(CDec(Val(SetugoKekka1(i + 1, h + 1))) * 100) / 100 '２はShinDataの読み込み行数
                    SetugoKekka2(i + 1, h + 1) = Fix(CDec(Val(SetugoKekka2(i + 1, h + 1))) * 100) / 100 '２はShinDataの読み込み行数
                Next h
            Next i

            For i = 1 To 50
                For h = 1 To 50
                    ' With joint specifications shown, only cells whose code is "1" can get a
                    ' cross; all other codes skip straight to the next cell.
                    If Check接合.Checked Then
                        If SetugoSiyo1(i + 1, h + 1) = "1" Then
                        Else
                            GoTo SetugoSiyo1Jump
                        End If
                    End If
                    ' And binds tighter than Or, so each branch means that either value lies in
                    ' that band and the band's flag is on. The first matching branch wins.
                    ' Example: flag 5 is off and flag 1 is on, with values 6.0 and 2.0; only 2.0
                    ' falls in band (1.8, 2.8], so the cell is crossed.
                    If (HDhyojiChk(5) = 1) And (Val(SetugoKekka1(i + 1, h + 1)) > 5.6 Or Val(SetugoKekka2(i + 1, h + 1)) > 5.6) Then
                        '三にnだけ　201902
                        'HD表示　六十五　NG枠
                    ElseIf (HDhyojiChk(4) = 1) And (Val(SetugoKekka1(i + 1, h + 1)) > 4.7 And Val(SetugoKekka1(i + 1, h + 1)) <= 5.6 Or Val(SetugoKekka2(i + 1, h + 1)) > 4.7 And Val(SetugoKekka2(i + 1, h + 1)) <= 5.6) Then
                        'HD表示五十七　NG枠
                    ElseIf (HDhyojiChk(3) = 1) And (Val(SetugoKekka1(i + 1, h + 1)) > 3.7 And Val(SetugoKekka1(i + 1, h + 1)) <= 4.7 Or Val(SetugoKekka2(i + 1, h + 1)) > 3.7 And Val(SetugoKekka2(i + 1, h + 1)) <= 4.7) Then
                        'HD表示五十三　NG枠
                    ElseIf (HDhyojiChk(2) = 1) And (Val(SetugoKekka1(i + 1, h + 1)) > 2.8 And Val(SetugoKekka1(i + 1, h + 1)) <= 3.7 Or Val(SetugoKekka2(i + 1, h + 1)) > 2.8 And Val(SetugoKekka2(i + 1, h + 1)) <= 3.7) Then
                        'HD表示三十九　NG枠
                    ElseIf (HDhyojiChk(1) = 1) And (Val(SetugoKekka1(i + 1, h + 1)) > 1.8 And Val(SetugoKekka1(i + 1, h + 1)) <= 2.8 Or Val(SetugoKekka2(i + 1, h + 1)) > 1.8 And Val(SetugoKekka2(i + 1, h + 1)) <= 2.8) Then
                        'HD表示三十四　NG枠
                    ElseIf (HDhyojiChk(0) = 1) And (Val(SetugoKekka1(i + 1, h + 1)) > 1.6 And Val(SetugoKekka1(i + 1, h + 1)) <= 1.8 Or Val(SetugoKekka2(i + 1, h + 1)) > 1.6 And Val(SetugoKekka2(i + 1, h + 1)) <= 1.8) Then
                        'HD表示三十一　NG枠
                    Else
                        '通常
                        GoTo SetugoSiyo1Jump
                    End If

                    ' A cross is red when the cell has no first-floor symbol, which matches the
                    ' legend for hold-downs that exist only from the second floor.
                    If (Hyo3Kekka1(i + 1, h + 1)) = "" Then
                        myPen = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                    Else
                        myPen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
                    End If
                    ' The two diagonals span the full cell, corner to corner, at the same
                    ' coordinates as the pink fill.
                    g.DrawLine(myPen, 50 + (i - 1) * 40, kY + 20 + (h - 1) * 34, 50 + i * 40, kY + 20 + h * 34)
                    g.DrawLine(myPen, 50 + (i - 1) * 40, kY + 20 + h * 34, 50 + i * 40, kY + 20 + (h - 1) * 34)
                    myPen.Dispose()

SetugoSiyo1Jump:
                Next h
            Next i
        ElseIf KaiHyoji = 1 Then
            ' For the second floor, only the second-floor results are truncated and tested.
            For i = 1 To 50
                For h = 1 To 50
                    SetugoKekka2(i + 1, h + 1) = Fix(CDec(Val(SetugoKekka2(i + 1, h + 1))) * 100) / 100 '２はShinDataの読み込み行数
                Next h
            Next i

            For i = 1 To 50
                For h = 1 To 50
                    If Check接合.Checked Then
                        If SetugoSiyo2(i + 1, h + 1) = "1" Then
                        Else
                            GoTo SetugoSiyo2Jump1
                        End If
                    End If
                    ' These are the same bands as the first floor, but only one value is checked,
                    ' so there is no Or.
                    If (HDhyojiChk(5) = 1) And (Val(SetugoKekka2(i + 1, h + 1)) > 5.6) Then
                        'HD表示　六十五　NG枠
                    ElseIf (HDhyojiChk(4) = 1) And (Val(SetugoKekka2(i + 1, h + 1)) > 4.7 And Val(SetugoKekka2(i + 1, h + 1)) <= 5.6) Then
                        'HD表示五十七　NG枠
                    ElseIf (HDhyojiChk(3) = 1) And (Val(SetugoKekka2(i + 1, h + 1)) > 3.7 And Val(SetugoKekka2(i + 1, h + 1)) <= 4.7) Then
                        'HD表示五十三　NG枠
                    ElseIf (HDhyojiChk(2) = 1) And (Val(SetugoKekka2(i + 1, h + 1)) > 2.8 And Val(SetugoKekka2(i + 1, h + 1)) <= 3.7) Then
                        'HD表示三十九　NG枠
                    ElseIf (HDhyojiChk(1) = 1) And (Val(SetugoKekka2(i + 1, h + 1)) > 1.8 And Val(SetugoKekka2(i + 1, h + 1)) <= 2.8) Then
                        'HD表示三十四　NG枠
                    ElseIf (HDhyojiChk(0) = 1) And (Val(SetugoKekka2(i + 1, h + 1)) > 1.6 And Val(SetugoKekka2(i + 1, h + 1)) <= 1.8) Then
                        'HD表示三十一　NG枠
                    Else
                        GoTo SetugoSiyo2Jump1
                    End If

                    ' Second-floor crosses are always black.
                    myPen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
                    g.DrawLine(myPen, 50 + (i - 1) * 40, kY + 20 + (h - 1) * 34, 50 + i * 40, kY + 20 + h * 34)
                    g.DrawLine(myPen, 50 + (i - 1) * 40, kY + 20 + h * 34, 50 + i * 40, kY + 20 + (h - 1) * 34)
                    myPen.Dispose()

SetugoSiyo2Jump1:

                Next h
            Next i
        Else
            'エラー
        End If


        ' The proportional font replaces the legend font for every piece of table text that
        ' follows.
        fnt = New Font("ＭＳ Ｐゴシック", 9, FontStyle.Regular)

        ' 1列目の横桁を描く
        oldY = kY 'Starting Y value.

        ' The table has HyoList1Count+1 columns of 40 pixels, and the first column, x 10–50, holds
        ' the row names.
        g.DrawLine(Pens.Black, 10, kY, 10 + (HyoList1Count + 1) * 40, kY)
        kY = kY + 10

        'タイトル行一覧用
        If HyoList1Count <> 0 Then
            For i = 1 To HyoList1Count

                ' A column name comes from the custom axis names in SinData, the raw header, or a
                ' form selected by XJikumei: 0 is raw, 3 drops the first character, and any other
                ' value goes through JikumeiHenko.
                If My.Forms.maincad.任意軸名ToolStripMenuItem.Checked Then
                    If Val(Mid(SetugoKekka1(i + 1, 1), 2)) > 0 Then
                        HyoName = ""
                        For h = 1 To SinCount
                            ' The last SinData row of kind 1 whose index matches the number after
                            ' the first character wins, and the name stays empty if none match.
                            If SinData(h, 0) = 1 And SinData(h, 9) = Val(Mid(SetugoKekka1(i + 1, 1), 2)) Then
                                HyoName = SinData(h, 18)
                            End If
                        Next h
                    Else
                        HyoName = ""
                    End If
                ElseIf My.Forms.maincad.デフォルトToolStripMenuItem.Checked Then
                    HyoName = (SetugoKekka1(i + 1, 1))
                Else
                    If XJikumei = 0 Then
                        HyoName = (SetugoKekka1(i + 1, 1))
                    ElseIf XJikumei = 3 Then
                        If SetugoKekka1(i + 1, 1) = "" Then
                            HyoName = ""
                        Else
                            HyoName = Mid(SetugoKekka1(i + 1, 1), 2)
                        End If
                    Else
                        If SetugoKekka1(i + 1, 1) = "" Then
                            HyoName = ""
                        Else
                            ' JikumeiHenko takes its input from these shared fields and returns
                            ' its result in JikuNameHen, so they must be set before the call.
                            JikumeiHoko = 1
                            JikumeiSuji = Val(Mid(SetugoKekka1(i + 1, 1), 2))
                            JikumeiHenko()
                            HyoName = JikuNameHen
                        End If
                    End If
                End If
                fontsizeF1 = g.MeasureString(HyoName, fnt, 1000, SF1)

                ' Text is centred on 30 + i*40, the middle of column i. For example, with i = 1
                ' and width 20, x = 90 − 30 = 60, so the text spans 60–80 around the centre 70.
                mzx = 10 + (i + 1) * 40 - Int((fontsizeF1.Width + 40) / 2)
                mzy = kY - Int(fontsizeF1.Height / 2)
                g.DrawString(HyoName, fnt, Brushes.Black, mzx, mzy)


            Next i
        Else
        End If

        ' Each row advances 10 + 10 + 14 = 34 pixels, and its first line lands at the origin + 20,
        ' so the text rows sit exactly on the cells filled and marked earlier.
        For i = 1 To HyoList2Count
            kY = kY + 10 '行幅を広げる

            g.DrawLine(Pens.Black, 10, kY, 10 + (HyoList1Count + 1) * 40, kY)
            kY = kY + 10
            ' Row names follow the same rules as column names, but use SinData kind 2, YJikumei
            ' and JikumeiHoko 2.
            If My.Forms.maincad.任意軸名ToolStripMenuItem.Checked Then
                If Val(Mid(SetugoKekka1(1, i + 1), 2)) > 0 Then
                    HyoName = ""
                    For h = 1 To SinCount
                        If SinData(h, 0) = 2 And SinData(h, 9) = Val(Mid(SetugoKekka1(1, i + 1), 2)) Then
                            HyoName = SinData(h, 18)
                        End If
                    Next h
                Else
                    HyoName = ""
                End If
            ElseIf My.Forms.maincad.デフォルトToolStripMenuItem.Checked Then
                HyoName = (SetugoKekka1(1, i + 1))
            Else
                If YJikumei = 0 Then
                    HyoName = (SetugoKekka1(1, i + 1))
                ElseIf YJikumei = 3 Then
                    If SetugoKekka1(1, i + 1) = "" Then
                        HyoName = ""
                    Else
                        HyoName = Mid(SetugoKekka1(1, i + 1), 2)
                    End If
                Else
                    If SetugoKekka1(1, i + 1) = "" Then
                        HyoName = ""
                    Else
                        JikumeiHoko = 2
                        JikumeiSuji = Val(Mid(SetugoKekka1(1, i + 1), 2))
                        JikumeiHenko()
                        HyoName = JikuNameHen
                    End If
                End If
            End If

            fontsizeF1 = g.MeasureString(HyoName, fnt, 1000, SF1)

            ' The row name is centred near x 32 in the first column and placed 5 pixels below the
            ' symbol line, between the two text lines of the row.
            mzx = 52 - Int((fontsizeF1.Width + 40) / 2) 'X position.
            mzy = kY + 5 - Int(fontsizeF1.Height / 2) 'Y position.
            g.DrawString(HyoName, fnt, Brushes.Black, mzx, mzy)

            'ここまでがタイトル行一覧用

            If HyoList1Count <> 0 Then
                For h = 1 To HyoList1Count
                    ' With joint specifications on, code "1" shows the table-three symbol, codes
                    ' 2–4 show Roman numerals, 5 shows the unknown mark, and any other code leaves
                    ' the cell blank.
                    If KaiHyoji = 0 Then
                        If Check接合.Checked Then
                            If SetugoSiyo1(h + 1, i + 1) = "1" Then
                                HyoName = Hyo3Kekka1(h + 1, i + 1)
                            ElseIf SetugoSiyo1(h + 1, i + 1) = "2" Then
                                HyoName = "Ⅱ"
                            ElseIf SetugoSiyo1(h + 1, i + 1) = "3" Then
                                HyoName = "Ⅲ"
                            ElseIf SetugoSiyo1(h + 1, i + 1) = "4" Then
                                HyoName = "Ⅳ"
                            ElseIf SetugoSiyo1(h + 1, i + 1) = "5" Then
                                HyoName = "●"
                            Else
                                HyoName = ""
                            End If
                        Else
                            HyoName = Hyo3Kekka1(h + 1, i + 1)
                        End If
                    ElseIf KaiHyoji = 1 Then
                        If Check接合.Checked Then
                            If SetugoSiyo2(h + 1, i + 1) = "1" Then
                                HyoName = Hyo3Kekka2(h + 1, i + 1)
                            ElseIf SetugoSiyo2(h + 1, i + 1) = "2" Then
                                HyoName = "Ⅱ"
                            ElseIf SetugoSiyo2(h + 1, i + 1) = "3" Then
                                HyoName = "Ⅲ"
                            ElseIf SetugoSiyo2(h + 1, i + 1) = "4" Then
                                HyoName = "Ⅳ"
                            ElseIf SetugoSiyo2(h + 1, i + 1) = "5" Then
                                HyoName = "●"
                            Else
                                HyoName = ""
                            End If
                        Else
                            HyoName = Hyo3Kekka2(h + 1, i + 1)
                        End If
                    End If
                    ' A lone "-" is shown as "???".
                    If HyoName = "-" Then
                        HyoName = "???"
                    End If

                    'HDＮＧ 
                    If Strings.Left(HyoName, 1) = "@" Then

                        fnt = New Font("ＭＳ Ｐゴシック", 9, FontStyle.Bold)

                        fontsizeF1 = g.MeasureString(HyoName, fnt, 1000, SF1)

                        mzx = 10 + (h + 1) * 40 - Int((fontsizeF1.Width + 40) / 2)
                        mzy = kY - Int(fontsizeF1.Height / 2)
                        g.DrawString(HyoName, fnt, Brushes.Blue, mzx, mzy)
                    Else
                        fnt = New Font("ＭＳ Ｐゴシック", 9, FontStyle.Regular)

                        fontsizeF1 = g.MeasureString(HyoName, fnt, 1000, SF1)

                        mzx = 10 + (h + 1) * 40 - Int((fontsizeF1.Width + 40) / 2)
                        mzy = kY - Int(fontsizeF1.Height / 2)
                        g.DrawString(HyoName, fnt, Brushes.Black, mzx, mzy)
                    End If
                    'HDＮＧの色変更終わり

                Next h
            Else
            End If
            ' The regular font is restored because the last cell drawn may have left the bold font
            ' active.
            fnt = New Font("ＭＳ Ｐゴシック", 9, FontStyle.Regular)

            ' The value line sits 14 pixels below the symbol line, inside the same 34-pixel row.
            kY = kY + 14 '行幅を広げる

            If HyoList1Count <> 0 Then
                For h = 1 To HyoList1Count
                    If KaiHyoji = 0 Then
                        If Check接合.Checked Then
                            ' A value is printed only for cells with a symbol that does not start
                            ' with "*", and it uses the already-truncated result in the 0.00
                            ' pattern.
                            If SetugoSiyo1(h + 1, i + 1) = "1" Then ' 1 の場合だけ端数処理
                                If Hyo3Kekka1(h + 1, i + 1) = "" Then
                                    HyoName = ""
                                ElseIf Strings.Left(Hyo3Kekka1(h + 1, i + 1), 1) = "*" Then
                                    HyoName = ""
                                Else
                                    HyoName = Format(SetugoKekka1(h + 1, i + 1), "0.00")
                                End If
                            Else            '2345のばあいは表示数字無
                                HyoName = ""
                            End If
                        Else
                            If Hyo3Kekka1(h + 1, i + 1) = "" Then
                                HyoName = ""
                            ElseIf Strings.Left(Hyo3Kekka1(h + 1, i + 1), 1) = "*" Then
                                HyoName = ""
                            Else
                                HyoName = Format(SetugoKekka1(h + 1, i + 1), "0.00")
                            End If
                        End If
                    ElseIf KaiHyoji = 1 Then
                        If Check接合.Checked Then
                            If SetugoSiyo2(h + 1, i + 1) = "1" Then ' 1 の場合だけ端数処理
                                If Hyo3Kekka2(h + 1, i + 1) = "" Then
                                    HyoName = ""
                                ElseIf Strings.Left(Hyo3Kekka2(h + 1, i + 1), 1) = "*" Then
                                    HyoName = ""
                                Else
                                    HyoName = Format(SetugoKekka2(h + 1, i + 1), "0.00")
                                End If
                            Else            '2345のばあいは表示数字無
                                HyoName = ""
                            End If
                        Else
                            If Hyo3Kekka2(h + 1, i + 1) = "" Then
                                HyoName = ""
                            ElseIf Strings.Left(Hyo3Kekka2(h + 1, i + 1), 1) = "*" Then
                                HyoName = ""
                            Else
                                HyoName = Format(SetugoKekka2(h + 1, i + 1), "0.00")
                            End If
                        End If
                    End If

                    fontsizeF1 = g.MeasureString(HyoName, fnt, 1000, SF1)

                    ' Values are right-aligned to 44 + h*40, 6 pixels inside the column border.
                    ' For example, with h = 1 and width 24, the text starts at x 60 and ends at
                    ' 84, just inside the border at 90.
                    mzx = 4 + (h + 1) * 40 - Int(fontsizeF1.Width) '軸名が１０＋４０なので
                    mzy = kY - Int(fontsizeF1.Height / 2)
                    g.DrawString(HyoName, fnt, Brushes.Black, mzx, mzy)


                Next h
            Else
            End If

        Next i

        ' The closing line sits 10 pixels below the last value line. The outer borders then run
        ' from oldY down to it.
        kY = kY + 10
        g.DrawLine(Pens.Black, 10, kY, 10 + (HyoList1Count + 1) * 40, kY)
        g.DrawLine(Pens.Black, 10, oldY, 10, kY)
        g.DrawLine(Pens.Black, 10 + (HyoList1Count + 1) * 40, oldY, 10 + (HyoList1Count + 1) * 40, kY)


        ' Each inner line at 10 + h*40 is the left edge of data column h.
        For h = 1 To HyoList1Count
            g.DrawLine(Pens.Black, 10 + h * 40, oldY, 10 + h * 40, kY)
        Next h

        ' The reference table below always has 11 columns of 40 pixels, from x 10 to x 450,
        ' whatever the grid width.
        kY = kY + 17
        oldY = kY

        g.DrawLine(Pens.Black, 10, kY, 450, kY)

        kY = kY + 10

        For h = 0 To 10
            ' Row 0 of KanaITIRAN gives the headings, with "-" shown the same way as in the grid.
            HyoName = KanaITIRAN(0, h)
            If HyoName = "-" Then
                HyoName = "???"
            End If
            fontsizeF1 = g.MeasureString(HyoName, fnt, 1000, SF1)

            mzx = 10 + (h + 1) * 40 - Int((fontsizeF1.Width + 40) / 2)
            mzy = kY - Int(fontsizeF1.Height / 2)
            g.DrawString(HyoName, fnt, Brushes.Black, mzx, mzy)
        Next h

        kY = kY + 10
        g.DrawLine(Pens.Black, 10, kY, 450, kY)

        kY = kY + 10
        ' The second row comes from KanaITIRAN row 1 for the first floor or row 2 for the second
        ' floor.
        If KaiHyoji = 0 Then
            For h = 0 To 10
                HyoName = KanaITIRAN(1, h)

                fontsizeF1 = g.MeasureString(HyoName, fnt, 1000, SF1)

                mzx = 10 + (h + 1) * 40 - Int((fontsizeF1.Width + 40) / 2)
                mzy = kY - Int(fontsizeF1.Height / 2)
                g.DrawString(HyoName, fnt, Brushes.Black, mzx, mzy)
            Next h
        ElseIf KaiHyoji = 1 Then
            For h = 0 To 10
                HyoName = KanaITIRAN(2, h)
                fontsizeF1 = g.MeasureString(HyoName, fnt, 1000, SF1)

                mzx = 10 + (h + 1) * 40 - Int((fontsizeF1.Width + 40) / 2)
                mzy = kY - Int(fontsizeF1.Height / 2)
                g.DrawString(HyoName, fnt, Brushes.Black, mzx, mzy)
            Next h
        End If

        kY = kY + 10
        g.DrawLine(Pens.Black, 10, kY, 450, kY)
        g.DrawLine(Pens.Black, 10, oldY, 10, kY)
        g.DrawLine(Pens.Black, 450, oldY, 450, kY)

        ' Ten inner dividers split the 440-pixel width into the 11 columns.
        For h = 1 To 10
            g.DrawLine(Pens.Black, 10 + h * 40, oldY, 10 + h * 40, kY)
        Next h

        ' Only the drawing context is released here; the bitmap stays in use as PictureBox1.Image.
        g.Dispose()

    End Sub

End Class
