' Draws the title block and legend note for a deterioration floor-plan printout onto a Graphics,
' working in millimetres. It shares layout state through class members. InjiTop starts at PTop and
' moves down as rows are drawn, and HeimenNo is set to 5 at the end. MMkai picks the floor named
' in the title, HokokusyoBango picks the header style, and HeimenBairitu, DanperUMUchk and
' PrOffsetX place the note. A scan of CadData decides whether the note is printed.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' There are two header styles. When HokokusyoBango is 2, it draws a 12-point, left-aligned
    ''' title wrapped in □ between two rules. Otherwise it draws a grey-filled 10 mm band with a
    ''' centred 16-point title and closing side lines.
    ''' </summary>
    Private Sub 劣化平面図凡例作図(ByVal g As Graphics)
        Dim i As Integer
        Dim PosX, PosY, FonSize As Single
        Dim drawBrush As New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))  '黒
        Dim GYBUSnum(1), GYBUSnum2(1) As Object
        Dim drawFont As System.Drawing.Font
        Dim pen0 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        FonSize = 9
        drawFont = New System.Drawing.Font(InsatuFont, FonSize, FontStyle.Regular)
        Dim stringFormat As New System.Drawing.StringFormat()
        Dim wDim() As Single
        Dim pointbox As Image
        Dim drawatrbt As Imaging.ImageAttributes
        Dim strSize As SizeF
        Dim kai, YokoWari As Object
        Dim MojiOffsetX As Single '文字列X方向間隔
        Dim j As Integer '文字数
        Const ThisPage = 0.1
        Dim p(2) As Point
        p(0) = New Point(-3000, -3000)
        p(1) = New Point(-1000, -3000)
        p(2) = New Point(-2500, -500)

        Dim myPoint As Point() = p

        ReDim wDim(4)
        g.PageUnit = GraphicsUnit.Millimeter

        If HokokusyoBango = 2 Then
            pen0.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            '１行目
            g.DrawLine(pen0, PLeft, InjiTop, PLeft + 180, InjiTop)
            FonSize = 12 '2010/02/25
            drawFont.Dispose()
            drawFont = New System.Drawing.Font(InsatuFont, FonSize, FontStyle.Regular)

            '２行目

            If MMkai = 1 Then
                ' If MMkai is not 1, 2 or 3, none of these assignments runs and W keeps whatever
                ' value it already had.
                W = "□　劣化　１階平面図　□"
            End If
            If MMkai = 2 Then
                W = "□　劣化　２階平面図　□"
            End If
            If MMkai = 3 Then
                W = "□　劣化　３階平面図　□"
            End If

            strSize = g.MeasureString(W, drawFont, 5000, stringFormat)
            PosX = PLeft + 5
            ' The row is 10 mm tall, so its middle is InjiTop + 5, and subtracting half the text
            ' height centres the title vertically.
            PosY = InjiTop + 5 - strSize.Height / 2

            g.DrawString(W, drawFont, System.Drawing.Brushes.Black, PosX, PosY)
            InjiTop = InjiTop + 10

            g.DrawLine(pen0, PLeft, InjiTop, PLeft + 180, InjiTop)

        Else

            pen0.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            '１行目
            drawBrush.Color = ColorTranslator.FromOle(RGB(208, 208, 208))    '薄灰色
            ' Index 0 of wDim is unused; only elements 1 to 4 hold the rectangle's X, Y, width and
            ' height.
            wDim(1) = PLeft : wDim(2) = InjiTop : wDim(3) = 180 : wDim(4) = 10
            g.FillRectangle(drawBrush, wDim(1), wDim(2), wDim(3), wDim(4))
            g.DrawLine(pen0, PLeft, InjiTop, PLeft + 180, InjiTop)
            FonSize = 16
            drawFont.Dispose()
            drawFont = New System.Drawing.Font(InsatuFont, FonSize, FontStyle.Regular)

            '２行目

            If MMkai = 1 Then
                W = "劣化　１階平面図"
            End If
            If MMkai = 2 Then
                W = "劣化　２階平面図"
            End If
            If MMkai = 3 Then
                W = "劣化　３階平面図"
            End If

            strSize = g.MeasureString(W, drawFont, 5000, stringFormat)
            ' This centres the title within 180 mm. For example, a 60 mm wide title gives PosX =
            ' PLeft + (180 - 60) / 2 = PLeft + 60.
            PosX = PLeft + (180 - strSize.Width) / 2
            PosY = InjiTop + 5 - strSize.Height / 2

            g.DrawString(W, drawFont, System.Drawing.Brushes.Black, PosX, PosY)
            InjiTop = InjiTop + 10

            g.DrawLine(pen0, PLeft, InjiTop, PLeft + 180, InjiTop)



            '-----ヨコの枠だけ-------------------
            g.DrawLine(pen0, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(pen0, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        End If

        Dim DD As Integer
        i = 0
        ' Sets i to 1 at the first CadData row on floor MMkai where column 0 is 4 and column 24 is
        ' 1, then stops the loop; otherwise i stays 0.
        For DD = 1 To LineCount

            If Val(CadData(DD, 8)) = MMkai And Val(CadData(DD, 0)) = 4 Then
                If Val(CadData(DD, 24)) = 1 Then '劣化があれば
                    i = 1
                    Exit For
                End If
            End If

        Next

        FonSize = 9
        drawFont.Dispose()
        drawFont = New System.Drawing.Font(InsatuFont, FonSize, FontStyle.Regular)

        InjiTop = InjiTop + 3

        W = "( 長さの単位：㎜ )"
        strSize = g.MeasureString(W, drawFont, 5000, stringFormat)
        ' Right-aligns the unit label so it ends 165 mm from PLeft. It is centred on InjiTop,
        ' which now sits 3 mm below the last rule.
        PosX = PLeft + 165 - strSize.Width
        PosY = InjiTop - strSize.Height / 2

        g.DrawString(W, drawFont, System.Drawing.Brushes.Black, PosX, PosY)
        '-----------------------------------------------------------------------------
        FonSize = 9
        drawFont.Dispose()
        drawFont = New System.Drawing.Font(InsatuFont, FonSize, FontStyle.Regular)
        pen0.Width = 0.2

        ' kai is the note's X base and YokoWari its Y base. At most 5 of PrOffsetX is subtracted,
        ' so PrOffsetX 3 gives kai 60 - 3 = 57, while PrOffsetX 8 gives 55.
        If HeimenBairitu = 1 Then

            If DanperUMUchk = False Then
                If PrOffsetX <= 5 Then
                    kai = 60 - PrOffsetX
                Else
                    kai = 60 - 5
                End If
                YokoWari = PTop + 195
            Else
                If PrOffsetX <= 5 Then
                    kai = 22 - PrOffsetX
                Else
                    kai = 22 - 5
                End If

                YokoWari = PTop + 195


            End If


        Else '1/10
            If PrOffsetX <= 5 Then
                kai = 305 - PrOffsetX
            Else
                kai = 305 - 5

            End If
            YokoWari = PTop + 30

        End If

        ' This branch is empty, so when MM is 1 and KonKozoWarimasi is 1.2, no note is printed
        ' even if deterioration was found.
        If MM = 1 And KonKozoWarimasi = 1.2 Then '木造・RC造は２行目が続くので

        ElseIf i <> 0 Then '現況劣化度があれば

            W = "＊"
            ' Only the height measured from "＊" is used, to centre the note vertically. The note
            ' text itself starts 10 mm to the right of kai.
            strSize = g.MeasureString(W, drawFont, 5000, stringFormat)

            InjiTop = YokoWari + 3.5

            W = "改：劣化の改修"

            PosX = kai + 10
            PosY = InjiTop - strSize.Height / 2

            g.DrawString(W, drawFont, System.Drawing.Brushes.Black, PosX, PosY)


        End If

        HeimenNo = 5

        drawFont.Dispose()
        pen0.Dispose()
        drawBrush.Dispose()
        stringFormat.Dispose()

    End Sub

End Class
