' Finds how far CAD segments reach along one selected grid line, in three categories, and draws
' those reaches as bands on gSub, then writes the line's title and the labels of the lines
' crossing it. WidthSanteiMain fills the class-level arrays XWidth1–3 (in Y mode) or YWidth1–3 (in
' X mode) in stages. A tolerance pass collects segment endpoints that sit on the line, an
' intersection pass adds points where segments cross it, and a cleanup pass turns bounds that were
' never touched into 0. The drawing stages prefer type-7 CadData records lying on the line and use
' the computed ranges only when no such record exists. Kaidate decides which of the category 2 and
' 3 bands appear, and the menu checks plus XJikumei/YJikumei decide how the text is built. LLL and
' MMM are class fields reused as scratch flags and are reset here before each use.
Imports MineLix.Module1
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Drawing2D

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "X,Y軸寸法読込*****************************************************"
    ''' <summary>
    ''' Reads SinData rows 1..SinCount, CadData rows 1..LineCount, SakuzuGosa, XTori/YTori and
    ''' Kaidate, and draws on gSub, which must already exist. JikuHyoji picks the mode. A value of 1
    ''' uses the first SinData row of type 2 whose column 9 equals YTori and measures extents along
    ''' X. A value of 2 uses the first type-1 row equal to XTori and measures along Y. Any other
    ''' value collects nothing, draws no bands and writes an empty title.
    ''' </summary>
    Private Sub WidthSanteiMain()
        'X,Y寸法線の認識
        Dim SP1 As Rectangle
        Dim A, B, C, D, E, F, Det, DetMin, KX, KY As Double
        Dim myFont As Font
        Dim p As Integer
        Dim Length, ss As Integer
        Dim myPen As Pen
        Dim myBrush As SolidBrush
        Dim mySize As Integer
        Dim myString As String
        Dim myRotate As Single
        Dim myScale As Single
        Dim myFormat As StringFormat
        Dim myTextSize As SizeF
        Dim JX, JY As Object
        Dim tStr, Juten2str As String
        Dim Juten2 As Integer

        Dim x1sen12, y1sen12, x1sen34, y1sen34 As Double 'SINDATAの２点
        Dim JP1X1, JP1Y1, JP1X2, JP1Y2 As Double '寸法線の始終点
        Dim SKX, SKY As Double

        tStr = ""
        Juten2str = ""
        ' LLL, MMM and Juten2 mark the first hit in categories 1, 2 and 3 respectively. The first
        ' hit sets both the min and the max to that value, and later hits only widen the range.
        LLL = 0
        MMM = 0
        Juten2 = 0

        '各寸法の文字を入れる為の初期値を設定します。
        XWidth1(0) = 100000
        ' The min starts at 100000 and the max at -100000, so any real coordinate inside that span
        ' replaces them. Bounds still holding these values after both passes are reset to 0
        ' further down, so a real bound of exactly ±100000 cannot be told apart from "no hit".
        XWidth1(1) = -100000
        XWidth2(0) = 100000
        XWidth2(1) = -100000
        XWidth3(0) = 100000
        XWidth3(1) = -100000
        '***Y軸
        YWidth1(0) = 100000
        YWidth1(1) = -100000
        YWidth2(0) = 100000
        YWidth2(1) = -100000
        YWidth3(0) = 100000
        YWidth3(1) = -100000

        ' Tolerance pass: index 0 holds the lower bound and index 1 the upper bound of each
        ' category's extent.
        For r = 1 To SinCount

            '指定軸選択（Ｙ軸）
            If JikuHyoji = 1 And SinData(r, 0) = 2 And SinData(r, 9) = YTori Then
                ' Column 18 of the selected row is kept for the title drawn when the any-name menu
                ' option is checked.
                tStr = SinData(r, 18)

                For P = 1 To LineCount
                    ' Val gives 0 for text that does not start with a number, so column 5 is
                    ' copied only in that case. A segment is skipped when that text is exactly
                    ' "Bal"; a numeric column 5 never excludes a segment.
                    Juten2str = ""
                    If (CadData(P, 0) = 2 Or CadData(P, 0) = 5) And Val(CadData(P, 5)) = 0 Then
                        Juten2str = CadData(P, 5)
                    End If

                    ' Only CadData types 2 and 5 are measured. Column 8 chooses the category (1, 2
                    ' or 3), and with it the width array and first-hit flag; other column-8 values
                    ' are ignored.
                    If (CadData(P, 0) = 2 Or CadData(P, 0) = 5) And Juten2str <> "Bal" Then
                        If CadData(P, 8) = 1 Then
                            ' Columns 1–2 are a segment's start point and 3–4 its end point. In Y
                            ' mode an endpoint counts when its Y lies within SakuzuGosa of the
                            ' line's Y (SinData column 2), inclusive. For example, line Y 5000
                            ' with SakuzuGosa 1 accepts 4999 to 5001, and the endpoint's X then
                            ' widens XWidth1.
                            If CadData(P, 2) >= SinData(r, 2) - SakuzuGosa And CadData(P, 2) <= SinData(r, 2) + SakuzuGosa Then
                                If LLL = 0 Then
                                    XWidth1(0) = CadData(P, 1)
                                    XWidth1(1) = CadData(P, 1)
                                    LLL = 1
                                Else
                                    If XWidth1(0) > CadData(P, 1) Then
                                        XWidth1(0) = CadData(P, 1)
                                    End If
                                    If XWidth1(1) < CadData(P, 1) Then
                                        XWidth1(1) = CadData(P, 1)
                                    End If
                                End If
                            End If
                            ' The end point is tested on its own, so a segment lying along the
                            ' line can add both of its X values.
                            If CadData(P, 4) >= SinData(r, 2) - SakuzuGosa And CadData(P, 4) <= SinData(r, 2) + SakuzuGosa Then
                                If LLL = 0 Then
                                    XWidth1(0) = CadData(P, 3)
                                    XWidth1(1) = CadData(P, 3)
                                    LLL = 1
                                Else
                                    If XWidth1(0) > CadData(P, 3) Then
                                        XWidth1(0) = CadData(P, 3)
                                    End If
                                    If XWidth1(1) < CadData(P, 3) Then
                                        XWidth1(1) = CadData(P, 3)
                                    End If
                                End If
                            End If

                        ElseIf CadData(P, 8) = 2 Then
                            ' Same endpoint test for category 2, tracked by MMM and XWidth2.
                            If CadData(P, 2) >= SinData(r, 2) - SakuzuGosa And CadData(P, 2) <= SinData(r, 2) + SakuzuGosa Then
                                If MMM = 0 Then
                                    XWidth2(0) = CadData(P, 1)
                                    XWidth2(1) = CadData(P, 1)
                                    MMM = 1
                                Else
                                    If XWidth2(0) > CadData(P, 1) Then
                                        XWidth2(0) = CadData(P, 1)
                                    End If
                                    If XWidth2(1) < CadData(P, 1) Then
                                        XWidth2(1) = CadData(P, 1)
                                    End If
                                End If
                            End If
                            If CadData(P, 4) >= SinData(r, 2) - SakuzuGosa And CadData(P, 4) <= SinData(r, 2) + SakuzuGosa Then
                                If MMM = 0 Then
                                    XWidth2(0) = CadData(P, 3)
                                    XWidth2(1) = CadData(P, 3)
                                    MMM = 1
                                Else
                                    If XWidth2(0) > CadData(P, 3) Then
                                        XWidth2(0) = CadData(P, 3)
                                    End If
                                    If XWidth2(1) < CadData(P, 3) Then
                                        XWidth2(1) = CadData(P, 3)
                                    End If
                                End If
                            End If

                        ElseIf CadData(P, 8) = 3 Then
                            ' Category 3 uses Juten2 as its first-hit flag and fills XWidth3.
                            If CadData(P, 2) >= SinData(r, 2) - SakuzuGosa And CadData(P, 2) <= SinData(r, 2) + SakuzuGosa Then
                                If Juten2 = 0 Then
                                    XWidth3(0) = CadData(P, 1)
                                    XWidth3(1) = CadData(P, 1)
                                    Juten2 = 1
                                Else
                                    If XWidth3(0) > CadData(P, 1) Then
                                        XWidth3(0) = CadData(P, 1)
                                    End If
                                    If XWidth3(1) < CadData(P, 1) Then
                                        XWidth3(1) = CadData(P, 1)
                                    End If
                                End If
                            End If
                            If CadData(P, 4) >= SinData(r, 2) - SakuzuGosa And CadData(P, 4) <= SinData(r, 2) + SakuzuGosa Then
                                If Juten2 = 0 Then
                                    XWidth3(0) = CadData(P, 3)
                                    XWidth3(1) = CadData(P, 3)
                                    Juten2 = 1
                                Else
                                    If XWidth3(0) > CadData(P, 3) Then
                                        XWidth3(0) = CadData(P, 3)
                                    End If
                                    If XWidth3(1) < CadData(P, 3) Then
                                        XWidth3(1) = CadData(P, 3)
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next P
                ' Only the first matching SinData row is scanned; later rows carrying the same
                ' axis number are never used.
                Exit For
                '指定軸選択（Ｘ軸）
            ElseIf JikuHyoji = 2 And SinData(r, 0) = 1 And SinData(r, 9) = XTori Then
                tStr = SinData(r, 18)

                For P = 1 To LineCount
                    Juten2str = ""
                    If (CadData(P, 0) = 2 Or CadData(P, 0) = 5) And Val(CadData(P, 5)) = 0 Then
                        Juten2str = CadData(P, 5)
                    End If
                    If (CadData(P, 0) = 2 Or CadData(P, 0) = 5) And Juten2str <> "Bal" Then
                        If CadData(P, 8) = 1 Then
                            ' Start point X against the line's X within SakuzuGosa; its Y (column
                            ' 2) widens the range.
                            If CadData(P, 1) >= SinData(r, 1) - SakuzuGosa And CadData(P, 1) <= SinData(r, 1) + SakuzuGosa Then
                                If LLL = 0 Then
                                    YWidth1(0) = CadData(P, 2)
                                    YWidth1(1) = CadData(P, 2)
                                    LLL = 1
                                Else
                                    If YWidth1(0) > CadData(P, 2) Then
                                        YWidth1(0) = CadData(P, 2)
                                    End If
                                    If YWidth1(1) < CadData(P, 2) Then
                                        YWidth1(1) = CadData(P, 2)
                                    End If
                                End If
                            End If
                            ' End point X (column 3) is tested the same way; its Y (column 4)
                            ' widens the range.
                            If CadData(P, 3) >= SinData(r, 1) - SakuzuGosa And CadData(P, 3) <= SinData(r, 1) + SakuzuGosa Then
                                If LLL = 0 Then
                                    YWidth1(0) = CadData(P, 4)
                                    YWidth1(1) = CadData(P, 4)
                                    LLL = 1
                                Else
                                    If YWidth1(0) > CadData(P, 4) Then
                                        YWidth1(0) = CadData(P, 4)
                                    End If
                                    If YWidth1(1) < CadData(P, 4) Then
                                        YWidth1(1) = CadData(P, 4)
                                    End If
                                End If
                            End If
                        ElseIf CadData(P, 8) = 2 Then
                            If CadData(P, 1) >= SinData(r, 1) - SakuzuGosa And CadData(P, 1) <= SinData(r, 1) + SakuzuGosa Then
                                If MMM = 0 Then
                                    YWidth2(0) = CadData(P, 2)
                                    YWidth2(1) = CadData(P, 2)
                                    MMM = 1
                                Else
                                    If YWidth2(0) > CadData(P, 2) Then
                                        YWidth2(0) = CadData(P, 2)
                                    End If
                                    If YWidth2(1) < CadData(P, 2) Then
                                        YWidth2(1) = CadData(P, 2)
                                    End If
                                End If
                            End If
                            If CadData(P, 3) >= SinData(r, 1) - SakuzuGosa And CadData(P, 3) <= SinData(r, 1) + SakuzuGosa Then
                                If MMM = 0 Then
                                    YWidth2(0) = CadData(P, 4)
                                    YWidth2(1) = CadData(P, 4)
                                    MMM = 1
                                Else
                                    If YWidth2(0) > CadData(P, 4) Then
                                        YWidth2(0) = CadData(P, 4)
                                    End If
                                    If YWidth2(1) < CadData(P, 4) Then
                                        YWidth2(1) = CadData(P, 4)
                                    End If
                                End If
                            End If

                        ElseIf CadData(P, 8) = 3 Then
                            If CadData(P, 1) >= SinData(r, 1) - SakuzuGosa And CadData(P, 1) <= SinData(r, 1) + SakuzuGosa Then
                                If Juten2 = 0 Then
                                    YWidth3(0) = CadData(P, 2)
                                    YWidth3(1) = CadData(P, 2)
                                    Juten2 = 1
                                Else
                                    If YWidth3(0) > CadData(P, 2) Then
                                        YWidth3(0) = CadData(P, 2)
                                    End If
                                    If YWidth3(1) < CadData(P, 2) Then
                                        YWidth3(1) = CadData(P, 2)
                                    End If
                                End If
                            End If
                            If CadData(P, 3) >= SinData(r, 1) - SakuzuGosa And CadData(P, 3) <= SinData(r, 1) + SakuzuGosa Then
                                If Juten2 = 0 Then
                                    YWidth3(0) = CadData(P, 4)
                                    YWidth3(1) = CadData(P, 4)
                                    Juten2 = 1
                                Else
                                    If YWidth3(0) > CadData(P, 4) Then
                                        YWidth3(0) = CadData(P, 4)
                                    End If
                                    If YWidth3(1) < CadData(P, 4) Then
                                        YWidth3(1) = CadData(P, 4)
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next P
                Exit For
            End If
        Next r

        ' Intersection pass for segments that cross the selected line instead of ending on it.
        ' Determinants smaller than DetMin in absolute value are treated as parallel and skipped.
        DetMin = 0.000001

        '寸法値を読み込むX軸とY軸はそれぞれ考慮する
        For r = 1 To SinCount
            If JikuHyoji = 1 And SinData(r, 0) = 2 And SinData(r, 9) = YTori Then
                x1sen12 = Val(SinData(r, 1))
                y1sen12 = Val(SinData(r, 2))
                x1sen34 = Val(SinData(r, 3))
                y1sen34 = Val(SinData(r, 4))
                Exit For
            ElseIf JikuHyoji = 2 And SinData(r, 0) = 1 And SinData(r, 9) = XTori Then
                x1sen12 = Val(SinData(r, 1))
                y1sen12 = Val(SinData(r, 2))
                x1sen34 = Val(SinData(r, 3))
                y1sen34 = Val(SinData(r, 4))
                Exit For
            End If
        Next r
        SKX = x1sen34 - x1sen12
        SKY = y1sen34 - y1sen12
        ' A·x + B·y + C = 0 describes the infinite line through (x1sen12, y1sen12) and (x1sen34,
        ' y1sen34); putting either point in gives 0. The selected line is not clipped to its
        ' endpoints; only the segment under test is bounded below.
        A = -SKY
        B = SKX
        C = x1sen12 * y1sen34 - x1sen34 * y1sen12
        For r = 1 To LineCount
            Juten2str = ""
            If (CadData(r, 0) = 2 Or CadData(r, 0) = 5) And Val(CadData(r, 5)) = 0 Then
                Juten2str = CadData(r, 5)
            End If

            ' The same type and "Bal" filter as the tolerance pass, so both passes measure the
            ' same set of segments.
            If (CadData(r, 0) = 2 Or CadData(r, 0) = 5) And Juten2str <> "Bal" Then
                JP1X1 = CadData(r, 1)
                JP1Y1 = CadData(r, 2)
                JP1X2 = CadData(r, 3)
                JP1Y2 = CadData(r, 4)
                KX = JP1X2 - JP1X1
                KY = JP1Y2 - JP1Y1
                ' D·x + E·y + F = 0 is built the same way for the CAD segment.
                D = -KY
                E = KX
                F = JP1X1 * JP1Y2 - JP1X2 * JP1Y1

                ' Cramer's rule on the two line equations. For example, line (0,1000)–(10000,1000)
                ' gives A 0, B 10000 and C -10000000. Segment (3000,0)–(3000,2000) gives D -2000,
                ' E 0 and F 6000000. Then Det is 20000000, JX is 3000 and JY is 1000.
                Det = A * E - B * D
                If Math.Abs(Det) < DetMin Then
                    GoTo goto1
                End If
                ' Fix(v*10)/10 truncates toward zero to one decimal, so 2999.97 becomes 2999.9 and
                ' -12.37 becomes -12.3.
                JX = Fix((-C * E + F * B) / Det * 10) / 10
                JY = Fix((-A * F + C * D) / Det * 10) / 10


                ' The crossing must lie strictly inside the segment's X span and its Y span. When
                ' both X values are equal (or both Y values), neither branch applies and that
                ' coordinate is not checked. Crossings exactly at an endpoint are excluded here
                ' and left to the tolerance pass. goto1 and goto2 mark the same spot, so either
                ' failure skips the segment.
                If CadData(r, 1) < CadData(r, 3) Then
                    If JX <= CadData(r, 1) Or CadData(r, 3) <= JX Then
                        GoTo goto1
                    End If
                ElseIf CadData(r, 1) > CadData(r, 3) Then
                    If JX <= CadData(r, 3) Or CadData(r, 1) <= JX Then
                        GoTo goto1
                    End If
                End If
                If CadData(r, 2) < CadData(r, 4) Then
                    If JY <= CadData(r, 2) Or CadData(r, 4) <= JY Then
                        GoTo goto2
                    End If
                ElseIf CadData(r, 2) > CadData(r, 4) Then
                    If JY <= CadData(r, 4) Or CadData(r, 2) <= JY Then
                        GoTo goto2
                    End If
                End If


                ' Y mode widens XWidth1–3 with the crossing X, and X mode widens YWidth1–3 with
                ' the crossing Y. No first-hit flag is needed because the sentinels lose to any
                ' real value.
                If JikuHyoji = 1 Then
                    If CadData(r, 8) = 1 Then
                        If XWidth1(0) > JX Then
                            XWidth1(0) = JX
                        End If
                        If XWidth1(1) < JX Then
                            XWidth1(1) = JX
                        End If
                    ElseIf CadData(r, 8) = 2 Then
                        If XWidth2(0) > JX Then
                            XWidth2(0) = JX
                        End If
                        If XWidth2(1) < JX Then
                            XWidth2(1) = JX
                        End If
                    ElseIf CadData(r, 8) = 3 Then
                        If XWidth3(0) > JX Then
                            XWidth3(0) = JX
                        End If
                        If XWidth3(1) < JX Then
                            XWidth3(1) = JX
                        End If
                    End If

                ElseIf JikuHyoji = 2 Then
                    If CadData(r, 8) = 1 Then
                        If YWidth1(0) > JY Then
                            YWidth1(0) = JY
                        End If
                        If YWidth1(1) < JY Then
                            YWidth1(1) = JY
                        End If
                    ElseIf CadData(r, 8) = 2 Then
                        If YWidth2(0) > JY Then
                            YWidth2(0) = JY
                        End If
                        If YWidth2(1) < JY Then
                            YWidth2(1) = JY
                        End If
                    ElseIf CadData(r, 8) = 3 Then
                        If YWidth3(0) > JY Then
                            YWidth3(0) = JY
                        End If
                        If YWidth3(1) < JY Then
                            YWidth3(1) = JY
                        End If
                    End If
                End If
goto1:
goto2:
            End If
        Next

        ' Any bound still at its sentinel becomes 0, so a category with no hits ends with both
        ' bounds equal to 0. A single hit also leaves the bounds equal, and the drawing code skips
        ' bands whose bounds are equal.
        If XWidth1(0) = 100000 Then
            XWidth1(0) = 0
        End If
        If XWidth1(1) = -100000 Then
            XWidth1(1) = 0
        End If
        If XWidth2(0) = 100000 Then
            XWidth2(0) = 0
        End If
        If XWidth2(1) = -100000 Then
            XWidth2(1) = 0
        End If
        If XWidth3(0) = 100000 Then
            XWidth3(0) = 0
        End If
        If XWidth3(1) = -100000 Then
            XWidth3(1) = 0
        End If


        If YWidth1(0) = 100000 Then
            YWidth1(0) = 0
        End If
        If YWidth1(1) = -100000 Then
            YWidth1(1) = 0
        End If
        If YWidth2(0) = 100000 Then
            YWidth2(0) = 0
        End If
        If YWidth2(1) = -100000 Then
            YWidth2(1) = 0
        End If
        If YWidth3(0) = 100000 Then
            YWidth3(0) = 0
        End If
        If YWidth3(1) = -100000 Then
            YWidth3(1) = 0
        End If


        ' One pen serves every band; it is disposed at goto5, which every drawing path reaches.
        myPen = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        '表示
        LLL = 0
        If JikuHyoji = 1 Then
            For r = 1 To SinCount
                If Val(SinData(r, 0)) = 2 And Val(SinData(r, 9)) = YTori Then
                    For P = 1 To LineCount
                        ' Type-7 category-1 records whose two endpoint Y values both lie within
                        ' SakuzuGosa of the line are drawn directly. Each gets a band at Y 400
                        ' with height 100 and another at Y 3000 with height 300.
                        If Val(CadData(P, 0)) = 7 And Val(CadData(P, 8)) = 1 And (Val(CadData(P, 2)) >= Val(SinData(r, 2)) - SakuzuGosa And Val(CadData(P, 2)) <= Val(SinData(r, 2)) + SakuzuGosa) And Val(CadData(P, 4) >= Val(SinData(r, 2)) - SakuzuGosa And Val(CadData(P, 4)) <= Val(SinData(r, 2)) + SakuzuGosa) Then
                            ' A band runs from 50 left of the start X to 50 right of the end X.
                            ' For example, start 2000 and end 8000 give X 1950 and width 6100.
                            SP1.X = Fix(Val(CadData(P, 1)) - 50)
                            SP1.Y = 400
                            SP1.Width = Fix(Math.Abs(Val(CadData(P, 3)) + 50 - Val(CadData(P, 1) - 50)))
                            SP1.Height = 100
                            gSub.DrawRectangle(myPen, SP1)
                            SP1.Y = 3000
                            SP1.Height = 300
                            gSub.DrawRectangle(myPen, SP1)
                            LLL = 1
                        End If
                    Next P
                    ' LLL is checked only after every record for this row has been scanned, so all
                    ' matching type-7 records are drawn. Once any is found, the computed XWidth1
                    ' band is skipped through goto3.
                    If LLL = 1 Then
                        GoTo goto3
                    End If

                End If
            Next r

            ' Fallback band from the computed range. It is skipped when the bounds are equal,
            ' meaning no hit or only a single point.
            If XWidth1(0) <> XWidth1(1) Then
                SP1.X = Fix(XWidth1(0) - 50)
                SP1.Y = 400
                SP1.Width = Fix(Math.Abs(XWidth1(1) + 50 - (XWidth1(0) - 50)))
                SP1.Height = 100
                gSub.DrawRectangle(myPen, SP1)
                SP1.Y = 3000
                SP1.Height = 300
                gSub.DrawRectangle(myPen, SP1)
            End If

        ElseIf JikuHyoji = 2 Then
            For r = 1 To SinCount
                If Val(SinData(r, 0)) = 1 And Val(SinData(r, 9)) = XTori Then
                    For P = 1 To LineCount
                        ' X-mode mirror: the record's X values (columns 1 and 3) must sit on the
                        ' line. Its Y values (columns 2 and 4) become the band's horizontal
                        ' position and width, so the Y extent is laid out in the same band rows.
                        If Val(CadData(P, 0)) = 7 And Val(CadData(P, 8)) = 1 And (Val(CadData(P, 1)) >= Val(SinData(r, 1)) - SakuzuGosa And Val(CadData(P, 1)) <= Val(SinData(r, 1)) + SakuzuGosa) And (Val(CadData(P, 3)) >= Val(SinData(r, 1)) - SakuzuGosa And Val(CadData(P, 3)) <= Val(SinData(r, 1)) + SakuzuGosa) Then
                            SP1.X = Fix(Val(CadData(P, 2)) - 50)
                            SP1.Y = 400
                            SP1.Width = Fix(Math.Abs(Val(CadData(P, 4)) + 50 - (Val(CadData(P, 2)) - 50)))
                            SP1.Height = 100
                            gSub.DrawRectangle(myPen, SP1)
                            SP1.Y = 3000
                            SP1.Height = 300
                            gSub.DrawRectangle(myPen, SP1)
                            LLL = 1
                        End If
                    Next P
                    If LLL = 1 Then
                        GoTo goto3
                    End If

                End If
            Next r
            ' Fallback band from YWidth1, laid out horizontally like the records above.
            If YWidth1(0) <> YWidth1(1) Then
                SP1.X = Fix(YWidth1(0) - 50)
                SP1.Y = 400
                SP1.Width = Fix(Math.Abs(YWidth1(1) + 50 - (YWidth1(0) - 50)))
                SP1.Height = 100
                gSub.DrawRectangle(myPen, SP1)
                SP1.Y = 3000
                SP1.Height = 300
                gSub.DrawRectangle(myPen, SP1)
            End If
        End If

goto3:

        '=================================================================================
        '補助寸法を読込補助寸法を表示"
        '=================================================================================
        HariXWidth2 = 0
        ' HariXWidth2 and HariYWidth2 become 1 only when a type-7 category-2 record is drawn, not
        ' when the computed fallback band is drawn.
        HariYWidth2 = 0
        LLL = 0

        ' Kaidate 0 skips both the category-2 and the category-3 bands. Kaidate 1 draws only
        ' category 2 (see goto4), and any other value draws both.
        If Kaidate = 0 Then GoTo goto5

        If JikuHyoji = 1 Then
            For r = 1 To SinCount
                If Val(SinData(r, 0)) = 2 And Val(SinData(r, 9)) = YTori Then
                    For P = 1 To LineCount
                        ' Category-2 type-7 records go in the band at Y 6000 with height 300,
                        ' using the same ±50 extension as above.
                        If Val(CadData(P, 0)) = 7 And Val(CadData(P, 8)) = 2 And (Val(CadData(P, 2)) >= Val(SinData(r, 2)) - SakuzuGosa And Val(CadData(P, 2)) <= Val(SinData(r, 2)) + SakuzuGosa) And (Val(CadData(P, 4)) >= Val(SinData(r, 2)) - SakuzuGosa And Val(CadData(P, 4)) <= Val(SinData(r, 2)) + SakuzuGosa) Then
                            SP1.X = Fix(Val(CadData(P, 1)) - 50)
                            SP1.Y = 6000
                            SP1.Width = Fix(Math.Abs(Val(CadData(P, 3)) + 50 - (Val(CadData(P, 1)) - 50)))
                            SP1.Height = 300
                            gSub.DrawRectangle(myPen, SP1)
                            HariXWidth2 = 1
                            LLL = 1
                        End If
                    Next P
                    ' A found record again takes precedence over the computed XWidth2 range.
                    If LLL = 1 Then
                        GoTo goto4
                    End If


                End If
            Next r

            '寸法値を読み、寸法を表示します。
            If XWidth2(0) <> XWidth2(1) Then
                SP1.X = Fix(XWidth2(0) - 50)
                SP1.Y = 6000
                SP1.Width = Fix(Math.Abs(XWidth2(1) + 50 - (XWidth2(0) - 50)))
                SP1.Height = 300
                gSub.DrawRectangle(myPen, SP1)

            End If

        ElseIf JikuHyoji = 2 Then
            For r = 1 To SinCount
                If Val(SinData(r, 0)) = 1 And Val(SinData(r, 9)) = XTori Then
                    For P = 1 To LineCount
                        ' X-mode version of the category-2 record test, with column roles swapped
                        ' as in the category-1 band.
                        If Val(CadData(P, 0)) = 7 And Val(CadData(P, 8)) = 2 And (Val(CadData(P, 1)) >= Val(SinData(r, 1)) - SakuzuGosa And Val(CadData(P, 1)) <= Val(SinData(r, 1)) + SakuzuGosa) And (Val(CadData(P, 3)) >= Val(SinData(r, 1)) - SakuzuGosa And Val(CadData(P, 3)) <= Val(SinData(r, 1)) + SakuzuGosa) Then
                            SP1.X = Fix(Val(CadData(P, 2)) - 50)
                            SP1.Y = 6000
                            SP1.Width = Fix(Math.Abs(Val(CadData(P, 4)) + 50 - (Val(CadData(P, 2)) - 50)))
                            SP1.Height = 300
                            gSub.DrawRectangle(myPen, SP1)
                            HariYWidth2 = 1
                            LLL = 1
                        End If
                    Next P
                    If LLL = 1 Then
                        GoTo goto4
                    End If

                End If
            Next r


            '寸法値を読み、寸法を表示します。
            If YWidth2(0) <> YWidth2(1) Then
                SP1.X = Fix(YWidth2(0) - 50)
                SP1.Y = 6000
                SP1.Width = Fix(Math.Abs(YWidth2(1) + 50 - (YWidth2(0) - 50)))
                SP1.Height = 300
                gSub.DrawRectangle(myPen, SP1)
            End If

        End If
goto4:
        '=================================================================================
        '開き寸法を読込開き寸法を表示"
        '=================================================================================
        LLL = 0
        ' Kaidate 1 stops here. Kaidate 0 never reaches this point because of the earlier jump.
        If Kaidate = 1 Then GoTo goto5

        If JikuHyoji = 1 Then
            For r = 1 To SinCount
                If Val(SinData(r, 0)) = 2 And Val(SinData(r, 9)) = YTori Then
                    For P = 1 To LineCount
                        ' Category-3 type-7 records go in the band at Y 9000 with height 300.
                        If Val(CadData(P, 0)) = 7 And Val(CadData(P, 8)) = 3 And (Val(CadData(P, 2)) >= Val(SinData(r, 2)) - SakuzuGosa And Val(CadData(P, 2)) <= Val(SinData(r, 2)) + SakuzuGosa) And (Val(CadData(P, 4)) >= Val(SinData(r, 2)) - SakuzuGosa And Val(CadData(P, 4)) <= Val(SinData(r, 2)) + SakuzuGosa) Then
                            SP1.X = Fix(Val(CadData(P, 1)) - 50)
                            SP1.Y = 9000
                            SP1.Width = Fix(Math.Abs(Val(CadData(P, 3)) + 50 - (Val(CadData(P, 1)) - 50)))
                            SP1.Height = 300
                            gSub.DrawRectangle(myPen, SP1)
                            LLL = 1
                        End If
                    Next P
                    If LLL = 1 Then
                        GoTo goto5
                    End If
                End If
            Next r

            '寸法値を読み、寸法を表示します。
            If XWidth3(0) <> XWidth3(1) Then
                SP1.X = Fix(XWidth3(0) - 50)
                SP1.Y = 9000
                SP1.Width = Fix(Math.Abs(XWidth3(1) + 50 - (XWidth3(0) - 50)))
                SP1.Height = 300
                gSub.DrawRectangle(myPen, SP1)
            End If


        ElseIf JikuHyoji = 2 Then
            For r = 1 To SinCount
                If Val(SinData(r, 0)) = 1 And Val(SinData(r, 9)) = XTori Then
                    For P = 1 To LineCount
                        ' X-mode category-3 record test; the Y values set the band's horizontal
                        ' placement.
                        If Val(CadData(P, 0)) = 7 And Val(CadData(P, 8)) = 3 And (Val(CadData(P, 1)) >= Val(SinData(r, 1)) - SakuzuGosa And Val(CadData(P, 1)) <= Val(SinData(r, 1)) + SakuzuGosa) And (Val(CadData(P, 3)) >= Val(SinData(r, 1)) - SakuzuGosa And Val(CadData(P, 3)) <= Val(SinData(r, 1)) + SakuzuGosa) Then
                            SP1.X = Fix(Val(CadData(P, 2)) - 50)
                            SP1.Y = 9000
                            SP1.Width = Fix(Math.Abs(Val(CadData(P, 4)) + 50 - (Val(CadData(P, 2)) - 50)))
                            SP1.Height = 300
                            gSub.DrawRectangle(myPen, SP1)
                            LLL = 1
                        End If
                    Next P
                    If LLL = 1 Then
                        GoTo goto5
                    End If
                End If
            Next r

            '寸法値を読み、寸法を表示します。
            If YWidth3(0) <> YWidth3(1) Then
                SP1.X = Fix(YWidth3(0) - 50)
                SP1.Y = 9000
                SP1.Width = Fix(Math.Abs(YWidth3(1) + 50 - (YWidth3(0) - 50)))
                SP1.Height = 300
                gSub.DrawRectangle(myPen, SP1)
            End If
        End If

goto5:
        myPen.Dispose()
        '**寸法値の表示
        myString = ""

        ' The font size scales inversely with scaleFactor; for example, scaleFactor 0.5 gives 24.
        ' CInt rounds, so from scaleFactor 24 upward the size is 0, which the Font constructor
        ' rejects.
        mySize = CInt(12 / scaleFactor)
        myFont = New Font("ＭＳ Ｐゴシック", mySize, FontStyle.Bold)

        myFormat = New StringFormat

        myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 125, 0)))

        '解放長の取得
        wSub = Int(sub_bord.Width / scaleFactor)
        ' Horizontal start for the title, derived from the board width in drawing units. With wSub
        ' 1000 and GentenX 0.1 it is Int(-500 - 100) = -600, and the title is drawn 30/scaleFactor
        ' to the right of it.
        Length = Int(-wSub / 2 - wSub * GentenX)

        ss = Int(wSub / 2 - wSub * GentenX)


        ' The title names the selected line and ends in 通. The any-name option uses the column-18
        ' text saved in tStr, where "0" means no name and only 通 remains. The default option uses
        ' the axis letter and number. Otherwise YJikumei 0 acts like the default, 3 gives the bare
        ' number, and any other value takes the name JikumeiHenko leaves in JikuNameHen.
        If JikuHyoji = 1 Then '２次元

            If 任意軸名ToolStripMenuItem.Checked = True Then

                If tStr = "0" Then
                    myString = "通"
                Else
                    myString = "" & tStr & "通" & ""

                End If

            ElseIf デフォルトToolStripMenuItem.Checked = True Then
                myString = "Y" & YTori & "通"
            Else
                If YJikumei = 0 Then
                    myString = "Y" & YTori & "通"
                ElseIf YJikumei = 3 Then
                    myString = YTori & "通"
                Else
                    ' JikumeiHenko receives the direction through JikumeiHoko (2 for Y lines, 1
                    ' for X lines) and the number through JikumeiSuji.
                    JikumeiHoko = 2
                    JikumeiSuji = YTori
                    JikumeiHenko()
                    myString = JikuNameHen
                    myString = myString & "通"
                End If
            End If

        ElseIf JikuHyoji = 2 Then

            ' Same title rules for X mode, using XTori and XJikumei.
            If 任意軸名ToolStripMenuItem.Checked = True Then

                If tStr = "0" Then
                    myString = "通"
                Else
                    myString = "" & tStr & "通" & ""

                End If


            ElseIf デフォルトToolStripMenuItem.Checked = True Then
                myString = "X" & XTori & "通"
            Else
                If XJikumei = 0 Then
                    myString = "X" & XTori & "通"
                ElseIf XJikumei = 3 Then
                    myString = XTori & "通"
                Else
                    JikumeiHoko = 1
                    JikumeiSuji = XTori
                    JikumeiHenko()
                    myString = JikuNameHen
                    myString = myString & "通"

                End If
            End If
        End If

        ' The flip is applied before DrawString and undone after it, so text is drawn with Y
        ' negated relative to the bands. The two calls must stay paired, or all later drawing on
        ' gSub stays mirrored.
        gSub.ScaleTransform(1, -1)

        '文字サイズの取得
        myTextSize = gSub.MeasureString(myString, myFont, 5000, myFormat)
        '文字の書き込み　回転角度・書き込み開始位置X
        myScale = Length + Int(30 / scaleFactor)
        '書き込み開始位置Y
        myRotate = Int(3 / scaleFactor)

        '===================================================
        '寸法値の表示
        gSub.DrawString(myString, myFont, myBrush, myScale, myRotate)
        '===================================================

        gSub.ScaleTransform(1, -1)
        ' Labels for the crossing lines use a smaller size, here truncated by Int, so any
        ' scaleFactor above 10 gives 0. The old font is disposed before it is replaced.
        mySize = Int(10 / scaleFactor)
        myFont.Dispose()
        myFont = New Font("ＭＳ Ｐゴシック", mySize, FontStyle.Bold)

        ' In Y mode every type-1 row, the lines crossing the selected one, is labelled at its X
        ' (column 1). In X mode every type-2 row is labelled at column 2.
        If JikuHyoji = 1 Then
            For r = 1 To SinCount
                If Val(SinData(r, 0)) = 1 Then

                    If 任意軸名ToolStripMenuItem.Checked = True Then

                        ' In any-name mode a stored "0" means no name, and an empty label is
                        ' drawn.
                        If SinData(r, 18) = "0" Then
                            myString = ""

                        Else
                            myString = SinData(r, 18)
                        End If


                    ElseIf デフォルトToolStripMenuItem.Checked = True Then
                        myString = "X" & SinData(r, 9)

                    Else
                        If XJikumei = 0 Then
                            myString = "X" & SinData(r, 9)
                        ElseIf XJikumei = 3 Then
                            myString = SinData(r, 9)
                        Else
                            JikumeiHoko = 1
                            JikumeiSuji = SinData(r, 9)
                            JikumeiHenko()
                            myString = JikuNameHen
                        End If

                    End If

                    ' Column 7 value 9 selects green and 2 selects red. Any other value keeps
                    ' whatever brush the previous row left, so colour can carry over from one row
                    ' to the next.
                    If Val(SinData(r, 7)) = 9 Then

                        myBrush.Dispose()
                        myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 125, 0)))
                    End If
                    If Val(SinData(r, 7)) = 2 Then

                        myBrush.Dispose()
                        myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
                    End If

                    gSub.ScaleTransform(1, -1)

                    myTextSize = gSub.MeasureString(myString, myFont, 5000, myFormat)

                    ' The label is centred on the line's coordinate plus 30; for example,
                    ' coordinate 3000 and text width 40 give Round(3000 + 30 - 20) = 3010.
                    myScale = System.Math.Round(Val(SinData(r, 1)) + 30 - (myTextSize.Width / 2), 0)

                    myRotate = Int(3 / scaleFactor)
                    gSub.DrawString(myString, myFont, myBrush, myScale, myRotate)

                    gSub.ScaleTransform(1, -1)
                End If
            Next r

        ElseIf JikuHyoji = 2 Then


            For r = 1 To SinCount
                ' X-mode labels for the type-2 rows, built with the Y axis letter and YJikumei
                ' rules.
                If Val(SinData(r, 0)) = 2 Then

                    If 任意軸名ToolStripMenuItem.Checked = True Then

                        If SinData(r, 18) = "0" Then
                            myString = ""

                        Else
                            myString = SinData(r, 18)
                        End If


                    ElseIf デフォルトToolStripMenuItem.Checked = True Then
                        myString = "Y" & SinData(r, 9)

                    Else
                        If YJikumei = 0 Then
                            myString = "Y" & SinData(r, 9)
                        ElseIf YJikumei = 3 Then
                            myString = SinData(r, 9)
                        Else
                            JikumeiHoko = 2
                            JikumeiSuji = SinData(r, 9)
                            JikumeiHenko()
                            myString = JikuNameHen
                        End If
                    End If
                    ' Same colour rule as above: 9 is green, 2 is red, anything else keeps the
                    ' previous brush.
                    If Val(SinData(r, 7)) = 9 Then

                        myBrush.Dispose()
                        myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 125, 0)))
                    End If
                    If Val(SinData(r, 7)) = 2 Then

                        myBrush.Dispose()
                        myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
                    End If
                    gSub.ScaleTransform(1, -1)

                    myTextSize = gSub.MeasureString(myString, myFont, 5000, myFormat)

                    ' Centred on column 2 plus 30, the same way as the X-axis labels.
                    myScale = System.Math.Round(Val(SinData(r, 2)) + 30 - (myTextSize.Width / 2), 0)

                    myRotate = Int(3 / scaleFactor)
                    gSub.DrawString(myString, myFont, myBrush, myScale, myRotate)

                    gSub.ScaleTransform(1, -1)
                End If
            Next r
        End If

        ' Font, format and brush are all created in this method and released here; the pen was
        ' already released at goto5.
        myFont.Dispose()
        myFormat.Dispose()
        myBrush.Dispose()
    End Sub

#End Region

End Class
