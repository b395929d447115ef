' Builds a checklist image of which kinds of input the drawing data contains, under a general
' wall-quantity heading, and shows it in PictureBox1. One pass over the shared CadData rows turns
' each type code in column 0, and for some floor types the label in column 5, into flags in a
' Boolean array. A drawing pass then lays out a ruled table at fixed pixel columns on a fresh
' Bitmap, putting a star or diamond in the right-hand column for each flag that is set. The
' grid-line rows come from the YSinCount, XSinCount and NanameSinCount counters instead of
' CadData. LineCount and CadData must be filled before the call, and the box ends up only as tall
' as the drawn table.
Partial Public Class SetugoKekka
    Inherits System.Windows.Forms.Form

    '
    '   入力内容一覧表示（ゴシック）
    '
    Private Sub NyuryokuKekkaIchiran()

        Dim myBitmap As Bitmap
        Dim myFont As Font
        Dim myGra As Graphics
        Dim i As Integer
        ' These three are Object, so the later additions and the DrawLine calls use late-bound
        ' arithmetic; posY is the running vertical centre of the current row, and posY12 and
        ' posY11 keep the tops of the outer frame and of the inner column lines.
        Dim posY As Object, posY11 As Object, posY12 As Object
        Dim setchk() As Boolean
        Dim posX As Single, posY2 As Single
        Dim sf As StringFormat
        Dim sz As SizeF
        Dim st As String
        Dim soubi As String
        Dim buhin As String

        st = ""
        soubi = ""
        buhin = ""
        ' Slots 0 to 40 exist, but only some are set by the scan; each one means that at least one
        ' CadData row of the matching kind was found.
        ReDim setchk(40)

        ' From here on any runtime error, such as a bad value in CadData or a failed font or
        ' bitmap call, is skipped and the next statement runs, so a fault yields a partly drawn
        ' table instead of an exception.
        On Error Resume Next

        ' This 9-point font is disposed unused when the title font replaces it, and the same size
        ' is created again for the body text.
        myFont = New Font("ＭＳ ゴシック", 9, FontStyle.Regular) 'ゴシックフォント

        'StringFormatの作成
        sf = New StringFormat()

        ' Clears every flag so that only rows seen in this scan count, even though ReDim has just
        ' made them False.
        For i = 0 To 40
            setchk(i) = False
        Next


        ' Rows are read from index 1 up to LineCount, so any row 0 of CadData is ignored; with
        ' LineCount at zero no flag is set and every mark cell stays empty.
        For i = 1 To LineCount

            ' Each row sets exactly one category flag from its column-0 code, and the first match
            ' wins; codes that no branch lists leave every flag untouched.
            If CadData(i, 0) = 1 Then
                setchk(0) = True

            ElseIf CadData(i, 0) = 2 Then
                setchk(1) = True

                ' For codes 2 and 5 the label in column 5 also marks a sub-type row: the OH test
                ' takes half- and full-width letters in three cases, and the porch test takes
                ' full- and half-width katakana, but "Bal" must match exactly.
                If CadData(i, 5) = "Bal" Then
                    setchk(11) = True
                ElseIf CadData(i, 5) = "OH" Or CadData(i, 5) = "oh" Or CadData(i, 5) = "Oh" Or CadData(i, 5) = "ＯＨ" Or CadData(i, 5) = "ｏｈ" Or CadData(i, 5) = "Ｏｈ" Then
                    setchk(12) = True
                ElseIf CadData(i, 5) = "ポーチ" Or CadData(i, 5) = "ﾎﾟｰﾁ" Then
                    setchk(13) = True
                ElseIf CadData(i, 5) = "吹抜" Then
                    setchk(14) = True
                End If

            ElseIf CadData(i, 0) = 5 Then
                setchk(2) = True

                ' Same label checks as for code 2, so a triangular floor with one of these labels
                ' marks the same sub-type rows as a rectangular one.
                If CadData(i, 5) = "Bal" Then
                    setchk(11) = True
                ElseIf CadData(i, 5) = "OH" Or CadData(i, 5) = "oh" Or CadData(i, 5) = "Oh" Or CadData(i, 5) = "ＯＨ" Or CadData(i, 5) = "ｏｈ" Or CadData(i, 5) = "Ｏｈ" Then
                    setchk(12) = True
                ElseIf CadData(i, 5) = "ポーチ" Or CadData(i, 5) = "ﾎﾟｰﾁ" Then
                    setchk(13) = True
                ElseIf CadData(i, 5) = "吹抜" Then
                    setchk(14) = True
                End If

            ElseIf CadData(i, 0) = 10 Then
                setchk(3) = True

            ElseIf CadData(i, 0) = 11 Then
                setchk(10) = True

            ElseIf CadData(i, 0) = 4 Then
                setchk(4) = True

            ElseIf CadData(i, 0) = 200 Then
                setchk(5) = True

            ElseIf CadData(i, 0) = 6 Then
                setchk(6) = True

            ElseIf CadData(i, 0) = 8 Then
                setchk(7) = True

            ElseIf CadData(i, 0) = 9 Then
                setchk(8) = True

            ElseIf CadData(i, 0) = 7 Then
                setchk(9) = True

            ElseIf CadData(i, 0) = 21 Then
                ' Codes 21 and 51 split by label only into "Bal" (slot 31) and anything else (slot
                ' 32), with no OH or porch variants.
                setchk(20) = True
                If CadData(i, 5) = "Bal" Then
                    setchk(31) = True
                Else
                    setchk(32) = True
                End If

            ElseIf CadData(i, 0) = 51 Then
                setchk(21) = True
                If CadData(i, 5) = "Bal" Then
                    setchk(31) = True
                Else
                    setchk(32) = True
                End If

            ElseIf CadData(i, 0) = 41 Then
                setchk(22) = True

            ElseIf CadData(i, 0) = 12 Then
                setchk(23) = True

            ElseIf CadData(i, 0) = 13 Then
                setchk(24) = True

            ElseIf CadData(i, 0) = 14 Then
                setchk(25) = True

            End If

        Next i


        ' The box gets a fixed width of 554 pixels and a tall provisional height, so the whole
        ' table fits on the bitmap; the height is cut back to the drawn content at the end.
        PictureBox1.Width = 554
        PictureBox1.Height = 2660
        PictureBox1.Left = 0
        PictureBox1.Top = 0

        If PictureBox1.Width < 10 Then
            Exit Sub
        End If
        If PictureBox1.Height < 10 Then
            Exit Sub
        End If

        'Bitmapオブジェクトを作成
        myBitmap = New Bitmap(PictureBox1.Width, PictureBox1.Height)

        'PictureBox1に表示
        Dim oldImage As Image = PictureBox1.Image
        ' The new bitmap is put in place before the old image is disposed, so the box never holds
        ' a disposed image.
        PictureBox1.Image = myBitmap
        If oldImage IsNot Nothing Then oldImage.Dispose()

        'Bitmapオブジェクトにクライアント領域に描画するためのGraphicsオブジェクトを取得
        myGra = Graphics.FromImage(PictureBox1.Image)
        ' Sets anti-aliased, grid-fitted text for every DrawString that follows on this Graphics.
        myGra.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit

        ' Row layout: a ruled line sits 14 pixels from the row centres on either side of it, and
        ' rows within one section sit 20 pixels apart; for example the title centre at 20 puts the
        ' top rule at 40, the subtitle at 54 and its rule at 68.
        posY = 20

        'タイトル
        st = "入 力 内 容 一 覧"
        ' The title alone uses 12-point bold, and the old font is disposed before the variable is
        ' reassigned so its handle is released.
        myFont.Dispose()
        myFont = New Font("ＭＳ ゴシック", 12, FontStyle.Bold)
        sz = myGra.MeasureString(st, myFont, 1000, sf)
        ' Centres text on x = 277, half of the 554-pixel width: a string measured 120 pixels wide
        ' starts at 277 - 60 = 217.
        posX = 277 - Int(sz.Width / 2)
        ' Subtracting half the measured height turns posY from a row centre into the top edge that
        ' DrawString expects, so text of any height lines up on the same centre line.
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Blue, posX, posY2)

        ' The rule drawn below starts the outer frame, so its y is kept in posY12 for the left and
        ' right edge lines drawn at the end.
        posY = posY + 20

        '線X1
        posY12 = posY
        myGra.DrawLine(Pens.Black, 10, posY, 544, posY)

        posY = posY + 14

        'タイトル
        st = "一　般　壁　量　計　算"
        myFont.Dispose()
        myFont = New Font("ＭＳ ゴシック", 9, FontStyle.Regular)
        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 277 - Int(sz.Width / 2)
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        posY = posY + 14

        ' The inner column dividers start from this rule rather than from posY12, so the subtitle
        ' row above stays one merged cell across the full width.
        posY11 = posY

        '線X1
        myGra.DrawLine(Pens.Black, 10, posY, 544, posY)

        posY = posY + 14
        st = "名　　称"
        sz = myGra.MeasureString(st, myFont, 1000, sf)
        ' The name column is centred on x = 110, midway between the frame lines at 10 and 210.
        posX = 110 - Int(sz.Width / 2)
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        st = "部　　位"
        sz = myGra.MeasureString(st, myFont, 1000, sf)
        ' The part heading is centred on x = 310, midway between the dividers at 210 and 410.
        posX = 310 - Int(sz.Width / 2)
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        st = "有"
        sz = myGra.MeasureString(st, myFont, 1000, sf)
        ' The mark column is centred on x = 477, midway between the lines at 410 and 544; every
        ' mark below uses the same centre.
        posX = 477 - Int(sz.Width / 2)
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        posY = posY + 14

        '線X1
        myGra.DrawLine(Pens.Black, 10, posY, 544, posY)

        posY = posY + 14
        st = "補助線"
        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 110 - Int(sz.Width / 2)
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        st = "補助線"
        sz = myGra.MeasureString(st, myFont, 1000, sf)
        ' Item names are left-aligned at a fixed x of 244 inside the part column instead of
        ' centred, so items of different lengths start at the same edge.
        posX = 244
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        ' A star marks a present input category; when the flag is clear the empty string is
        ' measured and drawn, which leaves the cell blank while keeping one code path.
        If setchk(0) = True Then
            st = "★"
        Else
            st = ""
        End If

        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 477 - Int(sz.Width / 2)
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        posY = posY + 14

        '線X1
        myGra.DrawLine(Pens.Black, 10, posY, 544, posY)

        posY = posY + 14
        st = "一般床関連"
        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 110 - Int(sz.Width / 2)
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        st = "四角床"
        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 244
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        If setchk(1) = True Then
            st = "★"
        Else
            st = ""
        End If

        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 477 - Int(sz.Width / 2)
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        ' Further items in a section are stacked 20 pixels apart, with no rule between them; only
        ' the first item of a section shares a row with the section name.
        posY = posY + 20

        st = "三角床"
        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 244
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        If setchk(2) = True Then
            st = "★"
        Else
            st = ""
        End If

        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 477 - Int(sz.Width / 2)
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        posY = posY + 20

        st = "Bal"
        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 244
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        ' Floor sub-type rows use a diamond instead of a star, so they stand apart from the main
        ' categories; this one is set by a "Bal" label on a code 2 or 5 row.
        If setchk(11) = True Then
            st = "◆"
        Else
            st = ""
        End If

        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 477 - Int(sz.Width / 2)
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        posY = posY + 20

        st = "OH"
        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 244
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        If setchk(12) = True Then
            st = "◆"
        Else
            st = ""
        End If

        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 477 - Int(sz.Width / 2)
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        posY = posY + 20

        st = "ポーチ"
        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 244
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        If setchk(13) = True Then
            st = "◆"
        Else
            st = ""
        End If

        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 477 - Int(sz.Width / 2)
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        posY = posY + 20

        st = "吹抜"
        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 244
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        If setchk(14) = True Then
            st = "◆"
        Else
            st = ""
        End If

        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 477 - Int(sz.Width / 2)
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)


        posY = posY + 20

        st = "小屋裏物置"
        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 244
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        ' The attic storage row shows code 10, even though it is listed under floors; slot index
        ' and row order do not follow each other.
        If setchk(3) = True Then
            st = "★"
        Else
            st = ""
        End If

        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 477 - Int(sz.Width / 2)
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        posY = posY + 20

        st = "部屋線消去"
        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 244
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)


        ' The room-line deletion row shows code 11, which is kept in slot 10.
        If setchk(10) = True Then
            st = "★"
        Else
            st = ""
        End If

        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 477 - Int(sz.Width / 2)
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)


        ' Each section ends with a 14-pixel step to a full-width rule and another 14-pixel step to
        ' the next section's first row centre.
        posY = posY + 14

        '線X1
        myGra.DrawLine(Pens.Black, 10, posY, 544, posY)

        posY = posY + 14

        st = "壁関連"
        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 110 - Int(sz.Width / 2)
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        st = "耐力壁"
        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 244
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        If setchk(4) = True Then
            st = "★"
        Else
            st = ""
        End If

        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 477 - Int(sz.Width / 2)
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        posY = posY + 20

        st = "制震金具"
        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 244
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        If setchk(5) = True Then
            st = "★"
        Else
            st = ""
        End If

        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 477 - Int(sz.Width / 2)
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        posY = posY + 14

        '線X1
        myGra.DrawLine(Pens.Black, 10, posY, 544, posY)

        posY = posY + 14

        st = "柱関連"
        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 110 - Int(sz.Width / 2)
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        st = "単柱"
        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 244
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        If setchk(6) = True Then
            st = "★"
        Else
            st = ""
        End If

        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 477 - Int(sz.Width / 2)
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        posY = posY + 20

        st = "通し柱"
        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 244
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        If setchk(7) = True Then
            st = "★"
        Else
            st = ""
        End If

        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 477 - Int(sz.Width / 2)
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        posY = posY + 20

        st = "出隅柱"
        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 244
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        If setchk(8) = True Then
            st = "★"
        Else
            st = ""
        End If

        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 477 - Int(sz.Width / 2)
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)


        posY = posY + 14

        '線X1
        myGra.DrawLine(Pens.Black, 10, posY, 544, posY)

        posY = posY + 14

        st = "梁関連"
        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 110 - Int(sz.Width / 2)
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        st = "梁"
        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 244
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        If setchk(9) = True Then
            st = "★"
        Else
            st = ""
        End If

        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 477 - Int(sz.Width / 2)
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)


        posY = posY + 14

        '線X1
        myGra.DrawLine(Pens.Black, 10, posY, 544, posY)

        posY = posY + 14

        st = "通り芯"
        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 110 - Int(sz.Width / 2)
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        st = "Ｘ方向"
        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 244
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        ' The grid-line rows do not use the flag array; each one is starred when its counter is
        ' above zero.
        If YSinCount > 0 Then
            st = "★"
        Else
            st = ""
        End If

        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 477 - Int(sz.Width / 2)
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)


        posY = posY + 20

        st = "Ｙ方向"
        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 244
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        If XSinCount > 0 Then
            st = "★"
        Else
            st = ""
        End If

        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 477 - Int(sz.Width / 2)
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        posY = posY + 20

        st = "斜め方向"
        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 244
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        If NanameSinCount > 0 Then
            st = "★"
        Else
            st = ""
        End If

        sz = myGra.MeasureString(st, myFont, 1000, sf)
        posX = 477 - Int(sz.Width / 2)
        posY2 = posY - Int(sz.Height / 2)
        myGra.DrawString(st, myFont, Brushes.Black, posX, posY2)

        ' After the last row, the closing rule is drawn and posY becomes the bottom end of the
        ' four frame verticals that follow.
        posY = posY + 14

        '線X1
        myGra.DrawLine(Pens.Black, 10, posY, 544, posY)

        '枠縦線
        myGra.DrawLine(Pens.Black, 10, posY12, 10, posY)
        '枠縦線
        myGra.DrawLine(Pens.Black, 210, posY11, 210, posY)
        '枠縦線
        myGra.DrawLine(Pens.Black, 410, posY11, 410, posY)
        '枠縦線
        myGra.DrawLine(Pens.Black, 544, posY12, 544, posY)

        ' The box shrinks to the last rule plus a 20-pixel margin; the bitmap keeps its full
        ' 2660-pixel height, and only the box's visible area changes.
        PictureBox1.Height = posY + 20

        ' The Graphics and the last font are released here, while the bitmap stays owned by
        ' PictureBox1 and is disposed on the next call when it is replaced.
        myGra.Dispose()
        myFont.Dispose()


    End Sub

End Class
