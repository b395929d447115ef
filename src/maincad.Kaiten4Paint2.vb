' Draws the quadrilateral floor regions held in the shared CadData table onto the shared Graphics
' g, with their room names or height labels. It also offsets a picked CAD line sideways by Oset
' and appends a new horizontal or vertical trim guide line to SinData. The paint routines rebuild
' each quadrilateral by scanning every CadData row once per region number k, collecting four
' vertices into the shared aaaX/aaaY and YukaZahyo arrays before drawing. Text is drawn between a
' pair of ScaleTransform(1, -1) calls so that labels are not mirrored in the y-up drawing space.
Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '-------------------------------------------------------------------------------
    '   機能      :4角形（床区画）を着色して部屋名を表示する
    '
    '   返り値    :なし
    '-------------------------------------------------------------------------------
    Private Sub Kaiten4Paint2()


        Dim KosuY() As Integer
        Dim KosuX() As Integer

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer

        Dim xxx As Integer
        Dim screenhidari As Single
        Dim screenue As Single

        Dim sf As New StringFormat
        Dim sz As Drawing.SizeF

        Dim FontSize1 As Integer
        FontSize1 = 250
        ' The 250 font size is scaled down once the zoom exceeds 0.04; for example, scaleFactor
        ' 0.08 gives Fix(250 * 0.04 / 0.08) = 125.
        If scaleFactor > 0.04 Then
            FontSize1 = Fix((FontSize1 * 0.04) / scaleFactor)

        End If
        Dim fnt As New Drawing.Font("ＭＳ ゴシック", FontSize1, _
                                    FontStyle.Regular)

        Dim myBrush As SolidBrush
        Dim myPen As Pen

        myPen = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        ' This placeholder triangle is always replaced by the real four vertices before anything
        ' is drawn.
        Dim myPoints2(2) As Point
        myPoints2(0) = New Point(-3000, -3000)
        myPoints2(1) = New Point(-1000, -3000)
        myPoints2(2) = New Point(-2500, -500)
        Dim myPoints() As Point
        myPoints = myPoints2
        myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
        Try

        ' One slot per vertex; the same arrays are reused for the label centre after the polygon
        ' has been drawn.
        ReDim KosuY(3)
        ReDim KosuX(3)



        ' Exit Sub here is inside the Try, so the Finally block still disposes the brush, pen,
        ' font and format.
        If LineCount = 0 Then Exit Sub
        If Kaku4Count = 0 Then Exit Sub

        ' Each region number k is handled by a full scan of the CadData rows.
        For k = 1 To Kaku4Count
            xxx = 0
            For i = 1 To LineCount
                ' A row counts as a vertex of region k only if column 0 is 2, column 8 matches the
                ' current Kaisu, and column 11 is non-zero; rows are taken in table order.
                If Val(CadData(i, 9)) = k And Val(CadData(i, 8)) = Kaisu And Val(CadData(i, 0)) = 2 And Not Val(CadData(i, 11)) = 0 Then
                    xxx = xxx + 1

                    If xxx = 1 Then
                        aaaX(0) = Val(CadData(i, 1))
                        aaaY(0) = Val(CadData(i, 2))

                        ' Slot 4 repeats the first vertex as a closing point; only slots 0 to 3
                        ' feed the polygon here.
                        aaaX(4) = Val(CadData(i, 1))
                        aaaY(4) = Val(CadData(i, 2))

                        YukaZahyo(0, 0) = Val(CadData(i, 1))
                        YukaZahyo(0, 1) = Val(CadData(i, 2))

                        ' Each row used as a vertex is stamped with 7 in column 7 and 8 in column
                        ' 10.
                        CadData(i, 7) = 7
                        CadData(i, 10) = 8

                    ElseIf xxx = 2 Then
                        aaaX(1) = Val(CadData(i, 1))
                        aaaY(1) = Val(CadData(i, 2))
                        YukaZahyo(1, 0) = Val(CadData(i, 1))
                        YukaZahyo(1, 1) = Val(CadData(i, 2))
                        CadData(i, 7) = 7
                        CadData(i, 10) = 8

                    ElseIf xxx = 3 Then
                        aaaX(2) = Val(CadData(i, 1))
                        aaaY(2) = Val(CadData(i, 2))
                        YukaZahyo(2, 0) = Val(CadData(i, 1))
                        YukaZahyo(2, 1) = Val(CadData(i, 2))
                        CadData(i, 7) = 7
                        CadData(i, 10) = 8

                    Else
                        ' Because the loop exits after the fourth vertex, xxx never passes 4, so
                        ' this branch is reached only for the fourth matching row.
                        If xxx = 4 Then
                            aaaX(3) = Val(CadData(i, 1))
                            aaaY(3) = Val(CadData(i, 2))
                            YukaZahyo(3, 0) = Val(CadData(i, 1))
                            YukaZahyo(3, 1) = Val(CadData(i, 2))
                            CadData(i, 7) = 7
                            CadData(i, 10) = 8
                        End If

                        ' Coordinates are floored to whole numbers because Point takes integers.
                        For j = 0 To 3
                            KosuX(j) = Int(Val(aaaX(j)))
                            KosuY(j) = Int(Val(aaaY(j)))

                        Next

                        ReDim myPoints2(3)
                        myPoints2(0) = New Point(KosuX(0), KosuY(0))
                        myPoints2(1) = New Point(KosuX(1), KosuY(1))
                        myPoints2(2) = New Point(KosuX(2), KosuY(2))
                        myPoints2(3) = New Point(KosuX(3), KosuY(3))
                        myPoints = myPoints2

                        ' The fill depends on the menu check and uses a colour chosen from column
                        ' 15 of the fourth row (1, 2 or any other value). The outline below is
                        ' drawn in every case.
                        If 床入力時塗床表示ToolStripMenuItem.Checked = False Then
                        Else
                            myBrush.Dispose()
                            If Val(CadData(i, 15)) = 1 Then
                                myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(215, 215, 255)))
                            ElseIf Val(CadData(i, 15)) = 2 Then
                                myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(235, 235, 235)))
                            Else
                                myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
                            End If

                            g.FillPolygon(myBrush, myPoints, FillMode.Winding)
                        End If
                        g.DrawPolygon(myPen, myPoints)


                        Heyamei = CadData(i, 5)
                        SitumeiHyoji = CadData(i, 14)
                        ' The name is drawn only when the room-name menu item is checked, column
                        ' 14 is not 1 and the name is not "0"; otherwise control jumps to S2,
                        ' which only leaves the row loop.
                        If 部屋名表示ToolStripMenuItem.Checked = True Then
                            If SitumeiHyoji = 1 Then GoTo S2
                            If Heyamei = "0" Then GoTo S2
                        Else
                            GoTo S2

                        End If


                        ' Flipping y makes the text upright; the position below is negated to
                        ' match.
                        g.ScaleTransform(1, -1)


                        myBrush.Dispose()
                        myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(51, 0, 204)))
                        ' The label centre is the midpoint of the diagonal from vertex 0 to vertex
                        ' 2. For example, (0,0) and (400,200) give (200,100).
                        KosuX(0) = Int((Val(YukaZahyo(0, 0)) + Val(YukaZahyo(2, 0))) / 2)
                        KosuY(0) = Int((Val(YukaZahyo(0, 1)) + Val(YukaZahyo(2, 1))) / 2)
                        sz = g.MeasureString(Heyamei, fnt, 3000, sf)
                        '画面上でのスタート位置を設定。
                        screenhidari = CSng(KosuX(0) - Math.Round(sz.Width / 2, 0))
                        ' Subtracting half the measured width and height centres the text on that
                        ' point; -KosuY maps the y coordinate into the flipped space.
                        screenue = CSng(-KosuY(0) - Math.Round(sz.Height / 2, 0))
                        g.DrawString(Heyamei, fnt, myBrush, screenhidari, screenue)
                        ' A second flip cancels the first, so later drawing uses the original
                        ' orientation.
                        g.ScaleTransform(1, -1)

                        ' At most one quadrilateral is drawn per k. When fewer than four rows
                        ' match, nothing is drawn for that k.
                        Exit For
S2:

                        Exit For
                    End If
                End If

            Next i
        Next k
        Finally
            ' Only the brush and pen objects current at this point are disposed here; earlier ones
            ' were disposed as each was replaced.
            myBrush.Dispose()
            myPen.Dispose()
            fnt.Dispose()
            sf.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Works like Kaiten4Paint2 but for rows of type 10. It draws each quadrilateral with a red
    ''' outline and labels it with "h=" plus column 5 of its fourth row. It does not stamp columns 7
    ''' and 10, and it draws the label regardless of the room-name menu item.
    ''' </summary>
    Private Sub KaitenKoyaPaint2()
        Dim KosuY() As Integer
        Dim KosuX() As Integer

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer

        Dim xxx As Integer
        Dim screenhidari As Single
        Dim screenue As Single

        Dim sf As New StringFormat
        Dim sz As Drawing.SizeF

        Dim FontSize1 As Integer
        FontSize1 = 250

        If scaleFactor > 0.04 Then
            FontSize1 = Fix((FontSize1 * 0.04) / scaleFactor)

        End If
        Dim fnt As New Drawing.Font("ＭＳ ゴシック", FontSize1, _
                                    FontStyle.Regular)

        Dim myBrush As SolidBrush
        Dim myPen As Pen

        myPen = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        Dim myPoints2(2) As Point
        myPoints2(0) = New Point(-3000, -3000)
        myPoints2(1) = New Point(-1000, -3000)
        myPoints2(2) = New Point(-2500, -500)
        Dim myPoints() As Point
        myPoints = myPoints2
        myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
        Try

        ' Five slots, so the copy loop below can also take the closing point in aaaX(4).
        ReDim KosuY(4)
        ReDim KosuX(4)

        If LineCount = 0 Then Exit Sub
        If Kaku4Count = 0 Then Exit Sub

        For k = 1 To Kaku4Count
            xxx = 0
            For i = 1 To LineCount
                ' Same matching rule as the floor routine except that column 0 must be 10.
                If Val(CadData(i, 9)) = k And Val(CadData(i, 8)) = Kaisu And Val(CadData(i, 0)) = 10 And Not Val(CadData(i, 11)) = 0 Then
                    xxx = xxx + 1

                    If xxx = 1 Then
                        aaaX(0) = Val(CadData(i, 1))
                        aaaY(0) = Val(CadData(i, 2))

                        aaaX(4) = Val(CadData(i, 1))
                        aaaY(4) = Val(CadData(i, 2))

                        YukaZahyo(0, 0) = Val(CadData(i, 1))
                        YukaZahyo(0, 1) = Val(CadData(i, 2))

                    ElseIf xxx = 2 Then
                        aaaX(1) = Val(CadData(i, 1))
                        aaaY(1) = Val(CadData(i, 2))
                        YukaZahyo(1, 0) = Val(CadData(i, 1))
                        YukaZahyo(1, 1) = Val(CadData(i, 2))


                    ElseIf xxx = 3 Then
                        aaaX(2) = Val(CadData(i, 1))
                        aaaY(2) = Val(CadData(i, 2))
                        YukaZahyo(2, 0) = Val(CadData(i, 1))
                        YukaZahyo(2, 1) = Val(CadData(i, 2))


                    Else
                        If xxx = 4 Then
                            aaaX(3) = Val(CadData(i, 1))
                            aaaY(3) = Val(CadData(i, 2))
                            YukaZahyo(3, 0) = Val(CadData(i, 1))
                            YukaZahyo(3, 1) = Val(CadData(i, 2))

                            ' The label value comes from the fourth vertex row only; for example,
                            ' a column 5 value of "2.5" becomes "2.500".
                            Situmei = Format(Val(CadData(i, 5)), "0.000")

                        End If

                        For j = 0 To 4
                            KosuX(j) = Int(Val(aaaX(j)))
                            KosuY(j) = Int(Val(aaaY(j)))

                        Next

                        ReDim myPoints2(3)
                        myPoints2(0) = New Point(KosuX(0), KosuY(0))
                        myPoints2(1) = New Point(KosuX(1), KosuY(1))
                        myPoints2(2) = New Point(KosuX(2), KosuY(2))
                        myPoints2(3) = New Point(KosuX(3), KosuY(3))
                        myPoints = myPoints2

                        ' The fill colour here is fixed, unlike in the floor routine.
                        If 床入力時塗床表示ToolStripMenuItem.Checked = False Then
                        Else
                            myBrush.Dispose()
                            myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
                            g.FillPolygon(myBrush, myPoints, FillMode.Winding)
                        End If
                        ' The pen is replaced so the outline and the label share the same red
                        ' colour.
                        myPen.Dispose()
                        myPen = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                        g.DrawPolygon(myPen, myPoints)


                        g.ScaleTransform(1, -1)
                        myBrush.Dispose()
                        myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
                        KosuX(0) = Int((Val(YukaZahyo(0, 0)) + Val(YukaZahyo(2, 0))) / 2)
                        KosuY(0) = Int((Val(YukaZahyo(0, 1)) + Val(YukaZahyo(2, 1))) / 2)

                        ' For example, "2.500" becomes "h=2.500".
                        Situmei = "h=" & Situmei
                        sz = g.MeasureString(Situmei, fnt, 3000, sf)
                        '画面上でのスタート位置を設定。
                        screenhidari = CSng(KosuX(0) - Math.Round(sz.Width / 2, 0))
                        screenue = CSng(-KosuY(0) - Math.Round(sz.Height / 2, 0))
                        g.DrawString(Situmei, fnt, myBrush, screenhidari, screenue)
                        g.ScaleTransform(1, -1)

                        ' As above, only the first four matching rows of each k are used.
                        Exit For
                    End If
                End If

            Next i
        Next k
        Finally
            myBrush.Dispose()
            myPen.Dispose()
            fnt.Dispose()
            sf.Dispose()
        End Try
    End Sub
    '-----------------------------------------------------------------------------------
    '   機能      : 平行複写処理を行う関数
    '
    '   返り値    : なし
    '-----------------------------------------------------------------------------------
    Private Sub HeikoHukusya()

        ' Computes the segment of CadData row WorkLine shifted sideways by Oset, toward the side
        ' where the picked point (WX, WY) lies. The result is left in wxx1/wyy1 (start) and
        ' wxx2/wyy2 (end).
        Dim direction As Double
        Dim perpA As Double
        Dim perpB As Double
        Dim perpC As Double
        Dim EqC As Double
        Dim EqD As Double
        Dim TargetOffset As Double
        Dim OnSegment As Double
        Dim dx As Double
        Dim dy As Double

        Dim gx1 As Double
        Dim gy1 As Double

        Dim gx2 As Double
        Dim gy2 As Double
        gx1 = 0
        gy1 = 0
        gx2 = 0
        gy2 = 0
        OnSegment = 0.000001    ' Rounding Error can put the C-D point just off the segment.

        Dim x1 As Double
        Dim y1 As Double

        Dim x2 As Double
        Dim y2 As Double

        x1 = 0
        y1 = 0

        x2 = 0
        y2 = 0



        ' (x1, y1) is the picked point, and (x2, y2)-(x3, y3) are the start and end of the work
        ' line taken from columns 1 to 4.
        x1 = CDbl(WX)
        Dim x3 As Double
        x3 = 0

        y1 = CDbl(WY)
        Dim y3 As Double
        y3 = 0

        x2 = CDbl(CadData(WorkLine, 1))
        y2 = CDbl(CadData(WorkLine, 2))

        x3 = CDbl(CadData(WorkLine, 3))
        y3 = CDbl(CadData(WorkLine, 4))

        ' Calculate two points which are the offset from the segment.
        dx = x3 - x2
        dy = y3 - y2
        perpA = -dy
        perpB = dx
        perpC = (x2 * dy) - (y2 * dx)
        ' determine point side of line variable
        EqD = (dx * (y1 - y2)) - (dy * (x1 - x2))
        ' determine side of line.
        If EqD > 0 Then
            ' EqD is the cross product of the segment direction and the vector to the picked
            ' point. A positive value puts the point on the left of start-to-end; a point exactly
            ' on the line falls to the -1 side.
            direction = 1
        Else
            direction = -1
        End If
        ' Find a point on the parallel (offset) line, on the same side as point D.
        gx1 = x2 - (direction * dy * 1)
        gy1 = y2 + (direction * dx * 1)
        ' (-dy, dx) is perpendicular to the segment and has the same length, so EqC below equals
        ' the segment length. The endpoints must differ, or the division produces a non-finite
        ' ratio.
        gx2 = x3 - (direction * dy * 1)
        gy2 = y3 + (direction * dx * 1)

        'parallel (offset) point C has been found.

        'Calculate EQC    find distance between c1 and c2
        EqC = Math.Sqrt((Math.Pow(gx2 - gx1, 2)) + (Math.Pow(gy2 - gy1, 2)))
        ' Dividing by the length turns the perpendicular into an offset of exactly Oset. For
        ' example, a segment (0,0)-(10,0) with Oset 2 gives a ratio of 0.2.
        TargetOffset = Oset / EqC
        ' Calculate point E E on the line B1-B2 that is offset from B1

        wxx1 = x2 - (direction * dy * TargetOffset)
        ' Continuing the example, a picked point (5,3) gives direction 1 and a start of (0, 0 + 10
        ' * 0.2) = (0, 2).
        wyy1 = y2 + (direction * dx * TargetOffset)
        ' Calculate point F  F on the line B1-B2 that is offset from B2

        wxx2 = x3 - (direction * dy * TargetOffset)
        ' The end moves by the same vector, giving (10, 2), so the copy stays parallel and the
        ' same length.
        wyy2 = y3 + (direction * dx * TargetOffset)

    End Sub
    '-----------------------------------------------------------------------------------
    '   機能      :トリム榜示線のポイント作成
    '
    '   返り値    :無し
    '
    '   備考      : UlineStyle)選択処理のポイント作成
    '-------------------------------------------------------------------------------
    Private Sub ToriSinSakusei()
        ' Appends one trim guide line at the picked point to SinData, runs the check and tidy
        ' routines on it, and redraws the screen.
        Call PointStyleSelect()    '線表示選択処理
        SinCount = SinCount + 1

        ' Style 22 adds a vertical line at X = WX, numbered separately by XSinCount.
        If WorkStyle = 22 Then
            XSinCount = XSinCount + 1
            SinData(SinCount, 0) = 1    '中心に線引き番号
            SinData(SinCount, 1) = WX   'X始点座標
            SinData(SinCount, 3) = WX   'X終点座標
            ' The ±100000 ends make the line span the whole drawing range.
            SinData(SinCount, 2) = -100000 'Y始点座標
            SinData(SinCount, 4) = 100000 'Y終点座標

            SinData(SinCount, 9) = XSinCount    '文字修正用NOデータ

        ElseIf WorkStyle = 21 Then
            ' Style 21 adds a horizontal line at Y = WY, numbered by YSinCount.
            YSinCount = YSinCount + 1
            SinData(SinCount, 0) = 2    '中心に線引き番号
            SinData(SinCount, 1) = -100000  'X始点座標
            SinData(SinCount, 3) = 100000  'X終点座標
            SinData(SinCount, 2) = WY       'Y始点座標
            SinData(SinCount, 4) = WY    'Y終点座標

            SinData(SinCount, 9) = YSinCount    '文字修正用NOデータ

        End If

        ' These resets apply to any style. SinCount is increased for other styles as well, but
        ' their coordinate columns are left unset.
        SinData(SinCount, 5) = 0
        SinData(SinCount, 6) = 0
        SinData(SinCount, 8) = 0

        SinData(SinCount, 10) = 0    'トリムコーナー判定
        SinData(SinCount, 11) = 0    '点数カウント
        SinData(SinCount, 12) = 0    'トリムコーナー斜め変更
        SinData(SinCount, 13) = 0    'トリム通りＣＡＤ変更
        SinData(SinCount, 14) = 0    '文字データ枠
        SinData(SinCount, 15) = 0    '文字データ枠
        SinData(SinCount, 16) = 0    '文字データ枠
        SinData(SinCount, 17) = 0    '文字データ枠
        SinData(SinCount, 18) = 0    '文字データ枠

        ' The new row index is stored before Ippan_TorisinChk runs.
        TorisinHenNO = SinCount


        Ippan_TorisinChk()

        ' If TorisinHenNO comes back as 1000, column 7 of the new row is set to 2; otherwise it is
        ' set to 9.
        If TorisinHenNO = 1000 Then
            SinData(SinCount, 7) = 2
        Else
            SinData(SinCount, 7) = 9
        End If

        ' The two 戻る controls are enabled once a line has been added.
        ToolStrip戻る.Enabled = True
        戻るToolStripMenuItem.Enabled = True
        ' Runs after column 7 has been set, and before the screen is redrawn.
        ToriSinSeiri()    'トリム剪定（プロット）処理関数
        '---GamenSaihyoji---
        GamenSaihyoji()


    End Sub

End Class
