' Finds the corner points of building outlines on each floor and counts how many of them lack long
' lines along their sides. For each floor, every grid crossing built from the ListBox3 (Y) and
' ListBox4 (X) entries is probed at four diagonal points 300 units away. A probe counts as inside
' when it lies strictly within a rectangle drawn with CadData type 2 lines or within a triangle
' drawn with type 5 lines. Crossings with exactly one or three inside probes are stored in
' SumiKadoData and then checked against type 4 lines of at least 900 units. The results build up
' per floor in SumiKadoKasyo0 and SumiKadoKasyo1, and Kaidate decides how many floors are
' processed.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads CadData rows 1 to LineCount: column 0 is the line type, 1 to 4 are the endpoints X1,
    ''' Y1, X2, Y2, 5 is an attribute string, 8 is the floor number compared with SumiKMM, and 9 is
    ''' the group number that ties the lines of one rectangle or triangle together.
    ''' </summary>
    Private Sub SumibuKABE()
        Dim KakuNo As Integer = 0
        ' A1, B1, C1 and A2, B2, C2 are the coefficients of two lines in the form A*x + B*y + C =
        ' 0, and DD is their determinant; Gosa is the smallest determinant still treated as
        ' non-parallel.
        Dim A1, A2, B1, B2, C1, C2, DD, Gosa, DX1, DX2, DY1, DY2 As Double
        Dim x As Object
        Dim p, q, senCnt, sen, kCnt, iy, ix As Integer
        ' YokoOK and TateOK act as 0/1 flags for a horizontal and a vertical line meeting a
        ' corner; Muki holds the number (1 to 4) of the probe that is not inside at a three-probe
        ' corner.
        Dim YokoOK, TateOK, Muki As Object
        ' Collects the digit of each probe found inside, so its length is the inside-probe count
        ' for the current crossing.
        Dim bbb As String
        Dim KoutenX() As Double                 '走査線と三角形の辺の交点のX座標
        Dim KoutenY() As Double                 '走査線と三角形の辺の交点のY座標
        Dim Haba As Double
        Dim Zokusei As String = ""
        Dim XHidari, XMigi, hen As Integer

        ' Two slots are enough because the triangle test decides as soon as the scan line has
        ' crossed two edges.
        ReDim KoutenX(1) : ReDim KoutenY(1)

        Dim Q1rx1 As Double = 0                 '走査線の端点１のX座標
        Dim Q1ry1 As Double = 0                 '走査線の端点１のY座標
        Dim Q1rx2 As Double = 0                 '走査線の端点２のX座標
        Dim Q1ry2 As Double = 0                 '走査線の端点２のY座標
        Dim Q1qx1 As Double = 0                 '三角形の辺の端点１のX座標
        Dim Q1qy1 As Double = 0                 '三角形の辺の端点１のY座標
        Dim Q1rx3 As Double = 0                 '三角形の辺の端点２のX座標
        Dim Q1ry3 As Double = 0                 '三角形の辺の端点２のY座標

        ' Coordinates of the current probe point, set by the four-way loop below.
        Dim nyuism As Integer = 0
        Dim nyuisy As Integer = 0

        Gosa = 0.000001
        ' With no lines there is nothing to scan; the exit comes before the counters are cleared,
        ' so SumiKadoKasyo0 and SumiKadoKasyo1 keep their earlier values.
        If LineCount = 0 Then
            Exit Sub
        End If
        ' Indexes 1 to 3 hold the per-floor counts, since SumiKMM only takes the values 1 to 3.
        For p = 0 To 3
            SumiKadoKasyo0(p) = 0
            SumiKadoKasyo1(p) = 0
        Next

        SumiKMM = 0
        ' One full pass for each floor; SumiKMM selects the CadData rows of that floor and indexes
        ' the result counters.
        For KakuNo = 1 To 3
            SumiKMM = KakuNo
            ' Rows 0 to 101 are cleared because the count can reach 101 before the cap below
            ' clamps it.
            For p = 0 To 101
                For q = 0 To 10
                    SumiKadoData(p, q) = 0
                Next
            Next
            SumiKadoCount = 0           '０にして出隅部の個数を計算する
            ' Called once per floor, before any list box entry is read.
            ZahyoSantei1()

            For iy = 0 To ListBox3.Items.Count - 1
                ' List entries hold coordinate*10 + 500000 as text, so "512000" gives 1200 and
                ' "499950" gives -5.
                YWY = (Val(ListBox3.Items.Item(iy).ToString) - 500000) / 10
                ' Called once per row, after YWY has been set for that row and before its X
                ' entries are scanned.
                ZahyoSantei2()
                For ix = 0 To ListBox4.Items.Count - 1
                    XWX = (Val(ListBox4.Items.Item(ix).ToString) - 500000) / 10

                    bbb = ""
                    ' Probe 1 is at (-300,-300), 2 at (-300,+300), 3 at (+300,+300) and 4 at
                    ' (+300,-300), going round the crossing; digits are appended in this order, so
                    ' bbb is always sorted ascending.
                    For x = 1 To 4  'その座標の周囲四方向を調べる
                        If x = 1 Then
                            nyuism = XWX - 300 : nyuisy = YWY - 300
                        ElseIf x = 2 Then
                            nyuism = XWX - 300 : nyuisy = YWY + 300
                        ElseIf x = 3 Then
                            nyuism = XWX + 300 : nyuisy = YWY + 300
                        ElseIf x = 4 Then
                            nyuism = XWX + 300 : nyuisy = YWY - 300
                        End If

                        ' Sorted bounds of the rectangle currently tested; they are reset for each
                        ' probe.
                        Dim cux1, cux2, cuy1, cuy2 As Object
                        cux1 = 0 : cux2 = 0 : cuy1 = 0 : cuy2 = 0
                        ' Each rectangle is a group 1 to Kaku4Count of type 2 lines on this floor,
                        ' told apart by column 9.
                        For q = 1 To Kaku4Count
                            senCnt = 0
                            For sen = 1 To LineCount
                                ' Reset for each line so that an attribute read from an earlier
                                ' line does not affect this one.
                                Zokusei = ""
                                ' The attribute is copied only when Val reads it as 0 (text or
                                ' "0"); numeric attributes leave Zokusei empty and so pass the
                                ' "Bal" test below.
                                If CadData(sen, 9) = q And CadData(sen, 8) = SumiKMM And CadData(sen, 0) = 2 And Val(CadData(sen, 5)) = 0 Then
                                    Zokusei = CadData(sen, 5)
                                End If
                                If CadData(sen, 9) = q And CadData(sen, 8) = SumiKMM And CadData(sen, 0) = 2 And Zokusei <> "Bal" Then

                                    ' The rectangle comes from the first two matching lines only:
                                    ' the first supplies X1, Y1 and Y2, the second its X2, and
                                    ' further lines of the group are ignored.
                                    If senCnt = 0 Then
                                        wxx1 = CadData(sen, 1) : wyy1 = CadData(sen, 2) : wyy2 = CadData(sen, 4) : senCnt = 1
                                    ElseIf senCnt = 1 Then
                                        senCnt = 2 : wxx2 = CadData(sen, 3)
                                        Exit For
                                    End If
                                End If

                            Next
                            ' A group with fewer than two matching lines on this floor gives no
                            ' rectangle and is skipped.
                            If senCnt = 2 Then
                                ' The bounds are sorted so that the containment test works
                                ' whichever way the lines were drawn.
                                If wxx1 < wxx2 Then cux1 = wxx1 : cux2 = wxx2 Else cux2 = wxx1 : cux1 = wxx2
                                If wyy1 < wyy2 Then cuy1 = wyy1 : cuy2 = wyy2 Else cuy2 = wyy1 : cuy1 = wyy2
                                ' The inequalities are strict, so a probe on the border counts as
                                ' outside. Example: rectangle 0..3000 by 0..2000 and crossing
                                ' (3000,2000): only probe 1 at (2700,1700) is inside, giving bbb =
                                ' "1".
                                If cux1 < nyuism And nyuism < cux2 And cuy1 < nyuisy And nyuisy < cuy2 Then
                                    bbb = bbb + Trim(Str(x))
                                    ' One hit decides this probe; fin skips the remaining
                                    ' rectangles and all triangles.
                                    GoTo fin
                                End If
                            End If
                        Next
                        '線　 線の交点を求める方法
                        If Kaku3Count > 0 Then
                            ' XHidari and XMigi are the left and right X of the visible width,
                            ' shifted by GentenX. They only give two distinct points on the
                            ' horizontal line y = nyuisy, because the crossing is found on the
                            ' infinite line and checked only against the triangle edge. If Haba is
                            ' 0 both points coincide, DD is 0 for every edge and no triangle is
                            ' hit.
                            Haba = Int(main_bord.Width / scaleFactor)
                            XHidari = Int(-Haba / 2 - Haba * GentenX)
                            XMigi = Int(Haba / 2 - Haba * GentenX)
                            ' Each triangle is a group 1 to Kaku3Count of type 5 lines on this
                            ' floor, and the start points of its first three lines are the
                            ' vertices.
                            For q = 1 To Kaku3Count
                                senCnt = 0
                                For sen = 1 To LineCount

                                    If CadData(sen, 9) = q And CadData(sen, 8) = SumiKMM And CadData(sen, 0) = 5 Then
                                        senCnt = senCnt + 1
                                        If senCnt = 1 Then
                                            ' The copy in slot 3 closes the loop, so edge hen
                                            ' always runs from vertex hen to vertex hen+1 for hen
                                            ' = 0 to 2.
                                            aaaX(0) = CadData(sen, 1) : aaaY(0) = CadData(sen, 2)         '三角形の交点１
                                            aaaX(3) = CadData(sen, 1) : aaaY(3) = CadData(sen, 2)         '三角形ループ用
                                        ElseIf senCnt = 2 Then
                                            aaaX(1) = CadData(sen, 1) : aaaY(1) = CadData(sen, 2)         '三角形の交点２
                                        Else
                                            ' The crossing test starts once the third vertex is
                                            ' known and is repeated, with the same vertices, for
                                            ' any later line of the same group.
                                            If senCnt = 3 Then
                                                aaaX(2) = CadData(sen, 1) : aaaY(2) = CadData(sen, 2)     '三角形の交点３
                                            End If
                                            '以下は２直線の交点
                                            '線１
                                            Q1rx1 = XHidari : Q1ry1 = nyuisy
                                            Q1rx2 = XMigi : Q1ry2 = nyuisy
                                            ' A = -dy, B = dx and C = x1*y2 - x2*y1 put both
                                            ' endpoints on A*x + B*y + C = 0; for the horizontal
                                            ' scan line this gives A1 = 0 and C1 = -DX1*nyuisy.
                                            DX1 = Q1rx2 - Q1rx1
                                            DY1 = Q1ry2 - Q1ry1
                                            A1 = -DY1
                                            B1 = DX1
                                            C1 = Q1rx1 * Q1ry2 - Q1rx2 * Q1ry1
                                            kCnt = 0
                                            For hen = 0 To 2
                                                '線２
                                                Q1qx1 = aaaX(hen) : Q1qy1 = aaaY(hen) : Q1rx3 = aaaX(hen + 1) : Q1ry3 = aaaY(hen + 1)
                                                DX2 = Q1rx3 - Q1qx1
                                                DY2 = Q1ry3 - Q1qy1
                                                A2 = -DY2
                                                B2 = DX2
                                                ' The same form for the triangle edge from vertex
                                                ' hen to vertex hen+1.
                                                C2 = Q1qx1 * Q1ry3 - Q1rx3 * Q1qy1

                                                ' By Cramer's rule, x = (B1*C2 - B2*C1)/DD and y =
                                                ' (A2*C1 - A1*C2)/DD below.
                                                DD = A1 * B2 - A2 * B1

                                                ' A near-zero determinant means the edge is parallel
                                                ' to the scan line (for example a horizontal edge),
                                                ' and it has no single crossing.
                                                If Math.Abs(DD) < Gosa Then GoTo JUMP

                                                ' The crossing is truncated toward zero to one
                                                ' decimal, so 700.37 becomes 700.3 and -12.58
                                                ' becomes -12.5; the range tests below use these
                                                ' truncated values.
                                                aaaX(4) = Fix((B1 * C2 - B2 * C1) / DD * 10) / 10
                                                aaaY(4) = Fix((A2 * C1 - A1 * C2) / DD * 10) / 10

                                                ' 交点が線上にあるのか？
                                                If aaaX(hen) = aaaX(hen + 1) Then
                                                    If aaaY(hen) <= aaaY(hen + 1) And aaaY(hen) <= aaaY(4) And aaaY(4) <= aaaY(hen + 1) Then
                                                        GoTo JUMP1
                                                    ElseIf aaaY(hen) > aaaY(hen + 1) And aaaY(hen) > aaaY(4) And aaaY(4) > aaaY(hen + 1) Then
                                                        GoTo JUMP1
                                                    Else
                                                    End If
                                                Else
                                                    ' For any other edge the crossing must lie within
                                                    ' both the X range and the Y range of the edge,
                                                    ' tested for each ordering of the ends.
                                                    If aaaX(hen) <= aaaX(hen + 1) And aaaX(hen) <= aaaX(4) And aaaX(4) <= aaaX(hen + 1) Then
                                                        If aaaY(hen) <= aaaY(hen + 1) And aaaY(hen) <= aaaY(4) And aaaY(4) <= aaaY(hen + 1) Then
                                                            GoTo JUMP1
                                                        ElseIf aaaY(hen) > aaaY(hen + 1) And aaaY(hen) > aaaY(4) And aaaY(4) > aaaY(hen + 1) Then
                                                            GoTo JUMP1
                                                        Else
                                                        End If
                                                    ElseIf aaaX(hen) > aaaX(hen + 1) And aaaX(hen) > aaaX(4) And aaaX(4) > aaaX(hen + 1) Then
                                                        If aaaY(hen) <= aaaY(hen + 1) And aaaY(hen) <= aaaY(4) And aaaY(4) <= aaaY(hen + 1) Then
                                                            GoTo JUMP1
                                                        ElseIf aaaY(hen) > aaaY(hen + 1) And aaaY(hen) > aaaY(4) And aaaY(4) > aaaY(hen + 1) Then
                                                            GoTo JUMP1
                                                        Else
                                                        End If
                                                    Else
                                                    End If
                                                End If
                                                ' The crossing lies off the edge, so it moves on to
                                                ' the next edge.
                                                GoTo JUMP
JUMP1:
                                                ' kCnt restarts at 0 for each line processed, so
                                                ' only crossings found for the same vertex set are
                                                ' paired.
                                                KoutenX(kCnt) = aaaX(4) : KoutenY(kCnt) = aaaY(4)
                                                kCnt = kCnt + 1
                                                ' With two crossings, the probe is inside when its X
                                                ' lies strictly between them. Example: triangle
                                                ' (0,0),(1000,0),(0,1000) and probe (300,300): the
                                                ' crossings are at X 700 and 0, and 700 > 300 > 0,
                                                ' so the probe is inside. When the scan line passes
                                                ' exactly through a vertex, both crossings can have
                                                ' the same X and the probe is treated as outside.
                                                If kCnt = 2 Then

                                                    If (KoutenX(0) <= KoutenX(1) And KoutenX(0) < nyuism And nyuism < KoutenX(1)) Then
                                                        bbb = bbb + Trim(Str(x))
                                                        GoTo fin

                                                    ElseIf KoutenX(0) > KoutenX(1) And KoutenX(0) > nyuism And nyuism > KoutenX(1) Then
                                                        bbb = bbb + Trim(Str(x))
                                                        GoTo fin

                                                    Else
                                                    End If
                                                    ' Two crossings with the probe outside them rule out
                                                    ' this triangle; JUMP3 leaves the edge and line
                                                    ' loops and goes on to the next group.
                                                    GoTo JUMP3
                                                Else
                                                End If
JUMP:
                                            Next hen
                                        End If
                                    End If
                                Next sen
JUMP3:
                                '線　 線の交点を求める方法.......ここまで
                            Next q
                        Else
                        End If
' Every jump to fin ends the work on the current probe and continues with the next one.
fin: Next x
                    ' The cap is checked before the current crossing is recorded, so the count can
                    ' first reach 101; it is then cut back to 100, which drops row 101, and KEISAN
                    ' leaves both grid loops without scanning the rest of this floor.
                    If SumiKadoCount > 100 Then

                        SumiKadoCount = 100
                        MessageBox.Show("建物の出隅・入り隅部が、１００箇所を超えました。" & vbCr & vbCr & _
                                        "自動認識した１００箇所で、計算します。", _
                                            "許容値オーバー", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        GoTo KEISAN
                    End If
                    ' One inside probe marks an outer corner and three mark an inner corner; 0
                    ' (outside), 2 (along a straight side) and 4 (interior) are not recorded.
                    If Len(bbb) = 1 Or Len(bbb) = 3 Then
                        SumiKadoCount = SumiKadoCount + 1
                        ' Row layout: column 0 is X, column 1 is Y, column 2 is the inside-probe
                        ' count, and columns 3 onward hold the probe digits in ascending order.
                        SumiKadoData(SumiKadoCount, 0) = XWX : SumiKadoData(SumiKadoCount, 1) = YWY : SumiKadoData(SumiKadoCount, 2) = Len(bbb)
                        For p = 1 To Len(bbb)
                            SumiKadoData(SumiKadoCount, p + 2) = Mid(bbb, p, 1)
                        Next
                    End If
                Next
            Next
KEISAN:
            If SumiKadoCount > 0 Then

                For p = 1 To SumiKadoCount
                    ' YokoOK is set by a mostly horizontal line that ends at the corner, and
                    ' TateOK by a mostly vertical one.
                    YokoOK = 0 : TateOK = 0
                    ' For an outer corner a qualifying line may leave the corner in either
                    ' direction.
                    If SumiKadoData(p, 2) = 1 Then
                        For sen = 1 To LineCount
                            If CadData(sen, 8) = SumiKMM And CadData(sen, 0) = 4 Then
                                ' An exactly horizontal line at the corner's Y qualifies when one
                                ' end's X equals the corner X and |dx| >= 900. Otherwise a line
                                ' with an end Y equal to the corner Y qualifies when an end X
                                ' equals the corner X, |dx| > |dy| and its length is at least 900.
                                ' Example: line (1200,0)-(3000,0) and corner (1200,0) give |dx| =
                                ' 1800, so YokoOK = 1.
                                If CadData(sen, 2) = CadData(sen, 4) And SumiKadoData(p, 1) = CadData(sen, 2) Then
                                    If YokoOK = 0 And (SumiKadoData(p, 0) = CadData(sen, 1) Or SumiKadoData(p, 0) = CadData(sen, 3)) And _
                                         Math.Abs(CadData(sen, 1) - CadData(sen, 3)) >= 900 Then YokoOK = 1
                                ElseIf SumiKadoData(p, 1) = CadData(sen, 2) Or SumiKadoData(p, 1) = CadData(sen, 4) Then
                                    If YokoOK = 0 And (SumiKadoData(p, 0) = CadData(sen, 1) Or SumiKadoData(p, 0) = CadData(sen, 3)) And _
                                         (Math.Abs(CadData(sen, 1) - CadData(sen, 3)) > Math.Abs(CadData(sen, 2) - CadData(sen, 4))) And _
                                         (Math.Sqrt((CadData(sen, 1) - CadData(sen, 3)) ^ 2 + (CadData(sen, 2) - CadData(sen, 4)) ^ 2) >= 900) Then YokoOK = 1
                                End If
                                ' The vertical check mirrors the horizontal one with X and Y
                                ' swapped: |dy| >= 900 for an exactly vertical line, or |dy| >
                                ' |dx| and a length of at least 900 for a sloped one.
                                If CadData(sen, 1) = CadData(sen, 3) And SumiKadoData(p, 0) = CadData(sen, 1) Then
                                    If TateOK = 0 And (SumiKadoData(p, 1) = CadData(sen, 2) Or SumiKadoData(p, 1) = CadData(sen, 4)) And _
                                         Math.Abs(CadData(sen, 2) - CadData(sen, 4)) >= 900 Then TateOK = 1
                                ElseIf SumiKadoData(p, 0) = CadData(sen, 1) Or SumiKadoData(p, 0) = CadData(sen, 3) Then
                                    If TateOK = 0 And (SumiKadoData(p, 1) = CadData(sen, 2) Or SumiKadoData(p, 1) = CadData(sen, 4)) And _
                                          (Math.Abs(CadData(sen, 1) - CadData(sen, 3)) < Math.Abs(CadData(sen, 2) - CadData(sen, 4))) And _
                                          (Math.Sqrt((CadData(sen, 1) - CadData(sen, 3)) ^ 2 + (CadData(sen, 2) - CadData(sen, 4)) ^ 2) >= 900) Then TateOK = 1
                                End If
                                ' Once both directions are found, no further lines need to be
                                ' scanned.
                                If YokoOK = 1 And TateOK = 1 Then Exit For
                            End If
                        Next
                    ElseIf SumiKadoData(p, 2) = 3 Then
                        ' Because the digits are sorted, the first break in the sequence 1 to 4 is
                        ' the missing probe: "234" gives 1, "134" gives 2, "124" gives 3, and
                        ' "123" leaves the default 4.
                        Muki = 4
                        For q = 3 To 5
                            If q = 3 And SumiKadoData(p, q) = 2 Then
                                Muki = 1 : Exit For
                            ElseIf q = 4 And SumiKadoData(p, q) = 3 Then
                                Muki = 2 : Exit For
                            ElseIf q = 5 And SumiKadoData(p, q) = 4 Then
                                Muki = 3 : Exit For
                            Else
                            End If
                        Next
                        ' Missing probe 1 at (-,-): qualifying lines must run from the corner
                        ' toward smaller X and smaller Y, so the corner is the larger end of each
                        ' line.
                        If Muki = 1 Then
                            For sen = 1 To LineCount
                                If CadData(sen, 8) = SumiKMM And CadData(sen, 0) = 4 Then
                                    If CadData(sen, 2) = CadData(sen, 4) And SumiKadoData(p, 1) = CadData(sen, 2) Then
                                        If YokoOK = 0 And ((SumiKadoData(p, 0) = CadData(sen, 1) And SumiKadoData(p, 0) > CadData(sen, 3)) Or (SumiKadoData(p, 0) = CadData(sen, 3) And SumiKadoData(p, 0) > CadData(sen, 1))) And _
                                             Math.Abs(CadData(sen, 1) - CadData(sen, 3)) >= 900 Then YokoOK = 1
                                    ElseIf SumiKadoData(p, 1) = CadData(sen, 2) Or SumiKadoData(p, 1) = CadData(sen, 4) Then
                                        If YokoOK = 0 And ((SumiKadoData(p, 0) = CadData(sen, 1) And SumiKadoData(p, 0) > CadData(sen, 3)) Or (SumiKadoData(p, 0) = CadData(sen, 3) And SumiKadoData(p, 0) > CadData(sen, 1))) And _
                                             (Math.Abs(CadData(sen, 1) - CadData(sen, 3)) > Math.Abs(CadData(sen, 2) - CadData(sen, 4))) And _
                                             (Math.Sqrt((CadData(sen, 1) - CadData(sen, 3)) ^ 2 + (CadData(sen, 2) - CadData(sen, 4)) ^ 2) >= 900) Then YokoOK = 1
                                    End If
                                    If CadData(sen, 1) = CadData(sen, 3) And SumiKadoData(p, 0) = CadData(sen, 1) Then
                                        If TateOK = 0 And ((SumiKadoData(p, 1) = CadData(sen, 2) And SumiKadoData(p, 1) > CadData(sen, 4)) Or (SumiKadoData(p, 1) = CadData(sen, 4) And SumiKadoData(p, 1) > CadData(sen, 2))) And _
                                             Math.Abs(CadData(sen, 2) - CadData(sen, 4)) >= 900 Then TateOK = 1
                                    ElseIf SumiKadoData(p, 0) = CadData(sen, 1) Or SumiKadoData(p, 0) = CadData(sen, 3) Then
                                        If TateOK = 0 And ((SumiKadoData(p, 1) = CadData(sen, 2) And SumiKadoData(p, 1) > CadData(sen, 4)) Or (SumiKadoData(p, 1) = CadData(sen, 4) And SumiKadoData(p, 1) > CadData(sen, 2))) And _
                                             (Math.Abs(CadData(sen, 1) - CadData(sen, 3)) < Math.Abs(CadData(sen, 2) - CadData(sen, 4))) And _
                                             (Math.Sqrt((CadData(sen, 1) - CadData(sen, 3)) ^ 2 + (CadData(sen, 2) - CadData(sen, 4)) ^ 2) >= 900) Then TateOK = 1
                                    End If
                                    If YokoOK = 1 And TateOK = 1 Then Exit For
                                End If
                            Next
                        ElseIf Muki = 2 Then
                            ' Missing probe 2 at (-,+): the horizontal line must run toward
                            ' smaller X and the vertical line toward larger Y.
                            For sen = 1 To LineCount
                                If CadData(sen, 8) = SumiKMM And CadData(sen, 0) = 4 Then
                                    If CadData(sen, 2) = CadData(sen, 4) And SumiKadoData(p, 1) = CadData(sen, 2) Then
                                        If YokoOK = 0 And ((SumiKadoData(p, 0) = CadData(sen, 1) And SumiKadoData(p, 0) > CadData(sen, 3)) Or (SumiKadoData(p, 0) = CadData(sen, 3) And SumiKadoData(p, 0) > CadData(sen, 1))) And _
                                             Math.Abs(CadData(sen, 1) - CadData(sen, 3)) >= 900 Then YokoOK = 1
                                    ElseIf SumiKadoData(p, 1) = CadData(sen, 2) Or SumiKadoData(p, 1) = CadData(sen, 4) Then
                                        If YokoOK = 0 And ((SumiKadoData(p, 0) = CadData(sen, 1) And SumiKadoData(p, 0) > CadData(sen, 3)) Or (SumiKadoData(p, 0) = CadData(sen, 3) And SumiKadoData(p, 0) > CadData(sen, 1))) And _
                                             (Math.Abs(CadData(sen, 1) - CadData(sen, 3)) > Math.Abs(CadData(sen, 2) - CadData(sen, 4))) And _
                                             (Math.Sqrt((CadData(sen, 1) - CadData(sen, 3)) ^ 2 + (CadData(sen, 2) - CadData(sen, 4)) ^ 2) >= 900) Then YokoOK = 1
                                    End If
                                    If CadData(sen, 1) = CadData(sen, 3) And SumiKadoData(p, 0) = CadData(sen, 1) Then
                                        If TateOK = 0 And ((SumiKadoData(p, 1) = CadData(sen, 2) And SumiKadoData(p, 1) < CadData(sen, 4)) Or (SumiKadoData(p, 1) = CadData(sen, 4) And SumiKadoData(p, 1) < CadData(sen, 2))) And _
                                             Math.Abs(CadData(sen, 2) - CadData(sen, 4)) >= 900 Then TateOK = 1
                                    ElseIf SumiKadoData(p, 0) = CadData(sen, 1) Or SumiKadoData(p, 0) = CadData(sen, 3) Then
                                        If TateOK = 0 And ((SumiKadoData(p, 1) = CadData(sen, 2) And SumiKadoData(p, 1) < CadData(sen, 4)) Or (SumiKadoData(p, 1) = CadData(sen, 4) And SumiKadoData(p, 1) < CadData(sen, 2))) And _
                                             (Math.Abs(CadData(sen, 1) - CadData(sen, 3)) < Math.Abs(CadData(sen, 2) - CadData(sen, 4))) And _
                                             (Math.Sqrt((CadData(sen, 1) - CadData(sen, 3)) ^ 2 + (CadData(sen, 2) - CadData(sen, 4)) ^ 2) >= 900) Then TateOK = 1
                                    End If
                                    If YokoOK = 1 And TateOK = 1 Then Exit For
                                End If
                            Next
                        ElseIf Muki = 3 Then
                            ' Missing probe 3 at (+,+): lines must run toward larger X and larger
                            ' Y, so the corner is the smaller end of each line.
                            For sen = 1 To LineCount
                                If CadData(sen, 8) = SumiKMM And CadData(sen, 0) = 4 Then
                                    If CadData(sen, 2) = CadData(sen, 4) And SumiKadoData(p, 1) = CadData(sen, 2) Then
                                        If YokoOK = 0 And ((SumiKadoData(p, 0) = CadData(sen, 1) And SumiKadoData(p, 0) < CadData(sen, 3)) Or (SumiKadoData(p, 0) = CadData(sen, 3) And SumiKadoData(p, 0) < CadData(sen, 1))) And _
                                             Math.Abs(CadData(sen, 1) - CadData(sen, 3)) >= 900 Then YokoOK = 1
                                    ElseIf SumiKadoData(p, 1) = CadData(sen, 2) Or SumiKadoData(p, 1) = CadData(sen, 4) Then
                                        If YokoOK = 0 And ((SumiKadoData(p, 0) = CadData(sen, 1) And SumiKadoData(p, 0) < CadData(sen, 3)) Or (SumiKadoData(p, 0) = CadData(sen, 3) And SumiKadoData(p, 0) < CadData(sen, 1))) And _
                                             (Math.Abs(CadData(sen, 1) - CadData(sen, 3)) > Math.Abs(CadData(sen, 2) - CadData(sen, 4))) And _
                                             (Math.Sqrt((CadData(sen, 1) - CadData(sen, 3)) ^ 2 + (CadData(sen, 2) - CadData(sen, 4)) ^ 2) >= 900) Then YokoOK = 1
                                    End If
                                    If CadData(sen, 1) = CadData(sen, 3) And SumiKadoData(p, 0) = CadData(sen, 1) Then
                                        If TateOK = 0 And ((SumiKadoData(p, 1) = CadData(sen, 2) And SumiKadoData(p, 1) < CadData(sen, 4)) Or (SumiKadoData(p, 1) = CadData(sen, 4) And SumiKadoData(p, 1) < CadData(sen, 2))) And _
                                             Math.Abs(CadData(sen, 2) - CadData(sen, 4)) >= 900 Then TateOK = 1
                                    ElseIf SumiKadoData(p, 0) = CadData(sen, 1) Or SumiKadoData(p, 0) = CadData(sen, 3) Then
                                        If TateOK = 0 And ((SumiKadoData(p, 1) = CadData(sen, 2) And SumiKadoData(p, 1) < CadData(sen, 4)) Or (SumiKadoData(p, 1) = CadData(sen, 4) And SumiKadoData(p, 1) < CadData(sen, 2))) And _
                                             (Math.Abs(CadData(sen, 1) - CadData(sen, 3)) < Math.Abs(CadData(sen, 2) - CadData(sen, 4))) And _
                                             (Math.Sqrt((CadData(sen, 1) - CadData(sen, 3)) ^ 2 + (CadData(sen, 2) - CadData(sen, 4)) ^ 2) >= 900) Then TateOK = 1
                                    End If
                                    If YokoOK = 1 And TateOK = 1 Then Exit For
                                End If
                            Next
                        ElseIf Muki = 4 Then
                            ' Missing probe 4 at (+,-): the horizontal line must run toward larger
                            ' X and the vertical line toward smaller Y.
                            For sen = 1 To LineCount
                                If CadData(sen, 8) = SumiKMM And CadData(sen, 0) = 4 Then
                                    If CadData(sen, 2) = CadData(sen, 4) And SumiKadoData(p, 1) = CadData(sen, 2) Then
                                        If YokoOK = 0 And ((SumiKadoData(p, 0) = CadData(sen, 1) And SumiKadoData(p, 0) < CadData(sen, 3)) Or (SumiKadoData(p, 0) = CadData(sen, 3) And SumiKadoData(p, 0) < CadData(sen, 1))) And _
                                             Math.Abs(CadData(sen, 1) - CadData(sen, 3)) >= 900 Then YokoOK = 1
                                    ElseIf SumiKadoData(p, 1) = CadData(sen, 2) Or SumiKadoData(p, 1) = CadData(sen, 4) Then
                                        If YokoOK = 0 And ((SumiKadoData(p, 0) = CadData(sen, 1) And SumiKadoData(p, 0) < CadData(sen, 3)) Or (SumiKadoData(p, 0) = CadData(sen, 3) And SumiKadoData(p, 0) < CadData(sen, 1))) And _
                                             (Math.Abs(CadData(sen, 1) - CadData(sen, 3)) > Math.Abs(CadData(sen, 2) - CadData(sen, 4))) And _
                                             (Math.Sqrt((CadData(sen, 1) - CadData(sen, 3)) ^ 2 + (CadData(sen, 2) - CadData(sen, 4)) ^ 2) >= 900) Then YokoOK = 1
                                    End If
                                    If CadData(sen, 1) = CadData(sen, 3) And SumiKadoData(p, 0) = CadData(sen, 1) Then
                                        If TateOK = 0 And ((SumiKadoData(p, 1) = CadData(sen, 2) And SumiKadoData(p, 1) > CadData(sen, 4)) Or (SumiKadoData(p, 1) = CadData(sen, 4) And SumiKadoData(p, 1) > CadData(sen, 2))) And _
                                             Math.Abs(CadData(sen, 2) - CadData(sen, 4)) >= 900 Then TateOK = 1
                                    ElseIf SumiKadoData(p, 0) = CadData(sen, 1) Or SumiKadoData(p, 0) = CadData(sen, 3) Then
                                        If TateOK = 0 And ((SumiKadoData(p, 1) = CadData(sen, 2) And SumiKadoData(p, 1) > CadData(sen, 4)) Or (SumiKadoData(p, 1) = CadData(sen, 4) And SumiKadoData(p, 1) > CadData(sen, 2))) And _
                                             (Math.Abs(CadData(sen, 1) - CadData(sen, 3)) < Math.Abs(CadData(sen, 2) - CadData(sen, 4))) And _
                                             (Math.Sqrt((CadData(sen, 1) - CadData(sen, 3)) ^ 2 + (CadData(sen, 2) - CadData(sen, 4)) ^ 2) >= 900) Then TateOK = 1
                                    End If
                                    If YokoOK = 1 And TateOK = 1 Then Exit For
                                End If
                            Next
                        End If
                    Else
                    End If
                    ' A corner with both directions found is not counted; one with neither adds to
                    ' SumiKadoKasyo0 and one with only one adds to SumiKadoKasyo1, each under the
                    ' current floor.
                    If YokoOK = 1 And TateOK = 1 Then
                    ElseIf YokoOK = 0 And TateOK = 0 Then
                        SumiKadoKasyo0(SumiKMM) = SumiKadoKasyo0(SumiKMM) + 1
                    ElseIf YokoOK = 1 Or TateOK = 1 Then
                        SumiKadoKasyo1(SumiKMM) = SumiKadoKasyo1(SumiKMM) + 1
                    End If
                Next
            End If
            ' Kaidate 0 stops after floor 1 and Kaidate 1 after floor 2; other values run all
            ' three floors, and SumiKMM keeps the number of the last floor processed.
            If Kaidate = 0 Then Exit Sub
            If Kaidate = 1 And SumiKMM = 2 Then Exit Sub
        Next
    End Sub
End Class
