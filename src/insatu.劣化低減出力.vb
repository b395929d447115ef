' Draws the deterioration reduction coefficient table onto a caller-supplied Graphics, measured in
' millimetres. The output is a title band, a fixed grid of parts, materials and symptoms, score
' marks taken from check boxes on maincad, a totals row, and a separate coefficient row whose
' values are copied from maincad labels. The vertical cursor lives in the shared field InjiTop,
' which starts at PTop and advances by fixed heights row by row, so the routine leaves it at the
' bottom of the last thing it drew. InjiWW1, InjiWW2 and InjiWW3 hold the tops of table sections
' so that vertical rules can be drawn once each section's bottom is known. Any runtime error
' diverts to a handler that prints a large "Print Error" mark instead.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub 劣化低減出力(ByVal g As Graphics)
        ' Pen and brush start black. Pen width is reassigned before each group of lines: 0.3 for
        ' outer and section rules, 0.1 for inner rules. Both values are in millimetres once
        ' PageUnit is set below.
        Dim oPen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim MyBrush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim f As Single = 9
        Dim MyFont As New Font(InsatuFont, f, FontStyle.Regular)
        Dim sf As New StringFormat
        Dim MyPointX, MyPointY As Single
        ' Only elements 1 to 4 are used. They hold either x, y, width and height for the title
        ' fill, or the two end points of a diagonal line.
        Dim MyAry(4) As Single
        Dim MyStringSize As SizeF

        ' From here any runtime error jumps to PrnErr. The fonts, pen and brush created above are
        ' then disposed there rather than at the normal exit.
        On Error GoTo PrnErr

        ' RekkaTeigen becomes True only when the under-ten-years radio button is checked and at
        ' least one of the nine score boxes 1–5, 9, 10, 11 or 13 is ticked. While it is False,
        ' diagonal slashes are drawn through the under-ten-years cells of the rows whose score
        ' boxes are 6, 7, 8 and 12.
        Dim RekkaTeigen As Boolean = False     '2016/10/08

        ' Example: with the under-ten-years radio checked but only score box 6 ticked, none of
        ' these tests match. RekkaTeigen stays False and the slashes are printed. Ticking box 1 as
        ' well turns them off.
        If maincad.Radio劣化１０年未満.Checked = True Then
            If maincad.Check劣化点数１.Checked = True Then
                RekkaTeigen = True
            End If
            If maincad.Check劣化点数２.Checked = True Then
                RekkaTeigen = True
            End If
            If maincad.Check劣化点数３.Checked = True Then
                RekkaTeigen = True
            End If
            If maincad.Check劣化点数４.Checked = True Then
                RekkaTeigen = True
            End If
            If maincad.Check劣化点数５.Checked = True Then
                RekkaTeigen = True
            End If
            If maincad.Check劣化点数９.Checked = True Then
                RekkaTeigen = True
            End If
            If maincad.Check劣化点数１０.Checked = True Then
                RekkaTeigen = True
            End If
            If maincad.Check劣化点数１１.Checked = True Then
                RekkaTeigen = True
            End If
            If maincad.Check劣化点数１３.Checked = True Then
                RekkaTeigen = True
            End If
        End If

        ' From here on every coordinate, offset and pen width is in millimetres. Fonts built with
        ' only a size still measure in points, so the 9, 12 and 16 sizes are point sizes.
        g.PageUnit = GraphicsUnit.Millimeter

        '-------------------------------------------------------------------------------------------------
        '２枚目
        '-------------------------------------------------------------------------------------------------

        If HokokusyoBango = 2 Then

            ' When HokokusyoBango is 2 the heading is a plain 10 mm band with rules above and
            ' below and a left-aligned 12-point title. Other values get the grey boxed, centred
            ' heading in the Else branch.
            oPen.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            g.DrawLine(oPen, PLeft, InjiTop, PLeft + 180, InjiTop)

            f = 12
            ' Each font change disposes the previous Font before replacing it, so only one font
            ' handle is held at a time.
            MyFont.Dispose()
            MyFont = New Font(InsatuFont, f, FontStyle.Regular)
            W = "□　劣化度による低減係数　□"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 5
            ' The band is 10 mm tall. Subtracting half the measured text height from InjiTop + 5
            ' centres the title vertically in the band.
            MyPointY = InjiTop + 5 - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)

            InjiTop = InjiTop + 10
            g.DrawLine(oPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        Else

            ' Heading for every other HokokusyoBango value: a light grey 180 × 10 mm filled
            ' rectangle, boxed on all four sides, with a 16-point title centred in it.
            oPen.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop

            MyBrush.Color = ColorTranslator.FromOle(RGB(208, 208, 208))
            MyAry(1) = PLeft
            MyAry(2) = InjiTop
            MyAry(3) = 180
            MyAry(4) = 10
            g.FillRectangle(MyBrush, MyAry(1), MyAry(2), MyAry(3), MyAry(4))

            g.DrawLine(oPen, PLeft, InjiTop, PLeft + 180, InjiTop)

            f = 16
            MyFont.Dispose()
            MyFont = New Font(InsatuFont, f, FontStyle.Regular)
            W = "劣化度による低減係数"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            ' Horizontal centring within the 180 mm width. For example, a title measured at 60 mm
            ' wide starts at PLeft + 60.
            MyPointX = PLeft + (180 - MyStringSize.Width) / 2
            MyPointY = InjiTop + 5 - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)

            InjiTop = InjiTop + 10
            g.DrawLine(oPen, PLeft, InjiTop, PLeft + 180, InjiTop)

            ' The side rules run from InjiWW1, saved as the band's top, down to the band's bottom,
            ' closing the box.
            g.DrawLine(oPen, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(oPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        End If


        '-------------------------------------------------------------------------------------------------
        '本文
        '-------------------------------------------------------------------------------------------------

        '表の内容
        f = 9
        ' Table body. Columns, measured from PLeft, are: part 0–30 (split at 10 where a sub-part
        ' is named), material 30–60, symptom 60–135, present score under ten years 135–150,
        ' present score ten years and over 150–165, and deterioration score 165–180.
        MyFont.Dispose()
        MyFont = New Font(InsatuFont, f, FontStyle.Regular)
        oPen.Width = 0.3
        ' A 6 mm gap separates the heading from the table. InjiWW1 is then reset to the table top,
        ' and the column rules drawn near the end start from it.
        InjiTop = InjiTop + 6
        InjiWW1 = InjiTop
        g.DrawLine(oPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' Header text sits 3 mm below the top rule. The header labels are centred on their column
        ' midpoints: 15, 45, 97.5, 150 and 172.5.
        InjiTop = InjiTop + 3
        W = "部　位"
        MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
        MyPointX = PLeft + 15 - MyStringSize.Width / 2
        MyPointY = InjiTop + 4 - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "材料、部材等"
        MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
        MyPointX = PLeft + 45 - MyStringSize.Width / 2
        MyPointY = InjiTop + 4 - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "劣 化 現 象"
        MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
        MyPointX = PLeft + 97.5 - MyStringSize.Width / 2
        MyPointY = InjiTop + 4 - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "存在点数"
        MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
        MyPointX = PLeft + 150 - MyStringSize.Width / 2
        ' The header is stacked in three lines inside one 14 mm header row. "存在点数" sits at +0,
        ' "築１０年" at +4 and the two sub-column labels at +8, each relative to InjiTop.
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "劣化"
        MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
        MyPointX = PLeft + 172.5 - MyStringSize.Width / 2
        ' The right-hand header is split over two lines, at +2 and +6, so it fits the 15 mm wide
        ' column.
        MyPointY = InjiTop + 2 - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "築１０年"
        MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
        MyPointX = PLeft + 150 - MyStringSize.Width / 2
        MyPointY = InjiTop + 4 - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "未満"
        MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
        MyPointX = PLeft + 142.5 - MyStringSize.Width / 2
        ' These two labels are centred on 142.5 and 157.5, the midpoints of the two 15 mm halves
        ' of the present-score column. The 150 mm divider drawn later starts 9 mm below the table
        ' top so that it only separates them.
        MyPointY = InjiTop + 8 - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "以上"
        MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
        MyPointX = PLeft + 157.5 - MyStringSize.Width / 2
        MyPointY = InjiTop + 8 - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "点数"
        MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
        MyPointX = PLeft + 172.5 - MyStringSize.Width / 2
        MyPointY = InjiTop + 6 - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)

        ' Body rows use the thin pen. The header row's total height is 3 + 11 = 14 mm.
        oPen.Width = 0.1
        ' Each text row places its baseline reference 3 mm below the row's top rule. A one-line
        ' row is therefore 6 mm tall (3 + 3) and a two-line row 9.5 mm tall (3 + 6.5).
        InjiTop = InjiTop + 11
        g.DrawLine(oPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3
        W = "屋根葺き材"
        MyPointX = PLeft + 3
        ' Vertical centring here reuses MyStringSize from the last measured header label. It
        ' relies on every one-line string in this 9-point font having the same measured height.
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "金属板"
        MyPointX = PLeft + 33
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "変退色、さび、さび穴、ずれ、めくれがある"
        MyPointX = PLeft + 63
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)

        '劣化事象２
        If maincad.Check劣化１０未満１.Checked = True Then
            ' Score marks are printed only for ticked boxes, as fixed text. The three columns are
            ' driven by separate check boxes, so one row can show a mark in any combination of
            ' them.
            W = "2"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 142.5 - MyStringSize.Width / 2
            ' The roofing score cell spans the metal and tile rows (two 6 mm rows, 12 mm). Its
            ' centre is 6 mm below the first row's top, which is InjiTop + 3 because InjiTop
            ' already sits 3 mm into that row.
            MyPointY = InjiTop + 3 - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If
        If maincad.Check劣化１０以上１.Checked = True Then
            W = "2"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 157.5 - MyStringSize.Width / 2
            MyPointY = InjiTop + 3 - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If
        If maincad.Check劣化点数１.Checked = True Then
            W = "2"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 172.5 - MyStringSize.Width / 2
            MyPointY = InjiTop + 3 - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If

        InjiTop = InjiTop + 3
        ' This rule stops at 135, leaving the three score columns unbroken so that the two roofing
        ' materials share one set of score cells.
        g.DrawLine(oPen, PLeft + 30, InjiTop, PLeft + 135, InjiTop)
        InjiTop = InjiTop + 3
        W = "瓦、スレート"
        MyPointX = PLeft + 33
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "割れ、欠け、ずれ、欠落がある"
        MyPointX = PLeft + 63
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        InjiTop = InjiTop + 3
        ' The full-width rule starts a new part. Every rule between rows of the same part starts
        ' at 30 instead, so the part name cell stays merged.
        g.DrawLine(oPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3
        W = "樋"
        MyPointX = PLeft + 3
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "軒・呼び樋"
        MyPointX = PLeft + 33
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "変退色、さび、割れ、ずれ、欠落がある"
        MyPointX = PLeft + 63
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)

        '劣化事象２
        If maincad.Check劣化１０未満２.Checked = True Then
            ' The eaves-gutter row gets its own score cells because the rule below it reaches the
            ' full 180 mm. Its marks are centred on the row itself at InjiTop.
            W = "2"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 142.5 - MyStringSize.Width / 2
            MyPointY = InjiTop - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If
        If maincad.Check劣化１０以上２.Checked = True Then
            W = "2"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 157.5 - MyStringSize.Width / 2
            MyPointY = InjiTop - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If
        If maincad.Check劣化点数２.Checked = True Then
            W = "2"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 172.5 - MyStringSize.Width / 2
            MyPointY = InjiTop - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If

        InjiTop = InjiTop + 3
        ' Runs from 30 to 180, separating both the material and the score cells of the two gutter
        ' rows.
        g.DrawLine(oPen, PLeft + 30, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3
        W = "縦樋"
        MyPointX = PLeft + 33
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "変退色、さび、割れ、ずれ、欠落がある"
        MyPointX = PLeft + 63
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)

        '劣化事象３
        If maincad.Check劣化１０未満３.Checked = True Then
            ' Downpipe row scores, centred on this single 6 mm row.
            W = "2"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 142.5 - MyStringSize.Width / 2
            MyPointY = InjiTop - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If
        If maincad.Check劣化１０以上３.Checked = True Then
            W = "2"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 157.5 - MyStringSize.Width / 2
            MyPointY = InjiTop - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If
        If maincad.Check劣化点数３.Checked = True Then
            W = "2"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 172.5 - MyStringSize.Width / 2
            MyPointY = InjiTop - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If

        InjiTop = InjiTop + 3
        ' The exterior wall part spans four material rows: wood (9.5), ceramic siding (6), metal
        ' siding (9.5) and mortar (6). Its score cells are merged across all four.
        g.DrawLine(oPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3
        W = "外壁仕上"
        MyPointX = PLeft + 3
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "木製板、合板"
        MyPointX = PLeft + 33
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "水浸み痕、こけ、割れ、抜け節、ずれ、腐朽"
        MyPointX = PLeft + 63
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "がある"
        MyPointX = PLeft + 63
        ' Second line of a wrapped symptom, 3.5 mm below the first. It is why this row is 9.5 mm
        ' tall rather than 6.
        MyPointY = InjiTop + 3.5 - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)

        '劣化事象４
        If maincad.Check劣化１０未満４.Checked = True Then
            ' Centring across the merged exterior wall block: the four rows total 31 mm, so the
            ' middle is 15.5 mm below the block top, which is InjiTop + 12.5.
            W = "4"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 142.5 - MyStringSize.Width / 2
            MyPointY = InjiTop + 12.5 - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If
        If maincad.Check劣化１０以上４.Checked = True Then
            W = "4"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 157.5 - MyStringSize.Width / 2
            MyPointY = InjiTop + 12.5 - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If
        If maincad.Check劣化点数４.Checked = True Then
            W = "4"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 172.5 - MyStringSize.Width / 2
            MyPointY = InjiTop + 12.5 - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If

        ' Advances past the two-line row (6.5 mm) to its bottom rule.
        InjiTop = InjiTop + 6.5
        ' Material-only rule (30 to 135), keeping the score cells merged across the exterior wall
        ' rows.
        g.DrawLine(oPen, PLeft + 30, InjiTop, PLeft + 135, InjiTop)
        InjiTop = InjiTop + 3
        W = "窯業系ｻｲﾃﾞｨﾝｸﾞ"
        MyPointX = PLeft + 33
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "こけ、割れ、ずれ、欠落、シール切れがある"
        MyPointX = PLeft + 63
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        InjiTop = InjiTop + 3
        g.DrawLine(oPen, PLeft + 30, InjiTop, PLeft + 135, InjiTop)
        InjiTop = InjiTop + 3
        W = "金属ｻｲﾃﾞｨﾝｸﾞ"
        MyPointX = PLeft + 33
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "変退色、さび、さび穴、ずれ、めくれ、目地"
        MyPointX = PLeft + 63
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "空き、シール切れがある"
        MyPointX = PLeft + 63
        MyPointY = InjiTop + 3.5 - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)

        InjiTop = InjiTop + 6.5
        g.DrawLine(oPen, PLeft + 30, InjiTop, PLeft + 135, InjiTop)
        InjiTop = InjiTop + 3
        W = "モルタル"
        MyPointX = PLeft + 33
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "こけ、0.3mm以上の亀裂、剥落がある"
        MyPointX = PLeft + 63
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)

        InjiTop = InjiTop + 3
        g.DrawLine(oPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' The 30 mm divider for the roof, gutter and exterior wall parts is drawn now that their
        ' bottom is known. It stops here because the next section sets its own dividers.
        g.DrawLine(oPen, PLeft + 30, InjiWW1, PLeft + 30, InjiTop)
        InjiTop = InjiTop + 3
        W = "露出した躯体"
        MyPointX = PLeft + 3
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "水浸み痕、こけ、腐朽、蟻道、蟻害がある"
        MyPointX = PLeft + 63
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)

        '劣化事象５
        If maincad.Check劣化１０未満５.Checked = True Then
            W = "2"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 142.5 - MyStringSize.Width / 2
            MyPointY = InjiTop - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If
        If maincad.Check劣化１０以上５.Checked = True Then
            W = "2"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 157.5 - MyStringSize.Width / 2
            MyPointY = InjiTop - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If
        If maincad.Check劣化点数５.Checked = True Then
            W = "2"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 172.5 - MyStringSize.Width / 2
            MyPointY = InjiTop - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If

        InjiTop = InjiTop + 3
        ' InjiWW2 marks the top of the balcony section. It anchors the first diagonal slash, the
        ' 30 mm divider for the balcony rows and the 10 mm divider down to the end of the table.
        InjiWW2 = InjiTop
        g.DrawLine(oPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3
        ' The part name is drawn one character per line, 4 mm apart, centred at PLeft + 5, so it
        ' reads vertically in the 10 mm sub-column.
        W = "バ"
        MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
        MyPointX = PLeft + 5 - MyStringSize.Width / 2
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "ル"
        MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
        MyPointX = PLeft + 5 - MyStringSize.Width / 2
        MyPointY = InjiTop + 4 - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "コ"
        MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
        MyPointX = PLeft + 5 - MyStringSize.Width / 2
        MyPointY = InjiTop + 8 - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "ニ"
        MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
        MyPointX = PLeft + 5 - MyStringSize.Width / 2
        MyPointY = InjiTop + 12 - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "｜"
        MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
        MyPointX = PLeft + 5 - MyStringSize.Width / 2
        MyPointY = InjiTop + 16 - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "手すり壁"
        MyPointX = PLeft + 13
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "木製板、合板"
        MyPointX = PLeft + 33
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "水浸み痕、こけ、割れ、抜け節、ずれ、腐朽"
        MyPointX = PLeft + 63
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "がある"
        MyPointX = PLeft + 63
        MyPointY = InjiTop + 3.5 - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)

        '劣化事象１０
        If maincad.Check劣化１０未満１０.Checked = True Then
            W = "1"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 142.5 - MyStringSize.Width / 2
            MyPointY = InjiTop - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If
        If maincad.Check劣化１０以上６.Checked = True Then
            W = "1"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 157.5 - MyStringSize.Width / 2
            ' The balcony wall score cells merge the wood (9.5), ceramic (6) and metal (9.5) rows,
            ' 25 mm in all. Their middle is 12.5 mm below the block top, which is InjiTop + 9.5.
            MyPointY = InjiTop + 9.5 - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If
        If maincad.Check劣化点数６.Checked = True Then
            W = "1"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 172.5 - MyStringSize.Width / 2
            MyPointY = InjiTop + 9.5 - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If

        InjiTop = InjiTop + 6.5
        ' Material-only rules again keep the balcony wall score cells merged.
        g.DrawLine(oPen, PLeft + 30, InjiTop, PLeft + 135, InjiTop)
        InjiTop = InjiTop + 3
        W = "窯業系ｻｲﾃﾞｨﾝｸﾞ"
        MyPointX = PLeft + 33
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "こけ、割れ、ずれ、欠落、シール切れがある"
        MyPointX = PLeft + 63
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        InjiTop = InjiTop + 3
        g.DrawLine(oPen, PLeft + 30, InjiTop, PLeft + 135, InjiTop)
        InjiTop = InjiTop + 3
        W = "金属ｻｲﾃﾞｨﾝｸﾞ"
        MyPointX = PLeft + 33
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "変退色、さび、さび穴、ずれ、めくれ、目地"
        MyPointX = PLeft + 63
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "空き、シール切れがある"
        MyPointX = PLeft + 63
        MyPointY = InjiTop + 3.5 - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)

        '劣化事象１１

        InjiTop = InjiTop + 6.5
        ' Rule from 30 to 180 closes the merged balcony wall score cells. The joint row below gets
        ' its own cells.
        g.DrawLine(oPen, PLeft + 30, InjiTop, PLeft + 180, InjiTop)
        ' Slash from the bottom-left to the top-right of the 135–150 cell. It covers the whole
        ' balcony wall block, from the current row line up to InjiWW2.
        If RekkaTeigen = False Then     '2016/10/08
            g.DrawLine(oPen, PLeft + 135, InjiTop, PLeft + 150, InjiWW2)
        End If

        InjiTop = InjiTop + 3
        W = "外壁との接合部"
        MyPointX = PLeft + 33
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "外壁面との接合部に亀裂、隙間、緩み、シー"
        MyPointX = PLeft + 63
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "ル切れ、剥離がある"
        MyPointX = PLeft + 63
        MyPointY = InjiTop + 3.5 - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)

        '劣化事象７
        If maincad.Check劣化１０未満１１.Checked = True Then
            W = "1"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 142.5 - MyStringSize.Width / 2
            MyPointY = InjiTop - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If
        If maincad.Check劣化１０以上７.Checked = True Then
            W = "1"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 157.5 - MyStringSize.Width / 2
            ' The joint row is 9.5 mm tall, so its centre is 4.75 mm below the row top, which is
            ' InjiTop + 1.75.
            MyPointY = InjiTop + 1.75 - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If
        If maincad.Check劣化点数７.Checked = True Then
            W = "1"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 172.5 - MyStringSize.Width / 2
            MyPointY = InjiTop + 1.75 - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If

        InjiTop = InjiTop + 6.5
        ' Starting at 10 leaves the vertical balcony label column open. The drain row below spans
        ' columns 10 to 60 with no divider at 30.
        g.DrawLine(oPen, PLeft + 10, InjiTop, PLeft + 180, InjiTop)
        MyAry(1) = PLeft + 135
        MyAry(2) = InjiTop
        MyAry(3) = PLeft + 150
        MyAry(4) = InjiTop - 9.5
        ' Slashes the under-ten-years cell of the 9.5 mm joint row. The end points are the row's
        ' bottom at 135 and its top at 150.
        If RekkaTeigen = False Then     '2016/10/08
            g.DrawLine(oPen, MyAry(1), MyAry(2), MyAry(3), MyAry(4))
        End If
        ' The 30 mm divider covers the balcony wall rows and the joint row only. It ends here, so
        ' the drain row's name spans the material column.
        g.DrawLine(oPen, PLeft + 30, InjiWW2, PLeft + 30, InjiTop)

        '劣化事象８
        InjiTop = InjiTop + 3
        W = "床排水"
        MyPointX = PLeft + 13
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "壁面を伝って流れている、または排水の仕組"
        MyPointX = PLeft + 63
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "みが無い"
        MyPointX = PLeft + 63
        MyPointY = InjiTop + 3.5 - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)

        If maincad.Check劣化１０未満１２.Checked = True Then
            W = "1"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 142.5 - MyStringSize.Width / 2
            MyPointY = InjiTop - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If
        If maincad.Check劣化１０以上８.Checked = True Then
            W = "1"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 157.5 - MyStringSize.Width / 2
            MyPointY = InjiTop + 1.75 - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If
        If maincad.Check劣化点数８.Checked = True Then
            W = "1"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 172.5 - MyStringSize.Width / 2
            MyPointY = InjiTop + 1.75 - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If

        InjiTop = InjiTop + 6.5
        ' InjiWW3 marks the top of the interior wall and floor sections. The 30 mm divider drawn
        ' after the last row starts here.
        InjiWW3 = InjiTop
        g.DrawLine(oPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        MyAry(1) = PLeft + 135
        MyAry(2) = InjiTop
        MyAry(3) = PLeft + 150
        MyAry(4) = InjiTop - 9.5
        ' Slash through the 9.5 mm drain row's under-ten-years cell, built the same way as the
        ' joint row's.
        If RekkaTeigen = False Then     '2016/10/08
            g.DrawLine(oPen, MyAry(1), MyAry(2), MyAry(3), MyAry(4))
        End If

        InjiTop = InjiTop + 3
        W = "内"
        MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
        MyPointX = PLeft + 5 - MyStringSize.Width / 2
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "壁"
        MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
        MyPointX = PLeft + 5 - MyStringSize.Width / 2
        MyPointY = InjiTop + 4 - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "一般室"
        MyPointX = PLeft + 13
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "内壁、窓下"
        MyPointX = PLeft + 33
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "水浸み痕、はがれ、亀裂、カビがある"
        MyPointX = PLeft + 63
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)

        '劣化事象６
        If maincad.Check劣化１０未満６.Checked = True Then
            W = "2"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 142.5 - MyStringSize.Width / 2
            MyPointY = InjiTop - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If
        If maincad.Check劣化１０以上９.Checked = True Then
            W = "2"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 157.5 - MyStringSize.Width / 2
            MyPointY = InjiTop - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If
        If maincad.Check劣化点数９.Checked = True Then
            W = "2"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 172.5 - MyStringSize.Width / 2
            MyPointY = InjiTop - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If

        InjiTop = InjiTop + 3
        ' The rule starts at 10 so the vertical interior wall label in the 0–10 column stays
        ' unbroken between the general room and bathroom rows.
        g.DrawLine(oPen, PLeft + 10, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3
        W = "浴室"
        MyPointX = PLeft + 13
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "タイル壁"
        MyPointX = PLeft + 33
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "目地の亀裂、タイルの割れがある"
        MyPointX = PLeft + 63
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)

        '劣化事象１０
        If maincad.Check劣化１０未満７.Checked = True Then
            W = "2"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 142.5 - MyStringSize.Width / 2
            ' The bathroom score cells merge the tile row (6) and the non-tile row (9.5), 15.5 mm
            ' in all. The centre is 7.75 mm below the block top, which is InjiTop + 4.75.
            MyPointY = InjiTop + 4.75 - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If
        If maincad.Check劣化１０以上１０.Checked = True Then
            W = "2"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 157.5 - MyStringSize.Width / 2
            MyPointY = InjiTop + 4.75 - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If
        If maincad.Check劣化点数１０.Checked = True Then
            W = "2"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 172.5 - MyStringSize.Width / 2
            MyPointY = InjiTop + 4.75 - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If

        InjiTop = InjiTop + 3
        g.DrawLine(oPen, PLeft + 30, InjiTop, PLeft + 135, InjiTop)
        InjiTop = InjiTop + 3
        W = "タイル以外"
        MyPointX = PLeft + 33
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "水浸み痕、変色、亀裂、カビ、腐朽、蟻害が"
        MyPointX = PLeft + 63
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "ある"
        MyPointX = PLeft + 63
        MyPointY = InjiTop + 3.5 - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)

        '劣化事象１１
        InjiTop = InjiTop + 6.5
        ' Full-width rule that begins the floor part.
        g.DrawLine(oPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3
        W = "床"
        MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
        MyPointX = PLeft + 5 - MyStringSize.Width / 2
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "床面"
        MyPointX = PLeft + 13
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "一般室"
        MyPointX = PLeft + 33
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "傾斜、過度の振動、床鳴りがある"
        MyPointX = PLeft + 63
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)

        '劣化事象１２
        If maincad.Check劣化１０未満８.Checked = True Then
            W = "2"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 142.5 - MyStringSize.Width / 2
            MyPointY = InjiTop - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If
        If maincad.Check劣化１０以上１１.Checked = True Then
            W = "2"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 157.5 - MyStringSize.Width / 2
            MyPointY = InjiTop - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If
        If maincad.Check劣化点数１１.Checked = True Then
            W = "2"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 172.5 - MyStringSize.Width / 2
            MyPointY = InjiTop - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If

        InjiTop = InjiTop + 3
        g.DrawLine(oPen, PLeft + 30, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3
        W = "廊下"
        MyPointX = PLeft + 33
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "傾斜、過度の振動、床鳴りがある"
        MyPointX = PLeft + 63
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)

        '劣化事象１３
        If maincad.Check劣化１０未満１３.Checked = True Then
            W = "1"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 142.5 - MyStringSize.Width / 2
            MyPointY = InjiTop - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If
        If maincad.Check劣化１０以上１２.Checked = True Then
            W = "1"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 157.5 - MyStringSize.Width / 2
            MyPointY = InjiTop - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If
        If maincad.Check劣化点数１２.Checked = True Then
            W = "1"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 172.5 - MyStringSize.Width / 2
            MyPointY = InjiTop - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If

        InjiTop = InjiTop + 3
        g.DrawLine(oPen, PLeft + 10, InjiTop, PLeft + 180, InjiTop)
        MyAry(1) = PLeft + 135
        MyAry(2) = InjiTop
        MyAry(3) = PLeft + 150
        ' The corridor row is 6 mm tall, so the slash rises from its bottom rule to 6 mm above it.
        MyAry(4) = InjiTop - 6
        If RekkaTeigen = False Then     '2016/10/08
            g.DrawLine(oPen, MyAry(1), MyAry(2), MyAry(3), MyAry(4))
        End If
        InjiTop = InjiTop + 3
        W = "床下"
        MyPointX = PLeft + 13
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "基礎の亀裂や床下部材に腐朽、蟻道、蟻害が"
        MyPointX = PLeft + 63
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = "ある"
        MyPointX = PLeft + 63
        MyPointY = InjiTop + 3.5 - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)

        '劣化事象９
        If maincad.Check劣化１０未満９.Checked = True Then
            W = "2"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 142.5 - MyStringSize.Width / 2
            ' The underfloor row is two lines (9.5 mm), so its marks sit at InjiTop + 1.75, the
            ' row's vertical centre.
            MyPointY = InjiTop + 1.75 - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If
        If maincad.Check劣化１０以上１３.Checked = True Then
            W = "2"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 157.5 - MyStringSize.Width / 2
            MyPointY = InjiTop + 1.75 - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If
        If maincad.Check劣化点数１３.Checked = True Then
            W = "2"
            MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
            MyPointX = PLeft + 172.5 - MyStringSize.Width / 2
            MyPointY = InjiTop + 1.75 - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If

        InjiTop = InjiTop + 6.5
        ' The sub-part, material and symptom column dividers are drawn only now, from their saved
        ' section tops down to the table body's bottom. The 10 mm line starts at the balcony
        ' section, the 30 mm line at the interior section, and the 60 mm line at the table top.
        g.DrawLine(oPen, PLeft + 10, InjiWW2, PLeft + 10, InjiTop)
        g.DrawLine(oPen, PLeft + 30, InjiWW3, PLeft + 30, InjiTop)
        g.DrawLine(oPen, PLeft + 60, InjiWW1, PLeft + 60, InjiTop)

        '合計
        oPen.Width = 0.3
        ' The totals row is one 6 mm row. Its three figures are copied verbatim from label text on
        ' maincad and not computed here.
        g.DrawLine(oPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3
        W = "合　　　計"
        MyPointX = PLeft + 33
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        ' Each total is measured so it can be centred on its column midpoint: 142.5, 157.5 or
        ' 172.5.
        W = maincad.Label劣化１０未満計.Text
        MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
        MyPointX = PLeft + 142.5 - MyStringSize.Width / 2
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = maincad.Label劣化１０以上計.Text
        MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
        MyPointX = PLeft + 157.5 - MyStringSize.Width / 2
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        W = maincad.Label劣化点数.Text
        MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
        MyPointX = PLeft + 172.5 - MyStringSize.Width / 2
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)

        '表の外枠
        InjiTop = InjiTop + 3
        ' The outer frame runs from InjiWW1, the table top, to the totals row's bottom.
        oPen.Width = 0.3
        g.DrawLine(oPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(oPen, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(oPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        oPen.Width = 0.1
        ' The score column dividers run the full table height. The 150 mm one starts 9 mm down so
        ' the header text above it stays unsplit.
        g.DrawLine(oPen, PLeft + 135, InjiWW1, PLeft + 135, InjiTop)
        ' Starts 9 mm below the table top, just above the two sub-column labels of the
        ' present-score header.
        g.DrawLine(oPen, PLeft + 150, InjiWW1 + 9, PLeft + 150, InjiTop)
        g.DrawLine(oPen, PLeft + 165, InjiWW1, PLeft + 165, InjiTop)

        '劣化度による低減係数
        oPen.Width = 0.3
        ' After a 4 mm gap, a separate one-row box 6.5 mm tall (3.5 + 3) holds the coefficient.
        ' InjiWW1 is reused as this box's top.
        InjiTop = InjiTop + 4
        InjiWW1 = InjiTop
        g.DrawLine(oPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "劣化度による低減係数　dＫ"
        MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
        MyPointX = PLeft + 5
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)

        ' The formula is fixed text. The coefficient shown beside it comes from a maincad label,
        ' not from a calculation in this routine.
        W = "1 - ( 劣化点数 / 存在点数 )"
        MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
        MyPointX = PLeft + 70
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)

        ' Centred on 157.5, the middle of the 135–180 value cell formed by the divider at 135.
        W = maincad.Label劣化計算値.Text
        MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
        MyPointX = PLeft + 157.5 - MyStringSize.Width / 2
        MyPointY = InjiTop - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)

        '表の外枠
        InjiTop = InjiTop + 3
        oPen.Width = 0.3
        g.DrawLine(oPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(oPen, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(oPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        oPen.Width = 0.1
        g.DrawLine(oPen, PLeft + 60, InjiWW1, PLeft + 60, InjiTop)
        g.DrawLine(oPen, PLeft + 135, InjiWW1, PLeft + 135, InjiTop)

        '補強後の低減係数上限0.9　2016/10/07
        If RekkaHokyoChk And WWWRekaTeigen > 0.9 Then
            ' The note is printed only when RekkaHokyoChk is set and the shared value
            ' WWWRekaTeigen exceeds 0.9. The coefficient printed above is label text, so the test
            ' and the printed figure come from different sources.
            InjiTop = InjiTop + 3.5
            W = "※補強後の診断における劣化低減係数については、上限を 0.9 とする。"
            MyStringSize = g.MeasureString(W, MyFont, 6000, sf)
            ' Right-aligns the note to the table's right edge by subtracting its measured width
            ' from PLeft + 180.
            MyPointX = PLeft + 180 - MyStringSize.Width
            MyPointY = InjiTop - MyStringSize.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, MyPointX, MyPointY)
        End If


        '戻り
        MyFont.Dispose()
        ' Normal exit: releases every GDI object this routine created. The Exit Sub keeps control
        ' from falling into the error handler.
        sf.Dispose()
        MyBrush.Dispose()
        oPen.Dispose()
        Exit Sub

        '--------------------------------------------------------------------------------
        '印刷エラー
        '--------------------------------------------------------------------------------
PrnErr:
        ' Error path: a 72-point bold font replaces the table font, with the previous one disposed
        ' first. An error raised inside this handler is not caught here and goes to the caller.
        f = 72
        MyFont.Dispose()
        MyFont = New Font("ＭＳ ゴシック", f, FontStyle.Bold)
        W = "Print Error"
        MyStringSize = g.MeasureString(W, MyFont, 5000, sf)
        ' The mark is centred on the absolute x of 105 mm, ignoring PLeft, and 140 mm below PTop,
        ' drawn in silver so it overlays whatever was already printed.
        MyPointX = 105 - MyStringSize.Width / 2
        MyPointY = PTop + 140 - MyStringSize.Height / 2
        g.DrawString(W, MyFont, Brushes.Silver, MyPointX, MyPointY)
        MyFont.Dispose()
        sf.Dispose()
        MyBrush.Dispose()
        oPen.Dispose()

    End Sub


End Class
