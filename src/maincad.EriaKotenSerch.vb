' Two routines share the rectangle held in wxx1, wxx2, wyy1 and wyy2. EriaKotenSerch reads it as
' the user-specified area: it intersects each of its four edges with every matching line in
' CadData and copies each hit row into ItijiData, then marks or clears that row. HeyaHyoji writes
' the same fields: for each room number up to Kaku4Count it builds the bounding box of the first
' four matching lines, then draws it as a filled, outlined rectangle with the room name centred
' inside. After HeyaHyoji runs, the fields hold the box of the last room it measured.
Imports System.Math
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Printing
Imports System.Drawing
Imports Microsoft.VisualBasic
Imports System

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''↓↓20180122↓↓
    ''↑↑20180122↑↑

    Private Sub EriaKotenSerch()
        'ユーザー指定領域と交点検索　External point extraction data erite
        '******************************************************
        Dim s, t, u, v As Double
        s = 0#
        t = 0#

        Dim a, b, d, e, c, f, j, k, l, m1, n As Double
        Dim cc, p As Integer

        Dim wk1, wk2, wk3, jj4 As Double
        Dim jj3 As Integer
        Dim kk1 As Double
        Dim temp_xx1, temp_yy1 As Double


        ' Tolerance for the determinant f below; a smaller magnitude means the edge and the line
        ' are treated as parallel.
        kk1 = 0.000001 '*************************************************************
        s = wxx1
        t = wyy1
        u = wxx1
        v = wyy2
        For cc = 1 To 4
            ' Edges in order: left vertical, right vertical, bottom horizontal, top horizontal.
            ' The range tests below assume wxx1 <= wxx2 and wyy1 <= wyy2.
            Select Case cc
                Case 1
                    s = wxx1
                    t = wyy1
                    u = wxx1
                    v = wyy2
                Case 2
                    s = wxx2
                    t = wyy1
                    u = wxx2
                    v = wyy2
                Case 3
                    s = wxx1
                    t = wyy1
                    u = wxx2
                    v = wyy1
                Case 4
                    s = wxx1
                    t = wyy2
                    u = wxx2
                    v = wyy2
            End Select

            If LineCount = 0 Then Exit Sub

            ' Edge line in the form l*x + k*y + n = 0. For the edge (0,0)-(0,10): l = -10, k = 0,
            ' n = 0.
            j = u - s
            m1 = v - t
            l = -m1
            k = j
            n = s * v - u * t

            For p = 1 To LineCount
                ' Row filter: column 8 must equal Module1.Kaisu. Mode 7 takes type 11. Mode 0
                ' takes type 2, plus type 1 when the auxiliary-line menu is checked. Mode 1 with
                ' WorkStyle 112 takes type 4 only. Otherwise mode 1 takes type 4, plus type 1 when
                ' that menu is checked.
                If WorkSentakuSyile = 7 Then
                    If Not (Val(CadData(p, 8)) = Module1.Kaisu And (Val(CadData(p, 0)) = 11)) Then GoTo pp1
                    wk1 = Val(CadData(p, 1))
                    wk2 = Val(CadData(p, 2))
                    wk3 = Val(CadData(p, 3))
                    jj4 = Val(CadData(p, 4))
                ElseIf WorkSentakuSyile = 0 Then
                    'オリジナル  若干の撤退図に対応するため
                    If Not (Val(CadData(p, 8)) = Module1.Kaisu And ((補助線表示ToolStripMenuItem.Checked() And Val(CadData(p, 0)) = 1) Or Val(CadData(p, 0)) = 2)) Then GoTo pp1
                    wk1 = Val(CadData(p, 1))
                    wk2 = Val(CadData(p, 2))
                    wk3 = Val(CadData(p, 3))
                    jj4 = Val(CadData(p, 4))
                ElseIf WorkSentakuSyile = 1 Then
                    If WorkStyle = 112 Then
                        '撤廃
                        If Not (Val(CadData(p, 8)) = Module1.Kaisu And (Val(CadData(p, 0)) = 4)) Then GoTo pp1
                        wk1 = Val(CadData(p, 1))
                        wk2 = Val(CadData(p, 2))
                        wk3 = Val(CadData(p, 3))
                        jj4 = Val(CadData(p, 4))
                    Else
                        If Not (Val(CadData(p, 8)) = Module1.Kaisu And ((補助線表示ToolStripMenuItem.Checked() And Val(CadData(p, 0)) = 1) Or Val(CadData(p, 0)) = 4)) Then GoTo pp1
                        wk1 = Val(CadData(p, 1))
                        wk2 = Val(CadData(p, 2))
                        wk3 = Val(CadData(p, 3))
                        jj4 = Val(CadData(p, 4))
                    End If
                End If


                ' The line segment in the same form: d*x + b*y + e = 0.
                a = wk3 - wk1
                c = jj4 - wk2
                d = -c
                b = a
                e = wk1 * jj4 - wk3 * wk2
                f = l * b - d * k
                ' f is the determinant of the two line equations; near zero means no single
                ' intersection.
                If Math.Abs(f) < kk1 Then
                    GoTo pp1
                End If
                ' Cramer's rule, truncated toward zero to 0.1. Take the edge above and the segment
                ' (-5,5)-(5,5): d = 0, b = 10, e = -50, f = -100, giving x = 0 and y = 5.
                temp_xx1 = Fix((k * e - b * n) / f * 10) / 10
                temp_yy1 = Fix((d * n - l * e) / f * 10) / 10
                ' The x range is tested only on horizontal edges, where s differs from u; vertical
                ' edges fix x already. The same holds for y below.
                If s <> u Then
                    If temp_xx1 < s Or u < temp_xx1 Then
                        GoTo pp1
                    End If
                End If
                If t <> v Then
                    If temp_yy1 < t Or v < temp_yy1 Then
                        GoTo pp1
                    End If
                End If
                ' The hit must lie within the segment's own x span, whichever end is smaller. A
                ' vertical segment (equal x) skips this test.
                If Val(CadData(p, 1)) < Val(CadData(p, 3)) Then
                    If Not (temp_xx1 < Val(CadData(p, 1)) Or Val(CadData(p, 3)) < temp_xx1) Then
                        GoTo pp4
                    Else
                        GoTo pp1
                    End If
                Else
                    If Val(CadData(p, 1)) > Val(CadData(p, 3)) Then
                        If temp_xx1 < Val(CadData(p, 3)) Or Val(CadData(p, 1)) < temp_xx1 Then
                            GoTo pp1
                        End If
                    End If
                End If
pp4:
                ' Same test on the y span; a horizontal segment skips it.
                If Val(CadData(p, 2)) < Val(CadData(p, 4)) Then
                    If Not (temp_yy1 < Val(CadData(p, 2)) Or Val(CadData(p, 4)) < temp_yy1) Then
                        GoTo pp3
                    Else
                        GoTo pp1
                    End If
                Else
                    If Val(CadData(p, 2)) > Val(CadData(p, 4)) Then
                        If temp_yy1 < Val(CadData(p, 4)) Or Val(CadData(p, 2)) < temp_yy1 Then
                            GoTo pp1
                        End If
                    End If
                End If

pp3:

                ' With WorkStyle 112 the row stays in CadData: it is flagged with 5 in column 7,
                ' and the first such row number is kept in WWorkLine. All 39 columns are copied
                ' either way.
                If WorkStyle = 112 Then
                    ItijiDataCount = ItijiDataCount + 1
                    CadData(p, 7) = 5
                    If WWorkLine = 0 Then
                        WWorkLine = p
                    End If
                    For jj3 = 0 To 38
                        ItijiData(ItijiDataCount, jj3) = CadData(p, jj3)
                    Next
                Else
                    '***************************
                    ItijiDataCount = ItijiDataCount + 1
                    For jj3 = 0 To 38
                        ItijiData(ItijiDataCount, jj3) = CadData(p, jj3)
                        ' Zeroing column 0 leaves a type that no filter above accepts, so a
                        ' cleared row cannot be taken again by a later edge while it stays zero.
                        CadData(p, jj3) = 0
                    Next
                End If
pp1:
            Next
            ' Runs after each edge, so the next edge scans CadData as left by this call.
            Call DataSeiri()
        Next
    End Sub

    Private Sub HeyaHyoji()
        Dim SituName(4) As Integer
        Dim SituFont As Font
        Dim i, j, DanKai As Integer
        Dim FontSize As Integer
        FontSize = 250
        ' The font shrinks as scaleFactor grows past 0.04. For example, 0.1 gives
        ' Fix(250*0.04/0.1) = 100.
        If scaleFactor > 0.04 Then FontSize = Fix(FontSize * 0.04 / scaleFactor)
        SituFont = New Font("ＭＳ ゴシック", FontSize, FontStyle.Regular)


        Dim hinkakuSolidBrush1, hinkakuSolidBrush2 As SolidBrush
        Dim hinkakuPenColor1 As Pen
        Dim rect As Rectangle
        Dim sf As New StringFormat
        Dim layoutRect As RectangleF

        hinkakuPenColor1 = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        hinkakuSolidBrush2 = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
        If LineCount > 0 And Kaku4Count > 0 Then


            For DanKai = 1 To Kaku4Count
                i = 0
                For j = 1 To LineCount
                    ' A room's lines are type-2 rows in the current Kaisu whose column 9 equals
                    ' the room number DanKai and whose column 11 is 0.
                    If Val(CadData(j, 9)) = DanKai And Val(CadData(j, 8)) = Module1.Kaisu And Val(CadData(j, 0)) = 2 And Val(CadData(j, 11)) = 0 Then
                        i = i + 1
                        ' The first line sets the box with each pair ordered low to high; lines
                        ' two to four only widen it.
                        If i = 1 Then
                            If Val(CadData(j, 1)) <= Val(CadData(j, 3)) Then
                                wxx1 = Val(CadData(j, 1))
                                wxx2 = Val(CadData(j, 3))
                            Else
                                wxx2 = Val(CadData(j, 1))
                                wxx1 = Val(CadData(j, 3))
                            End If
                            If Val(CadData(j, 2)) <= Val(CadData(j, 4)) Then
                                wyy1 = Val(CadData(j, 2))
                                wyy2 = Val(CadData(j, 4))
                            Else
                                wyy2 = Val(CadData(j, 2))
                                wyy1 = Val(CadData(j, 4))
                            End If

                        ElseIf i = 2 Or i = 3 Or i = 4 Then
                            If Val(CadData(j, 1)) <= Val(CadData(j, 3)) Then
                                If wxx1 > Val(CadData(j, 1)) Then wxx1 = Val(CadData(j, 1))
                                If wxx2 < Val(CadData(j, 3)) Then wxx2 = Val(CadData(j, 3))
                            Else
                                If wxx1 > Val(CadData(j, 3)) Then wxx1 = Val(CadData(j, 3))
                                If wxx2 < Val(CadData(j, 1)) Then wxx2 = Val(CadData(j, 1))
                            End If
                            If Val(CadData(j, 2)) <= Val(CadData(j, 4)) Then
                                If wyy1 > Val(CadData(j, 2)) Then wyy1 = Val(CadData(j, 2))
                                If wyy2 < Val(CadData(j, 4)) Then wyy2 = Val(CadData(j, 4))
                            Else
                                If wyy1 > Val(CadData(j, 4)) Then wyy1 = Val(CadData(j, 4))
                                If wyy2 < Val(CadData(j, 2)) Then wyy2 = Val(CadData(j, 2))
                            End If
                        End If
                        ' The room is drawn only once a fourth line is found. A room with fewer
                        ' lines draws nothing but still overwrites the shared box.
                        If i = 4 Then

                            ' Int floors each value. For example, wxx1 = 10.6 and wxx2 = 20.2 give
                            ' X = 10 and Width = Int(9.6) = 9.
                            rect.X = Int(Val(wxx1))
                            rect.Y = Int(Val(wyy1))
                            rect.Width = Int(Math.Abs(Val(wxx1) - Val(wxx2)))
                            rect.Height = Int(Math.Abs(Val(wyy1) - Val(wyy2)))
                            If 床入力時塗床表示ToolStripMenuItem.Checked() Then
                                hinkakuSolidBrush2.Dispose()
                                ' Column 15 of the fourth line picks the fill: 1 gives light blue,
                                ' 2 gives grey, and any other value gives the default pale tint.
                                If CadData(j, 15) = 1 Then
                                    hinkakuSolidBrush2 = New SolidBrush(ColorTranslator.FromOle(RGB(215, 215, 255)))
                                ElseIf CadData(j, 15) = 2 Then
                                    hinkakuSolidBrush2 = New SolidBrush(ColorTranslator.FromOle(RGB(235, 235, 235)))
                                Else
                                    hinkakuSolidBrush2 = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
                                End If
                                g.FillRectangle(hinkakuSolidBrush2, rect)
                            End If
                            hinkakuPenColor1.Dispose()
                            hinkakuPenColor1 = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
                            g.DrawRectangle(hinkakuPenColor1, rect)

                            Heyamei = CadData(j, 5)
                            SitumeiHyoji = Val(CadData(j, 14))
                            If 部屋名表示ToolStripMenuItem.Checked() Then
                                If SitumeiHyoji <> 1 Then
                                    ' Flipping y stops the text being drawn mirrored, so the y
                                    ' position below is negated to land in the flipped space.
                                    g.ScaleTransform(1.0F, -1.0F)

                                    hinkakuSolidBrush1 = New SolidBrush(ColorTranslator.FromOle(RGB(51, 0, 204)))
                                    'テキストの出力（描画）
                                    SituName(1) = Int((Val(wxx1) + Val(wxx2)) / 2)
                                    SituName(2) = Int((Val(wyy1) + Val(wyy2)) / 2)

                                    'テキストの長さを測る
                                    Dim stringSize As SizeF = g.MeasureString(Heyamei, SituFont, 3000, sf)
                                    ' Centres the measured text on the box centre. A 40-wide label
                                    ' at centre x 100 starts at x 80.
                                    layoutRect.X = SituName(1) - Math.Round(stringSize.Width / 2, 0)
                                    layoutRect.Y = -SituName(2) - Math.Round(stringSize.Height / 2, 0)
                                    'テキストの書き込み
                                    g.DrawString(Heyamei, SituFont, hinkakuSolidBrush1, layoutRect.X, layoutRect.Y)
                                    hinkakuSolidBrush1.Dispose()

                                    ' A second flip cancels the first, because -1 times -1 is 1,
                                    ' and so restores the transform for later drawing.
                                    g.ScaleTransform(1.0F, -1.0F)
                                End If
                            End If
                            ' Jumps to the next room so that any further matching lines in this
                            ' room are ignored.
                            GoTo PPOO
                        End If
                    End If
                Next
PPOO:
            Next
        End If
        ' These are the last instances created in the loop; earlier ones were disposed as they
        ' were replaced.
        hinkakuPenColor1.Dispose()
        hinkakuSolidBrush2.Dispose()
        SituFont.Dispose()
    End Sub

    End Class
