Option Strict Off
Option Explicit On
Partial Public Class maincad
    Inherits System.Windows.Forms.Form


    '**********************************************
    '　ドットサイズ
    '**********************************************
    Private Sub GridTen()
        ' Snaps WX and WY in place. Fix truncates toward zero, so each remainder wa keeps the sign
        ' of its coordinate, and a remainder of exactly half a step rounds toward zero. A
        ' GridBunkatu other than 2, 3, 4 or 6 leaves both unchanged.
        Dim wa As Object
        ' Used only by the GridBunkatu 2 branch; the 3, 4 and 6 branches compute from GRID
        ' directly.
        Dim SHOUSU As Single


        ' With 2 the snap points are whole multiples of GRID. For example, with GRID 10 and WX
        ' -17, wa is -7, which is past 5, so WX becomes -20.
        If (GridBunkatu = 2) Then
            SHOUSU = CSng(GRID)
            wa = (WX - (Fix(WX / SHOUSU) * SHOUSU))
            If (System.Math.Abs(wa) <= SHOUSU / 2) Then
                WX = (Fix(WX / SHOUSU) * SHOUSU)
            ElseIf (System.Math.Abs(wa) > SHOUSU / 2) Then
                If WX < 0 Then
                    WX = (Fix(WX / SHOUSU) - 1) * SHOUSU
                Else
                    WX = (Fix(WX / SHOUSU) + 1) * SHOUSU
                End If
            Else
                ' Only a NaN remainder gets here, because NaN fails both comparisons. WX keeps its
                ' value and the jump skips WY.
                Console.Beep()
                GoTo NEXTWX
            End If
            wa = (WY - (Fix(WY / SHOUSU) * SHOUSU))
            If (System.Math.Abs(wa) <= SHOUSU / 2) Then
                WY = (Fix(WY / SHOUSU) * SHOUSU)
            ElseIf (System.Math.Abs(wa) > SHOUSU / 2) Then
                If WY < 0 Then
                    WY = (Fix(WY / SHOUSU) - 1) * SHOUSU
                Else
                    WY = (Fix(WY / SHOUSU) + 1) * SHOUSU
                End If
            Else
                ' WY keeps its value.
                Console.Beep()
            End If

            '3等分値
        ElseIf GridBunkatu = 3 Then
            ' Here the cycle is two grid steps long, with snap points at 0, 2/3, 4/3 and 2 steps
            ' from each even multiple of GRID, so odd multiples of GRID are not snap points: with
            ' GRID 10, a WX of 10 gives wa 10, which is within GRID, and moves to 6.7.
            wa = (WX - (Fix(WX / (GRID * 2)) * GRID * 2))
            ' Each threshold lies halfway between neighbouring snap points: GRID/3 between 0 and
            ' 2GRID/3, GRID between 2GRID/3 and 4GRID/3, and 5GRID/3 between 4GRID/3 and 2GRID.
            If (System.Math.Abs(wa) <= GRID / 3) Then
                WX = (Fix(WX / (GRID * 2)) * GRID * 2)
            ElseIf (System.Math.Abs(wa) <= GRID) Then
                If WX < 0 Then
                    ' Subtracting mirrors the positive side. With GRID 10, WX -7 leaves wa at -7,
                    ' which lies between 3.3 and 10 in size, so WX becomes -6.7.
                    WX = (Fix(WX / (GRID * 2)) * GRID * 2) - Fix(((GRID * 2) * 10) / 3 + 0.5) / 10
                Else
                    ' The offset is rounded to one decimal by scaling by 10, adding 0.5 and
                    ' truncating. With GRID 10, Fix(200/3 + 0.5) is 67, so the offset is 6.7 and
                    ' WX 8 becomes 6.7.
                    WX = (Fix(WX / (GRID * 2)) * GRID * 2) + Fix(((GRID * 2) * 10) / 3 + 0.5) / 10
                End If
            ElseIf (System.Math.Abs(wa) <= (GRID * 5) / 3) Then
                ' With GRID 10 the offset is Fix(400/3 + 0.5) / 10, which is 13.3, so WX 15, with
                ' wa between 10 and 16.7, becomes 13.3.
                If WX < 0 Then
                    WX = (Fix(WX / (GRID * 2)) * GRID * 2) - Fix(((GRID * 4) * 10) / 3 + 0.5) / 10
                Else
                    WX = (Fix(WX / (GRID * 2)) * GRID * 2) + Fix(((GRID * 4) * 10) / 3 + 0.5) / 10
                End If
            ElseIf (System.Math.Abs(wa) > (GRID * 5) / 3) Then
                ' Past 5GRID/3 the value moves to the next even multiple of GRID away from zero.
                ' With GRID 10, WX -18 becomes -20, because Fix(-0.9) is 0.
                If WX < 0 Then
                    WX = ((Fix(WX / (GRID * 2))) - 1) * GRID * 2
                Else
                    WX = ((Fix(WX / (GRID * 2))) + 1) * GRID * 2
                End If
            Else
                ' As in the halving case, only a NaN remainder reaches this beep, and the jump
                ' leaves WY unsnapped.
                Console.Beep()
                GoTo NEXTWX
            End If
            ' WY goes through the same four bands as WX, with the same rounded offsets.
            wa = (WY - (Fix(WY / (GRID * 2)) * GRID * 2))
            If (System.Math.Abs(wa) <= GRID / 3) Then
                WY = (Fix(WY / (GRID * 2)) * GRID * 2)
            ElseIf (System.Math.Abs(wa) <= GRID) Then
                If WY < 0 Then
                    WY = (Fix(WY / (GRID * 2)) * GRID * 2) - Fix(((GRID * 2) * 10) / 3 + 0.5) / 10
                Else
                    WY = (Fix(WY / (GRID * 2)) * GRID * 2) + Fix(((GRID * 2) * 10) / 3 + 0.5) / 10
                End If
            ElseIf (System.Math.Abs(wa) <= (GRID * 5) / 3) Then
                If WY < 0 Then
                    WY = (Fix(WY / (GRID * 2)) * GRID * 2) - Fix(((GRID * 4) * 10) / 3 + 0.5) / 10
                Else
                    WY = (Fix(WY / (GRID * 2)) * GRID * 2) + Fix(((GRID * 4) * 10) / 3 + 0.5) / 10
                End If
            ElseIf (System.Math.Abs(wa) > (GRID * 5) / 3) Then
                If WY < 0 Then
                    WY = ((Fix(WY / (GRID * 2))) - 1) * GRID * 2
                Else
                    WY = ((Fix(WY / (GRID * 2))) + 1) * GRID * 2
                End If
            Else
                Console.Beep()
            End If
            '4等分
        ElseIf GridBunkatu = 4 Then
            ' Quarters snap to whole multiples of GRID and to their midpoints, with thresholds at
            ' GRID/4 and 3GRID/4.
            wa = (WX - (Fix(WX / GRID) * GRID))
            If (System.Math.Abs(wa) <= GRID / 4) Then
                WX = (Fix(WX / GRID) * GRID)
            ElseIf (System.Math.Abs(wa) <= (GRID * 3) / 4) Then
                ' With GRID 10, WX 23 has wa 3, which is past 2.5 but within 7.5, so it becomes
                ' 25. WX 28 has wa 8 and goes to 30 instead.
                If WX < 0 Then
                    WX = (Fix(WX / GRID) * GRID) - Fix(((GRID * 10) / 2 + 0.5)) / 10
                Else
                    ' Truncating GRID*10/2 + 0.5 and dividing by 10 gives GRID/2 to one decimal.
                    ' For GRID 10, 5 or 3 this yields 5, 2.5 or 1.5.
                    WX = (Fix(WX / GRID) * GRID) + Fix(((GRID * 10) / 2 + 0.5)) / 10
                End If
            ElseIf (System.Math.Abs(wa) > (GRID * 3) / 4) Then
                If WX < 0 Then
                    WX = ((Fix(WX / GRID)) - 1) * GRID
                Else
                    WX = ((Fix(WX / GRID)) + 1) * GRID
                End If
            Else
                Console.Beep()
                GoTo NEXTWX
            End If
            wa = (WY - (Fix(WY / GRID) * GRID))
            If (System.Math.Abs(wa) <= GRID / 4) Then
                WY = (Fix(WY / GRID) * GRID)
            ElseIf (System.Math.Abs(wa) <= (GRID * 3) / 4) Then
                If WY < 0 Then
                    WY = (Fix(WY / GRID) * GRID) - Fix(((GRID * 10) / 2 + 0.5)) / 10
                Else
                    WY = (Fix(WY / GRID) * GRID) + Fix(((GRID * 10) / 2 + 0.5)) / 10
                End If
            ElseIf (System.Math.Abs(wa) > (GRID * 3) / 4) Then
                If WY < 0 Then
                    WY = ((Fix(WY / GRID)) - 1) * GRID
                Else
                    WY = ((Fix(WY / GRID)) + 1) * GRID
                End If
            Else
                Console.Beep()
            End If

            '6等分値
        ElseIf GridBunkatu = 6 Then
            ' Sixths snap to 0, GRID/3, 2GRID/3 and GRID within each step. The thresholds GRID/6,
            ' GRID/2 and 5GRID/6 lie halfway between them.
            wa = (WX - (Fix(WX / GRID) * GRID))
            If (System.Math.Abs(wa) <= GRID / 6) Then
                WX = (Fix(WX / GRID) * GRID)
            ElseIf (System.Math.Abs(wa) <= GRID / 2) Then
                If WX < 0 Then
                    WX = (Fix(WX / GRID) * GRID) - Fix(((GRID * 10) / 3 + 0.5)) / 10
                Else
                    ' With GRID 10 the offset is Fix(100/3 + 0.5) / 10, which is 3.3, so WX 4,
                    ' with wa past 1.7 but within 5, becomes 3.3.
                    WX = (Fix(WX / GRID) * GRID) + Fix(((GRID * 10) / 3 + 0.5)) / 10
                End If
            ElseIf (System.Math.Abs(wa) <= (GRID * 5) / 6) Then
                If WX < 0 Then
                    WX = (Fix(WX / GRID) * GRID) - Fix((((GRID * 10) * 2) / 3 + 0.5)) / 10
                Else
                    ' The two-thirds offset rounds the same way: Fix(200/3 + 0.5) / 10 is 6.7 for
                    ' GRID 10, so WX 7 becomes 6.7.
                    WX = (Fix(WX / GRID) * GRID) + Fix((((GRID * 10) * 2) / 3 + 0.5)) / 10
                End If
            ElseIf (System.Math.Abs(wa) > (GRID * 5) / 6) Then
                If WX < 0 Then
                    ' With GRID 10, WX -9 has wa -9, past 8.3 in size, and becomes (Fix(-0.9) - 1)
                    ' * 10, which is -10.
                    WX = ((Fix(WX / GRID)) - 1) * GRID
                Else
                    WX = ((Fix(WX / GRID)) + 1) * GRID
                End If
            Else
                Console.Beep()
                GoTo NEXTWX
            End If
            wa = (WY - (Fix(WY / GRID) * GRID))
            If (System.Math.Abs(wa) <= GRID / 6) Then
                WY = (Fix(WY / GRID) * GRID)
            ElseIf (System.Math.Abs(wa) <= GRID / 2) Then
                If WY < 0 Then
                    WY = (Fix(WY / GRID) * GRID) - Fix(((GRID * 10) / 3 + 0.5)) / 10
                Else
                    WY = (Fix(WY / GRID) * GRID) + Fix(((GRID * 10) / 3 + 0.5)) / 10
                End If
            ElseIf (System.Math.Abs(wa) <= (GRID * 5) / 6) Then
                If WY < 0 Then
                    WY = (Fix(WY / GRID) * GRID) - Fix((((GRID * 10) * 2) / 3 + 0.5)) / 10
                Else
                    WY = (Fix(WY / GRID) * GRID) + Fix((((GRID * 10) * 2) / 3 + 0.5)) / 10
                End If
            ElseIf (System.Math.Abs(wa) > (GRID * 5) / 6) Then
                If WY < 0 Then
                    WY = ((Fix(WY / GRID)) - 1) * GRID
                Else
                    WY = ((Fix(WY / GRID)) + 1) * GRID
                End If
            Else
                Console.Beep()
            End If
        End If
' Every branch ends here, whether by falling through after WY or by the jump after an unsnapped
' WX.
NEXTWX:
    End Sub
End Class
