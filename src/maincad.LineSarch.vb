' Picks the drawing line under the cursor at WX, WY, stores its row number in WorkLine and, in
' some modes, moves the cursor onto that line. The temporary rows are first appended to CadData.
' The rows are then scanned at growing tolerances from 10 up to Gosa, filtered by the type code in
' column 0 and by the current mode flags. The search stops at the first row whose perpendicular
' distance is within the tolerance and whose extent brackets the cursor. In selection mode 1 a
' second pass runs with a different set of excluded codes. With back data shown, most work styles
' hand the search to LineSarchDXF instead.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Math

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    'カーソル線取得サブルーチン
    Private Sub LineSarch()
        Dim X1, Y1, X2, Y2, AA, BB, CC, DD, EE, Kikaku, X, Y, x3 As Double
        Dim i, j As Integer
        Dim myangle, myval As Double
        Dim gflag, SenSu As Object
        Dim xb, yb As Double
        ' xa and ya hold the two points where the tolerance circle crosses the line, at indices 0
        ' and 1.
        Dim xa(), ya() As Object
        Dim Hani As Double

        X1 = 0
        X2 = 0
        Y1 = 0
        Y2 = 0
        ReDim xa(1)
        ReDim ya(1)
        ' The empty branch makes styles 1, 2, 4, 5 and 18 always use the normal search, whatever
        ' the back-data menu state.
        If WorkStyle = 1 Or WorkStyle = 2 Or WorkStyle = 4 Or WorkStyle = 5 Or WorkStyle = 18 Then
        ElseIf (バックデータ表示ToolStripMenuItem.Checked = True) Then
            Call LineSarchDXF()
            Exit Sub
        End If
        ' WorkLine stays 0 when no row qualifies, including the early exit when there are no rows.
        WorkLine = 0
        ' Tolerance that keeps a tangent or a zero-length row from counting as a hit.
        Kikaku = 0.000001
        ' The cursor is copied first because WX and WY are overwritten by the snap, and the
        ' geometry must use the original position.
        xb = WX
        yb = WY
        If ItijiDataCount <> 0 Then
            ' Temporary rows are placed directly after the LineCount stored rows so that one index
            ' range covers both. Only columns 1 to 8 are copied.
            For i = 1 To ItijiDataCount
                For j = 1 To 8
                    CadData(LineCount + i, j) = ItijiData(i, j)
                Next j
            Next i
        End If
        SenSu = LineCount + ItijiDataCount
        If SenSu = 0 Then Exit Sub
        gflag = 1
'基本的にデータ取得、作成
LOOP1:  'CADを作っているときの線調べ願代詰め
        ' The radius grows in steps of 10, so a closer line wins over a farther one even if its
        ' index is higher. If Gosa is below 10 the loop body never runs.
        For Hani = 10 To Gosa Step 10
            For i = 1 To SenSu
                ' With that menu item unchecked, rows with code 1 are never candidates.
                If 補助線表示ToolStripMenuItem.Checked = False And CadData(i, 0) = 1 Then GoTo JUMP7
                If HojoHensyu > 0 Then
                    If CadData(i, 0) <> 1 Then GoTo JUMP7
                ElseIf WorkSentakuSyile = 1 Then
                    If WorkStyle = 48 And CadData(i, 0) = 4 Then GoTo JUMP1

                    ' On the first pass codes 1, 2, 5, 7, 10, 12, 13 and 14 are skipped. On the
                    ' second pass (gflag 2) only code 4 is skipped.
                    If gflag = 1 Then
                        If (CadData(i, 0) = 1 Or CadData(i, 0) = 2 Or CadData(i, 0) = 5 Or CadData(i, 0) = 7 Or CadData(i, 0) = 10 Or CadData(i, 0) = 12 Or CadData(i, 0) = 13 Or CadData(i, 0) = 14) Then GoTo JUMP7
                    Else
                        If CadData(i, 0) = 4 Then GoTo JUMP7
                    End If
                    If (WorkStyle = 1 Or WorkStyle = 6) And (CadData(i, 0) = 1 Or CadData(i, 0) = 4) Then GoTo JUMP1
                    If (WorkStyle = 0 Or (WorkStyle >= 8 And WorkStyle <= 17) Or (WorkStyle >= 38 And WorkStyle <= 47) Or (WorkStyle >= 49 And WorkStyle <= 68) Or WorkStyle = 111) And (CadData(i, 0) = 1 Or CadData(i, 0) = 2 Or CadData(i, 0) = 4 Or CadData(i, 0) = 5) Then GoTo JUMP1
                    If WorkStyle = 18 Then
                        If CopyMoveChk = 0 Then
                            If Not (CadData(i, 0) = 1 Or CadData(i, 0) = 2 Or CadData(i, 0) = 4) Then GoTo JUMP7
                        ElseIf CopyMoveChk = 1 Then
                            If Not (CadData(i, 0) = 1 Or CadData(i, 0) = 4) Then GoTo JUMP7
                        End If
                    Else
                        ' Styles that no earlier rule in this branch accepted are rejected here.
                        GoTo JUMP7
                    End If
                ElseIf WorkSentakuSyile = 0 Then
                    If (WorkStyle = 18 And CopyMoveChk = 0) And (CadData(i, 0) = 1 Or CadData(i, 0) = 2 Or CadData(i, 0) = 5) Then GoTo JUMP1
                    If (WorkStyle = 18 And CopyMoveChk = 1) And (CadData(i, 0) = 1) Then GoTo JUMP1
                    If (WorkStyle = 1) And (CadData(i, 0) = 1) Then GoTo JUMP1
                    If (WorkStyle = 110 Or WorkStyle = 111) And (CadData(i, 0) = 1 Or CadData(i, 0) = 2 Or CadData(i, 0) = 5) Then GoTo JUMP1
                    If Not ((WorkStyle = 0 Or WorkStyle = 3 Or WorkStyle = 7 Or WorkStyle = 35) And (CadData(i, 0) = 1 Or CadData(i, 0) = 2 Or CadData(i, 0) = 5)) Then GoTo JUMP7
                ElseIf WorkSentakuSyile = 2 Then
                    '小屋組
                    GoTo JUMP2
                ElseIf WorkSentakuSyile = 4 Then
                    If (((TaiShindanKOHO = 2) And (WorkStyle = 1)) And CadData(i, 0) = 1) Or CadData(i, 0) = 74 Or CadData(i, 0) = 75 Then GoTo JUMP1
                    If Not (((TaiShindanKOHO = 1 Or TaiShindanKOHO = 3) And (WorkStyle = 1) And CadData(i, 0) = 1) Or CadData(i, 0) = 7) Then GoTo JUMP7
                ElseIf WorkSentakuSyile = 6 Then
                    If ((WorkStyle = 0) Or (WorkStyle = 1) Or (WorkStyle = 3) Or (WorkStyle = 6)) And (CadData(i, 0) = 1 Or CadData(i, 0) = 2 Or CadData(i, 0) = 4 Or CadData(i, 0) = 5 Or CadData(i, 0) = 10) Then GoTo JUMP1
                    If WorkStyle = 18 And CopyMoveChk = 0 And (CadData(i, 0) = 1 Or CadData(i, 0) = 2 Or CadData(i, 0) = 5 Or CadData(i, 0) = 10) Then GoTo JUMP1
                    If (WorkStyle = 18 And CopyMoveChk = 1) And CadData(i, 0) = 1 Then GoTo JUMP1
                    If Not ((WorkStyle = 110 Or WorkStyle = 111) And (CadData(i, 0) = 2 Or CadData(i, 0) = 5)) Then GoTo JUMP7
                ElseIf WorkSentakuSyile = 11 Then   '床倍率作図時
                    If 床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Checked = False And Module1.Kaisu = 1 Then
                        If WorkStyle = 1 Then
                            If CadData(i, 0) = 1 Or CadData(i, 0) = 12 Or CadData(i, 0) = 13 Then
                            Else
                                GoTo JUMP7
                            End If
                        ElseIf WorkStyle = 6 Then
                            If CadData(i, 0) <> 13 Then GoTo JUMP7
                        ElseIf WorkStyle = 18 Then
                            If (CopyMoveChk = 0) And (CadData(i, 0) = 1 Or CadData(i, 0) = 2 Or CadData(i, 0) = 5 Or CadData(i, 0) = 21 Or CadData(i, 0) = 51) Then GoTo JUMP1
                            If Not ((CopyMoveChk = 1) And (CadData(i, 0) = 1)) Then GoTo JUMP7
                        Else
                            If Not ((CadData(i, 0) = 1 And CadData(i, 8) = 1) Or ((CadData(i, 0) = 2 Or CadData(i, 0) = 5) And (CadData(i, 8) = 1 Or CadData(i, 8) = 2))) Then GoTo JUMP7
                            ' Rows accepted here also bypass the column 8 check against Kaisu.
                            GoTo JUMP2
                        End If
                    Else  '2008/5/20
                        If WorkStyle = 1 Then
                            If CadData(i, 0) = 1 Or CadData(i, 0) = 12 Or CadData(i, 0) = 13 Then
                            Else
                                GoTo JUMP7
                            End If
                        ElseIf WorkStyle = 6 Then
                            If CadData(i, 0) <> 13 Then GoTo JUMP7
                        ElseIf WorkStyle = 18 Then
                            If (CopyMoveChk = 0) And (CadData(i, 0) = 1 Or CadData(i, 0) = 2 Or CadData(i, 0) = 5 Or CadData(i, 0) = 21 Or CadData(i, 0) = 51) Then GoTo JUMP1
                            If Not ((CopyMoveChk = 1) And (CadData(i, 0) = 1)) Then GoTo JUMP7
                        ElseIf Not ((WorkStyle = 31 Or WorkStyle = 0) AndAlso (CadData(i, 0) = 1 Or CadData(i, 0) = 2 Or CadData(i, 0) = 4 Or CadData(i, 0) = 5 Or CadData(i, 0) = 12 Or CadData(i, 0) = 13)) Then
                            GoTo JUMP7
                        End If
                    End If
                End If
JUMP1:
                ' Rows reaching JUMP1 must have column 8 equal to Kaisu. All others are skipped.
                If CadData(i, 8) = Kaisu Then GoTo JUMP2
                GoTo JUMP7
JUMP2:
                X1 = CadData(i, 1)
                Y1 = CadData(i, 2)
                X2 = CadData(i, 3)
                Y2 = CadData(i, 4)
                AA = X2 - X1
                CC = Y2 - Y1
                BB = AA ^ 2 + CC ^ 2
                X = xb - X1
                y = yb - Y1
                ' EE is the cross product of the segment vector with the cursor offset, and DD is
                ' their dot product. EE squared divided by BB is the squared perpendicular
                ' distance from the cursor to the infinite line.
                EE = AA * y - CC * X
                DD = AA * X + CC * y
                ' X is positive when that distance is under Hani. Example: segment (0,0)-(100,0),
                ' cursor (50,3), Hani 10 gives BB=10000, EE=300, and X=1000000-90000=910000, so it
                ' passes. A zero-length row has BB=0 and EE=0, so X is 0 and it never passes,
                ' which also keeps BB from being a divisor below.
                X = Hani ^ 2 * BB - EE ^ 2

                If X > Kikaku Then
                    'Y=Y1 と言うことは水平線の場合 
                    'SQRで根値
                    '解１　　(-B+X)/(2*A)
                    '解２　　(-B-X)/(2*A)
                    If Y1 = Y2 Then
                        If (((X1 <= X2) And (X1 < xb) And (X2 > xb))) Then
                        ElseIf (((X1 >= X2) And (X1 > xb) And (X2 < xb))) Then
                        Else
                            GoTo JUMP7
                        End If
                        '縦線の場合
                    ElseIf X1 = X2 Then
                        If (((Y1 <= Y2) And (Y1 < yb) And (Y2 > yb))) Then
                        ElseIf (((Y1 >= Y2) And (Y1 > yb) And (Y2 < yb))) Then
                        Else
                            GoTo JUMP7
                        End If
                    Else
                        ' Slanted rows only need the cursor inside the end box widened by 100 on
                        ' each side, in both axes.
                        If (((X1 <= X2) And (X1 - 100 < xb) And (X2 + 100 > xb))) Then
                        ElseIf (((X1 >= X2) And (X1 + 100 > xb) And (X2 - 100 < xb))) Then
                        Else
                            GoTo JUMP7
                        End If
                        If (((Y1 <= Y2) And (Y1 - 100 < yb) And (Y2 + 100 > yb))) Then
                        ElseIf (((Y1 >= Y2) And (Y1 + 100 > yb) And (Y2 - 100 < yb))) Then
                        Else
                            GoTo JUMP7
                        End If
                    End If
JUMP4:
                    ' This is the first hit, at the smallest radius and lowest index.
                    WorkLine = i
                    If (WorkStyle = 0 Or WorkStyle = 3 Or WorkStyle = 7 Or WorkStyle = 8 Or WorkStyle = 9 Or WorkStyle = 10 Or WorkStyle = 11 Or WorkStyle = 12 Or WorkStyle = 13 Or WorkStyle = 14 Or WorkStyle = 15 Or WorkStyle = 16 Or WorkStyle = 17 _
                            Or WorkStyle = 38 Or WorkStyle = 39 Or WorkStyle = 40 Or WorkStyle = 41 Or WorkStyle = 42 Or WorkStyle = 43 Or WorkStyle = 44 Or WorkStyle = 45 Or WorkStyle = 46 Or WorkStyle = 47 _
                            Or WorkStyle = 49 Or WorkStyle = 50 Or WorkStyle = 51 Or WorkStyle = 52 Or WorkStyle = 53 Or WorkStyle = 54 Or WorkStyle = 55 Or WorkStyle = 56 Or WorkStyle = 57 Or WorkStyle = 58 _
                            Or WorkStyle = 59 Or WorkStyle = 60 Or WorkStyle = 61 Or WorkStyle = 62 Or WorkStyle = 63 Or WorkStyle = 64 Or WorkStyle = 65 Or WorkStyle = 66 Or WorkStyle = 67 Or WorkStyle = 68 _
                            Or WorkStyle = 110 Or WorkStyle = 111) And PointStyle = 5 Then
                        ' The roots t=(DD±sqrt X)/BB are where the circle meets the line. In the
                        ' example these give t 0.5954 and 0.4046, so x3 is 59.54 and 40.46, and
                        ' the midpoint is (50,0), the foot of the perpendicular.
                        X = Sqrt(X)
                        For j = 0 To 1
                            If j = 0 Then
                                myval = X
                            Else
                                myval = -X
                            End If
                            myangle = (DD + myval) / BB
                            X3 = X1 + AA * myangle
                            y = Y1 + CC * myangle
                            xa(j) = X3
                            ya(j) = y
                        Next j
                        ' Fix truncates toward zero, so 12.37 becomes 12.3 and -12.37 becomes
                        ' -12.3.
                        WX = Fix(((xa(0) + xa(1)) / 2) * 10) / 10
                        WY = Fix(((ya(0) + ya(1)) / 2) * 10) / 10
                    End If
                    '2008/5/20　一番直近の解
                    If WorkStyle = 18 Or HojoHensyu > 0 Then
                        ' The two roots are averaged, so the ±X terms cancel. The result is always
                        ' the foot at t=DD/BB, whatever value X holds at this point.
                        X = Sqrt(X)
                        For j = 0 To 1
                            If j = 0 Then
                                myval = X
                            Else
                                myval = -X
                            End If
                            myangle = (DD + myval) / BB
                            X3 = X1 + AA * myangle
                            y = Y1 + CC * myangle
                            xa(j) = X3
                            ya(j) = y
                        Next j
                        WX = Fix(((xa(0) + xa(1)) / 2) * 10) / 10
                        WY = Fix(((ya(0) + ya(1)) / 2) * 10) / 10
                    End If
                    ' The sub returns on the first accepted row, so later rows and larger radii
                    ' are not examined.
                    Exit Sub
                Else
JUMP7:
                End If
            Next i
        Next Hani
        ' Only selection mode 1 runs the second pass, and gflag 2 stops a third pass from
        ' starting.
        If WorkSentakuSyile = 1 And gflag = 1 Then '始めは点に点は選択されるとすると線から取得し尽くしてしまう
            gflag = 2
            GoTo LOOP1
        End If
    End Sub
End Class
