Option Explicit On
Imports System.Math
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '通し柱の移動チェックをする（重視する軸は、重視する軸の反対は１軸単位で移動する(チェックのみ黄色にする）
    Private Sub TosihasiraCHK()
        ' Marks which joint entries sit on a column of CAD type 8 by setting column 19 of
        ' KenkokuSetugo1 or KenkokuSetugo2 to 1. Each joint entry is tested against every CAD
        ' line. A match needs column 1 and column 16 to fall within plus or minus SakuzuGosa of
        ' the CAD line's two coordinates. The flag is only ever set here, never cleared, so a
        ' value of 0 means no type 8 line matched. KanaguJikuHyoji reads this flag later.
        For SCount = 1 To KenkokuSetugoCount
            For LCount = 1 To LineCount
                ' Only CAD lines whose type code in column 0 is 8 are compared; all other lines
                ' are ignored.
                If CadData(LCount, 0) = 8 Then
                    '通し柱か？
                    If JikuHyoji = 1 Then
                        ' With JikuHyoji = 1, column 1 is compared with CadData column 1 and
                        ' column 16 with CadData column 2. With a tolerance of 5, a CadData value
                        ' of 1000 matches anything from 995 to 1005 inclusive.
                        If KenkokuSetugo1(SCount, 1) >= CadData(LCount, 1) - SakuzuGosa And KenkokuSetugo1(SCount, 1) <= CadData(LCount, 1) + SakuzuGosa _
                        And KenkokuSetugo1(SCount, 16) >= CadData(LCount, 2) - SakuzuGosa And KenkokuSetugo1(SCount, 16) <= CadData(LCount, 2) + SakuzuGosa Then
                            ' Column 19 = 1 later keeps KanaguJikuHyoji from drawing the extra
                            ' lower label for the first-floor entry.
                            KenkokuSetugo1(SCount, 19) = 1

                        End If
                        If KenkokuSetugo2(SCount, 1) >= CadData(LCount, 1) - SakuzuGosa And KenkokuSetugo2(SCount, 1) <= CadData(LCount, 1) + SakuzuGosa _
                        And KenkokuSetugo2(SCount, 16) >= CadData(LCount, 2) - SakuzuGosa And KenkokuSetugo2(SCount, 16) <= CadData(LCount, 2) + SakuzuGosa Then
                            KenkokuSetugo2(SCount, 19) = 1

                        End If


                    ElseIf JikuHyoji = 2 Then
                        ' JikuHyoji = 2 swaps the pairing, so column 1 is compared with CadData
                        ' column 2 and column 16 with CadData column 1.
                        If KenkokuSetugo1(SCount, 1) >= CadData(LCount, 2) - SakuzuGosa And KenkokuSetugo1(SCount, 1) <= CadData(LCount, 2) + SakuzuGosa _
                        And KenkokuSetugo1(SCount, 16) >= CadData(LCount, 1) - SakuzuGosa And KenkokuSetugo1(SCount, 16) <= CadData(LCount, 1) + SakuzuGosa Then
                            KenkokuSetugo1(SCount, 19) = 1

                        End If
                        If KenkokuSetugo2(SCount, 1) >= CadData(LCount, 2) - SakuzuGosa And KenkokuSetugo2(SCount, 1) <= CadData(LCount, 2) + SakuzuGosa _
                        And KenkokuSetugo2(SCount, 16) >= CadData(LCount, 1) - SakuzuGosa And KenkokuSetugo2(SCount, 16) <= CadData(LCount, 1) + SakuzuGosa Then
                            KenkokuSetugo2(SCount, 19) = 1

                        End If

                    ElseIf JikuHyoji = 3 Then
                        ' JikuHyoji = 3 uses the same pairing as JikuHyoji = 1. Any other
                        ' JikuHyoji value sets no flags.
                        If KenkokuSetugo1(SCount, 1) >= CadData(LCount, 1) - SakuzuGosa And KenkokuSetugo1(SCount, 1) <= CadData(LCount, 1) + SakuzuGosa _
                        And KenkokuSetugo1(SCount, 16) >= CadData(LCount, 2) - SakuzuGosa And KenkokuSetugo1(SCount, 16) <= CadData(LCount, 2) + SakuzuGosa Then
                            KenkokuSetugo1(SCount, 19) = 1

                        End If
                        If KenkokuSetugo2(SCount, 1) >= CadData(LCount, 1) - SakuzuGosa And KenkokuSetugo2(SCount, 1) <= CadData(LCount, 1) + SakuzuGosa _
                        And KenkokuSetugo2(SCount, 16) >= CadData(LCount, 2) - SakuzuGosa And KenkokuSetugo2(SCount, 16) <= CadData(LCount, 2) + SakuzuGosa Then
                            KenkokuSetugo2(SCount, 19) = 1

                        End If

                    End If

                End If

            Next LCount

        Next SCount

    End Sub

    ''' <summary>
    ''' Draws each joint entry's column-13 label in red onto gSub. The first-floor (KenkokuSetugo1)
    ''' and second-floor (KenkokuSetugo2) labels are placed at fixed Y bands. The column-19 flag set
    ''' by TosihasiraCHK decides whether an extra label is drawn.
    ''' </summary>
    Private Sub KanaguJikuHyoji()
        Dim TooFont As Font
        Dim KCount As Integer
        Dim TooX, TooY As Single
        Dim TKago, DKago As String
        Dim HyojiKago As String
        Dim MyStringFormat As New System.Drawing.StringFormat   '文字列の描画方法
        Dim MyBoxSize As System.Drawing.SizeF   '枠の大きさ

        TKago = ""
        DKago = ""
        HyojiKago = ""

        Dim ExpHeight As Integer
        ' The font height starts at 200 and shrinks in inverse proportion once scaleFactor exceeds
        ' 0.04. For example, scaleFactor 0.08 gives Fix(200 * 0.04 / 0.08) = 100.
        ExpHeight = 200
        If scaleFactor > 0.04 Then
            ExpHeight = Fix(ExpHeight * 0.04 / scaleFactor)
        End If


        '文字列描画設定

        TooFont = New System.Drawing.Font("ＭＳ Ｐゴシック", ExpHeight, System.Drawing.FontStyle.Regular)


        ' Both joint arrays are indexed from 1 to KenkokuSetugoCount with the same KCount, so they
        ' must hold the same number of entries.
        For KCount = 1 To KenkokuSetugoCount

            TKago = ""
            ' TKago only receives column 13 when Val of it is 0, that is for text such as "-", "0"
            ' or letters. A value such as "12" leaves TKago empty, and nothing is drawn for it.
            If Val(KenkokuSetugo1(KCount, 13)) = 0 Then
                TKago = KenkokuSetugo1(KCount, 13)
            End If

            ' An empty TKago falls through to Kaidate, and the GoTo for "0" reaches the same
            ' place, so neither draws a first-floor label.
            If TKago = "" Then
            ElseIf TKago = "0" Then
                GoTo Kaidate
            ElseIf Check接合.Checked = False Or (Check接合.Checked = True And (KenkokuSetugo1(KCount, 28) = 1 Or KenkokuSetugo1(KCount, 29) = 1)) Then

                ' A lone "-" is shown as "???" so the entry stays visible. When Check接合 is ticked,
                ' only entries with flag column 28 or 29 equal to 1 are drawn.
                HyojiKago = KenkokuSetugo1(KCount, 13)
                If HyojiKago = "-" Then HyojiKago = "???"

                ' The Y flip keeps the text upright on the mirrored gSub. The matching flip
                ' further down restores the transform, so each path that flips here must also
                ' reach that line.
                gSub.ScaleTransform(1, -1)
                MyBoxSize = gSub.MeasureString(HyojiKago, TooFont, 5000, MyStringFormat)

                '文字列の座標を定義
                TooY = -550 - Round(MyBoxSize.Height, 0)

                '引き通し柱なら
                If KenkokuSetugo1(KCount, 18) = 0 Then
                    ' Column 18 = 0 takes the X from column 1, otherwise from column 16. The label
                    ' is right-aligned so its right edge sits 50 units left of that coordinate.
                    TooX = Round(Val(KenkokuSetugo1(KCount, 1)) - MyBoxSize.Width - 50, 0)
                Else
                    TooX = Round(Val(KenkokuSetugo1(KCount, 16)) - MyBoxSize.Width - 50, 0)
                End If

                'テキストの描画
                gSub.DrawString(HyojiKago, TooFont, Brushes.Red, TooX, TooY)

                '通し柱でなければ
                If KenkokuSetugo1(KCount, 19) = 0 Then

                    '文字列の座標を定義
                    TooY = -2950

                    '引き通し柱なら
                    If KenkokuSetugo1(KCount, 18) = 0 Then
                        TooX = Round(Val(KenkokuSetugo1(KCount, 1)) - MyBoxSize.Width - 50, 0)
                    Else
                        TooX = Round(Val(KenkokuSetugo1(KCount, 16)) - MyBoxSize.Width - 50, 0)
                    End If

                    'テキストの描画
                    gSub.DrawString(HyojiKago, TooFont, Brushes.Red, TooX, TooY)

                End If

                ' This second flip cancels the one made before measuring, returning gSub to its
                ' earlier orientation.
                gSub.ScaleTransform(1, -1)
            End If
Kaidate:
            ' Second-floor labels are processed only when Kaidate (the variable, not the label of
            ' the same name) is 1.
            If Kaidate = 1 Then
                DKago = ""
                ' Uses the same Val filter as the first floor, so only non-numeric or zero text
                ' reaches the "0" and empty checks.
                If Val(KenkokuSetugo2(KCount, 13)) = 0 Then
                    DKago = KenkokuSetugo2(KCount, 13)
                End If

                If DKago = "" Then
                ElseIf DKago = "0" Then
                ElseIf Check接合.Checked = False Or (Check接合.Checked = True And (KenkokuSetugo2(KCount, 28) = 1 Or KenkokuSetugo2(KCount, 29) = 1)) Then

                    ' The "-" to "???" substitution is the same as for the first floor. The Y band
                    ' starts at -3350 minus the text height.
                    HyojiKago = KenkokuSetugo2(KCount, 13)
                    If HyojiKago = "-" Then HyojiKago = "???"

                    gSub.ScaleTransform(1, -1)
                    MyBoxSize = gSub.MeasureString(HyojiKago, TooFont, 5000, MyStringFormat)

                    '文字列の座標を定義
                    TooY = -3350 - Round(MyBoxSize.Height, 0)

                    ' The upper second-floor label appears only when TosihasiraCHK did not flag
                    ' this entry. The one at -5950 is always drawn.
                    If KenkokuSetugo2(KCount, 19) = 0 Then

                        '引き通し柱なら
                        If KenkokuSetugo2(KCount, 18) = 0 Then
                            TooX = Round(Val(KenkokuSetugo2(KCount, 1)) - MyBoxSize.Width - 50, 0)
                        Else
                            TooX = Round(Val(KenkokuSetugo2(KCount, 16)) - MyBoxSize.Width - 50, 0)
                        End If

                        'テキストの描画
                        gSub.DrawString(HyojiKago, TooFont, Brushes.Red, TooX, TooY)

                    End If

                    '文字列の座標を定義
                    TooY = -5950

                    '引き通し柱なら
                    If KenkokuSetugo2(KCount, 18) = 0 Then
                        ' Uses the same column 18 choice and 50-unit right alignment as the
                        ' first-floor labels.
                        TooX = Round(Val(KenkokuSetugo2(KCount, 1)) - MyBoxSize.Width - 50, 0)
                    Else
                        TooX = Round(Val(KenkokuSetugo2(KCount, 16)) - MyBoxSize.Width - 50, 0)
                    End If


                    'テキストの描画
                    gSub.DrawString(HyojiKago, TooFont, Brushes.Red, TooX, TooY)

                    ' Restores gSub after the second-floor flip, keeping the flips paired within
                    ' this branch.
                    gSub.ScaleTransform(1, -1)

                End If
            End If
        Next KCount

    End Sub
    '特定の寸法線の色を変える(任意寸法線も含む)
    Private Sub TorisinColorHen()
        ' Hit-tests the click point WX, WY against each axis-name label and toggles the matching
        ' entry's column 7 state. For each SinData entry it rebuilds the label text and its
        ' measured box exactly as positioned for drawing. If the click falls inside the box,
        ' column 7 changes from 2 to 9, or from any other value to 2, and HozonCHK becomes True.
        Dim ShortCount(4) As Integer
        Dim SCount As Integer

        Dim ExpHeight As Integer
        ' Font height 300 is scaled down past scaleFactor 0.04, just as in KanaguJikuHyoji. For
        ' example, 0.06 gives Fix(300 * 0.04 / 0.06) = 200.
        ExpHeight = 300
        If scaleFactor > 0.04 Then
            ExpHeight = Fix(ExpHeight * 0.04 / scaleFactor)
        End If

        ' 文字列描画オプション設定

        'オブジェクトの初期化
        Dim MyFont As New System.Drawing.Font("ＭＳ Ｐゴシック", ExpHeight, System.Drawing.FontStyle.Bold)    '描画するフォント
        Dim MyBoxSize As System.Drawing.SizeF   '枠の大きさ
        Dim MyPointF As System.Drawing.PointF   '文字列の座標  Left, Topが枠の左上の座標になる
        Dim MyStringFormat As New System.Drawing.StringFormat   '文字列の描画方法

        If SinCount = 0 Then
            Exit Sub
        End If

        For SCount = 1 To SinCount

            ' HyoujiJikumei first holds the visible width in drawing units and only later holds
            ' the label text.
            Dim HyoujiJikumei As String
            Dim SakuxX, SakuxY, SakuyX, SakuyY As Integer

            '縮尺幅
            HyoujiJikumei = Int(main_bord.Width / scaleFactor)
            '縮尺高さ
            h = Int(main_bord.Height / scaleFactor)

            ' Derives the visible X range from the board width and GentenX. For example, a width
            ' of 800 at scaleFactor 0.04 gives 20000, and with GentenX 0 that yields SakuxX -10000
            ' and SakuxY 10000.
            SakuxX = Int(-HyoujiJikumei / 2 - HyoujiJikumei * GentenX)
            SakuxY = Int(HyoujiJikumei / 2 - HyoujiJikumei * GentenX)

            ' The same idea for Y: a height of 20000 with GentenY 0 gives SakuyX 10000 and SakuyY
            ' -10000.
            SakuyX = Int(h / 2 + h * GentenY)
            SakuyY = Int(-h / 2 + h * GentenY)

            ' Each ScaleHyoji level from 0 to 4 has its own scaleFactor limit, from 0.04 up to
            ' 0.06. Above the limit the margin step is skipped, and any other ScaleHyoji value
            ' always gets the margin.
            If ScaleHyoji = 0 And scaleFactor > 0.04 Then
                GoTo Rabel2
            ElseIf ScaleHyoji = 1 And scaleFactor > 0.045 Then
                GoTo Rabel2
            ElseIf ScaleHyoji = 2 And scaleFactor > 0.05 Then
                GoTo Rabel2
            ElseIf ScaleHyoji = 3 And scaleFactor > 0.055 Then
                GoTo Rabel2
            ElseIf ScaleHyoji = 4 And scaleFactor > 0.06 Then
                GoTo Rabel2

            End If

            ' The margin moves the left and bottom edges inward by 45 screen pixels' worth. For
            ' example, 45 / 0.04 = 1125 drawing units.
            SakuxX = Int(SakuxX + 45 / scaleFactor)

            SakuyY = Int(SakuyY + 45 / scaleFactor)
Rabel2:

            ' Type 1 entries are X axes labelled below the view, and type 2 entries are Y axes
            ' labelled at the left edge. Other types are never hit-tested.
            If SinData(SCount, 0) = 1 Then

                '任意寸法線の場合
                If 任意軸名ToolStripMenuItem.Checked = True Then

                    ' In free-name mode, column 18 holds the name, and "0" means no name, giving
                    ' an empty label.
                    If SinData(SCount, 18) = "0" Then
                        HyoujiJikumei = ""
                    Else
                        HyoujiJikumei = SinData(SCount, 18)
                    End If

                ElseIf デフォルトToolStripMenuItem.Checked = True Then
                    HyoujiJikumei = "X" & SinData(SCount, 9)
                Else
                    ' XJikumei 0 prefixes "X", and 3 shows column 9 as is. Any other value passes
                    ' column 9 through JikumeiHenko and reads the result from JikuNameHen.
                    If XJikumei = 0 Then
                        HyoujiJikumei = "X" & SinData(SCount, 9)

                    ElseIf XJikumei = 3 Then
                        HyoujiJikumei = SinData(SCount, 9)

                    Else
                        '記号のみ
                        JikumeiHoko = 1
                        JikumeiSuji = SinData(SCount, 9)
                        '記号-数値を記号(改行なし)-数値に変換する
                        Call JikumeiHenko()
                        HyoujiJikumei = JikuNameHen
                    End If
                End If

                ' These flips around MeasureString mirror the drawing code. Because the two flips
                ' cancel, gM ends with its transform unchanged.
                gM.ScaleTransform(1, -1)
                '描画する文字列の大きさを調べる
                MyBoxSize = gM.MeasureString(HyoujiJikumei, MyFont, 4000, MyStringFormat)
                ' The X-axis label is centred horizontally on the line's coordinate in column 1.
                MyPointF.X = Int(Val(SinData(SCount, 1))) - Math.Round(MyBoxSize.Width / 2, 0)

                ' The top is 200 units past the bottom edge in flipped coordinates. For example,
                ' with SakuyY -10000 and a text height of 400, the Y becomes 10000 - 400 - 200 =
                ' 9400.
                MyPointF.Y = -SakuyY - Math.Round(MyBoxSize.Height, 0) - 200
                gM.ScaleTransform(1, -1)

                ' Negating MyPointF.Y converts the box back to unflipped coordinates. In the
                ' example above, a hit needs WY from -9800 to -9400 and WX across the measured
                ' width.
                If WY >= -MyPointF.Y - Math.Round(MyBoxSize.Height, 0) And WY <= -MyPointF.Y And WX >= MyPointF.X And WX <= MyPointF.X + Math.Round(MyBoxSize.Width, 0) Then

                    ' A hit switches column 7 between 2 and 9. Any other starting value becomes 2.
                    If SinData(SCount, 7) = 2 Then
                        SinData(SCount, 7) = 9
                    Else
                        SinData(SCount, 7) = 2
                    End If

                    ' HozonCHK = True records that data changed.
                    HozonCHK = True

                End If


            ElseIf SinData(SCount, 0) = 2 Then

                '任意寸法線の場合
                If 任意軸名ToolStripMenuItem.Checked = True Then

                    If SinData(SCount, 18) = "0" Then
                        HyoujiJikumei = ""
                    Else
                        HyoujiJikumei = SinData(SCount, 18)
                    End If

                ElseIf デフォルトToolStripMenuItem.Checked = True Then
                    HyoujiJikumei = "Y" & SinData(SCount, 9)
                Else
                    ' This follows the same naming rules as the X axis, using YJikumei, the "Y"
                    ' prefix, and JikumeiHoko = 2.
                    If YJikumei = 0 Then
                        HyoujiJikumei = "Y" & SinData(SCount, 9)

                    ElseIf YJikumei = 3 Then
                        HyoujiJikumei = SinData(SCount, 9)

                    Else
                        '記号のみ
                        JikumeiHoko = 2
                        JikumeiSuji = SinData(SCount, 9)
                        '記号-数値を記号(改行なし)-数値に変換する
                        Call JikumeiHenko()
                        HyoujiJikumei = JikuNameHen
                    End If
                End If

                gM.ScaleTransform(1, -1)
                '描画する文字列の大きさを調べる
                MyBoxSize = gM.MeasureString(HyoujiJikumei, MyFont, 4000, MyStringFormat)

                'Y軸
                MyPointF.X = SakuxX + 100
                ' The Y-axis label starts 100 units right of the left edge and is centred
                ' vertically on the line's coordinate in column 2.
                MyPointF.Y = -Int(Val(SinData(SCount, 2))) - Math.Round(MyBoxSize.Height / 2, 0)
                gM.ScaleTransform(1, -1)

                ' This uses the same unflipped box test and toggle as for X axes.
                If WY >= -MyPointF.Y - Math.Round(MyBoxSize.Height, 0) And WY <= -MyPointF.Y And WX >= MyPointF.X And WX <= MyPointF.X + Math.Round(MyBoxSize.Width, 0) Then

                    If SinData(SCount, 7) = 2 Then
                        SinData(SCount, 7) = 9
                    Else
                        SinData(SCount, 7) = 2
                    End If

                    HozonCHK = True

                End If

            End If

        Next SCount

    End Sub


End Class
