' Renders a table of per-column joint check values into a bitmap shown in the ShigutiSubBord
' picture box. It sizes the box from KenkokuSetugoCount, replaces the box's image and the shared
' gSH Graphics, then draws row after row: a text label at x=17 and one 40-pixel cell per column
' starting at x=100, with the running ypos moving down 20 pixels per row. Which array feeds the
' cells (KenkokuSetugo1 or KenkokuSetugo2) depends on JikuHyoji, the XWidth2/YWidth2 pairs,
' HariXWidth2/HariYWidth2 and NanameSinData(NTori, 0). In the one-table case only a "１階柱軸力" table
' from KenkokuSetugo1 is drawn; otherwise a "２階柱軸力" table from KenkokuSetugo2 comes first and a
' "１階柱軸力" table from KenkokuSetugo1 follows. Axis labels can come from JikumeiHenko through the
' shared JikumeiHoko, JikumeiSuji and JikuNameHen fields, and TasetuTiku = 2 adds two snow rows to
' each table.
Imports System.Math
Imports System.Runtime.InteropServices


Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Redraws the whole board on every call. All earlier drawing is thrown away because a fresh
    ''' bitmap replaces the old image. Inputs are read only from form-level fields and menu or
    ''' check-box states; the method takes no parameters and returns nothing.
    ''' </summary>
    Private Sub SubBordHyo()

        ' Set to 1 only when the second table fills at least one pink column. The closing legend
        ' then mentions pink.
        Dim Sx As Integer = 0

        ' One Rectangle is reused for every pink fill. Each fill sets X, Y, Width and Height again
        ' before drawing.
        Dim rect As Rectangle '軸組図for Drow
        Dim bm As Bitmap
        ' Records which array supplied the current column's axis label: 1 for KenkokuSetugo1, 2
        ' for KenkokuSetugo2. The corner-column check after the label reads the same array. It is
        ' reset to 0 only once, before the label loop.
        Dim Stype
        Dim SFont As Font
        Dim i As Integer
        ' Running vertical pen position in pixels. Every row adds 10 to reach the row's text
        ' centre and 10 more to reach the next separator line.
        Dim ypos
        ' Y of the current table's top border. The closing vertical grid lines run from here down
        ' to ypos.
        Dim ypos2
        ' Tate1 holds the per-column flag from KenkokuSetugo2 and Tate2 the flag from
        ' KenkokuSetugo1. A column is drawn only when the relevant flag equals "有".
        Dim Tate1 = ""
        Dim Tate2 = ""
        ' Light pink fill for columns whose column-19 flag is 1. The closing legend ties pink to
        ' "通し柱".
        Dim brush As New SolidBrush(ColorTranslator.FromOle(RGB(255, 208, 255)))
        ' Top-left point passed to each DrawString call. Each value is computed from the measured
        ' text size so the text lands centred or right-aligned in its cell.
        Dim KijyunY As Single, KijyunX As Single
        Dim sf As StringFormat, s As String, sizef As SizeF

        ' With Resume Next, any runtime error (for example an array index past its bounds) moves
        ' on to the next statement. A partly drawn table is then shown instead of the method
        ' stopping.
        On Error Resume Next

        ' Runs before any sizing or drawing. Whatever it updates is in place before the
        ' KenkokuSetugo arrays are read below.
        Call TosihasiraCHK()

        ShigutiSubBord.Visible = True
        ShigutiSubBord.BackColor = Color.White

        ' Width is the larger of 493 and 147 plus 40 per column. For example, 5 columns give 347,
        ' so 493 is used; 10 columns give 547.
        If 493 > 147 + KenkokuSetugoCount * 40 Then
            ShigutiSubBord.Width = 493
        Else
            ShigutiSubBord.Width = 147 + KenkokuSetugoCount * 40
        End If



        ' The one-table test here checks only JikuHyoji 1 and 2. A JikuHyoji of 3 therefore always
        ' gets the taller two-table height. The 60- or 80-pixel extra when TasetuTiku = 2 leaves
        ' room for the added snow rows.
        If (JikuHyoji = 1 And XWidth2(0) = XWidth2(1) And HariXWidth2 = 0) Or _
            (JikuHyoji = 2 And YWidth2(0) = YWidth2(1) And HariYWidth2 = 0) Then
            If TasetuTiku = 2 Then
                ShigutiSubBord.Height = 290
            Else
                ShigutiSubBord.Height = 230
            End If
        Else
            If TasetuTiku = 2 Then
                ShigutiSubBord.Height = 520
            Else
                ShigutiSubBord.Height = 440
            End If

        End If

        ' When Kaidate is 2, ShigutiMainBord is hidden and the method returns. ShigutiSubBord has
        ' already been made visible and resized, but no new image is drawn.
        If Kaidate = 2 Then
            ShigutiMainBord.Visible = False
            Exit Sub
        End If


        ' One 9-point regular font is used for every label and value in both tables.
        SFont = New Font("ＭＳ ゴシック", 9, FontStyle.Regular)
        ' A default StringFormat is passed to every MeasureString call. Measured sizes therefore
        ' match the layout used for positioning.
        sf = New StringFormat() '文字位置設定用クラス

        ' Guards the Bitmap creation below, which needs positive dimensions.
        If ShigutiSubBord.Width < 10 Then
            Exit Sub
        End If

        If ShigutiSubBord.Height < 10 Then
            Exit Sub
        End If

        ' The old image is kept until the new bitmap is assigned and only then disposed. This way
        ' the picture box never holds a disposed image.
        Dim oldImage As Image = ShigutiSubBord.Image
        bm = New Bitmap(ShigutiSubBord.Width, ShigutiSubBord.Height)
        ShigutiSubBord.Image = bm
        If oldImage IsNot Nothing Then oldImage.Dispose()
        ' gSH drew on the previous bitmap. It is disposed and recreated on the new one, so the
        ' shared field always targets the image being shown.
        If gSH IsNot Nothing Then gSH.Dispose()
        'ｸﾞﾗﾌｨｯｸｽｵﾌﾞｼﾞｪｸﾄ作成
        gSH = Graphics.FromImage(ShigutiSubBord.Image)
        'テキスト表示オプション設定
        gSH.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit


        ' Heading for the one-table case. Only the first-floor table is drawn, and its values
        ' later come from KenkokuSetugo1.
        If (JikuHyoji = 1 And XWidth2(0) = XWidth2(1) And HariXWidth2 = 0) Then
            ' The heading sits 4 pixels from the top. Its top edge, not its centre, is placed at
            ' ypos.
            ypos = 4

            s = "１階柱軸力"

            sizef = gSH.MeasureString(s, SFont, 1000, sf)

            KijyunX = 17
            KijyunY = ypos

            gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)


        ElseIf JikuHyoji = 2 And YWidth2(0) = YWidth2(1) And HariYWidth2 = 0 Then
            ypos = 4

            s = "１階柱軸力"

            sizef = gSH.MeasureString(s, SFont, 1000, sf)

            KijyunX = 17
            KijyunY = ypos

            gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)

        ElseIf JikuHyoji = 3 And (NanameSinData(NTori, 0) = 3 And XWidth2(0) = XWidth2(1) Or _
            NanameSinData(NTori, 0) = 4 And YWidth2(0) = YWidth2(1)) Then
            ypos = 4

            s = "１階柱軸力"

            sizef = gSH.MeasureString(s, SFont, 1000, sf)

            KijyunX = 17
            KijyunY = ypos

            gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)

        Else
            ' Two-table case. This first table is the second-floor table built from
            ' KenkokuSetugo2.
            ypos = 4

            s = "２階柱軸力"

            sizef = gSH.MeasureString(s, SFont, 1000, sf)

            KijyunX = 17
            KijyunY = ypos

            gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)

            '色塗 軸組図 ピンク塗
            If JikuHyoji = 1 And XWidth2(0) = XWidth2(1) And HariXWidth2 = 0 Then


            ElseIf JikuHyoji = 2 And YWidth2(0) = YWidth2(1) And HariYWidth2 = 0 Then

            ElseIf JikuHyoji = 3 And (NanameSinData(NTori, 0) = 3 And XWidth2(0) = XWidth2(1) Or _
                NanameSinData(NTori, 0) = 4 And YWidth2(0) = YWidth2(1)) Then

            Else
                '検討対象がある場合(2)
                If KenkokuSetugoCount > 0 Then

                    ' Pink background for columns where KenkokuSetugo2(i, 19) = 1. The fill is
                    ' drawn before any text or line, so those paint over it. For example, i = 3
                    ' fills x 180 to 220, starting at the table's top border (ypos + 17).
                    For i = 1 To KenkokuSetugoCount
                        '柱のみ
                        If KenkokuSetugo2(i, 19) = 1 Then
                            rect.X = 100 + (i - 1) * 40
                            rect.Y = ypos + 17
                            rect.Width = 40
                            ' 160 pixels covers the 8 value rows at 20 pixels each. TasetuTiku = 2
                            ' adds the two snow rows, giving 200.
                            If TasetuTiku = 2 Then
                                rect.Height = 200
                            Else
                                rect.Height = 160
                            End If

                            gSH.FillRectangle(brush, rect)
                        End If
                    Next
                End If
            End If
        End If

        ' The table's top border sits 17 pixels below the heading's top edge.
        ypos = ypos + 17

        ypos2 = ypos

        ' Horizontal rule across the label area and all columns. For example, 3 columns give a
        ' line from x=10 to x=220.
        gSH.DrawLine(Pens.Black, 10, ypos, 100 + KenkokuSetugoCount * 40, ypos)
        ypos = ypos + 10

        s = "柱の位置"

        sizef = gSH.MeasureString(s, SFont, 1000, sf)

        KijyunX = 17
        ' Subtracting half the measured text height centres the label on ypos. Int drops the
        ' fraction before the subtraction.
        KijyunY = ypos - Int(sizef.Height / 2)

        gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)

        ' Column loop for the axis-name row. Index i runs from 1, so the arrays are read from row
        ' 1 up to KenkokuSetugoCount.
        If KenkokuSetugoCount <> 0 Then
            Stype = 0
            For i = 1 To KenkokuSetugoCount
                Tate1 = ""
                ' Val returns 0 for non-numeric text such as "有". Only then is the text copied; a
                ' numeric entry leaves Tate1 empty, and the column is skipped.
                If Val(KenkokuSetugo2(i, 15)) = 0 Then
                    Tate1 = KenkokuSetugo2(i, 15)
                End If
                Tate2 = ""
                If Val(KenkokuSetugo1(i, 15)) = 0 Then
                    Tate2 = KenkokuSetugo1(i, 15)
                End If

                ' Same one-table test as the heading, so the label comes from KenkokuSetugo1
                ' whenever the one-table heading was drawn.
                If ((JikuHyoji = 1 And HariXWidth2 = 0) Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3)) And XWidth2(0) = XWidth2(1) Then

                    ' Columns without the "有" flag, or whose axis number in column 0 is 0, get no
                    ' label. The GoTo jumps past the drawing to the loop's Next.
                    If Tate2 <> "有" Then GoTo NextForX
                    If KenkokuSetugo1(i, 0) = 0 Then
                        GoTo NextForX
                    End If
                    ' Menu choices decide the label. The arbitrary-name item uses column 20, where
                    ' "0" means no name. The default item forces "X" plus the number. Otherwise
                    ' XJikumei decides.
                    If 任意軸名ToolStripMenuItem.Checked = True Then
                        If KenkokuSetugo1(i, 20) = "0" Then
                            s = ""
                        Else
                            s = KenkokuSetugo1(i, 20)
                        End If
                    ElseIf デフォルトToolStripMenuItem.Checked = True Then
                        s = "X" & KenkokuSetugo1(i, 0)
                    Else
                        ' XJikumei 0 gives "X" plus the number (e.g. "X3"). A value of 3 gives the
                        ' bare number. Any other value converts the number through JikumeiHenko.
                        If XJikumei = 0 Then
                            s = "X" & KenkokuSetugo1(i, 0)
                        ElseIf XJikumei = 3 Then
                            s = KenkokuSetugo1(i, 0)
                        Else
                            '軸名変換 X軸を数(line)にかえす
                            JikumeiHoko = 1
                            JikumeiSuji = KenkokuSetugo1(i, 0) '軸名のない場合空白

                            ' JikumeiHenko takes its inputs from the shared JikumeiHoko (1 for X,
                            ' 2 for Y) and JikumeiSuji fields. It returns the name in JikuNameHen,
                            ' so both fields must be set before the call.
                            Call JikumeiHenko()
                            '軸名 反転
                            s = JikuNameHen
                        End If
                    End If
                    ' Tells the corner check below to read column 8 from KenkokuSetugo1.
                    Stype = 1

                ElseIf ((JikuHyoji = 2 And HariYWidth2 = 0) Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4)) And YWidth2(0) = YWidth2(1) Then
                    If Tate2 <> "有" Then GoTo NextForX
                    If KenkokuSetugo1(i, 0) = 0 Then
                        GoTo NextForX
                    End If
                    If 任意軸名ToolStripMenuItem.Checked = True Then
                        If KenkokuSetugo1(i, 20) = "0" Then
                            s = ""
                        Else
                            s = KenkokuSetugo1(i, 20)
                        End If
                    ElseIf デフォルトToolStripMenuItem.Checked = True Then
                        s = "Y" & KenkokuSetugo1(i, 0)
                    Else
                        If YJikumei = 0 Then
                            s = "Y" & KenkokuSetugo1(i, 0)
                        ElseIf YJikumei = 3 Then
                            s = KenkokuSetugo1(i, 0)
                        Else
                            JikumeiHoko = 2
                            JikumeiSuji = KenkokuSetugo1(i, 0)
                            Call JikumeiHenko()
                            s = JikuNameHen
                        End If
                    End If
                    Stype = 1
                ElseIf JikuHyoji = 1 Or JikuHyoji = 3 And NanameSinData(NTori, 0) = 3 Then
                    If Tate1 <> "有" Then GoTo NextForX
                    If KenkokuSetugo2(i, 0) = 0 Then
                        GoTo NextForX
                    End If
                    If 任意軸名ToolStripMenuItem.Checked = True Then
                        If KenkokuSetugo2(i, 20) = "0" Then
                            s = ""
                        Else
                            s = KenkokuSetugo2(i, 20)
                        End If
                    ElseIf デフォルトToolStripMenuItem.Checked = True Then
                        s = "X" & KenkokuSetugo2(i, 0)
                    Else
                        If XJikumei = 0 Then
                            s = "X" & KenkokuSetugo2(i, 0)
                        ElseIf XJikumei = 3 Then
                            s = KenkokuSetugo2(i, 0)
                        Else
                            '軸名変換 X軸を数(line)にかえす
                            JikumeiHoko = 1
                            JikumeiSuji = KenkokuSetugo2(i, 0) '軸名のない場合空白

                            Call JikumeiHenko()
                            '軸名 反転
                            s = JikuNameHen
                        End If
                    End If
                    ' Tells the corner check below to read column 8 from KenkokuSetugo2.
                    Stype = 2

                ElseIf JikuHyoji = 2 Or JikuHyoji = 3 And NanameSinData(NTori, 0) = 4 Then
                    If Tate1 <> "有" Then GoTo NextForX
                    If KenkokuSetugo2(i, 0) = 0 Then
                        GoTo NextForX
                    End If
                    If 任意軸名ToolStripMenuItem.Checked = True Then
                        If KenkokuSetugo2(i, 20) = "0" Then
                            s = ""
                        Else
                            s = KenkokuSetugo2(i, 20)
                        End If
                    ElseIf デフォルトToolStripMenuItem.Checked = True Then
                        s = "Y" & KenkokuSetugo2(i, 0)
                    Else
                        If YJikumei = 0 Then
                            s = "Y" & KenkokuSetugo2(i, 0)
                        ElseIf YJikumei = 3 Then
                            s = KenkokuSetugo2(i, 0)
                        Else
                            JikumeiHoko = 2
                            JikumeiSuji = KenkokuSetugo2(i, 0)

                            Call JikumeiHenko()
                            s = JikuNameHen
                        End If
                    End If
                    Stype = 2
                End If

                ' Int(width + 40) / 2 equals 20 plus half the width, so the text is centred in the
                ' cell that ends at 100 + i * 40. For example, i = 1 and width 24 give 140 - 32 =
                ' 108, spanning 108 to 132 around the centre at 120.
                sizef = gSH.MeasureString(s, SFont, 1000, sf)

                KijyunX = 100 + i * 40 - Int(sizef.Width + 40) / 2
                KijyunY = ypos - Int(sizef.Height / 2)

                gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)

                '出隅 表示
                If Stype = 1 Then
                    ' A column-8 value of exactly 0.8 marks the column with the "出隅柱" text. Column
                    ' 8 is the same value shown later in the B row.
                    If KenkokuSetugo1(i, 8) = 0.8 Then
                        s = "出隅柱"

                        sizef = gSH.MeasureString(s, SFont, 1000, sf)

                        KijyunX = 100 + i * 40 - Int(sizef.Width + 40) / 2
                        ' The extra label sits 20 pixels above the axis name. That puts it in the
                        ' band between the table's top border and the heading.
                        KijyunY = ypos - 20 - Int(sizef.Height / 2)

                        gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)

                    End If
                ElseIf Stype = 2 Then
                    If KenkokuSetugo2(i, 8) = 0.8 Then
                        s = "出隅柱"

                        sizef = gSH.MeasureString(s, SFont, 1000, sf)

                        KijyunX = 100 + i * 40 - Int(sizef.Width + 40) / 2
                        KijyunY = ypos - 20 - Int(sizef.Height / 2)

                        gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)

                    End If
                End If
' Every skipped column jumps here, so nothing for that column is drawn in this row.
NextForX:
            Next
        End If

        ' Row pitch is 20 pixels in total: 10 to the separator and 10 to the next text centre.
        ypos = ypos + 10

        gSH.DrawLine(Pens.Black, 10, ypos, 100 + KenkokuSetugoCount * 40, ypos)
        ypos = ypos + 10
        ' The row label's suffix follows the table: 1 for the KenkokuSetugo1 (first-floor) table,
        ' 2 for the KenkokuSetugo2 table.
        If ((JikuHyoji = 1 And HariXWidth2 = 0) Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3)) And XWidth2(0) = XWidth2(1) Then
            s = "A1"
        ElseIf ((JikuHyoji = 2 And HariYWidth2 = 0) Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4)) And YWidth2(0) = YWidth2(1) Then
            s = "A1"
        Else
            s = "A2"
        End If
        sizef = gSH.MeasureString(s, SFont, 1000, sf)

        KijyunX = 17
        KijyunY = ypos - Int(sizef.Height / 2)

        gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)

        ' Value rows repeat one pattern: recompute both flags, pick the array by the one-table
        ' test, skip unflagged columns, then right-align the formatted value.
        If KenkokuSetugoCount <> 0 Then
            For i = 1 To KenkokuSetugoCount
                Tate1 = ""
                If Val(KenkokuSetugo2(i, 15)) = 0 Then
                    Tate1 = KenkokuSetugo2(i, 15)
                End If
                Tate2 = ""
                If Val(KenkokuSetugo1(i, 15)) = 0 Then
                    Tate2 = KenkokuSetugo1(i, 15)
                End If

                If ((JikuHyoji = 1 And HariXWidth2 = 0) Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3)) And XWidth2(0) = XWidth2(1) Then
                    If Tate2 <> "有" Then GoTo NextForA1
                    ' Column 6 is shown with two decimals. For example, 1.5 prints as "1.50".
                    s = Format(KenkokuSetugo1(i, 6), "0.00")
                ElseIf ((JikuHyoji = 2 And HariYWidth2 = 0) Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4)) And YWidth2(0) = YWidth2(1) Then
                    If Tate2 <> "有" Then GoTo NextForA1
                    s = Format(KenkokuSetugo1(i, 6), "0.00")
                Else
                    If Tate1 <> "有" Then GoTo NextForA1
                    s = Format(KenkokuSetugo2(i, 6), "0.00")
                End If

                sizef = gSH.MeasureString(s, SFont, 1000, sf)

                ' Right-aligns the value against the column's right border. For example, i = 2 and
                ' width 30 give x = 150, so the text ends at 180.
                KijyunX = 100 + i * 40 - sizef.Width
                KijyunY = ypos - Int(sizef.Height / 2)

                gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)
NextForA1:
            Next
        End If

        ypos = ypos + 10

        gSH.DrawLine(Pens.Black, 10, ypos, 100 + KenkokuSetugoCount * 40, ypos)
        ypos = ypos + 10
        s = "α　補正"

        sizef = gSH.MeasureString(s, SFont, 1000, sf)

        KijyunX = 17
        KijyunY = ypos - Int(sizef.Height / 2)

        gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)

        If KenkokuSetugoCount <> 0 Then
            For i = 1 To KenkokuSetugoCount
                Tate1 = ""
                If Val(KenkokuSetugo2(i, 15)) = 0 Then
                    Tate1 = KenkokuSetugo2(i, 15)
                End If
                Tate2 = ""
                If Val(KenkokuSetugo1(i, 15)) = 0 Then
                    Tate2 = KenkokuSetugo1(i, 15)
                End If

                If ((JikuHyoji = 1 And HariXWidth2 = 0) Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3)) And XWidth2(0) = XWidth2(1) Then
                    If Tate2 <> "有" Then GoTo NextForAlpha
                    s = Format(KenkokuSetugo1(i, 7), "0.00")
                ElseIf ((JikuHyoji = 2 And HariYWidth2 = 0) Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4)) And YWidth2(0) = YWidth2(1) Then
                    If Tate2 <> "有" Then GoTo NextForAlpha
                    s = Format(KenkokuSetugo1(i, 7), "0.00")
                Else
                    If Tate1 <> "有" Then GoTo NextForAlpha
                    s = Format(KenkokuSetugo2(i, 7), "0.00")
                End If

                sizef = gSH.MeasureString(s, SFont, 1000, sf)

                KijyunX = 100 + i * 40 - sizef.Width
                KijyunY = ypos - Int(sizef.Height / 2)

                gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)
NextForAlpha:
            Next
        End If

        ypos = ypos + 10

        gSH.DrawLine(Pens.Black, 10, ypos, 100 + KenkokuSetugoCount * 40, ypos)
        ypos = ypos + 10
        If ((JikuHyoji = 1 And HariXWidth2 = 0) Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3)) And XWidth2(0) = XWidth2(1) Then
            s = "B1"
        ElseIf ((JikuHyoji = 2 And HariYWidth2 = 0) Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4)) And YWidth2(0) = YWidth2(1) Then
            s = "B1"
        Else
            s = "B2"
        End If

        sizef = gSH.MeasureString(s, SFont, 1000, sf)

        KijyunX = 17
        KijyunY = ypos - Int(sizef.Height / 2)

        gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)

        If KenkokuSetugoCount <> 0 Then
            For i = 1 To KenkokuSetugoCount
                Tate1 = ""
                If Val(KenkokuSetugo2(i, 15)) = 0 Then
                    Tate1 = KenkokuSetugo2(i, 15)
                End If
                Tate2 = ""
                If Val(KenkokuSetugo1(i, 15)) = 0 Then
                    Tate2 = KenkokuSetugo1(i, 15)
                End If

                If ((JikuHyoji = 1 And HariXWidth2 = 0) Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3)) And XWidth2(0) = XWidth2(1) Then
                    If Tate2 <> "有" Then GoTo NextForB1
                    ' The B row reads column 8. That same column is tested against 0.8 for the
                    ' "出隅柱" text.
                    s = Format(KenkokuSetugo1(i, 8), "0.00")
                ElseIf ((JikuHyoji = 2 And HariYWidth2 = 0) Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4)) And YWidth2(0) = YWidth2(1) Then
                    If Tate2 <> "有" Then GoTo NextForB1
                    s = Format(KenkokuSetugo1(i, 8), "0.00")
                Else
                    If Tate1 <> "有" Then GoTo NextForB1
                    s = Format(KenkokuSetugo2(i, 8), "0.00")
                End If

                sizef = gSH.MeasureString(s, SFont, 1000, sf)

                KijyunX = 100 + i * 40 - sizef.Width
                KijyunY = ypos - Int(sizef.Height / 2)

                gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)
NextForB1:
            Next
        End If

        ypos = ypos + 10

        gSH.DrawLine(Pens.Black, 10, ypos, 100 + KenkokuSetugoCount * 40, ypos)
        ypos = ypos + 10
        If ((JikuHyoji = 1 And HariXWidth2 = 0) Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3)) And XWidth2(0) = XWidth2(1) Then
            s = "L1"
        ElseIf ((JikuHyoji = 2 And HariYWidth2 = 0) Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4)) And YWidth2(0) = YWidth2(1) Then
            s = "L1"
        Else
            s = "L2"
        End If

        sizef = gSH.MeasureString(s, SFont, 1000, sf)

        KijyunX = 17
        KijyunY = ypos - Int(sizef.Height / 2)

        gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)

        If KenkokuSetugoCount <> 0 Then
            For i = 1 To KenkokuSetugoCount
                Tate1 = ""
                If Val(KenkokuSetugo2(i, 15)) = 0 Then
                    Tate1 = KenkokuSetugo2(i, 15)
                End If
                Tate2 = ""
                If Val(KenkokuSetugo1(i, 15)) = 0 Then
                    Tate2 = KenkokuSetugo1(i, 15)
                End If

                If ((JikuHyoji = 1 And HariXWidth2 = 0) Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3)) And XWidth2(0) = XWidth2(1) Then
                    If Tate2 <> "有" Then GoTo NextForL1
                    ' The L row reads column 9 and prefixes a minus sign to the formatted text. A
                    ' stored negative value would therefore print with two signs.
                    s = "-" & Format(KenkokuSetugo1(i, 9), "0.00")
                ElseIf ((JikuHyoji = 2 And HariYWidth2 = 0) Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4)) And YWidth2(0) = YWidth2(1) Then
                    If Tate2 <> "有" Then GoTo NextForL1
                    s = "-" & Format(KenkokuSetugo1(i, 9), "0.00")
                Else
                    If Tate1 <> "有" Then GoTo NextForL1
                    s = "-" & Format(KenkokuSetugo2(i, 9), "0.00")
                End If

                sizef = gSH.MeasureString(s, SFont, 1000, sf)

                KijyunX = 100 + i * 40 - sizef.Width
                KijyunY = ypos - Int(sizef.Height / 2)

                gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)
NextForL1:
            Next
        End If

        ypos = ypos + 10

        gSH.DrawLine(Pens.Black, 10, ypos, 100 + KenkokuSetugoCount * 40, ypos)
        ypos = ypos + 10
        If ((JikuHyoji = 1 And HariXWidth2 = 0) Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3)) And XWidth2(0) = XWidth2(1) Then
            s = "N1　値"
        ElseIf ((JikuHyoji = 2 And HariYWidth2 = 0) Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4)) And YWidth2(0) = YWidth2(1) Then
            s = "N1　値"
        Else
            s = "N2　値"
        End If

        sizef = gSH.MeasureString(s, SFont, 1000, sf)

        KijyunX = 17
        KijyunY = ypos - Int(sizef.Height / 2)

        gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)

        If KenkokuSetugoCount <> 0 Then
            For i = 1 To KenkokuSetugoCount
                Tate1 = ""
                If Val(KenkokuSetugo2(i, 15)) = 0 Then
                    Tate1 = KenkokuSetugo2(i, 15)
                End If
                Tate2 = ""
                If Val(KenkokuSetugo1(i, 15)) = 0 Then
                    Tate2 = KenkokuSetugo1(i, 15)
                End If

                If ((JikuHyoji = 1 And HariXWidth2 = 0) Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3)) And XWidth2(0) = XWidth2(1) Then
                    If Tate2 <> "有" Then GoTo NextForN1
                    ' The N row reads column 10.
                    s = Format(KenkokuSetugo1(i, 10), "0.00")
                ElseIf ((JikuHyoji = 2 And HariYWidth2 = 0) Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4)) And YWidth2(0) = YWidth2(1) Then
                    If Tate2 <> "有" Then GoTo NextForN1
                    s = Format(KenkokuSetugo1(i, 10), "0.00")
                Else
                    If Tate1 <> "有" Then GoTo NextForN1
                    s = Format(KenkokuSetugo2(i, 10), "0.00")
                End If

                sizef = gSH.MeasureString(s, SFont, 1000, sf)

                KijyunX = 100 + i * 40 - sizef.Width
                KijyunY = ypos - Int(sizef.Height / 2)

                gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)
NextForN1:
            Next
        End If

        ' 小梁 積雪時 表示
        If TasetuTiku = 2 Then
            ' Snow rows are added only when TasetuTiku = 2. This matches the extra height and
            ' pink-fill height set earlier.
            ypos = ypos + 10

            gSH.DrawLine(Pens.Black, 10, ypos, 100 + KenkokuSetugoCount * 40, ypos)
            ypos = ypos + 10
            s = "L 積雪"

            sizef = gSH.MeasureString(s, SFont, 1000, sf)

            KijyunX = 17
            KijyunY = ypos - Int(sizef.Height / 2)

            gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)

            If KenkokuSetugoCount <> 0 Then
                For i = 1 To KenkokuSetugoCount

                    ' Here only the flag for the chosen array is recomputed, inside each branch.
                    If ((JikuHyoji = 1 And HariXWidth2 = 0) Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3)) And XWidth2(0) = XWidth2(1) Then
                        Tate2 = ""
                        If Val(KenkokuSetugo1(i, 15)) = 0 Then
                            Tate2 = KenkokuSetugo1(i, 15)
                        End If
                        If Tate2 <> "有" Then GoTo NextForLL

                        ' The snow L row reads column 21 and gets the same minus prefix as the L
                        ' row.
                        s = "-" & Format(KenkokuSetugo1(i, 21), "0.00")
                    ElseIf ((JikuHyoji = 2 And HariYWidth2 = 0) Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4)) And YWidth2(0) = YWidth2(1) Then
                        Tate2 = ""
                        If Val(KenkokuSetugo1(i, 15)) = 0 Then
                            Tate2 = KenkokuSetugo1(i, 15)
                        End If
                        If Tate2 <> "有" Then GoTo NextForLL

                        s = "-" & Format(KenkokuSetugo1(i, 21), "0.00")
                    Else
                        Tate1 = ""
                        If Val(KenkokuSetugo2(i, 15)) = 0 Then
                            Tate1 = KenkokuSetugo2(i, 15)
                        End If
                        If Tate1 <> "有" Then GoTo NextForLL

                        s = "-" & Format(KenkokuSetugo2(i, 21), "0.00")
                    End If
                    sizef = gSH.MeasureString(s, SFont, 1000, sf)

                    KijyunX = 100 + i * 40 - sizef.Width
                    KijyunY = ypos - Int(sizef.Height / 2)

                    gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)
NextForLL:
                Next
            End If

            ypos = ypos + 10

            gSH.DrawLine(Pens.Black, 10, ypos, 100 + KenkokuSetugoCount * 40, ypos)
            ypos = ypos + 10
            s = "Σ N"

            sizef = gSH.MeasureString(s, SFont, 1000, sf)

            KijyunX = 17
            KijyunY = ypos - Int(sizef.Height / 2)

            gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)

            If KenkokuSetugoCount <> 0 Then
                For i = 1 To KenkokuSetugoCount

                    If ((JikuHyoji = 1 And HariXWidth2 = 0) Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3)) And XWidth2(0) = XWidth2(1) Then
                        Tate2 = ""
                        If Val(KenkokuSetugo1(i, 15)) = 0 Then
                            Tate2 = KenkokuSetugo1(i, 15)
                        End If
                        If Tate2 <> "有" Then GoTo NextForSN

                        ' The "Σ N" row reads column 22.
                        s = Format(KenkokuSetugo1(i, 22), "0.00")
                    ElseIf ((JikuHyoji = 2 And HariYWidth2 = 0) Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4)) And YWidth2(0) = YWidth2(1) Then
                        Tate2 = ""
                        If Val(KenkokuSetugo1(i, 15)) = 0 Then
                            Tate2 = KenkokuSetugo1(i, 15)
                        End If
                        If Tate2 <> "有" Then GoTo NextForSN

                        s = Format(KenkokuSetugo1(i, 22), "0.00")
                    Else
                        Tate1 = ""
                        If Val(KenkokuSetugo2(i, 15)) = 0 Then
                            Tate1 = KenkokuSetugo2(i, 15)
                        End If
                        If Tate1 <> "有" Then GoTo NextForSN

                        s = Format(KenkokuSetugo2(i, 22), "0.00")
                    End If
                    sizef = gSH.MeasureString(s, SFont, 1000, sf)

                    KijyunX = 100 + i * 40 - sizef.Width
                    KijyunY = ypos - Int(sizef.Height / 2)

                    gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)
NextForSN:
                Next
            End If

        End If

        ypos = ypos + 10

        gSH.DrawLine(Pens.Black, 10, ypos, 100 + KenkokuSetugoCount * 40, ypos)
        ypos = ypos + 10
        ' The joint-strength row prints column 12 with one decimal, and only for columns that pass
        ' the Check接合 test.
        s = "接合耐力 (kN)"

        sizef = gSH.MeasureString(s, SFont, 1000, sf)

        KijyunX = 17
        KijyunY = ypos - Int(sizef.Height / 2)

        gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)

        If KenkokuSetugoCount <> 0 Then
            For i = 1 To KenkokuSetugoCount
                Tate1 = ""
                If Val(KenkokuSetugo2(i, 15)) = 0 Then
                    Tate1 = KenkokuSetugo2(i, 15)
                End If
                Tate2 = ""
                If Val(KenkokuSetugo1(i, 15)) = 0 Then
                    Tate2 = KenkokuSetugo1(i, 15)
                End If

                If ((JikuHyoji = 1 And HariXWidth2 = 0) Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3)) And XWidth2(0) = XWidth2(1) Then
                    If Tate2 <> "有" Then GoTo NextForK
                    ' The value is shown when Check接合 is off, or when it is on and column 28 or 29
                    ' equals 1. Otherwise an empty string is drawn.
                    If Check接合.Checked = False Or _
                        Check接合.Checked = True And (KenkokuSetugo1(i, 28) = 1 Or KenkokuSetugo1(i, 29) = 1) Then
                        ' Position is measured with a trailing "*", but the text is drawn without
                        ' it. The number therefore ends one asterisk-width left of the border. For
                        ' example, "12.5*" measured gives x = 100 + i * 40 - width("12.5*").
                        s = Format(KenkokuSetugo1(i, 12), "0.0") & "*"

                        sizef = gSH.MeasureString(s, SFont, 1000, sf)

                        KijyunX = 100 + i * 40 - sizef.Width
                        KijyunY = ypos - Int(sizef.Height / 2)

                        s = Format(KenkokuSetugo1(i, 12), "0.0")
                    Else
                        ' An empty string draws nothing. KijyunX and KijyunY are left from
                        ' earlier, which does not matter for empty text.
                        s = ""
                    End If
                ElseIf ((JikuHyoji = 2 And HariYWidth2 = 0) Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4)) And YWidth2(0) = YWidth2(1) Then
                    If Tate2 <> "有" Then GoTo NextForK
                    If Check接合.Checked = False Or _
                        Check接合.Checked = True And (KenkokuSetugo1(i, 28) = 1 Or KenkokuSetugo1(i, 29) = 1) Then
                        s = Format(KenkokuSetugo1(i, 12), "0.0") & "*"

                        sizef = gSH.MeasureString(s, SFont, 1000, sf)

                        KijyunX = 100 + i * 40 - sizef.Width
                        KijyunY = ypos - Int(sizef.Height / 2)

                        s = Format(KenkokuSetugo1(i, 12), "0.0")
                    Else
                        s = ""
                    End If
                Else
                    If Tate1 <> "有" Then GoTo NextForK
                    If Check接合.Checked = False Or _
                        Check接合.Checked = True And (KenkokuSetugo2(i, 28) = 1 Or KenkokuSetugo2(i, 29) = 1) Then
                        s = Format(KenkokuSetugo2(i, 12), "0.0") & "*"

                        sizef = gSH.MeasureString(s, SFont, 1000, sf)

                        KijyunX = 100 + i * 40 - sizef.Width
                        KijyunY = ypos - Int(sizef.Height / 2)

                        s = Format(KenkokuSetugo2(i, 12), "0.0")
                    Else
                        s = ""
                    End If
                End If

                ' One DrawString serves all three branches. The text and position were set inside
                ' whichever branch ran.
                gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)
NextForK:
            Next
        End If

        ypos = ypos + 10

        gSH.DrawLine(Pens.Black, 10, ypos, 100 + KenkokuSetugoCount * 40, ypos)
        ypos = ypos + 10
        s = "告示　表三"

        sizef = gSH.MeasureString(s, SFont, 1000, sf)

        KijyunX = 17
        KijyunY = ypos - Int(sizef.Height / 2)

        gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)

        If KenkokuSetugoCount <> 0 Then
            For i = 1 To KenkokuSetugoCount
                Tate1 = ""
                If Val(KenkokuSetugo2(i, 15)) = 0 Then
                    Tate1 = KenkokuSetugo2(i, 15)
                End If
                Tate2 = ""
                If Val(KenkokuSetugo1(i, 15)) = 0 Then
                    Tate2 = KenkokuSetugo1(i, 15)
                End If

                If ((JikuHyoji = 1 And HariXWidth2 = 0) Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3)) And XWidth2(0) = XWidth2(1) Then
                    If Tate2 <> "有" Then GoTo NextForHyou
                    ' With Check接合 on, columns 28 and 29 choose the mark. Both 0 gives "●"; either
                    ' equal to 1 gives column 13's text; either 2 gives "Ⅱ"; either 3 gives "Ⅲ";
                    ' anything else gives "Ⅳ". The tests run in that order, so 28 = 1 and 29 = 2
                    ' yields column 13.
                    If Check接合.Checked = True Then
                        If KenkokuSetugo1(i, 28) = 0 And KenkokuSetugo1(i, 29) = 0 Then
                            s = "●"
                        ElseIf KenkokuSetugo1(i, 28) = 1 Or KenkokuSetugo1(i, 29) = 1 Then
                            s = KenkokuSetugo1(i, 13)
                        ElseIf KenkokuSetugo1(i, 28) = 2 Or KenkokuSetugo1(i, 29) = 2 Then
                            s = "Ⅱ"
                        ElseIf KenkokuSetugo1(i, 28) = 3 Or KenkokuSetugo1(i, 29) = 3 Then
                            s = "Ⅲ"
                        Else
                            s = "Ⅳ"
                        End If

                    Else
                        ' With Check接合 off, column 13's text is shown as is.
                        s = KenkokuSetugo1(i, 13)

                    End If
                    sizef = gSH.MeasureString(s, SFont, 1000, sf)

                    ' Table marks are centred in the cell, unlike the right-aligned numbers.
                    KijyunX = 100 + i * 40 - Int(sizef.Width + 40) / 2
                    KijyunY = ypos - Int(sizef.Height / 2)

                ElseIf ((JikuHyoji = 2 And HariYWidth2 = 0) Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4)) And YWidth2(0) = YWidth2(1) Then
                    If Tate2 <> "有" Then GoTo NextForHyou
                    If Check接合.Checked = True Then
                        If KenkokuSetugo1(i, 28) = 0 And KenkokuSetugo1(i, 29) = 0 Then
                            s = "●"
                        ElseIf KenkokuSetugo1(i, 28) = 1 Or KenkokuSetugo1(i, 29) = 1 Then
                            s = KenkokuSetugo1(i, 13)
                        ElseIf KenkokuSetugo1(i, 28) = 2 Or KenkokuSetugo1(i, 29) = 2 Then
                            s = "Ⅱ"
                        ElseIf KenkokuSetugo1(i, 28) = 3 Or KenkokuSetugo1(i, 29) = 3 Then
                            s = "Ⅲ"
                        Else
                            s = "Ⅳ"
                        End If

                    Else
                        s = KenkokuSetugo1(i, 13)

                    End If
                    sizef = gSH.MeasureString(s, SFont, 1000, sf)

                    KijyunX = 100 + i * 40 - Int(sizef.Width + 40) / 2
                    KijyunY = ypos - Int(sizef.Height / 2)

                Else
                    If Tate1 <> "有" Then GoTo NextForHyou
                    If Check接合.Checked = True Then
                        If KenkokuSetugo2(i, 28) = 0 And KenkokuSetugo2(i, 29) = 0 Then
                            s = "●"
                        ElseIf KenkokuSetugo2(i, 28) = 1 Or KenkokuSetugo2(i, 29) = 1 Then
                            s = KenkokuSetugo2(i, 13)
                        ElseIf KenkokuSetugo2(i, 28) = 2 Or KenkokuSetugo2(i, 29) = 2 Then
                            s = "Ⅱ"
                        ElseIf KenkokuSetugo2(i, 28) = 3 Or KenkokuSetugo2(i, 29) = 3 Then
                            s = "Ⅲ"
                        Else
                            s = "Ⅳ"
                        End If

                    Else
                        s = KenkokuSetugo2(i, 13)

                    End If

                    sizef = gSH.MeasureString(s, SFont, 1000, sf)

                    KijyunX = 100 + i * 40 - Int(sizef.Width + 40) / 2
                    KijyunY = ypos - Int(sizef.Height / 2)

                End If

                gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)
NextForHyou:
            Next
        End If

        ypos = ypos + 10

        ' Bottom border of the first table.
        gSH.DrawLine(Pens.Black, 10, ypos, 100 + KenkokuSetugoCount * 40, ypos)

        ' Left edge at x=10 and the divider between labels and values at x=100, both from the top
        ' border down to the bottom border.
        gSH.DrawLine(Pens.Black, 10, ypos2, 10, ypos)
        gSH.DrawLine(Pens.Black, 100, ypos2, 100, ypos)

        ' One divider per column at its right edge. For example, 3 columns give lines at 140, 180
        ' and 220.
        For i = 1 To KenkokuSetugoCount

            gSH.DrawLine(Pens.Black, 100 + i * 40, ypos2, 100 + i * 40, ypos)
        Next

        ' The legend for the "Ⅱ・Ⅲ・Ⅳ" and "●" marks is written under the single table only when
        ' Check接合 is on.
        If (JikuHyoji = 1 And XWidth2(0) = XWidth2(1) And HariXWidth2 = 0) _
            OrElse (JikuHyoji = 2 And YWidth2(0) = YWidth2(1) And HariYWidth2 = 0) _
                OrElse (JikuHyoji = 3 And (NanameSinData(NTori, 0) = 3 And XWidth2(0) = XWidth2(1) _
                    Or NanameSinData(NTori, 0) = 4 And YWidth2(0) = YWidth2(1))) Then

            If Check接合.Checked = True Then
                s = "Ⅱ・Ⅲ・Ⅳ：接合部仕様　　　●：接合部仕様不明"

                sizef = gSH.MeasureString(s, SFont, 1000, sf)

                KijyunX = 17
                KijyunY = ypos + 10

                gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)
            End If
        End If


        ' The one-table case ends here, so the first-floor table below is drawn only in the
        ' two-table case.
        If (((JikuHyoji = 1 And HariXWidth2 = 0) Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3)) And XWidth2(0) = XWidth2(1)) _
            OrElse (((JikuHyoji = 2 And HariYWidth2 = 0) Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4)) And YWidth2(0) = YWidth2(1)) Then
            Exit Sub
        End If

        ' Reset before the second table so the pink legend reflects only this table's fills.
        Sx = 0

        If KenkokuSetugoCount > 0 Then
            For i = 1 To KenkokuSetugoCount
                ' Pink fill for the first-floor table uses KenkokuSetugo1(i, 19), not
                ' KenkokuSetugo2.
                If KenkokuSetugo1(i, 19) = 1 Then
                    Sx = 1
                    rect.X = 100 + (i - 1) * 40
                    ' The fill starts at the second table's top border. ypos is still the first
                    ' table's bottom line here, and the code below adds 10 for the heading and 17
                    ' more for the border, 27 in all.
                    rect.Y = ypos + 27
                    rect.Width = 40
                    If TasetuTiku = 2 Then
                        ' This table has two more rows than the first, "N1 + N2" and "柱ズレ補正". That
                        ' makes 10 rows = 200 pixels, or 12 rows = 240 pixels with the snow rows.
                        rect.Height = 240
                    Else
                        rect.Height = 200
                    End If
                    gSH.FillRectangle(brush, rect)
                End If
            Next
        End If

        ' The second heading starts 10 pixels below the first table's bottom border.
        ypos = ypos + 10

        s = "１階柱軸力"

        sizef = gSH.MeasureString(s, SFont, 1000, sf)

        KijyunX = 17
        KijyunY = ypos

        gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)

        ypos = ypos + 17

        ' ypos2 now marks the second table's top border for its closing vertical lines.
        ypos2 = ypos

        gSH.DrawLine(Pens.Black, 10, ypos, 100 + KenkokuSetugoCount * 40, ypos)
        ypos = ypos + 10

        s = "柱の位置"

        sizef = gSH.MeasureString(s, SFont, 1000, sf)

        KijyunX = 17
        KijyunY = ypos - Int(sizef.Height / 2)

        gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)

        If KenkokuSetugoCount <> 0 Then
            For i = 1 To KenkokuSetugoCount
                Tate2 = ""
                If Val(KenkokuSetugo1(i, 15)) = 0 Then
                    Tate2 = KenkokuSetugo1(i, 15)
                End If
                ' Only KenkokuSetugo1 is used in this table, so only Tate2 is computed in its
                ' loops.
                If Tate2 <> "有" Then GoTo NextForJiku1
                If KenkokuSetugo1(i, 0) = 0 Then GoTo NextForJiku1

                'X方向柱通り名表示 
                If JikuHyoji = 1 Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3) Then

                    ' Same label rules as in the first table. If JikuHyoji matches neither branch,
                    ' s keeps the text from the previous draw.
                    If 任意軸名ToolStripMenuItem.Checked = True Then
                        If KenkokuSetugo1(i, 20) = "0" Then
                            s = ""
                        Else
                            s = KenkokuSetugo1(i, 20)
                        End If
                    ElseIf デフォルトToolStripMenuItem.Checked = True Then
                        s = "X" & KenkokuSetugo1(i, 0)
                    Else
                        If XJikumei = 0 Then
                            s = "X" & KenkokuSetugo1(i, 0)
                        ElseIf XJikumei = 3 Then
                            s = KenkokuSetugo1(i, 0)
                        Else
                            '軸名変換 X軸を数(line)にかえす
                            JikumeiHoko = 1
                            JikumeiSuji = KenkokuSetugo1(i, 0)

                            Call JikumeiHenko()
                            '軸名 反転
                            s = JikuNameHen
                        End If
                    End If

                ElseIf JikuHyoji = 2 Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4) Then
                    '柱通り

                    If 任意軸名ToolStripMenuItem.Checked = True Then
                        If KenkokuSetugo1(i, 20) = "0" Then
                            s = ""
                        Else
                            s = KenkokuSetugo1(i, 20)
                        End If
                    ElseIf デフォルトToolStripMenuItem.Checked = True Then
                        s = "Y" & KenkokuSetugo1(i, 0)
                    Else
                        If YJikumei = 0 Then
                            s = "Y" & KenkokuSetugo1(i, 0)
                        ElseIf YJikumei = 3 Then
                            s = KenkokuSetugo1(i, 0)
                        Else
                            JikumeiHoko = 2
                            JikumeiSuji = KenkokuSetugo1(i, 0)

                            Call JikumeiHenko()
                            '軸名 反転　
                            s = JikuNameHen
                        End If
                    End If
                End If

                sizef = gSH.MeasureString(s, SFont, 1000, sf)

                KijyunX = 100 + i * 40 - Int(sizef.Width + 40) / 2
                KijyunY = ypos - Int(sizef.Height / 2)

                gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)

                '出隅 表示
                If KenkokuSetugo1(i, 8) = 0.8 Then
                    ' Corner text for the first-floor table comes only from KenkokuSetugo1 column
                    ' 8.
                    s = "出隅柱"

                    sizef = gSH.MeasureString(s, SFont, 1000, sf)

                    KijyunX = 100 + i * 40 - Int(sizef.Width + 40) / 2
                    KijyunY = ypos - 20 - Int(sizef.Height / 2)

                    gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)

                End If
NextForJiku1:
            Next
        End If

        ypos = ypos + 10

        gSH.DrawLine(Pens.Black, 10, ypos, 100 + KenkokuSetugoCount * 40, ypos)
        ypos = ypos + 10
        ' Labels in this table always carry the suffix 1, since every value comes from
        ' KenkokuSetugo1.
        s = "A1"

        sizef = gSH.MeasureString(s, SFont, 1000, sf)

        KijyunX = 17
        KijyunY = ypos - Int(sizef.Height / 2)

        gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)

        If KenkokuSetugoCount <> 0 Then
            For i = 1 To KenkokuSetugoCount
                Tate2 = ""
                If Val(KenkokuSetugo1(i, 15)) = 0 Then
                    Tate2 = KenkokuSetugo1(i, 15)
                End If
                If Tate2 <> "有" Then GoTo NextForJiku2

                ' Column 6, as in the first table's A row.
                s = Format(KenkokuSetugo1(i, 6), "0.00")

                sizef = gSH.MeasureString(s, SFont, 1000, sf)

                KijyunX = 100 + i * 40 - sizef.Width
                KijyunY = ypos - Int(sizef.Height / 2)

                gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)
NextForJiku2:
            Next
        End If

        ypos = ypos + 10

        gSH.DrawLine(Pens.Black, 10, ypos, 100 + KenkokuSetugoCount * 40, ypos)
        ypos = ypos + 10
        s = "α　補正"

        sizef = gSH.MeasureString(s, SFont, 1000, sf)

        KijyunX = 17
        KijyunY = ypos - Int(sizef.Height / 2)

        gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)

        If KenkokuSetugoCount <> 0 Then
            For i = 1 To KenkokuSetugoCount
                Tate2 = ""
                If Val(KenkokuSetugo1(i, 15)) = 0 Then
                    Tate2 = KenkokuSetugo1(i, 15)
                End If
                If Tate2 <> "有" Then GoTo NextForJiku3

                ' Column 7, as in the first table's α row.
                s = Format(KenkokuSetugo1(i, 7), "0.00")

                sizef = gSH.MeasureString(s, SFont, 1000, sf)

                KijyunX = 100 + i * 40 - sizef.Width
                KijyunY = ypos - Int(sizef.Height / 2)

                gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)
NextForJiku3:
            Next
        End If

        ypos = ypos + 10

        gSH.DrawLine(Pens.Black, 10, ypos, 100 + KenkokuSetugoCount * 40, ypos)
        ypos = ypos + 10
        s = "B1"

        sizef = gSH.MeasureString(s, SFont, 1000, sf)

        KijyunX = 17
        KijyunY = ypos - Int(sizef.Height / 2)

        gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)

        If KenkokuSetugoCount <> 0 Then
            For i = 1 To KenkokuSetugoCount
                Tate2 = ""
                If Val(KenkokuSetugo1(i, 15)) = 0 Then
                    Tate2 = KenkokuSetugo1(i, 15)
                End If
                If Tate2 <> "有" Then GoTo NextForJiku4

                ' Column 8, as in the first table's B row.
                s = Format(KenkokuSetugo1(i, 8), "0.00")

                sizef = gSH.MeasureString(s, SFont, 1000, sf)

                KijyunX = 100 + i * 40 - sizef.Width
                KijyunY = ypos - Int(sizef.Height / 2)

                gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)
NextForJiku4:
            Next
        End If

        ypos = ypos + 10

        gSH.DrawLine(Pens.Black, 10, ypos, 100 + KenkokuSetugoCount * 40, ypos)
        ypos = ypos + 10
        s = "L1"

        sizef = gSH.MeasureString(s, SFont, 1000, sf)

        KijyunX = 17
        KijyunY = ypos - Int(sizef.Height / 2)

        gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)

        If KenkokuSetugoCount <> 0 Then
            For i = 1 To KenkokuSetugoCount
                Tate2 = ""
                If Val(KenkokuSetugo1(i, 15)) = 0 Then
                    Tate2 = KenkokuSetugo1(i, 15)
                End If
                If Tate2 <> "有" Then GoTo NextForJiku5

                ' Column 9 with a minus prefix, as in the first table's L row.
                s = "-" & Format(KenkokuSetugo1(i, 9), "0.00")

                sizef = gSH.MeasureString(s, SFont, 1000, sf)

                KijyunX = 100 + i * 40 - sizef.Width
                KijyunY = ypos - Int(sizef.Height / 2)

                gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)
NextForJiku5:
            Next
        End If

        ypos = ypos + 10

        gSH.DrawLine(Pens.Black, 10, ypos, 100 + KenkokuSetugoCount * 40, ypos)
        ypos = ypos + 10
        s = "N1　値"

        sizef = gSH.MeasureString(s, SFont, 1000, sf)

        KijyunX = 17
        KijyunY = ypos - Int(sizef.Height / 2)

        gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)

        If KenkokuSetugoCount <> 0 Then
            For i = 1 To KenkokuSetugoCount
                Tate2 = ""
                If Val(KenkokuSetugo1(i, 15)) = 0 Then
                    Tate2 = KenkokuSetugo1(i, 15)
                End If
                If Tate2 <> "有" Then GoTo NextForJiku6

                ' Column 10, as in the first table's N row.
                s = Format(KenkokuSetugo1(i, 10), "0.00")

                sizef = gSH.MeasureString(s, SFont, 1000, sf)

                KijyunX = 100 + i * 40 - sizef.Width
                KijyunY = ypos - Int(sizef.Height / 2)

                gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)
NextForJiku6:
            Next
        End If

        ypos = ypos + 10

        gSH.DrawLine(Pens.Black, 10, ypos, 100 + KenkokuSetugoCount * 40, ypos)
        ypos = ypos + 10
        ' This row appears only in the first-floor table.
        s = "N1 + N2"

        sizef = gSH.MeasureString(s, SFont, 1000, sf)

        KijyunX = 17
        KijyunY = ypos - Int(sizef.Height / 2)

        gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)

        If KenkokuSetugoCount <> 0 Then
            For i = 1 To KenkokuSetugoCount
                Tate2 = ""
                If Val(KenkokuSetugo1(i, 15)) = 0 Then
                    Tate2 = KenkokuSetugo1(i, 15)
                End If
                If Tate2 <> "有" Then GoTo NextForJiku77

                ' Column 11 feeds this row.
                s = Format(KenkokuSetugo1(i, 11), "0.00")

                sizef = gSH.MeasureString(s, SFont, 1000, sf)

                KijyunX = 100 + i * 40 - sizef.Width
                KijyunY = ypos - Int(sizef.Height / 2)

                gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)
NextForJiku77:
            Next
        End If

        ' 小梁 積雪時 表示
        If TasetuTiku = 2 Then
            ' Snow rows for the second table, shown under the same TasetuTiku = 2 condition as in
            ' the first table.
            ypos = ypos + 10

            gSH.DrawLine(Pens.Black, 10, ypos, 100 + KenkokuSetugoCount * 40, ypos)
            ypos = ypos + 10
            s = "L 積雪"

            sizef = gSH.MeasureString(s, SFont, 1000, sf)

            KijyunX = 17
            KijyunY = ypos - Int(sizef.Height / 2)

            gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)

            If KenkokuSetugoCount <> 0 Then
                For i = 1 To KenkokuSetugoCount
                    Tate2 = ""
                    If Val(KenkokuSetugo1(i, 15)) = 0 Then
                        Tate2 = KenkokuSetugo1(i, 15)
                    End If
                    If Tate2 <> "有" Then GoTo NextForJiku77L

                    ' Column 21 with a minus prefix.
                    s = "-" & Format(KenkokuSetugo1(i, 21), "0.00")

                    sizef = gSH.MeasureString(s, SFont, 1000, sf)

                    KijyunX = 100 + i * 40 - sizef.Width
                    KijyunY = ypos - Int(sizef.Height / 2)

                    gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)
NextForJiku77L:
                Next
            End If

            ypos = ypos + 10

            gSH.DrawLine(Pens.Black, 10, ypos, 100 + KenkokuSetugoCount * 40, ypos)
            ypos = ypos + 10
            s = "Σ N"

            sizef = gSH.MeasureString(s, SFont, 1000, sf)

            KijyunX = 17
            KijyunY = ypos - Int(sizef.Height / 2)

            gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)

            If KenkokuSetugoCount <> 0 Then
                For i = 1 To KenkokuSetugoCount
                    Tate2 = ""
                    If Val(KenkokuSetugo1(i, 15)) = 0 Then
                        Tate2 = KenkokuSetugo1(i, 15)
                    End If
                    If Tate2 <> "有" Then GoTo NextForJiku88

                    ' Column 22.
                    s = Format(KenkokuSetugo1(i, 22), "0.00")

                    sizef = gSH.MeasureString(s, SFont, 1000, sf)

                    KijyunX = 100 + i * 40 - sizef.Width
                    KijyunY = ypos - Int(sizef.Height / 2)

                    gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)
NextForJiku88:
                Next
            End If

        End If

        ypos = ypos + 10

        gSH.DrawLine(Pens.Black, 10, ypos, 100 + KenkokuSetugoCount * 40, ypos)
        ypos = ypos + 10
        s = "接合耐力 (kN)"

        sizef = gSH.MeasureString(s, SFont, 1000, sf)

        KijyunX = 17
        KijyunY = ypos - Int(sizef.Height / 2)

        gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)

        If KenkokuSetugoCount <> 0 Then
            For i = 1 To KenkokuSetugoCount
                Tate2 = ""
                If Val(KenkokuSetugo1(i, 15)) = 0 Then
                    Tate2 = KenkokuSetugo1(i, 15)
                End If
                If Tate2 <> "有" Then GoTo NextForJiku7
                ' Same show-or-skip rule as the first table's joint row. Failing columns jump
                ' straight to the next column instead of drawing an empty string.
                If Check接合.Checked = False Or _
                    Check接合.Checked = True And (KenkokuSetugo1(i, 28) = 1 Or KenkokuSetugo1(i, 29) = 1) Then

                Else
                    GoTo NextForJiku7
                End If
                ' Measures with a trailing "*" for positioning, then draws without it (see the
                ' first table's joint row).
                s = Format(KenkokuSetugo1(i, 12), "0.0") & "*"

                sizef = gSH.MeasureString(s, SFont, 1000, sf)

                KijyunX = 100 + i * 40 - sizef.Width
                KijyunY = ypos - Int(sizef.Height / 2)

                s = Format(KenkokuSetugo1(i, 12), "0.0")

                gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)
NextForJiku7:
            Next
        End If

        ypos = ypos + 10

        gSH.DrawLine(Pens.Black, 10, ypos, 100 + KenkokuSetugoCount * 40, ypos)
        ypos = ypos + 10
        s = "告示　表三"

        sizef = gSH.MeasureString(s, SFont, 1000, sf)

        KijyunX = 17
        KijyunY = ypos - Int(sizef.Height / 2)

        gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)

        If KenkokuSetugoCount <> 0 Then
            For i = 1 To KenkokuSetugoCount
                Tate2 = ""
                If Val(KenkokuSetugo1(i, 15)) = 0 Then
                    Tate2 = KenkokuSetugo1(i, 15)
                End If
                If Tate2 <> "有" Then GoTo NextForJiku8

                ' Same mark selection from columns 28 and 29 as in the first table.
                If Check接合.Checked = True Then
                    If KenkokuSetugo1(i, 28) = 0 And KenkokuSetugo1(i, 29) = 0 Then
                        s = "●"
                    ElseIf KenkokuSetugo1(i, 28) = 1 Or KenkokuSetugo1(i, 29) = 1 Then
                        s = KenkokuSetugo1(i, 13)
                    ElseIf KenkokuSetugo1(i, 28) = 2 Or KenkokuSetugo1(i, 29) = 2 Then
                        s = "Ⅱ"
                    ElseIf KenkokuSetugo1(i, 28) = 3 Or KenkokuSetugo1(i, 29) = 3 Then
                        s = "Ⅲ"
                    Else
                        s = "Ⅳ"
                    End If

                Else
                    s = KenkokuSetugo1(i, 13)

                End If

                sizef = gSH.MeasureString(s, SFont, 1000, sf)

                KijyunX = 100 + i * 40 - Int(sizef.Width + 40) / 2
                KijyunY = ypos - Int(sizef.Height / 2)

                gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)
NextForJiku8:
            Next
        End If

        ypos = ypos + 10

        gSH.DrawLine(Pens.Black, 10, ypos, 100 + KenkokuSetugoCount * 40, ypos)
        ypos = ypos + 10
        ' Extra row appearing only in the second table. It adds to the 10 or 12 rows counted for
        ' the pink fill height.
        s = "柱ズレ補正"

        sizef = gSH.MeasureString(s, SFont, 1000, sf)

        KijyunX = 17
        KijyunY = ypos - Int(sizef.Height / 2)

        gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)

        If KenkokuSetugoCount <> 0 Then
            For i = 1 To KenkokuSetugoCount
                Tate2 = ""
                If Val(KenkokuSetugo1(i, 15)) = 0 Then
                    Tate2 = KenkokuSetugo1(i, 15)
                End If
                If Tate2 <> "有" Then GoTo NextForJiku9

                ' Column 14 is drawn as text, unformatted, and centred like the table marks.
                s = KenkokuSetugo1(i, 14)

                sizef = gSH.MeasureString(s, SFont, 1000, sf)

                KijyunX = 100 + i * 40 - Int(sizef.Width + 40) / 2
                KijyunY = ypos - Int(sizef.Height / 2)

                gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)
NextForJiku9:
            Next
        End If

        ypos = ypos + 10

        ' Bottom border of the second table. The vertical lines below close its grid.
        gSH.DrawLine(Pens.Black, 10, ypos, 100 + KenkokuSetugoCount * 40, ypos)

        ' Left edge and label divider, from the second table's top border to its bottom border.
        gSH.DrawLine(Pens.Black, 10, ypos2, 10, ypos)
        gSH.DrawLine(Pens.Black, 100, ypos2, 100, ypos)

        ' Column dividers for the second table, at 100 + i * 40.
        For i = 1 To KenkokuSetugoCount

            gSH.DrawLine(Pens.Black, 100 + i * 40, ypos2, 100 + i * 40, ypos)
        Next

        ' The legend depends on Check接合 and on Sx. The pink note appears only when some column
        ' here was filled.
        If Check接合.Checked = True Then
            If Sx = 1 Then
                s = "ピンク色＝通し柱　　　　Ⅱ・Ⅲ・Ⅳ：接合部仕様　　　●：接合部仕様不明"

                ' The longer legend is measured with a 4000-pixel width limit instead of 1000.
                sizef = gSH.MeasureString(s, SFont, 4000, sf)

                KijyunX = 17
                KijyunY = ypos + 10

                gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)
            Else
                s = "Ⅱ・Ⅲ・Ⅳ：接合部仕様　　　●：接合部仕様不明"

                sizef = gSH.MeasureString(s, SFont, 4000, sf)

                KijyunX = 17
                KijyunY = ypos + 10

                gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)
            End If

        Else
            ' With Check接合 off, a legend is drawn only when pink fills exist; otherwise nothing is
            ' written under the table.
            If Sx = 1 Then
                s = "ピンク色＝通し柱"

                sizef = gSH.MeasureString(s, SFont, 1000, sf)

                KijyunX = 17
                KijyunY = ypos + 10

                gSH.DrawString(s, SFont, Brushes.Black, KijyunX, KijyunY)
            End If
        End If

    End Sub

End Class
