' Works on the form's line table CadData, whose rows hold 39 columns with a kind code in column 0,
' endpoint X/Y in columns 1–4 and a group key in column 9. SuityokuTen finds the foot of the
' perpendicular from the current point onto the line picked by LineSarch and leaves it in WX, WY.
' TansenSakujo deletes the picked row, or every row sharing its kind and group key, by copying
' rows into ItijiData or GoseiData and zeroing them in CadData, then calls DataSeiri. When no line
' is hit, it falls back to the floor-area searches. Both methods call LineSarch first and read
' WorkLine afterwards, with 0 meaning nothing was hit.
Option Strict Off
Option Explicit On

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '床通線分データクリア
    '床通線分データクリア
    Dim PX3 As Object
    '床通線分データクリア
    '床通線分データクリア
    Dim PY3 As Object
    '交差座標計算
    '交差座標計算
    '選択線順位

    '一時データ
    '一時データのデータ個数

    '合成データ
    '合成データのデータ個数
    Dim GoseiDataCount As Integer

    ''' <summary>
    ''' Intersects the picked line with the line through the point that is perpendicular to it,
    ''' solving the two equations by Cramer's rule; the result goes to WX, WY, and every failure
    ''' only beeps.
    ''' </summary>
    Private Sub SuityokuTen()
        Dim TX1 As Double
        Dim TY1 As Double
        Dim TX2 As Double
        Dim TY2 As Double
        Dim TX3 As Double
        Dim TY3 As Double
        Dim TX4 As Double
        Dim TY4 As Double
        Dim PXX As Double
        Dim PYY As Double
        Dim SA As Double
        Dim PG As Double
        Dim PH As Double

        Dim A As Double
        Dim B As Double
        Dim C As Double
        Dim D As Double
        Dim E As Double
        Dim F As Double
        Dim I As Double
        Dim J As Double
        Dim K As Double
        Dim L As Double
        Dim M As Double
        Dim N As Double
        Dim O As Double
        ' With the ends zeroed, a Kaisu other than 1, 2 or 3 leaves a zero-length line, which the
        ' length test below rejects with a beep.
        TX1 = 0
        TY1 = 0
        TX2 = 0
        TY2 = 0
        LineSarch()

        ' Squared-length threshold: a line shorter than 0.001 is rejected, which keeps the divisor
        ' I = -L well away from zero.
        J = 0.000001
        Dim X As Double
        Dim Y As Double
        ' With back data shown, the line comes from DxfData1, DxfData2 or DxfData3 as chosen by
        ' Kaisu; otherwise it comes from CadData.
        If バックデータ表示ToolStripMenuItem.Checked = True Then
            If WorkLine > 0 Then
                If Kaisu = 1 Then
                    TX1 = CDbl(DxfData1(WorkLine, 1))
                    TX2 = CDbl(DxfData1(WorkLine, 3))
                    TY1 = CDbl(DxfData1(WorkLine, 2))
                    TY2 = CDbl(DxfData1(WorkLine, 4))
                ElseIf Kaisu = 2 Then
                    TX1 = CDbl(DxfData2(WorkLine, 1))
                    TX2 = CDbl(DxfData2(WorkLine, 3))
                    TY1 = CDbl(DxfData2(WorkLine, 2))
                    TY2 = CDbl(DxfData2(WorkLine, 4))
                ElseIf Kaisu = 3 Then
                    TX1 = CDbl(DxfData3(WorkLine, 1))
                    TX2 = CDbl(DxfData3(WorkLine, 3))
                    TY1 = CDbl(DxfData3(WorkLine, 2))
                    TY2 = CDbl(DxfData3(WorkLine, 4))
                End If
                ' Orders the ends so the start has the smaller Y; the foot of the perpendicular is
                ' the same for either order.
                If TY2 < TY1 Then
                    N = TX1
                    O = TX2
                    TX1 = O
                    TX2 = N
                    N = TY1
                    O = TY2
                    TY1 = O
                    TY2 = N
                End If

                K = TX2 - TX1
                M = TY2 - TY1
                L = K ^ 2 + M ^ 2
                If L < J Then
                    Console.Beep()
                    Exit Sub
                End If
                ' Picked line as A*x + C*y + E = 0, with normal (-M, K); substituting (TX1, TY1)
                ' gives zero.
                A = -M
                C = K
                E = TX1 * M - TY1 * K
                If drawFlag = True Then
                    ' Fix truncates toward zero to one decimal: 12.37 becomes 12.3 and -12.37
                    ' becomes -12.3.
                    PG = Fix(PX1 * 10) / 10
                    PH = Fix(PY1 * 10) / 10
                Else
                    PG = Fix(PX3 * 10) / 10
                    PH = Fix(PY3 * 10) / 10
                End If
                ' Perpendicular as B*x + D*y + F = 0, with normal (K, M) along the picked line and
                ' passing through (PG, PH).
                B = C '(1)

                D = -A ', (2) L1 L2=点（PX,ＰＹ）
                F = A * PH - C * PG '(3)
                I = A * D - B * C '(4)'
                ' Example: line (0,0)-(10,0), point (3,5): K=10, M=0, A=0, C=10, E=0, B=10, D=0,
                ' F=-30, I=-100, so X=3 and Y=0.
                X = (C * F - D * E) / I
                Y = (B * E - A * F) / I
                WX = X
                WY = Y

            Else
                '確認用、20160311
                Console.Beep()
                Exit Sub

            End If
        Else
            ' Same calculation on CadData; a WorkLine of 0 here beeps and leaves WX, WY as they
            ' were.
            If WorkLine > 0 Then
                TX1 = CDbl(CadData(WorkLine, 1))
                TX2 = CDbl(CadData(WorkLine, 3))
                TY1 = CDbl(CadData(WorkLine, 2))
                TY2 = CDbl(CadData(WorkLine, 4))
                If TY2 < TY1 Then
                    N = TX1
                    O = TX2
                    TX1 = O
                    TX2 = N
                    N = TY1
                    O = TY2
                    TY1 = O
                    TY2 = N
                End If
                K = TX2 - TX1
                M = TY2 - TY1
                L = K ^ 2 + M ^ 2
                If L < J Then
                    Console.Beep()
                    Exit Sub
                End If
                A = -M
                C = K
                E = TX1 * M - TY1 * K
                If drawFlag = True Then
                    PG = Fix(PX1 * 10) / 10
                    PH = Fix(PY1 * 10) / 10
                Else
                    PG = Fix(PX3 * 10) / 10
                    PH = Fix(PY3 * 10) / 10
                End If
                B = C '(1)

                D = -A ', (2) L1 L2=点（PX,ＰＹ）
                F = A * PH - C * PG '(3)
                I = A * D - B * C '(4)'
                X = (C * F - D * E) / I
                Y = (B * E - A * F) / I
                WX = X
                WY = Y

            Else
                Console.Beep()

            End If
        End If

    End Sub

    ''' <summary>
    ''' Moves the hit row, or its whole group, out of CadData into a holding table, and sets
    ''' TansenSakujoChk to True when something was taken.
    ''' </summary>
    Private Sub TansenSakujo()
        Dim I As Integer
        Dim T As Integer
        Dim I1 As Integer

        ' Holds a copy of the picked row so its group key in column 9 survives the zeroing done
        ' while scanning.
        Dim CKCD(38) As Object

        LineSarch()
        If WorkLine = 0 Then
            GoTo LineSarch1
        End If

        ' Mode 1 takes the single hit row whatever its kind.
        If WorkSentakuSyile = 1 Then
            For I = 0 To 38
                ItijiData(1, I) = CadData(WorkLine, I)
                CadData(WorkLine, I) = 0
            Next I
            ItijiDataCount = 1
        ElseIf WorkSentakuSyile = 11 Then

            ' Mode 11: kind 1 goes to ItijiData, while kinds 12 and 13 go to GoseiData and enable
            ' the 戻る controls; any other kind resets WorkLine and beeps.
            If CadData(WorkLine, 0) = 1 Then
                For I = 0 To 38
                    ItijiData(1, I) = CadData(WorkLine, I)
                    CadData(WorkLine, I) = 0
                Next I
                ItijiDataCount = 1


                GoTo TansenSakujoEnd
            ElseIf CadData(WorkLine, 0) = 12 Then
                '始点、終点に色調がある場合には、始点、終点がクリアデータに消される。
                GoseiDataCount = 0


                For I = 0 To 38
                    GoseiData(1, I) = 0
                Next I

                For I = 0 To 38
                    GoseiData(1, I) = CadData(WorkLine, I)
                    CadData(WorkLine, I) = 0
                Next I

                GoseiDataCount = 1
                ' Enabled is Boolean; with Option Strict Off the 1 converts to True.
                ToolStrip戻る.Enabled = 1
                戻るToolStripMenuItem.Enabled = 1
                GoTo TansenSakujoEnd
            ElseIf CadData(WorkLine, 0) = 13 Then
                GoseiDataCount = 0
                '始点、終点のデータがクリアされる

                '一端データクリア
                For I = 0 To 100
                    For T = 0 To 38
                        GoseiData(I, T) = 0
                    Next T
                Next I
                ' The key must be copied first: if the picked row is row 5 and rows 3, 5 and 8
                ' match, row 5 is zeroed at I=5, and comparing with CadData(WorkLine, 9) would
                ' then miss row 8.
                CKCD(9) = CadData(WorkLine, 9)

                T = 0
                ' The scan includes the picked row itself and fills GoseiData from row 1 in table
                ' order.
                For I = 1 To LineCount
                    If (CadData(I, 0) = 13) And (CadData(I, 9) = CKCD(9)) Then
                        T = T + 1
                        For I1 = 0 To 38
                            GoseiData(T, I1) = CadData(I, I1)
                            CadData(I, I1) = 0
                        Next I1
                    End If
                Next I
                GoseiDataCount = T

                ToolStrip戻る.Enabled = 1
                戻るToolStripMenuItem.Enabled = 1
                GoTo TansenSakujoEnd

            Else
                WorkLine = 0
                Console.Beep()
                Exit Sub

            End If
        ElseIf (WorkSentakuSyile = 4) Then
            ' Mode 4 takes the single hit row whatever its kind.
            For I = 0 To 38
                ItijiData(1, I) = CadData(WorkLine, I)
                CadData(WorkLine, I) = 0
            Next I
            ItijiDataCount = 1
            GoTo TansenSakujoEnd
        ElseIf WorkSentakuSyile = 0 Then
            ' Mode 0: kind 1 is taken alone, kind 2 as a group of up to four rows, kind 5 as a
            ' group of up to three; other kinds reset WorkLine and beep.
            If CadData(WorkLine, 0) = 1 Then

                For I = 0 To 38
                    ItijiData(1, I) = CadData(WorkLine, I)
                    CadData(WorkLine, I) = 0
                Next I
                ItijiDataCount = 1

                GoTo TansenSakujoEnd
            ElseIf CadData(WorkLine, 0) = 2 Then
                ' Floor rows are being removed, so the floor-area check box is cleared.
                CheckＤＦ床面積.Checked = False
                '床一から始点座標のデータを取得（WorkLine)
                For I = 0 To 38
                    CKCD(I) = CadData(WorkLine, I)
                Next I

                T = 0
                For I = 1 To LineCount
                    If (CadData(I, 0) = 2) And (CadData(I, 9) = CKCD(9)) Then
                        T = T + 1
                        For I1 = 0 To 38
                            ItijiData(T, I1) = CadData(I, I1)
                            CadData(I, I1) = 0
                        Next I1
                        ' Stops as soon as the fourth matching row is copied; later rows with the
                        ' same key stay in CadData.
                        If T = 4 Then
                            ItijiDataCount = 4
                            GoTo TansenSakujoEnd
                        End If
                    End If
                Next I
                GoTo TansenSakujoEnd

            ElseIf (CadData(WorkLine, 0) = 5) Then
                CheckＤＦ床面積.Checked = False

                '床一から始点座標のデータを取得（WorkLine)
                For I = 0 To 38
                    CKCD(I) = CadData(WorkLine, I)
                Next I

                T = 0
                For I = 1 To LineCount
                    If (CadData(I, 0) = 5) And (CadData(I, 9) = CKCD(9)) Then
                        T = T + 1
                        For I1 = 0 To 38
                            ItijiData(T, I1) = CadData(I, I1)
                            CadData(I, I1) = 0
                        Next I1
                        ' Kind 5 groups are cut at three rows.
                        If T = 3 Then
                            ItijiDataCount = 3
                            GoTo TansenSakujoEnd
                        End If
                    End If
                Next I
                GoTo TansenSakujoEnd

            Else
                WorkLine = 0
                Console.Beep()
                Exit Sub
            End If
        ElseIf (WorkSentakuSyile = 6) Then
            ' Mode 6: kind 1 alone, or kind 10 as a group of up to four rows; both fall through to
            ' the end label.
            If (CadData(WorkLine, 0) = 1) Then
                For I = 0 To 38
                    ItijiData(1, I) = CadData(WorkLine, I)
                    CadData(WorkLine, I) = 0
                Next I
                ItijiDataCount = 1

            ElseIf (CadData(WorkLine, 0) = 10) Then
                CheckＤＦ床面積.Checked = False

                '床一から始点座標のデータを取得（WorkLine)
                For I = 0 To 38
                    CKCD(I) = CadData(WorkLine, I)

                Next I

                T = 0
                For I = 1 To LineCount
                    If (CadData(I, 0) = 10) And (CadData(I, 9) = CKCD(9)) Then
                        T = T + 1
                        For I1 = 0 To 38
                            ItijiData(T, I1) = CadData(I, I1)
                            CadData(I, I1) = 0
                        Next I1
                        ' Exit For leaves only the scan; control then drops out of the If chain to
                        ' TansenSakujoEnd.
                        If T = 4 Then
                            ItijiDataCount = 4
                            Exit For
                        End If
                    End If


                Next I

            Else
                WorkLine = 0
                Console.Beep()
                Exit Sub
            End If

        End If
' Every successful path ends here, as does a found line under a mode value not handled above,
' which copies nothing.
TansenSakujoEnd:
        WorkLine = 0
        Call DataSeiri()
        TansenSakujoChk = True
        Exit Sub

' Reached when LineSarch found no line: tries to pick a floor area instead of a line.
LineSarch1:
        ' Modes 0 and 6 with four-corner areas try YukaEriaSerch, then YukaEriaSerch4; the first
        ' that leaves ItijiDataCount nonzero ends the method.
        If ((WorkSentakuSyile = 0) Or (WorkSentakuSyile = 6)) And (Kaku4Count <> 0) Then
            Call YukaEriaSerch()

            If ItijiDataCount <> 0 Then
                CheckＤＦ床面積.Checked = False
                Call DataSeiri()
                TansenSakujoChk = True
                Exit Sub
            End If
            Call YukaEriaSerch4()
            If ItijiDataCount <> 0 Then
                CheckＤＦ床面積.Checked = False
                Call DataSeiri()
                TansenSakujoChk = True
                Exit Sub
            End If
        End If
        ' Mode 0 with three-corner areas also tries YukaEriaSerch1, after clearing Situmei2.
        If (WorkSentakuSyile = 0) And (Kaku3Count <> 0) Then
            Situmei2 = ""

            Call YukaEriaSerch1()
            If ItijiDataCount <> 0 Then
                CheckＤＦ床面積.Checked = False
                Call DataSeiri()
                TansenSakujoChk = True
                Exit Sub
            End If
        End If
        ' Nothing was found: row 1 and the count are cleared so nothing is held, the flag is set
        ' to False, and it beeps.
        For I = 0 To 38
            ItijiData(1, I) = 0
        Next
        TansenSakujoChk = False
        ItijiDataCount = 0

        Console.Beep()
    End Sub

End Class
