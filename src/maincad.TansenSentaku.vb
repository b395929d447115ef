' Handles picking and removing line records in the CadData table relative to the point WX, WY.
' HariSakujo scans for the first type-7 record on the current Kaisu whose padded box contains the
' point, moves it into ItijiData and calls DataSeiri. TansenSentaku finds a line through LineSarch
' (or a polygon test in mode 11), marks column 7 with 5, and records the pick in KabeNumber and
' SentakuZumiChk.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form


    Private Sub HariSakujo()
        Dim x1, x2, y1, y2 As Object
        For LCount As Integer = 1 To LineCount
            If CadData(LCount, 8) = Kaisu And CadData(LCount, 0) = 7 Then

                ' The start point is padded down by 60 and the end point up by 60 before min/max
                ' ordering; for example (100,100)-(200,300) yields the box x 40..260, y 40..360.
                wxx1 = CadData(LCount, 1) - 60 : wyy1 = CadData(LCount, 2) - 60
                wxx2 = CadData(LCount, 3) + 60 : wyy2 = CadData(LCount, 4) + 60

                If wxx1 < wxx2 Then x1 = wxx1 : x2 = wxx2 Else x2 = wxx1 : x1 = wxx2
                If wyy1 < wyy2 Then y1 = wyy1 : y2 = wyy2 Else y2 = wyy1 : y1 = wyy2

                ' The comparisons are strict, so a point exactly on the box edge misses, and only
                ' the first matching record is removed.
                If x1 < WX And WX < x2 And y1 < WY And WY < y2 Then
                    For pCount As Integer = 0 To 38
                        ' All 39 columns (0 to 38) are copied into row 1 of ItijiData before being
                        ' zeroed, so DataSeiri then sees an empty record.
                        ItijiData(1, pCount) = CadData(LCount, pCount) : CadData(LCount, pCount) = 0
                    Next pCount
                    TansenSakujoChk = True : ItijiDataCount = 1 'itiji
                    DataSeiri()
                    Exit Sub : '---------2009.12.25
                End If
            End If
        Next LCount
        ' When nothing matched, ItijiDataCount is cleared so no stale row 1 of ItijiData counts as
        ' removed.
        ItijiDataCount = 0 'itiji
        Console.Beep()
    End Sub
    Private Sub TansenSentaku()
        If LineCount = 0 Then Exit Sub
        KabeNumber = 0
        GamenSaihyoji()
        TansenSentakuKaijo()
        LineSarch()

        ' In mode 11 a miss by LineSarch falls back to a polygon inside test, which may still
        ' supply WorkLine.
        If WorkLine = 0 And WorkSentakuSyile = 11 Then
            多角形点内外()
            If WorkLine = 0 Then
                If ZokuseiHensyuFormChk Then
                    zokuseihensyu.Group水平構面.Enabled = False
                    zokuseihensyu.Group火打梁.Enabled = False
                    zokuseihensyu.Label火打面積.Text = ""
                    zokuseihensyu.Label火打面積1.Text = ""
                    zokuseihensyu.Label火打面積2.Text = ""
                End If
            Else
                zokuseihensyu.Group水平構面.Enabled = True
                zokuseihensyu.Group火打梁.Enabled = True
            End If
        End If
        ' Only modes 1 and 11 beep on a miss; mode 0 and others stay silent.
        If WorkLine = 0 And (WorkSentakuSyile = 1 Or WorkSentakuSyile = 11) Then Console.Beep()
        If WorkLine > 0 Then

            ' Mode 0 accepts only records whose column 0 is 1; any other type exits without
            ' marking or recording a selection.
            If WorkSentakuSyile = 0 Then
                If CadData(WorkLine, 0) = 1 Then
                    CadData(WorkLine, 7) = 5
                Else
                    Exit Sub
                End If
            Else
                If WorkSentakuSyile = 1 And ShiftDownChk And WorkStyle = 6 And KanaKeisanCHK = 1 Then
                Else
                    CadData(WorkLine, 7) = 5
                End If
            End If

            If WorkStyle = 6 Then

                WWorkLine = WorkLine

                ' Vertical lines are ordered by y and horizontal lines by x, so WWxx1/WWyy1 is the
                ' lower end; sloped lines keep their stored order.
                If CadData(WWorkLine, 1) = CadData(WWorkLine, 3) Then
                    If CadData(WWorkLine, 2) < CadData(WWorkLine, 4) Then
                        WWxx1 = CadData(WWorkLine, 1) : WWxx2 = CadData(WWorkLine, 3) : WWyy1 = CadData(WWorkLine, 2) : WWyy2 = CadData(WWorkLine, 4)
                    Else
                        WWxx1 = CadData(WWorkLine, 3) : WWxx2 = CadData(WWorkLine, 1) : WWyy1 = CadData(WWorkLine, 4) : WWyy2 = CadData(WWorkLine, 2)
                    End If
                ElseIf CadData(WWorkLine, 2) = CadData(WWorkLine, 4) Then
                    If CadData(WWorkLine, 1) < CadData(WWorkLine, 3) Then
                        WWxx1 = CadData(WWorkLine, 1) : WWxx2 = CadData(WWorkLine, 3) : WWyy1 = CadData(WWorkLine, 2) : WWyy2 = CadData(WWorkLine, 4)
                    Else
                        WWxx1 = CadData(WWorkLine, 3) : WWxx2 = CadData(WWorkLine, 1) : WWyy1 = CadData(WWorkLine, 4) : WWyy2 = CadData(WWorkLine, 2)
                    End If
                Else
                    WWxx1 = CadData(WWorkLine, 1) : WWxx2 = CadData(WWorkLine, 3) : WWyy1 = CadData(WWorkLine, 2) : WWyy2 = CadData(WWorkLine, 4)
                End If

                ' With Shift held, column 13 swaps within the pairs 1/2, 4/5 and 7/8; other values
                ' stay unchanged, and the early exit leaves KabeNumber at 0.
                If KanaKeisanCHK = 1 And ShiftDownChk Then
                    If CadData(WWorkLine, 13) = 1 Then
                        CadData(WWorkLine, 13) = 2
                    ElseIf CadData(WWorkLine, 13) = 2 Then
                        CadData(WWorkLine, 13) = 1
                    ElseIf CadData(WWorkLine, 13) = 4 Then
                        CadData(WWorkLine, 13) = 5
                    ElseIf CadData(WWorkLine, 13) = 5 Then
                        CadData(WWorkLine, 13) = 4
                    ElseIf CadData(WWorkLine, 13) = 7 Then
                        CadData(WWorkLine, 13) = 8
                    ElseIf CadData(WWorkLine, 13) = 8 Then
                        CadData(WWorkLine, 13) = 7
                    End If

                    SetugoKekkaKeisanCHK = False
                    GamenSaihyoji()
                    Exit Sub
                End If

            End If
            ' KabeNumber keeps the picked line after WorkLine is reset to 0 below.
            KabeNumber = WorkLine

            If WorkSentakuSyile = 11 Then TansenSentakuHyoji() Else GamenSaihyoji()
            属性編集ToolStripMenuItem.Enabled = True
            SentakuZumiChk = True
            WorkLine = 0
        ElseIf WorkSentakuSyile = 8 Then
            Exit Sub
        ElseIf WorkSentakuSyile = 11 Then

            ' Mode 11 with no line found falls through to YukaEriaSerch2.
            YukaEriaSerch2()

        End If

    End Sub


End Class
