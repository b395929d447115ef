' SetugoKekka draws a paginated table of walls into a new bitmap shown in PictureBox1, using
' millimetre coordinates. Its rows come from ListBox4, where each item is one wall as a
' "★"-delimited string, and the page shown is chosen by Pcount at 20 walls per page. For each
' wall, field 10 of the row picks a row in Module1.KabeYoso, which supplies base strength and
' stiffness for the outer, brace and inner parts. The text being measured and drawn passes through
' the shared member W, so W holds the last drawn string when the method returns.
Partial Public Class SetugoKekka
    ''' <summary>
    ''' Pcount must be 1 or more, because both the picture height and the row range are computed
    ''' from (Pcount - 1) * 20.
    ''' </summary>
    Private Sub 補正壁一覧()
        Dim j As Integer
        Dim p As Integer
        Dim X As Single
        Dim Y As Single
        Dim pen1 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim brush1 As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim Fsize As Single = 9
        Dim myFont As New Font("ＭＳ ゴシック", Fsize, FontStyle.Regular)
        Dim sf As New StringFormat
        Dim FH As Single
        ' Slots 1 to 4 hold either a rectangle (x, y, width, height) or the two end points of a
        ' line; slot 0 is never used.
        Dim Pox(4) As Single
        ' Only slots 1 to 21 get a wall row's fields; slot 0 is cleared but never read.
        Dim Ss(25) As String
        ' Left edge of the table in millimetres; the table spans Pox00 to Pox00 + 180, and every
        ' column position below is an offset from it.
        Dim Pox00 As Integer = 10
        Dim Poy As Integer = 0


        '描画先とするImageオブジェクトを作成する
        PictureBox1.Left = 0
        PictureBox1.Top = 0
        PictureBox1.Width = 730

        ' In this formula, 25 is where the header ends and 24 is the height of one wall block in
        ' mm. A page with 5 walls (Pcount = 1) gets (25 + 5*24 + 30) * 3.8 = 665. A full page
        ' would give (25 + 20*24 + 30) * 3.8 = 2033, so full pages use the fixed 2030.
        If ListBox4.Items.Count > Pcount * 20 Then
            PictureBox1.Height = 2030

        ElseIf ListBox4.Items.Count = 0 Then
            PictureBox1.Height = 100
        Else
            PictureBox1.Height = (25 + (ListBox4.Items.Count - (Pcount - 1) * 20) * 24 + 30) * 3.8

        End If

        Dim canvas As New Bitmap(PictureBox1.Width, PictureBox1.Height)
        Dim oldImage As Image = PictureBox1.Image
        ' The new bitmap is assigned before the old image is disposed, so the PictureBox never
        ' holds a disposed image.
        PictureBox1.Image = canvas
        If oldImage IsNot Nothing Then oldImage.Dispose()

        '新しいBitmapオブジェクトに描画するためのGraphicsオブジェクトを取得する
        Dim g As Graphics = Graphics.FromImage(PictureBox1.Image)

        ' From here on, all coordinates, pen widths and row steps are in millimetres rather than
        ' pixels.
        g.PageUnit = GraphicsUnit.Millimeter

        Dim p1


        ' With no walls, a red message is centred on the table's midline (Pox00 + 90) saying this
        ' floor has no corrected walls. Resources are disposed here because Exit Sub skips the
        ' cleanup at the end.
        If ListBox4.Items.Count = 0 Then '壁無し
            myFont.Dispose()
            myFont = New Font("ＭＳ ゴシック", 14, FontStyle.Bold)
            W = "この階に、耐力等を補正した壁は、存在しません。"

            Dim size0 As SizeF = g.MeasureString(W, myFont, 5000, sf)

            FH = Pox00 + 90.0 - size0.Width / 2
            X = FH
            Y = 10 - size0.Height / 2

            g.DrawString(W, myFont, Brushes.Red, X, Y)

            g.Dispose()
            myFont.Dispose()
            pen1.Dispose()
            brush1.Dispose()
            sf.Dispose()
            Exit Sub

        End If


        Dim size2 As SizeF

        ' Page indicator "current / total", drawn only when the walls span more than one page.
        ' Fix(n / 20 + 0.99) rounds up for realistic counts: 41 walls gives Fix(3.04) = 3, and 40
        ' gives Fix(2.99) = 2.
        If ListBox4.Items.Count > 20 Then

            myFont.Dispose()
            myFont = New Font("ＭＳ ゴシック", 12, FontStyle.Bold)

            W = Pcount & " / " & Fix(ListBox4.Items.Count / 20 + 0.99)

            size2 = g.MeasureString(W, myFont, 5000, sf)

            FH = Pox00
            X = FH
            Y = 5

            g.DrawString(W, myFont, Brushes.Red, X, Y)
        End If

        myFont.Dispose()
        myFont = New Font("ＭＳ ゴシック", 9, FontStyle.Regular)
        W = "※壁内法高の行は、内法高/壁長>3.5の場合、筋かいの基準耐力・剛性を補正する"

        Dim size3 As SizeF = g.MeasureString(W, myFont, 5000, sf)
        ' Right-aligns the first note so it ends at the table's right edge.
        FH = Pox00 + 180 - size3.Width
        X = FH
        Y = 10 - size3.Height / 2

        g.DrawString(W, myFont, Brushes.Black, X, Y)

        ' The width of the first note is reused here, so the second note starts at the same x as
        ' the first rather than being right-aligned itself.
        FH = Pox00 + 180 - size3.Width
        X = FH
        Y = 13 - size3.Height / 2
        W = "※基準耐力の合計が、14kNを超える場合は、14kNとする"
        g.DrawString(W, myFont, Brushes.Black, X, Y)

        pen1.Width = 0.5

        Poy = 16

        ' Keeps the table's top y so the outer borders and column dividers can be drawn down to
        ' the final Poy after all rows are placed.
        p1 = Poy

        g.DrawLine(pen1, Pox00, Poy, Pox00 + 180, Poy)

        pen1.Width = 0.3

        ' The header has two text lines, at y = 19 and y = 22. Labels with no second line are
        ' drawn at Poy + 1.5 so they sit centred across both lines.
        Poy = Poy + 3

        W = "階"
        Dim size As SizeF = g.MeasureString(W, myFont, 5000, sf)
        FH = Pox00 + 5 - size.Width / 2
        X = FH
        Y = Poy + 1.5 - size.Height / 2

        g.DrawString(W, myFont, Brushes.Black, X, Y)

        W = "方向"
        Dim size12 As SizeF = g.MeasureString(W, myFont, 5000, sf)
        FH = Pox00 + 15 - size12.Width / 2
        X = FH
        Y = Poy + 1.5 - size12.Height / 2

        g.DrawString(W, myFont, Brushes.Black, X, Y)

        W = "X座標"
        Dim size1 As SizeF = g.MeasureString(W, myFont, 5000, sf)
        FH = Pox00 + 28 - size1.Width / 2
        X = FH
        Y = Poy - size1.Height / 2

        g.DrawString(W, myFont, Brushes.Black, X, Y)

        W = "仕様"
        Dim size2a As SizeF = g.MeasureString(W, myFont, 5000, sf)
        FH = Pox00 + 47 - size2a.Width / 2
        X = FH
        Y = Poy - size2a.Height / 2

        g.DrawString(W, myFont, Brushes.Black, X, Y)


        W = "位置"
        Dim size3a As SizeF = g.MeasureString(W, myFont, 5000, sf)
        FH = Pox00 + 65 - size3a.Width / 2
        X = FH
        Y = Poy + 1.5 - size3a.Height / 2

        g.DrawString(W, myFont, Brushes.Black, X, Y)

        W = "高さ"
        Dim size3b As SizeF = g.MeasureString(W, myFont, 5000, sf)
        FH = Pox00 + 81 - size3b.Width / 2
        X = FH
        Y = Poy - size3b.Height / 2

        g.DrawString(W, myFont, Brushes.Black, X, Y)

        W = "低減率"
        Dim sizex1 As SizeF = g.MeasureString(W, myFont, 5000, sf)
        FH = Pox00 + 99 - sizex1.Width / 2
        X = FH
        Y = Poy + 1.5 - sizex1.Height / 2

        g.DrawString(W, myFont, Brushes.Black, X, Y)

        W = "元基準耐力"
        Dim size4 As SizeF = g.MeasureString(W, myFont, 5000, sf)
        FH = Pox00 + 117 - size4.Width / 2
        X = FH
        Y = Poy - size4.Height / 2

        g.DrawString(W, myFont, Brushes.Black, X, Y)

        W = "元基準剛性"
        Dim size5 As SizeF = g.MeasureString(W, myFont, 5000, sf)
        FH = Pox00 + 135 - size5.Width / 2
        X = FH
        Y = Poy - size5.Height / 2

        g.DrawString(W, myFont, Brushes.Black, X, Y)

        W = "基準耐力"
        Dim size6 As SizeF = g.MeasureString(W, myFont, 5000, sf)
        FH = Pox00 + 153 - size6.Width / 2
        X = FH
        Y = Poy - size6.Height / 2

        g.DrawString(W, myFont, Brushes.Black, X, Y)

        W = "基準剛性"
        Dim size7 As SizeF = g.MeasureString(W, myFont, 5000, sf)
        FH = Pox00 + 171 - size7.Width / 2
        X = FH
        Y = Poy - size7.Height / 2

        g.DrawString(W, myFont, Brushes.Black, X, Y)


        Poy = Poy + 3

        W = "Y座標"
        Dim size10 As SizeF = g.MeasureString(W, myFont, 5000, sf)
        FH = Pox00 + 28 - size10.Width / 2
        X = FH
        Y = Poy - size10.Height / 2

        g.DrawString(W, myFont, Brushes.Black, X, Y)

        W = "壁長 m"
        Dim size11 As SizeF = g.MeasureString(W, myFont, 5000, sf)
        FH = Pox00 + 47 - size11.Width / 2
        X = FH
        Y = Poy - size11.Height / 2

        g.DrawString(W, myFont, Brushes.Black, X, Y)


        W = "m"
        Dim sizex3 As SizeF = g.MeasureString(W, myFont, 5000, sf)
        FH = Pox00 + 81 - sizex3.Width / 2
        X = FH
        Y = Poy - sizex3.Height / 2

        g.DrawString(W, myFont, Brushes.Black, X, Y)

        W = "kN/m"
        Dim size8 As SizeF = g.MeasureString(W, myFont, 5000, sf)
        FH = Pox00 + 117 - size8.Width / 2
        X = FH
        Y = Poy - size8.Height / 2

        g.DrawString(W, myFont, Brushes.Black, X, Y)

        W = "kN/rad/m"
        Dim size9 As SizeF = g.MeasureString(W, myFont, 5000, sf)
        FH = Pox00 + 135 - size9.Width / 2
        X = FH
        Y = Poy - size9.Height / 2

        g.DrawString(W, myFont, Brushes.Black, X, Y)

        W = "kN/m"
        Dim size9_1 As SizeF = g.MeasureString(W, myFont, 5000, sf)
        FH = Pox00 + 153 - size9_1.Width / 2
        X = FH
        Y = Poy - size9_1.Height / 2

        g.DrawString(W, myFont, Brushes.Black, X, Y)

        W = "kN/rad/m"
        Dim size9_2 As SizeF = g.MeasureString(W, myFont, 5000, sf)
        FH = Pox00 + 171 - size9_2.Width / 2
        X = FH
        Y = Poy - size9_2.Height / 2

        g.DrawString(W, myFont, Brushes.Black, X, Y)

        pen1.Width = 0.5

        Poy = Poy + 3

        g.DrawLine(pen1, Pox00, Poy, Pox00 + 180, Poy)

        ' Visits the 20 list indices that belong to page Pcount; for example, Pcount = 2 covers 20
        ' to 39. The loop stops early on the last, partly filled page.
        For p = (Pcount - 1) * 20 To (Pcount - 1) * 20 + 19

            If ListBox4.Items.Count - 1 < p Then
                Exit For
            End If

            ' Clears the fields left over from the previous wall, so a value from another row is
            ' never shown.
            For j = 0 To 21

                Ss(j) = ""

            Next

            W = ListBox4.Items(p).ToString

            ' Each pass cuts off the text before the next "★", so fields 1 to 20 fill in order and
            ' the remainder becomes field 21. A row therefore needs at least 20 separators.
            For j = 1 To 20
                Ss(j) = Strings.Left(W, InStr(W, "★") - 1)
                W = Mid(W, InStr(W, "★") + 1)
            Next

            Ss(21) = W

            ' The first wall on a page needs no separator, because the header's closing line is
            ' already directly above it.
            If p <> (Pcount - 1) * 20 Then
                pen1.Width = 0.5

                Poy = Poy + 3

                g.DrawLine(pen1, Pox00, Poy, Pox00 + 180, Poy)

            End If

            ' Each wall block is 24 mm tall. It holds an outer-face line, a wall-height line, an
            ' inner-face line and a total line, each 6 mm apart, plus the 3 mm separator step
            ' before every block except the first.
            Poy = Poy + 3

            W = "外面材"
            Dim sizeR0 As SizeF = g.MeasureString(W, myFont, 5000, sf)
            FH = Pox00 + 65 - sizeR0.Width / 2
            X = FH
            Y = Poy - sizeR0.Height / 2

            g.DrawString(W, myFont, Brushes.Black, X, Y)

            ' Numbers use two alignments: right-aligned ones have X = right edge - width, and
            ' centred ones have X = centre - width / 2. Here the outer values fill the position
            ' and reduction-rate cells only when field 7 is positive.
            If Val(Ss(7)) > 0 Then
                W = Format(Val(Ss(7)), "0.000")

                Dim size13 As SizeF = g.MeasureString(W, myFont, 5000, sf)
                FH = Pox00 + 85 - size13.Width
                X = FH
                Y = Poy - size13.Height / 2

                g.DrawString(W, myFont, Brushes.Black, X, Y)


                W = Format(Val(Ss(11)), "0.000")

                Dim size14 As SizeF = g.MeasureString(W, myFont, 5000, sf)
                FH = Pox00 + 99 - size14.Width / 2
                X = FH
                Y = Poy - size14.Height / 2

                g.DrawString(W, myFont, Brushes.Black, X, Y)
            End If

            ' Field 10 is a 1-based wall-type number, hence the - 1 when indexing KabeYoso. The
            ' outer-face cells appear only when column 3 of that row is positive.
            If Val(Module1.KabeYoso(Val(Ss(10)) - 1, 3)) > 0 Then
                W = Format(Val(Module1.KabeYoso(Val(Ss(10)) - 1, 3)), "0.00")

                Dim size15 As SizeF = g.MeasureString(W, myFont, 5000, sf)
                FH = Pox00 + 121 - size15.Width
                X = FH
                Y = Poy - size15.Height / 2

                g.DrawString(W, myFont, Brushes.Black, X, Y)

                W = Module1.KabeYoso(Val(Ss(10)) - 1, 8)
                Dim size16 As SizeF = g.MeasureString(W, myFont, 5000, sf)
                FH = Pox00 + 139 - size16.Width
                X = FH
                Y = Poy - size16.Height / 2

                g.DrawString(W, myFont, Brushes.Black, X, Y)

                W = Format(Val(Ss(14)), "0.00")

                Dim size17 As SizeF = g.MeasureString(W, myFont, 5000, sf)
                FH = Pox00 + 157 - size17.Width
                X = FH
                Y = Poy - size17.Height / 2

                g.DrawString(W, myFont, Brushes.Black, X, Y)

                W = Ss(15)

                Dim size18 As SizeF = g.MeasureString(W, myFont, 5000, sf)
                FH = Pox00 + 175 - size18.Width
                X = FH
                Y = Poy - size18.Height / 2

                g.DrawString(W, myFont, Brushes.Black, X, Y)

            End If

            pen1.Width = 0.1

            Poy = Poy + 3

            ' The separator spans only from offset 58 to the right edge, so the floor, direction,
            ' coordinate and spec cells read as one merged cell per wall.
            g.DrawLine(pen1, Pox00 + 58, Poy, Pox00 + 180, Poy)


            Poy = Poy + 3

            W = Ss(1)

            Dim sizeRZa0 As SizeF = g.MeasureString(W, myFont, 5000, sf)
            FH = Pox00 + 5 - sizeRZa0.Width / 2
            X = FH
            Y = Poy - sizeRZa0.Height / 2

            g.DrawString(W, myFont, Brushes.Black, X, Y)


            W = Ss(2)

            Dim sizeRZa01 As SizeF = g.MeasureString(W, myFont, 5000, sf)
            FH = Pox00 + 15 - sizeRZa01.Width / 2
            X = FH
            Y = Poy - sizeRZa01.Height / 2

            g.DrawString(W, myFont, Brushes.Black, X, Y)


            W = Format(Val(Ss(3)), "0.000")

            Dim sizeRZa1 As SizeF = g.MeasureString(W, myFont, 5000, sf)
            FH = Pox00 + 33 - sizeRZa1.Width
            X = FH
            ' The X and Y coordinates share one cell, drawn 2 mm above and 2 mm below the line
            ' centre; fields 5 and 6 are stacked the same way.
            Y = Poy - 2 - sizeRZa1.Height / 2

            g.DrawString(W, myFont, Brushes.Black, X, Y)

            W = Format(Val(Ss(4)), "0.000")

            Dim sizeRZa2 As SizeF = g.MeasureString(W, myFont, 5000, sf)
            FH = Pox00 + 33 - sizeRZa2.Width
            X = FH
            Y = Poy + 2 - sizeRZa2.Height / 2

            g.DrawString(W, myFont, Brushes.Black, X, Y)


            W = Ss(5)

            Dim sizeRZa12 As SizeF = g.MeasureString(W, myFont, 5000, sf)
            FH = Pox00 + 47 - sizeRZa12.Width / 2
            X = FH
            Y = Poy - 2 - sizeRZa12.Height / 2

            g.DrawString(W, myFont, Brushes.Black, X, Y)


            W = Format(Val(Ss(6)), "0.000")

            Dim sizeRZa22 As SizeF = g.MeasureString(W, myFont, 5000, sf)
            FH = Pox00 + 47 - sizeRZa22.Width / 2
            X = FH
            Y = Poy + 2 - sizeRZa22.Height / 2

            g.DrawString(W, myFont, Brushes.Black, X, Y)


            W = "壁内法高"

            Dim sizeRZa3 As SizeF = g.MeasureString(W, myFont, 5000, sf)
            FH = Pox00 + 65 - sizeRZa3.Width / 2
            X = FH
            Y = Poy - sizeRZa3.Height / 2

            g.DrawString(W, myFont, Brushes.Black, X, Y)

            W = Format(Val(Ss(8)), "0.000")

            Dim sizeRZa4 As SizeF = g.MeasureString(W, myFont, 5000, sf)
            FH = Pox00 + 85 - sizeRZa4.Width
            X = FH
            Y = Poy - sizeRZa4.Height / 2

            g.DrawString(W, myFont, Brushes.Black, X, Y)


            Dim KT As String

            ' The reduction rate for this line is shown only when field 8 divided by field 6 is
            ' above 3.5 and the wall type has a brace strength in column 4. For example, 2.8 / 0.7
            ' = 4 passes.
            If Val(Ss(8)) / Val(Ss(6)) > 3.5 And
                Val(Module1.KabeYoso(Val(Ss(10)) - 1, 4)) > 0 Then

                W = Format(Val(Ss(12)), "0.000")

                Dim sizeRZa9 As SizeF = g.MeasureString(W, myFont, 5000, sf)
                FH = Pox00 + 99 - sizeRZa9.Width / 2
                X = FH
                Y = Poy - sizeRZa9.Height / 2

                g.DrawString(W, myFont, Brushes.Black, X, Y)

            End If
            ' KT is a string, so this stores "0". Val(KT) then adds nothing to the total when the
            ' wall type has no brace strength.
            KT = 0
            If Val(Module1.KabeYoso(Val(Ss(10)) - 1, 4)) > 0 Then


                ' For types 1 to 3 in column 12, column 4 is scaled by the factor in column 7. In
                ' the four mud-wall brace variants, only the part above a fixed base is scaled and
                ' the base is added back. For example, with column 4 = 4.4, column 7 = 0.5 and the
                ' 40-to-50 variant: (4.4 - 2.4) * 0.5 + 2.4 = 3.40.
                If Module1.KabeYoso(Val(Ss(10)) - 1, 12) = 1 _
                 Or Module1.KabeYoso(Val(Ss(10)) - 1, 12) = 2 _
                 Or Module1.KabeYoso(Val(Ss(10)) - 1, 12) = 3 Then

                    If InStr(Module1.KabeYoso(Val(Ss(10)) - 1, 1), "土塗壁40≦t<50 筋かい") > 0 Then

                        ' Fix(x * 100 + 0.01) / 100 truncates to two decimals. The + 0.01 keeps
                        ' binary rounding error such as 3.5999999 from dropping to 3.59.
                        W = Format(Fix((((Val(Module1.KabeYoso(Val(Ss(10)) - 1, 4)) - 2.4) *
                            Val(Module1.KabeYoso(Val(Ss(10)) - 1, 7))) + 2.4) * 100 + 0.01) / 100, "0.00")


                    ElseIf InStr(Module1.KabeYoso(Val(Ss(10)) - 1, 1), "土塗壁50≦t<70 筋かい") > 0 Then

                        W = Format(Fix((((Val(Module1.KabeYoso(Val(Ss(10)) - 1, 4)) - 2.8) *
                            Val(Module1.KabeYoso(Val(Ss(10)) - 1, 7))) + 2.8) * 100 + 0.01) / 100, "0.00")

                    ElseIf InStr(Module1.KabeYoso(Val(Ss(10)) - 1, 1), "土塗壁70≦t<90 筋かい") > 0 Then

                        W = Format(Fix((((Val(Module1.KabeYoso(Val(Ss(10)) - 1, 4)) - 3.5) *
                            Val(Module1.KabeYoso(Val(Ss(10)) - 1, 7))) + 3.5) * 100 + 0.01) / 100, "0.00")

                    ElseIf InStr(Module1.KabeYoso(Val(Ss(10)) - 1, 1), "土塗壁90≦t 筋かい") > 0 Then

                        W = Format(Fix((((Val(Module1.KabeYoso(Val(Ss(10)) - 1, 4)) - 3.9) *
                            Val(Module1.KabeYoso(Val(Ss(10)) - 1, 7))) + 3.9) * 100 + 0.01) / 100, "0.00")

                    Else
                        W = Format(Fix((Val(Module1.KabeYoso(Val(Ss(10)) - 1, 4)) *
                            Val(Module1.KabeYoso(Val(Ss(10)) - 1, 7))) * 100 + 0.01) / 100, "0.00")

                    End If

                Else

                    ' Any other value in column 12 shows the column 4 strength unscaled.
                    W = Format(Val(Module1.KabeYoso(Val(Ss(10)) - 1, 4)), "0.00")

                End If
                ' The value is kept exactly as displayed, so the total line adds the rounded,
                ' scaled brace strength.
                KT = W

                Dim sizeRZa5 As SizeF = g.MeasureString(W, myFont, 5000, sf)
                FH = Pox00 + 121 - sizeRZa5.Width
                X = FH
                Y = Poy - sizeRZa5.Height / 2

                g.DrawString(W, myFont, Brushes.Black, X, Y)


                ' The brace stiffness is not stored in its own column. It is derived as column 11
                ' minus column 8 minus column 10, and the implicit conversion to a string leaves
                ' it unformatted.
                W = Val(Module1.KabeYoso(Val(Ss(10)) - 1, 11)) -
                    Val(Module1.KabeYoso(Val(Ss(10)) - 1, 8)) -
                    Val(Module1.KabeYoso(Val(Ss(10)) - 1, 10))

                Dim sizeRZa6 As SizeF = g.MeasureString(W, myFont, 5000, sf)
                FH = Pox00 + 139 - sizeRZa6.Width
                X = FH
                Y = Poy - sizeRZa6.Height / 2

                g.DrawString(W, myFont, Brushes.Black, X, Y)


                W = Format(Val(Ss(16)), "0.00")

                Dim sizeRZa7 As SizeF = g.MeasureString(W, myFont, 5000, sf)
                FH = Pox00 + 157 - sizeRZa7.Width
                X = FH
                Y = Poy - sizeRZa7.Height / 2

                g.DrawString(W, myFont, Brushes.Black, X, Y)

                W = Ss(17)

                Dim sizeRZa8 As SizeF = g.MeasureString(W, myFont, 5000, sf)
                FH = Pox00 + 175 - sizeRZa8.Width
                X = FH
                Y = Poy - sizeRZa8.Height / 2

                g.DrawString(W, myFont, Brushes.Black, X, Y)

            End If

            Poy = Poy + 3

            g.DrawLine(pen1, Pox00 + 58, Poy, Pox00 + 180, Poy)

            Poy = Poy + 3

            W = "内面材"
            Dim sizeR0a As SizeF = g.MeasureString(W, myFont, 5000, sf)
            FH = Pox00 + 65 - sizeR0a.Width / 2
            X = FH
            Y = Poy - sizeR0a.Height / 2

            g.DrawString(W, myFont, Brushes.Black, X, Y)

            If Val(Ss(9)) > 0 Then
                W = Format(Val(Ss(9)), "0.000")

                Dim size13 As SizeF = g.MeasureString(W, myFont, 5000, sf)
                FH = Pox00 + 85 - size13.Width
                X = FH
                Y = Poy - size13.Height / 2

                g.DrawString(W, myFont, Brushes.Black, X, Y)


                W = Format(Val(Ss(13)), "0.000")

                Dim size14 As SizeF = g.MeasureString(W, myFont, 5000, sf)
                FH = Pox00 + 99 - size14.Width / 2
                X = FH
                Y = Poy - size14.Height / 2

                g.DrawString(W, myFont, Brushes.Black, X, Y)

            End If

            ' The inner-face cells mirror the outer-face cells, using KabeYoso columns 5 and 10
            ' and fields 18 and 19. They are drawn only when column 5 is positive.
            If Val(Module1.KabeYoso(Val(Ss(10)) - 1, 5)) > 0 Then
                W = Format(Val(Module1.KabeYoso(Val(Ss(10)) - 1, 5)), "0.00")

                Dim size15 As SizeF = g.MeasureString(W, myFont, 5000, sf)
                FH = Pox00 + 121 - size15.Width
                X = FH
                Y = Poy - size15.Height / 2

                g.DrawString(W, myFont, Brushes.Black, X, Y)

                W = Module1.KabeYoso(Val(Ss(10)) - 1, 10)
                Dim size16 As SizeF = g.MeasureString(W, myFont, 5000, sf)
                FH = Pox00 + 139 - size16.Width
                X = FH
                Y = Poy - size16.Height / 2

                g.DrawString(W, myFont, Brushes.Black, X, Y)

                W = Format(Val(Ss(18)), "0.00")

                Dim size17 As SizeF = g.MeasureString(W, myFont, 5000, sf)
                FH = Pox00 + 157 - size17.Width
                X = FH
                Y = Poy - size17.Height / 2

                g.DrawString(W, myFont, Brushes.Black, X, Y)

                W = Ss(19)

                Dim size18 As SizeF = g.MeasureString(W, myFont, 5000, sf)
                FH = Pox00 + 175 - size18.Width
                X = FH
                Y = Poy - size18.Height / 2

                g.DrawString(W, myFont, Brushes.Black, X, Y)

            End If

            Poy = Poy + 3
            Poy = Poy + 3

            ' brush1 is used only for this shading, so it can be recoloured here and reused for
            ' every row.
            brush1.Color = ColorTranslator.FromOle(RGB(208, 208, 208))


            ' This rectangle spans offsets 144 to 180, the last two columns, and runs from 3 mm
            ' above to 3 mm below the total line.
            Pox(1) = Pox00 + 144
            Pox(2) = Poy - 3

            Pox(3) = 36
            Pox(4) = 6

            g.FillRectangle(brush1, Pox(1), Pox(2), Pox(3), Pox(4))

            W = "合計"


            Dim sizeRZa09 As SizeF = g.MeasureString(W, myFont, 5000, sf)
            FH = Pox00 + 65 - sizeRZa09.Width / 2
            X = FH
            Y = Poy - sizeRZa09.Height / 2

            g.DrawString(W, myFont, Brushes.Black, X, Y)


            ' The total strength adds the outer, brace and inner values. Outer and inner come
            ' straight from KabeYoso, and the brace part comes from KT.
            W = Format(Val(Module1.KabeYoso(Val(Ss(10)) - 1, 3)) +
                Val(KT) + Val(Module1.KabeYoso(Val(Ss(10)) - 1, 5)), "0.00")
            Dim sizeRZa10 As SizeF = g.MeasureString(W, myFont, 5000, sf)
            FH = Pox00 + 121 - sizeRZa10.Width
            X = FH
            Y = Poy - sizeRZa10.Height / 2

            g.DrawString(W, myFont, Brushes.Black, X, Y)

            ' The total stiffness is column 11 as stored, the same column the brace stiffness was
            ' derived from.
            W = Module1.KabeYoso(Val(Ss(10)) - 1, 11)
            Dim sizeRZa11 As SizeF = g.MeasureString(W, myFont, 5000, sf)
            FH = Pox00 + 139 - sizeRZa11.Width
            X = FH
            Y = Poy - sizeRZa11.Height / 2

            g.DrawString(W, myFont, Brushes.Black, X, Y)

            W = Format(Val(Ss(20)), "0.00")

            Dim sizeRZa12a As SizeF = g.MeasureString(W, myFont, 5000, sf)
            FH = Pox00 + 157 - sizeRZa12a.Width
            X = FH
            Y = Poy - sizeRZa12a.Height / 2

            g.DrawString(W, myFont, Brushes.Black, X, Y)

            W = Ss(21)

            Dim sizeRZa13a As SizeF = g.MeasureString(W, myFont, 5000, sf)
            FH = Pox00 + 175 - sizeRZa13a.Width
            X = FH
            Y = Poy - sizeRZa13a.Height / 2

            g.DrawString(W, myFont, Brushes.Black, X, Y)

            ' Closes the inner-face line above the total, again only from offset 58 so the left
            ' cells stay merged. The pen is still the thin 0.1 mm pen.
            Pox(1) = Pox00 + 58
            Pox(2) = Poy - 3

            Pox(3) = Pox00 + 180
            Pox(4) = Poy - 3

            g.DrawLine(pen1, Pox(1), Pox(2), Pox(3), Pox(4))
        Next

        pen1.Width = 0.5
        Poy = Poy + 3


        ' The bottom border and both side borders use the 0.5 mm pen and run from the stored top
        ' p1 down to the final Poy.
        g.DrawLine(pen1, Pox00, Poy, Pox00 + 180, Poy)
        g.DrawLine(pen1, Pox00, p1, Pox00, Poy)

        g.DrawLine(pen1, Pox00 + 180, p1, Pox00 + 180, Poy)

        pen1.Width = 0.1
        ' The thin dividers sit at fixed offsets that bracket the header's column centres (5, 15,
        ' 28, 47, 65, 81, 99, 117, 135, 153, 171). Moving a column means changing both these lines
        ' and the matching centres or right edges above.
        g.DrawLine(pen1, Pox00 + 10, p1, Pox00 + 10, Poy)
        g.DrawLine(pen1, Pox00 + 20, p1, Pox00 + 20, Poy)
        g.DrawLine(pen1, Pox00 + 36, p1, Pox00 + 36, Poy)
        g.DrawLine(pen1, Pox00 + 58, p1, Pox00 + 58, Poy)
        g.DrawLine(pen1, Pox00 + 72, p1, Pox00 + 72, Poy)
        g.DrawLine(pen1, Pox00 + 90, p1, Pox00 + 90, Poy)
        g.DrawLine(pen1, Pox00 + 108, p1, Pox00 + 108, Poy)
        g.DrawLine(pen1, Pox00 + 126, p1, Pox00 + 126, Poy)
        g.DrawLine(pen1, Pox00 + 144, p1, Pox00 + 144, Poy)
        g.DrawLine(pen1, Pox00 + 162, p1, Pox00 + 162, Poy)

        ' The Graphics object is released here, but the bitmap stays alive because PictureBox1
        ' still shows it.
        g.Dispose()
        myFont.Dispose()
        pen1.Dispose()
        brush1.Dispose()
        sf.Dispose()

    End Sub

End Class
