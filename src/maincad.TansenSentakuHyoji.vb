' Highlights the one CAD row at index KabeNumber of the shared CadData table by drawing over it in
' magenta on the shared Graphics g. The shape depends on the kind code in column 0. Kind 12 gets a
' thick line with a circle beyond each end. Kind 13 gathers every row of the same group, draws
' them all and centres one label over their combined bounding box. Other kinds get an outline or a
' pair of offset lines, and kind 4 rows also get a text label chosen by the checked wall menu
' item, sometimes a strength value computed with KabeTairyokuTeigen. Text is drawn between paired
' ScaleTransform(1, -1) calls, and the pen, brush, font and format are released in Finally on
' every exit from the Try block.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Math
Partial Public Class maincad
    Inherits System.Windows.Forms.Form
    '=========================================================
    '        'タンセン選択表示()
    '         壁、窓、開放部面の色替え（強調表示）
    '=========================================================
    Private Sub TansenSentakuHyoji()
        ' Holds the wall's slope and then its angle in radians; it is used only when diagonal text
        ' is rotated.
        Dim Ax As Double
        Dim KabeRect As Drawing.Rectangle
        ' Scale that turns the endpoint difference (a3, b3) into an offset of fixed length, 75 for
        ' the outline and 65 for the side lines.
        Dim SIJI As Object
        Dim CadPen As Drawing.Pen
        Dim MojiBrush As Drawing.SolidBrush
        ' Slots 1 to 4 hold integer endpoint coordinates x1, y1, x2, y2; slots 5 and 6 hold the
        ' perpendicular offset. Slot 0 is not used.
        Dim B(6) As Integer
        Dim a3, b3 As Object
        Dim MojiFont As Drawing.Font
        Dim MojiSize As Integer
        Dim [PROPERTY] As Drawing.StringFormat
        Dim mojidisp As String
        Dim moji_haba As Drawing.SizeF
        Dim xMojiHaba As Single
        Dim yMojiHaba As Single
        Dim XX As Object
        Dim Kakudo As Double
        Dim I As Integer
        Dim J As Integer
        Dim flg As Integer
        ' Keeps the capped wall length so it can still be used after KabeTairyokuTeigen has run.
        Dim xxKabeNagasa As Object
        Dim KabeNagasa As Single
        Dim KabeTairyoku As Single

        ' Starts empty, so if no label rule matches, an empty string is measured and drawn, and
        ' nothing appears.
        mojidisp = ""

        ' RGB builds an OLE colour and FromOle converts it. The pen and the brush share the same
        ' magenta, so filled markers and text match the outlines.
        CadPen = New Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))
        MojiBrush = New Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))
        ' Base text size is 220, scaled down in inverse proportion once scaleFactor passes 0.04.
        ' For example, a scaleFactor of 0.08 gives Fix(220 * 0.04 / 0.08) = 110, while 0.04 or
        ' less keeps 220.
        MojiSize = 220
        If scaleFactor > 0.04 Then
            MojiSize = Fix(MojiSize * 0.04 / scaleFactor)
        End If
        MojiFont = New Drawing.Font("ＭＳ Ｐゴシック", MojiSize, Drawing.FontStyle.Regular)
        ' Default StringFormat, used only so that MeasureString has a format to measure against.
        [PROPERTY] = New Drawing.StringFormat
        Try

        CadPen.DashStyle = Drawing.Drawing2D.DashStyle.Solid

        ' Kind 41 gets no highlight. Exit Sub inside Try still runs Finally, so the drawing
        ' objects are released.
        If CadData(KabeNumber, 0) = 41 Then Exit Sub
        If CadData(KabeNumber, 0) = 12 Then
            ' Endpoint coordinates are truncated to integers because the DrawLine and DrawEllipse
            ' overloads used here take Integer arguments.
            For I = 1 To 4
                B(I) = Int(Val(CadData(KabeNumber, I)))
            Next
            CadPen.Width = 50
            g.DrawLine(CadPen, B(1), B(2), B(3), B(4))

            ' The branch is chosen by the segment's direction so that each 150-wide circle sits
            ' just past its end, outward along the line. In the first case the first circle's
            ' centre is (x1 - 53, y1 - 22) and the second's is (x2 + 53, y2 + 22). If the two x
            ' values or the two y values are equal, no branch matches and only the line is drawn.
            If CadData(KabeNumber, 1) < CadData(KabeNumber, 3) And CadData(KabeNumber, 2) < CadData(KabeNumber, 4) Then
                g.DrawEllipse(CadPen, B(1) - 128, B(2) - 97, 150, 150)
                g.DrawEllipse(CadPen, B(3) - 22, B(4) - 53, 150, 150)
            ElseIf CadData(KabeNumber, 1) < CadData(KabeNumber, 3) And CadData(KabeNumber, 2) > CadData(KabeNumber, 4) Then
                g.DrawEllipse(CadPen, B(1) - 128, B(2) - 53, 150, 150)
                g.DrawEllipse(CadPen, B(3) - 22, B(4) - 97, 150, 150)
            ElseIf CadData(KabeNumber, 1) > CadData(KabeNumber, 3) And CadData(KabeNumber, 2) < CadData(KabeNumber, 4) Then
                g.DrawEllipse(CadPen, B(1) - 22, B(2) - 97, 150, 150)
                g.DrawEllipse(CadPen, B(3) - 128, B(4) - 53, 150, 150)
            ElseIf CadData(KabeNumber, 1) > CadData(KabeNumber, 3) And CadData(KabeNumber, 2) > CadData(KabeNumber, 4) Then
                g.DrawEllipse(CadPen, B(1) - 22, B(2) - 53, 150, 150)
                g.DrawEllipse(CadPen, B(3) - 128, B(4) - 97, 150, 150)
            End If
        ElseIf CadData(KabeNumber, 0) = 13 Then
            CadPen.Width = 80
            flg = 0
            ' Scans rows 1 to LineCount for every kind-13 row whose column 9 equals the selected
            ' row's column 9, so the whole group is highlighted even when only one member was
            ' picked.
            For J = 1 To LineCount
                If Val(CadData(J, 0)) = 13 And Val(CadData(J, 9)) = Val(CadData(KabeNumber, 9)) Then
                    ' Writes 5 into column 7 of each group member. This changes the shared table
                    ' and the change stays after drawing.
                    CadData(J, 7) = 5
                    For I = 1 To 4
                        B(I) = Int(Val(CadData(J, I)))
                    Next
                    g.DrawLine(CadPen, B(1), B(2), B(3), B(4))

                    ' The first member seeds the box wxx1..wxx2, wyy1..wyy2, and later members
                    ' only widen it. For example, (0,0)-(100,50) followed by (200,-20)-(150,10)
                    ' gives x from 0 to 200 and y from -20 to 50.
                    If flg = 0 Then
                        If Val(CadData(J, 1)) <= Val(CadData(J, 3)) Then
                            wxx1 = Val(CadData(J, 1))
                            wxx2 = Val(CadData(J, 3))
                        Else
                            wxx2 = Val(CadData(J, 1))
                            wxx1 = Val(CadData(J, 3))
                        End If
                        If Val(CadData(J, 2)) <= Val(CadData(J, 4)) Then
                            wyy1 = Val(CadData(J, 2))
                            wyy2 = Val(CadData(J, 4))
                        Else
                            wyy2 = Val(CadData(J, 2))
                            wyy1 = Val(CadData(J, 4))
                        End If
                        flg = 1
                    Else
                        If Val(CadData(J, 1)) <= Val(CadData(J, 3)) Then
                            If wxx1 > Val(CadData(J, 1)) Then wxx1 = Val(CadData(J, 1))
                            If wxx2 < Val(CadData(J, 3)) Then wxx2 = Val(CadData(J, 3))
                        Else
                            If wxx1 > Val(CadData(J, 3)) Then wxx1 = Val(CadData(J, 3))
                            If wxx2 < Val(CadData(J, 1)) Then wxx2 = Val(CadData(J, 1))
                        End If
                        If Val(CadData(J, 2)) <= Val(CadData(J, 4)) Then
                            If wyy1 > Val(CadData(J, 2)) Then wyy1 = Val(CadData(J, 2))
                            If wyy2 < Val(CadData(J, 4)) Then wyy2 = Val(CadData(J, 4))
                        Else
                            If wyy1 > Val(CadData(J, 4)) Then wyy1 = Val(CadData(J, 4))
                            If wyy2 < Val(CadData(J, 2)) Then wyy2 = Val(CadData(J, 2))
                        End If
                    End If

                    ' The label comes from column 10 and is overwritten for each member, so the
                    ' last member with a value from 1 to 22 decides the text. Other values leave
                    ' the earlier text unchanged.
                    If Val(CadData(J, 10)) = 1 Then mojidisp = "①"
                    If Val(CadData(J, 10)) = 2 Then mojidisp = "②"
                    If Val(CadData(J, 10)) = 3 Then mojidisp = "③"
                    If Val(CadData(J, 10)) = 4 Then mojidisp = "④"
                    If Val(CadData(J, 10)) = 5 Then mojidisp = "⑤"
                    If Val(CadData(J, 10)) = 6 Then mojidisp = "⑥"
                    If Val(CadData(J, 10)) = 7 Then mojidisp = "⑦"
                    If Val(CadData(J, 10)) = 8 Then mojidisp = "⑧"
                    If Val(CadData(J, 10)) = 9 Then mojidisp = "⑨"
                    If Val(CadData(J, 10)) = 10 Then mojidisp = "⑩"
                    If Val(CadData(J, 10)) = 11 Then mojidisp = "⑪"
                    If Val(CadData(J, 10)) = 12 Then mojidisp = "⑫"
                    If Val(CadData(J, 10)) = 13 Then mojidisp = "⑬"
                    If Val(CadData(J, 10)) = 14 Then mojidisp = "⑭"
                    If Val(CadData(J, 10)) = 15 Then mojidisp = "⑮"
                    If Val(CadData(J, 10)) = 16 Then mojidisp = "⑯"
                    If Val(CadData(J, 10)) = 17 Then mojidisp = "--"
                    If Val(CadData(J, 10)) = 18 Then mojidisp = "31"
                    If Val(CadData(J, 10)) = 19 Then mojidisp = "32"
                    If Val(CadData(J, 10)) = 20 Then mojidisp = "33"
                    If Val(CadData(J, 10)) = 21 Then mojidisp = "34"
                    If Val(CadData(J, 10)) = 22 Then mojidisp = "35"
                End If
            Next
            ' The group label uses a larger bold font with a base size of 500, scaled by the same
            ' rule as the 220 base.
            MojiSize = 500
            If scaleFactor > 0.04 Then
                MojiSize = Fix(MojiSize * 0.04 / scaleFactor)
            End If
            MojiFont.Dispose()
            MojiFont = New Drawing.Font("ＭＳ ゴシック", MojiSize, Drawing.FontStyle.Bold)

            ' Flips the Y axis so that text is not drawn mirrored. Y positions are therefore
            ' negated, and the second ScaleTransform(1, -1) undoes the flip because applying it
            ' twice gives the identity.
            g.ScaleTransform(1, -1)
            moji_haba = g.MeasureString(mojidisp, MojiFont, 5000, [PROPERTY])
            ' Centres the text on the box: midpoint minus half the measured size. For example,
            ' wxx1 0, wxx2 200 and a text width of 60 give x = 100 - 30 = 70. The y midpoint is
            ' negated to match the flipped axis.
            xMojiHaba = CSng(Int((Val(wxx1) + Val(wxx2)) / 2) - Round(moji_haba.Width / 2, 0))
            yMojiHaba = CSng(-Int((Val(wyy1) + Val(wyy2)) / 2) - Round(moji_haba.Height / 2, 0))
            g.DrawString(mojidisp, MojiFont, MojiBrush, xMojiHaba, yMojiHaba)
            g.ScaleTransform(1, -1)

            MojiFont.Dispose()
            ' Rebuilds the font after disposing the bold one, so MojiFont still refers to a live
            ' font when Finally disposes it.
            MojiFont = New Drawing.Font("ＭＳ ゴシック", MojiSize, Drawing.FontStyle.Regular)
        Else
            ' A zero in column 20 gets a full outline or a thick line; a nonzero value gets two
            ' thin lines, one on each side of the wall.
            If CadData(KabeNumber, 20) = 0 Then
                ' When TaiShindanKOHO is 3, the wall is boxed in a band 150 wide. Vertical and
                ' horizontal walls use DrawRectangle, and diagonal walls use four lines.
                If TaiShindanKOHO = 3 Then
                    CadPen.Width = 40
                    If Val(CadData(KabeNumber, 1)) = Val(CadData(KabeNumber, 3)) Then
                        KabeRect.X = Int(Val(CadData(KabeNumber, 1))) - 75
                        KabeRect.Y = Int(Val(CadData(KabeNumber, 2)))
                        KabeRect.Width = 150
                        KabeRect.Height = Int(Abs(Val(CadData(KabeNumber, 2)) - Val(CadData(KabeNumber, 4))))
                        g.DrawRectangle(CadPen, KabeRect)
                    ElseIf Val(CadData(KabeNumber, 2)) = Val(CadData(KabeNumber, 4)) Then
                        KabeRect.X = Int(Val(CadData(KabeNumber, 1)))
                        KabeRect.Y = Int(Val(CadData(KabeNumber, 2))) - 75
                        KabeRect.Width = Int(Abs(Val(CadData(KabeNumber, 1)) - Val(CadData(KabeNumber, 3))))
                        KabeRect.Height = 150
                        g.DrawRectangle(CadPen, KabeRect)
                    Else
                        ' For a diagonal wall, SIJI = 75 / length, so (b3, -a3) * SIJI is a
                        ' perpendicular offset of length 75. For example, (0,0)-(300,400) gives a3
                        ' = -300, b3 = -400, length 500, SIJI 0.15, B(5) = -45, B(6) = -60, so the
                        ' offset is (-60, 45).
                        a3 = Val(CadData(KabeNumber, 1)) - Val(CadData(KabeNumber, 3))
                        b3 = Val(CadData(KabeNumber, 2)) - Val(CadData(KabeNumber, 4))
                        SIJI = 75 / Math.Sqrt(a3 ^ 2 + b3 ^ 2)
                        For I = 1 To 4
                            B(I) = Int(Val(CadData(KabeNumber, I)))
                        Next
                        B(5) = Int(a3 * SIJI)
                        B(6) = Int(b3 * SIJI)
                        ' The first two lines are the long sides, shifted each way by the offset.
                        ' The last two close the ends, giving a rotated rectangle 150 wide.
                        g.DrawLine(CadPen, B(1) + B(6), B(2) - B(5), B(3) + B(6), B(4) - B(5))
                        g.DrawLine(CadPen, B(1) - B(6), B(2) + B(5), B(3) - B(6), B(4) + B(5))
                        g.DrawLine(CadPen, B(1) + B(6), B(2) - B(5), B(1) - B(6), B(2) + B(5))
                        g.DrawLine(CadPen, B(3) + B(6), B(4) - B(5), B(3) - B(6), B(4) + B(5))
                    End If
                Else
                    ' With KabeSiyoHyoji 0, the highlight is an 80-wide line along the wall
                    ' centre. The other mode values reach only the comparisons below, which draw
                    ' nothing in this block.
                    If KabeSiyoHyoji = 0 Then
                        '*************************************************************
                        For I = 1 To 4
                            B(I) = Int(Val(CadData(KabeNumber, I)))
                        Next
                        CadPen.Width = 80
                        g.DrawLine(CadPen, B(1), B(2), B(3), B(4))
                        '*************************************************************
                    ElseIf KabeSiyoHyoji = 1 Or KabeSiyoHyoji = 2 Or KabeSiyoHyoji = 4 Or KabeSiyoHyoji = 5 Then
                        If CadData(KabeNumber, 1) = CadData(KabeNumber, 3) Then
                        ElseIf CadData(KabeNumber, 2) = CadData(KabeNumber, 4) Then
                        End If
                    ElseIf KabeSiyoHyoji = 3 Then
                        If CadData(KabeNumber, 9) > KaisyuHyojiNO + 20 Then
                            If CadData(KabeNumber, 1) = CadData(KabeNumber, 3) Then
                            ElseIf CadData(KabeNumber, 2) = CadData(KabeNumber, 4) Then
                            End If
                        End If
                    End If
                End If
            Else
                CadPen.Width = 20
                '*************************************************************
                For I = 1 To 4
                    B(I) = Int(Val(CadData(KabeNumber, I)))
                Next
                If Val(CadData(KabeNumber, 1)) = Val(CadData(KabeNumber, 3)) Then
                    g.DrawLine(CadPen, B(1) - 65, B(2), B(3) - 65, B(4))
                    g.DrawLine(CadPen, B(1) + 65, B(2), B(3) + 65, B(4))
                ElseIf Val(CadData(KabeNumber, 2)) = Val(CadData(KabeNumber, 4)) Then
                    g.DrawLine(CadPen, B(1), B(2) - 65, B(3), B(4) - 65)
                    g.DrawLine(CadPen, B(1), B(2) + 65, B(3), B(4) + 65)
                Else
                    ' Same perpendicular construction as the outline above, with a length of 65.
                    ' For example, the 300-400-500 wall gives SIJI 0.13, B(5) = -39, B(6) = -52.
                    a3 = Val(CadData(KabeNumber, 1)) - Val(CadData(KabeNumber, 3))
                    b3 = Val(CadData(KabeNumber, 2)) - Val(CadData(KabeNumber, 4))
                    SIJI = 65 / Math.Sqrt(a3 ^ 2 + b3 ^ 2)
                    For I = 1 To 4
                        B(I) = Int(Val(CadData(KabeNumber, I)))
                    Next
                    B(5) = Int(a3 * SIJI)
                    B(6) = Int(b3 * SIJI)
                    g.DrawLine(CadPen, B(1) + B(6), B(2) - B(5), B(3) + B(6), B(4) - B(5))
                    g.DrawLine(CadPen, B(1) - B(6), B(2) + B(5), B(3) - B(6), B(4) + B(5))
                End If
            End If

            ' Kind 1 also gets an 80-wide centre line, drawn over whatever was drawn above.
            If Val(CadData(KabeNumber, 0)) = 1 Then
                CadPen.Width = 80
                For I = 1 To 4
                    B(I) = Int(Val(CadData(KabeNumber, I)))
                Next
                g.DrawLine(CadPen, B(1), B(2), B(3), B(4))
            ElseIf Val(CadData(KabeNumber, 0)) = 4 Then
                For I = 1 To 4
                    B(I) = Int(Val(CadData(KabeNumber, I)))
                Next
                ' When TaiShindanKOHO is below 3, kind 4 gets a filled 160-square centred on each
                ' endpoint.
                If TaiShindanKOHO < 3 Then
                    g.FillRectangle(MojiBrush, B(1) - 80, B(2) - 80, 160, 160)
                    g.FillRectangle(MojiBrush, B(3) - 80, B(4) - 80, 160, 160)
                End If
                '********************************************************************************
                If Val(Val(CadData(KabeNumber, 14))) = 0 Then
                    Exit Sub
                End If
                '******************判定のチェック*****************************
                SumSyahen = Fix(Sqrt((Val(CadData(KabeNumber, 3)) - Val(CadData(KabeNumber, 1))) ^ 2 + (Val(CadData(KabeNumber, 4)) - Val(CadData(KabeNumber, 2))) ^ 2))
                ' Walls shorter than 899, or 599 when Miman900Chk is set, are labelled only if
                ' DFRenkabe is on and RenkabeChk sets Renkabe. RenkabeChk reads columns 0 to 4, 8
                ' and 12 packed into RenkabeDATAChk, so the array must be filled before the call.
                If Miman900Chk = False Then
                    If SumSyahen < 899 Then
                        If DFRenkabe = False Then Exit Sub
                        RenkabeDATAChk(0) = CadData(KabeNumber, 0)
                        RenkabeDATAChk(1) = CadData(KabeNumber, 1)
                        RenkabeDATAChk(2) = CadData(KabeNumber, 2)
                        RenkabeDATAChk(3) = CadData(KabeNumber, 3)
                        RenkabeDATAChk(4) = CadData(KabeNumber, 4)
                        RenkabeDATAChk(5) = CadData(KabeNumber, 8)
                        RenkabeDATAChk(6) = CadData(KabeNumber, 12)
                        Call RenkabeChk()
                        If Renkabe = False Then Exit Sub
                    End If
                Else
                    If SumSyahen < 599 Then
                        If DFRenkabe = False Then Exit Sub
                        RenkabeDATAChk(0) = CadData(KabeNumber, 0)
                        RenkabeDATAChk(1) = CadData(KabeNumber, 1)
                        RenkabeDATAChk(2) = CadData(KabeNumber, 2)
                        RenkabeDATAChk(3) = CadData(KabeNumber, 3)
                        RenkabeDATAChk(4) = CadData(KabeNumber, 4)
                        RenkabeDATAChk(5) = CadData(KabeNumber, 8)
                        RenkabeDATAChk(6) = CadData(KabeNumber, 12)
                        Call RenkabeChk()
                        If Renkabe = False Then Exit Sub
                    End If
                End If
                '********************************************************************************
                If Val(CadData(KabeNumber, 20)) > 0 Then
                    If Val(CadData(KabeNumber, 34)) = 5 Then Exit Sub
                End If

                ' KabeSiyoHyoji 5 skips all text building and drawing and jumps to BBB1, which is
                ' still inside Try.
                If KabeSiyoHyoji = 5 Then GoTo BBB1
                ' The checked menu items are tested in a fixed order: the three specification
                ' items, then 壁基準, 壁算定 and 壁倍率. The first match builds the text, and if none is
                ' checked the text stays empty.
                If 壁仕様接合ToolStripMenuItem.Checked Or 壁仕様ToolStripMenuItem.Checked Or 壁仕様精密窓掃出ToolStripMenuItem.Checked Then
                    '窓で剛床倍率が入力されている時
                    If TaiShindan = 1 And Val(CadData(KabeNumber, 20)) >= 1 Then
                        If Val(CadData(KabeNumber, 21)) = 1 Then mojidisp = "窓"
                        If Val(CadData(KabeNumber, 21)) = 2 Then mojidisp = "掃出"
                    ElseIf TaiShindan = 2 And Val(CadData(KabeNumber, 20)) >= 1 And 壁仕様精密窓掃出ToolStripMenuItem.Checked = True Then
                        '精密診断で仕様「窓掃出有」
                        If Val(CadData(KabeNumber, 21)) = 1 Then mojidisp = "窓"
                        If Val(CadData(KabeNumber, 21)) = 2 Then mojidisp = "掃出"
                    Else
                        ' Maps column 9 to a mark: circled numbers for 1 to 20 and full-width
                        ' letters Ａ to Ｔ for 21 to 40. Values outside 1 to 40 leave the text
                        ' empty.
                        If Val(CadData(KabeNumber, 9)) = 1 Then mojidisp = "①"
                        If Val(CadData(KabeNumber, 9)) = 2 Then mojidisp = "②"
                        If Val(CadData(KabeNumber, 9)) = 3 Then mojidisp = "③"
                        If Val(CadData(KabeNumber, 9)) = 4 Then mojidisp = "④"
                        If Val(CadData(KabeNumber, 9)) = 5 Then mojidisp = "⑤"
                        If Val(CadData(KabeNumber, 9)) = 6 Then mojidisp = "⑥"
                        If Val(CadData(KabeNumber, 9)) = 7 Then mojidisp = "⑦"
                        If Val(CadData(KabeNumber, 9)) = 8 Then mojidisp = "⑧"
                        If Val(CadData(KabeNumber, 9)) = 9 Then mojidisp = "⑨"
                        If Val(CadData(KabeNumber, 9)) = 10 Then mojidisp = "⑩"
                        If Val(CadData(KabeNumber, 9)) = 11 Then mojidisp = "⑪"
                        If Val(CadData(KabeNumber, 9)) = 12 Then mojidisp = "⑫"
                        If Val(CadData(KabeNumber, 9)) = 13 Then mojidisp = "⑬"
                        If Val(CadData(KabeNumber, 9)) = 14 Then mojidisp = "⑭"
                        If Val(CadData(KabeNumber, 9)) = 15 Then mojidisp = "⑮"
                        If Val(CadData(KabeNumber, 9)) = 16 Then mojidisp = "⑯"
                        If Val(CadData(KabeNumber, 9)) = 17 Then mojidisp = "⑰"
                        If Val(CadData(KabeNumber, 9)) = 18 Then mojidisp = "⑱"
                        If Val(CadData(KabeNumber, 9)) = 19 Then mojidisp = "⑲"
                        If Val(CadData(KabeNumber, 9)) = 20 Then mojidisp = "⑳"
                        If Val(CadData(KabeNumber, 9)) = 21 Then mojidisp = "Ａ"
                        If Val(CadData(KabeNumber, 9)) = 22 Then mojidisp = "Ｂ"
                        If Val(CadData(KabeNumber, 9)) = 23 Then mojidisp = "Ｃ"
                        If Val(CadData(KabeNumber, 9)) = 24 Then mojidisp = "Ｄ"
                        If Val(CadData(KabeNumber, 9)) = 25 Then mojidisp = "Ｅ"
                        If Val(CadData(KabeNumber, 9)) = 26 Then mojidisp = "Ｆ"
                        If Val(CadData(KabeNumber, 9)) = 27 Then mojidisp = "Ｇ"
                        If Val(CadData(KabeNumber, 9)) = 28 Then mojidisp = "Ｈ"
                        If Val(CadData(KabeNumber, 9)) = 29 Then mojidisp = "Ｉ"
                        If Val(CadData(KabeNumber, 9)) = 30 Then mojidisp = "Ｊ"
                        If Val(CadData(KabeNumber, 9)) = 31 Then mojidisp = "Ｋ"
                        If Val(CadData(KabeNumber, 9)) = 32 Then mojidisp = "Ｌ"
                        If Val(CadData(KabeNumber, 9)) = 33 Then mojidisp = "Ｍ"
                        If Val(CadData(KabeNumber, 9)) = 34 Then mojidisp = "Ｎ"
                        If Val(CadData(KabeNumber, 9)) = 35 Then mojidisp = "Ｏ"
                        If Val(CadData(KabeNumber, 9)) = 36 Then mojidisp = "Ｐ"
                        If Val(CadData(KabeNumber, 9)) = 37 Then mojidisp = "Ｑ"
                        If Val(CadData(KabeNumber, 9)) = 38 Then mojidisp = "Ｒ"
                        If Val(CadData(KabeNumber, 9)) = 39 Then mojidisp = "Ｓ"
                        If Val(CadData(KabeNumber, 9)) = 40 Then mojidisp = "Ｔ"
                    End If
                    ' Jumps straight to BBB and skips the font rebuild at AAA. MojiFont still
                    ' holds the font created at the top with the same face and 220 base size, so
                    ' the text looks the same.
                    If TaiShindan = 2 And Val(CadData(KabeNumber, 20)) >= 1 And 壁仕様精密窓掃出ToolStripMenuItem.Checked = True Then
                        GoTo BBB
                    ElseIf KabeSiyoHyoji = 1 Then
                        ' KabeSiyoHyoji 1 replaces the number with a Roman numeral from column 16
                        ' and appends 改 when column 25 is 1. If column 16 is outside 1 to 4, the
                        ' number text stays and only the suffix may be added.
                        If Val(CadData(KabeNumber, 16)) = 1 Then mojidisp = "Ⅰ"
                        If Val(CadData(KabeNumber, 16)) = 2 Then mojidisp = "Ⅱ"
                        If Val(CadData(KabeNumber, 16)) = 3 Then mojidisp = "Ⅲ"
                        If Val(CadData(KabeNumber, 16)) = 4 Then mojidisp = "Ⅳ"
                        If Val(CadData(KabeNumber, 25)) = 1 Then mojidisp = mojidisp & "改"
                    ElseIf KabeSiyoHyoji = 2 Then
                        If Val(CadData(KabeNumber, 23)) = 1 Then mojidisp = "Ⅰ"
                        If Val(CadData(KabeNumber, 23)) = 2 Then mojidisp = "Ⅱ"
                        If Val(CadData(KabeNumber, 23)) = 3 Then mojidisp = "Ⅲ"
                        If Val(CadData(KabeNumber, 26)) = 1 Then
                            mojidisp = mojidisp & "改"
                        End If
                    ElseIf KabeSiyoHyoji = 3 Then
                        ' KabeSiyoHyoji 3 keeps the number and appends 壁 when column 9 exceeds
                        ' KaisyuHyojiNO + 20, 接 when column 25 is 1, or 壁接 when both hold.
                        If CadData(KabeNumber, 9) > KaisyuHyojiNO + 20 And CadData(KabeNumber, 25) = 1 Then
                            mojidisp = mojidisp & "壁接"
                        ElseIf CadData(KabeNumber, 9) > KaisyuHyojiNO + 20 Then
                            mojidisp = mojidisp & "壁"
                        ElseIf CadData(KabeNumber, 25) = 1 Then
                            mojidisp = mojidisp & "接"
                        End If
                    ElseIf KabeSiyoHyoji = 4 Then
                        If Val(CadData(KabeNumber, 18)) = 1 Then mojidisp = "Ⅰ"
                        If Val(CadData(KabeNumber, 18)) = 2 Then mojidisp = "Ⅱ"
                        If Val(CadData(KabeNumber, 18)) = 3 Then mojidisp = "Ⅲ"
                        If Val(CadData(KabeNumber, 24)) = 1 Then mojidisp = mojidisp & "改"
                    ElseIf KabeSiyoHyoji = 6 Then
                    ElseIf TaiShindan = 2 And 壁仕様ToolStripMenuItem.Checked = False Then
                        ' Str puts a leading space before non-negative numbers and Trim removes
                        ' it. For example, columns 16, 21 and 18 holding 2, 0 and 1 append "201".
                        mojidisp = mojidisp & Trim(Str(CadData(KabeNumber, 16))) & Trim(Str(CadData(KabeNumber, 21))) & Trim(Str(CadData(KabeNumber, 18)))
                    ElseIf TaiShindan = 1 And 壁仕様ToolStripMenuItem.Checked = False Then
                        If CadData(KabeNumber, 20) = 0 Then
                            '*************************************************************
                            If Val(CadData(KabeNumber, 16)) = 0 Then
                                mojidisp = mojidisp & Trim(Str(WWSetugoNo(Kaisu)))
                            Else
                                mojidisp = mojidisp & Trim(Str(CadData(KabeNumber, 16)))
                            End If
                            If Val(CadData(KabeNumber, 8)) = 1 Then
                                If Val(CadData(KabeNumber, 23)) = 0 Then
                                    mojidisp = mojidisp & Trim(Str(KisoBunRui))
                                Else
                                    mojidisp = mojidisp & Trim(Str(CadData(KabeNumber, 23)))
                                End If
                            End If
                        End If
                    End If
                ElseIf 壁基準ToolStripMenuItem.Checked = True Then
                    ' Solid walls show column 14 to two decimals. In the first diagnosis mode,
                    ' openings show a fixed 0.60 or 0.30 chosen by column 21.
                    If CadData(KabeNumber, 20) = 0 Then
                        mojidisp = Format(CadData(KabeNumber, 14), "0.00")
                    ElseIf TaiShindan = 1 Then
                        If CadData(KabeNumber, 21) = 1 Then
                            mojidisp = "0.60"
                        End If
                        If CadData(KabeNumber, 21) = 2 Then
                            mojidisp = "0.30"
                        End If
                    Else
                        If CadData(KabeNumber, 1) = CadData(KabeNumber, 3) Then
                            ' Length is divided by 1000 and capped at 3. A column 21 of 1 uses 40
                            ' and any other value uses 20. For example, a length of 1820 gives
                            ' 1.82 and Fix(40 / 1.82) / 100 = 0.21. With 1.5 in column 14, Fix(1.5
                            ' * 0.21 * 100) / 100 = 0.31.
                            KabeNagasa = Abs(Val(CadData(KabeNumber, 4)) - Val(CadData(KabeNumber, 2))) / 1000
                        ElseIf CadData(KabeNumber, 2) = CadData(KabeNumber, 4) Then
                            KabeNagasa = Abs(Val(CadData(KabeNumber, 3)) - Val(CadData(KabeNumber, 1))) / 1000
                        Else
                            KabeNagasa = Fix(Math.Sqrt((Val(CadData(KabeNumber, 3)) - Val(CadData(KabeNumber, 1))) ^ 2 + (Val(CadData(KabeNumber, 4)) - Val(CadData(KabeNumber, 2))) ^ 2)) / 1000
                        End If
                        If KabeNagasa > 3 Then KabeNagasa = 3
                        If CadData(KabeNumber, 21) = 1 Then
                            KabeTairyoku = Fix(40 / KabeNagasa) / 100
                        Else
                            KabeTairyoku = Fix(20 / KabeNagasa) / 100
                        End If
                        KabeTairyoku = Fix(Val(CadData(KabeNumber, 14)) * KabeTairyoku * 100) / 100
                        mojidisp = Format(KabeTairyoku, "0.00")

                    End If
                ElseIf 壁算定ToolStripMenuItem.Checked Then
                    ' Copies this row into the shared W fields before KabeTairyokuTeigen is
                    ' called. WKaikoTeigen, WSetugoTeigen and WRekaTeigen are read after that
                    ' call.
                    WWKaisu = CadData(KabeNumber, 8)
                    WSetugoNo = CadData(KabeNumber, 16)
                    WRekaNo = CadData(KabeNumber, 18)
                    WKaikoHaba = CadData(KabeNumber, 20)
                    WKaikoBetu = CadData(KabeNumber, 21)
                    WKabeTiryoku = CadData(KabeNumber, 14)
                    If CadData(KabeNumber, 1) = CadData(KabeNumber, 3) Then
                        WKabeNagasa = Abs(Val(CadData(KabeNumber, 4)) - Val(CadData(KabeNumber, 2))) / 1000
                    ElseIf CadData(KabeNumber, 2) = CadData(KabeNumber, 4) Then
                        WKabeNagasa = Abs(Val(CadData(KabeNumber, 3)) - Val(CadData(KabeNumber, 1))) / 1000
                    Else
                        WKabeNagasa = Fix(Math.Sqrt((Val(CadData(KabeNumber, 3)) - Val(CadData(KabeNumber, 1))) ^ 2 + (Val(CadData(KabeNumber, 4)) - Val(CadData(KabeNumber, 2))) ^ 2)) / 1000
                    End If
                    ' The length is capped at 3 the same way as in the 壁基準 branch, and the capped
                    ' value is kept in xxKabeNagasa.
                    If WKabeNagasa > 3 Then WKabeNagasa = 3
                    xxKabeNagasa = WKabeNagasa
                    If Val(CadData(KabeNumber, 23)) = 0 Then
                        WKisoBunRui = KisoBunRui
                    Else
                        WKisoBunRui = CadData(KabeNumber, 23)
                    End If
                    '*******補正チェック*********************
                    If JokaiChk1 = True Then
                        JokaiChk2 = True
                        If Kaidate = 1 And CadData(KabeNumber, 8) = 1 Then
                            JokaiEriaSerch()
                        End If
                        If Kaidate = 2 And CadData(KabeNumber, 8) <= 2 Then
                            JokaiEriaSerch()
                        End If
                    Else
                        JokaiChk2 = False
                    End If
                    '********************************************
                    Call KabeTairyokuTeigen()
                    '98-7-8緩和
                    If xxKabeNagasa <> 1 Then
                        XX = CadData(KabeNumber, 14) * xxKabeNagasa
                    Else
                        XX = CadData(KabeNumber, 14)
                    End If
                    ' WKaikoTeigen is applied only when it lies strictly between 0 and 1, so 0 or
                    ' values of 1 and above leave XX unchanged.
                    If WKaikoTeigen > 0 And WKaikoTeigen < 1 Then
                        XX = XX * WKaikoTeigen
                    End If
                    '98-7-9緩和
                    If TaiShindan = 1 Then WRekaTeigen = 1
                    If WSetugoTeigen < WRekaTeigen Then
                        XX = XX * WSetugoTeigen
                    Else
                        XX = XX * WRekaTeigen
                    End If


                    '=================================================================================
                    If TaiShindan = 1 Then
                        If CadData(KabeNumber, 20) = 0 Then
                            ' Truncates to two decimals after adding a tenth of a hundredth, so a
                            ' floating result such as 0.69999 gives Fix(70.099) / 100 = 0.70
                            ' instead of 0.69.
                            XX = Fix((XX * 100) + 0.1) / 100
                            mojidisp = Format(XX, "0.00")
                        ElseIf Val(CadData(KabeNumber, 21)) = 1 Then
                            If xxKabeNagasa <> 1 Then
                                XX = 0.6 * xxKabeNagasa
                            Else
                                XX = 0.6
                            End If
                            XX = Fix((XX * 100) + 0.1) / 100
                            mojidisp = Format(XX, "0.00")
                        ElseIf Val(CadData(KabeNumber, 21)) = 2 Then
                            If xxKabeNagasa <> 1 Then
                                XX = 0.3 * xxKabeNagasa
                            Else
                                XX = 0.3
                            End If
                            XX = Fix((XX * 100) + 0.1) / 100
                            mojidisp = Format(XX, "0.00")
                        End If
                    ElseIf TaiShindan = 2 Then
                        XX = Fix((XX * 100) + 0.1) / 100
                        mojidisp = Format(XX, "0.00")
                    End If
                ElseIf 壁倍率ToolStripMenuItem.Checked Then
                    ' 壁倍率 shows column 10 for solid walls and a word from column 21 for openings.
                    If CadData(KabeNumber, 20) = 0 Then
                        mojidisp = Format(CadData(KabeNumber, 10), "0.00")
                    Else
                        If Val(CadData(KabeNumber, 21)) = 1 Then mojidisp = "窓"
                        If Val(CadData(KabeNumber, 21)) = 2 Then mojidisp = "掃出"
                    End If
                End If
AAA:
                ' Recreates the 220-based font, so every label reaching AAA uses the same face and
                ' scaled size.
                MojiSize = 220
                If scaleFactor > 0.04 Then
                    MojiSize = Fix(MojiSize * 0.04 / scaleFactor)
                End If
                MojiFont.Dispose()
                MojiFont = New Drawing.Font("ＭＳ Ｐゴシック", MojiSize, Drawing.FontStyle.Regular)
BBB:
                ' Flips Y for text as in the group label above. Positions below use negated y
                ' values, and the matching ScaleTransform after the placement branches restores
                ' the axis.
                g.ScaleTransform(1, -1)
                moji_haba = g.MeasureString(mojidisp, MojiFont, 3000, [PROPERTY])
                ' Column 12 chooses the placement. With 1, the text is centred on the wall's x
                ' midpoint and its box ends 50 units beyond the negated y2.
                If CadData(KabeNumber, 12) = 1 Then
                    xMojiHaba = CSng(((Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2) - (moji_haba.Width / 2))
                    yMojiHaba = CSng((-Val(CadData(KabeNumber, 4))) - 50 - moji_haba.Height)
                    g.DrawString(mojidisp, MojiFont, MojiBrush, xMojiHaba, yMojiHaba)
                ElseIf CadData(KabeNumber, 12) = 2 Then
                    ' With column 12 at 2 and YkabeMojiHyojiChk set, the origin moves to (x2, mid
                    ' y) and the text is rotated 90 degrees and centred 50 units off the wall. The
                    ' rotation and then the translation are undone in reverse order, leaving only
                    ' the flip in place.
                    If YkabeMojiHyojiChk = True Then
                        xMojiHaba = Val(CadData(KabeNumber, 3))
                        yMojiHaba = -(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2
                        g.TranslateTransform(xMojiHaba, yMojiHaba)
                        g.RotateTransform(-90)
                        g.DrawString(mojidisp, MojiFont, MojiBrush, -moji_haba.Width / 2, -moji_haba.Height - 50)
                        g.RotateTransform(90)

                        g.TranslateTransform(-xMojiHaba, -yMojiHaba)
                    Else
                        ' Without rotation, the text's right edge sits 50 left of x2, and it is
                        ' vertically centred on the wall midpoint with a further 30 offset.
                        xMojiHaba = CSng(Int(Val(CadData(KabeNumber, 3)) - 50) - Round(moji_haba.Width, 0))
                        yMojiHaba = CSng((-Int((Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2)) - 30 - Round(moji_haba.Height / 2, 0))
                        g.DrawString(mojidisp, MojiFont, MojiBrush, xMojiHaba, yMojiHaba)


                    End If

                ElseIf NanameMojiHyojiChk Then
                    Ax = (Val(CadData(KabeNumber, 4)) - Val(CadData(KabeNumber, 2))) / (Val(CadData(KabeNumber, 3)) - Val(CadData(KabeNumber, 1)))
                    Ax = Atan(Ax)
                    ' Converts to degrees truncated to tenths, so a slope of 1 gives 45.0. Angles
                    ' between -90 and -45 are shifted by 180 (for example -60 becomes 120). The
                    ' rotation is negated because Y is flipped.
                    Kakudo = Fix(Ax * 1800 / PI) / 10
                    If Kakudo < -45 And Kakudo > -90 Then Kakudo = 180 + Kakudo
                    xMojiHaba = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2
                    yMojiHaba = -(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2
                    g.TranslateTransform(xMojiHaba, yMojiHaba)
                    g.RotateTransform(-Kakudo)
                    g.DrawString(mojidisp, MojiFont, MojiBrush, -moji_haba.Width / 2, -moji_haba.Height - 50)
                    g.RotateTransform(Kakudo)

                    g.TranslateTransform(-xMojiHaba, -yMojiHaba)
                ElseIf CadData(KabeNumber, 12) = 3 Then
                    ' Column 12 value 3 puts the text to the left of the midpoint (right edge at
                    ' the midpoint) when y1 < y2, and starts it at the midpoint otherwise. In both
                    ' cases it sits 30 beyond the midpoint on the flipped axis.
                    If CadData(KabeNumber, 2) < CadData(KabeNumber, 4) Then
                        xMojiHaba = CSng(((Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2) - moji_haba.Width)
                        yMojiHaba = CSng(-(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2 - 30 - moji_haba.Height)
                        g.DrawString(mojidisp, MojiFont, MojiBrush, xMojiHaba, yMojiHaba)
                    Else
                        xMojiHaba = CSng(((Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2))
                        yMojiHaba = CSng(-(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2 - 30 - moji_haba.Height)
                        g.DrawString(mojidisp, MojiFont, MojiBrush, xMojiHaba, yMojiHaba)
                    End If
                ElseIf CadData(KabeNumber, 12) = 4 Then
                    ' Column 12 value 4 puts the text's right edge 50 left of the midpoint and
                    ' vertically centres it with a 30 offset.
                    xMojiHaba = CSng(((Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2) - 50 - moji_haba.Width)
                    yMojiHaba = CSng(-(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2 - 30 - moji_haba.Height / 2)
                    g.DrawString(mojidisp, MojiFont, MojiBrush, xMojiHaba, yMojiHaba)
                End If
                g.ScaleTransform(1, -1)
                ' Swaps in a fresh font so that MojiFont refers to one undisposed font, which
                ' Finally then disposes.
                MojiFont.Dispose()
                MojiFont = New Drawing.Font("ＭＳ ゴシック", MojiSize, Drawing.FontStyle.Regular)
            End If
' Target for the KabeSiyoHyoji 5 jump. No text has been drawn, and the Finally block below still
' releases the drawing objects.
BBB1:
        End If
        Finally
            ' Runs on every way out of the Try block, including each Exit Sub above, so the pen,
            ' brush, font and format are always disposed.
            CadPen.Dispose()
            MojiBrush.Dispose()
            MojiFont.Dispose()
            [PROPERTY].Dispose()
        End Try
    End Sub
End Class
