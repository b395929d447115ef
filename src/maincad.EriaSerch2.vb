' Selects CAD items that lie inside a rectangle with corners (PX1,PY1) and (PX3,PY3) and pulls
' them into working buffers for later processing. EriaSerch2 scans CadData for items with type
' codes 6, 8 and 9 inside the rectangle and decides which kinds are taken, asking the user when
' more than one kind is present; it records the result in the shared fields TA, TS and SU.
' EriaSerch3 then either gathers distinct endpoints of type 1 lines into SankakuData, or copies
' the chosen items into ItijiData using those fields, so EriaSerch2 must run first for that path.
' Both methods compare strictly, so items lying exactly on the rectangle edge are left out.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Per-kind state shared by EriaSerch2 and EriaSerch3, for type codes 6, 8 and 9 in that order:
    ''' 0 means none inside the area, 1 means found but not chosen, and 100 means chosen. The values
    ''' persist between calls because they are form fields.
    ''' </summary>
    Dim TA, TS, SU As Integer

    Private Sub EriaSerch2()

        ' Reset so that an earlier search's choice cannot carry into this one; EriaSerch3 acts
        ' only on the value 100.
        TA = 0
        TS = 0
        SU = 0

        ' Normalise the two corners so that wxx1 <= wxx2 and wyy1 <= wyy2 whichever way the box
        ' was dragged. For example, PX1=50 and PX3=10 give wxx1=10 and wxx2=50, and an item at
        ' x=10 is then outside because the tests are strict.
        If PX1 < PX3 Then
            wxx1 = PX1
            wxx2 = PX3
        Else
            wxx1 = PX3
            wxx2 = PX1
        End If
        If PY1 < PY3 Then
            wyy1 = PY1
            wyy2 = PY3
        Else
            wyy1 = PY3
            wyy2 = PY1
        End If

        ' Each row from 1 to LineCount is tested on its first point (columns 1 and 2). Column 0
        ' holds the type code, and column 8 must equal Kaisu, except that type 8 is matched
        ' without the Kaisu test. A hit only raises its kind's flag to 1, so no counts are kept.
        For i = 1 To LineCount
            If CadData(i, 8) = Kaisu And CadData(i, 0) = 6 And wxx1 < CadData(i, 1) And wxx2 > CadData(i, 1) And wyy1 < CadData(i, 2) And wyy2 > CadData(i, 2) Then
                TA = 1
            ElseIf CadData(i, 0) = 8 And wxx1 < CadData(i, 1) And wxx2 > CadData(i, 1) And wyy1 < CadData(i, 2) And wyy2 > CadData(i, 2) Then
                TS = 1
            ElseIf CadData(i, 8) = Kaisu And CadData(i, 0) = 9 And wxx1 < CadData(i, 1) And wxx2 > CadData(i, 1) And wyy1 < CadData(i, 2) And wyy2 > CadData(i, 2) Then
                SU = 1
            End If
        Next i

        'このエリア内には、単柱、通し柱も隅柱も存在しないとき
        If TA = 0 And TS = 0 And SU = 0 Then
            '単柱、通し柱、隅柱がどれか一つでも含まれているとき
        ElseIf TA = 1 And TS = 0 And SU = 0 Then
            ' Only one kind is inside, so it is chosen without asking.
            TA = 100
        ElseIf TA = 0 And TS = 1 And SU = 0 Then
            TS = 100
        ElseIf TA = 0 And TS = 0 And SU = 1 Then
            SU = 100
        Else
            '複数の部材を含むとき
            If TA = 1 Then
                ' With two or three kinds inside, each kind present gets its own Yes/No prompt and
                ' becomes 100 only on Yes. For example, if types 6 and 9 are found and the user
                ' answers Yes then No, the result is TA=100, TS=0, SU=1, so EriaSerch3 takes only
                ' the type 6 items.
                Dim answer As DialogResult = MessageBox.Show("単柱を削除しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If answer = Windows.Forms.DialogResult.Yes Then
                    TA = 100
                End If
            End If

            If TS = 1 Then
                Dim answer As DialogResult = MessageBox.Show("通し柱を削除しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If answer = Windows.Forms.DialogResult.Yes Then
                    TS = 100
                End If
            End If

            If SU = 1 Then
                Dim answer As DialogResult = MessageBox.Show("隅柱を削除しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                If answer = Windows.Forms.DialogResult.Yes Then
                    SU = 100
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Collects items inside the same rectangle into working buffers and sets EriaSerchChk when
    ''' something was taken. Which buffer is filled depends on WorkSentakuSyile and WorkStyle, which
    ''' are read once per row.
    ''' </summary>
    Private Sub EriaSerch3()
        Dim sk As Integer

        Dim SankakuDataCount As Integer

        ' ItijiDataCount is zeroed here and assigned in this method only in the members-only
        ' branch. The points-only case returns early, and every other case reaches the final Else
        ' with 0.
        ItijiDataCount = 0 : SankakuDataCount = 0
        If PX1 < PX3 Then
            wxx1 = PX1
            wxx2 = PX3
        Else
            wxx1 = PX3
            wxx2 = PX1
        End If
        If PY1 < PY3 Then
            wyy1 = PY1
            wyy2 = PY3
        Else
            wyy1 = PY3
            wyy2 = PY1
        End If

        Dim BuzaColCount As Integer = 0
        WWorkLine = 0
        For i = 1 To LineCount
            ' Rows are processed only when WorkSentakuSyile is 3. In any other mode nothing is
            ' gathered, and the method ends with a redisplay and a beep.
            If WorkSentakuSyile = 3 Then
                If WorkStyle = 110 Then
                    '繰り返し詳細の　110  一つのカーソルで範囲指定をした場合の処理
                    If CadData(i, 8) = Kaisu And 補助線表示ToolStripMenuItem.Checked = True And CadData(i, 0) = 1 And wxx1 < CadData(i, 1) And wxx2 > CadData(i, 1) And wyy1 < CadData(i, 2) And wyy2 > CadData(i, 2) Then
                        ' Add the line's first endpoint to SankakuData unless an equal (x, y) pair
                        ' is already stored. The count keeps rising past 100, but only the first
                        ' 100 points are written.
                        If SankakuDataCount = 0 Then
                            SankakuDataCount = SankakuDataCount + 1
                            If SankakuDataCount <= 100 Then
                                SankakuData(SankakuDataCount, 1) = CadData(i, 1)
                                SankakuData(SankakuDataCount, 2) = CadData(i, 2)
                            End If
                        Else
                            For k = 1 To SankakuDataCount
                                If SankakuData(k, 1) = CadData(i, 1) And SankakuData(k, 2) = CadData(i, 2) Then
                                    ' Jump past the append; control continues at skip1 to test the
                                    ' line's other endpoint.
                                    GoTo skip1
                                End If
                            Next k
                            SankakuDataCount = SankakuDataCount + 1
                            If SankakuDataCount <= 100 Then
                                SankakuData(SankakuDataCount, 1) = CadData(i, 1)
                                SankakuData(SankakuDataCount, 2) = CadData(i, 2)
                            End If
                        End If
skip1:
                        ' The second endpoint (columns 3 and 4) goes through the same duplicate
                        ' check. A line lying fully inside can therefore add two points, and
                        ' endpoints shared between lines are stored once.
                        If CadData(i, 8) = Kaisu And 補助線表示ToolStripMenuItem.Checked = True And CadData(i, 0) = 1 And wxx1 < CadData(i, 3) And wxx2 > CadData(i, 3) And wyy1 < CadData(i, 4) And wyy2 > CadData(i, 4) Then
                            If SankakuDataCount = 0 Then
                                SankakuDataCount = SankakuDataCount + 1
                                If SankakuDataCount <= 100 Then
                                    SankakuData(SankakuDataCount, 1) = CadData(i, 3)
                                    SankakuData(SankakuDataCount, 2) = CadData(i, 4)
                                End If
                            Else
                                For k = 1 To SankakuDataCount
                                    If SankakuData(k, 1) = CadData(i, 3) And SankakuData(k, 2) = CadData(i, 4) Then
                                        GoTo skip2
                                    End If
                                Next k
                                SankakuDataCount = SankakuDataCount + 1
                                If SankakuDataCount <= 100 Then
                                    SankakuData(SankakuDataCount, 1) = CadData(i, 3)
                                    SankakuData(SankakuDataCount, 2) = CadData(i, 4)
                                End If
                            End If
                        End If
skip2:
                    ElseIf CadData(i, 8) = Kaisu And 補助線表示ToolStripMenuItem.Checked = True And CadData(i, 0) = 1 And wxx1 < CadData(i, 3) And wxx2 > CadData(i, 3) And wyy1 < CadData(i, 4) And wyy2 > CadData(i, 4) Then
                        ' Reached when the first endpoint failed the test but the second is
                        ' inside; the second endpoint is stored using the same duplicate check.
                        If SankakuDataCount = 0 Then
                            SankakuDataCount = SankakuDataCount + 1
                            If SankakuDataCount <= 100 Then
                                SankakuData(SankakuDataCount, 1) = CadData(i, 3)
                                SankakuData(SankakuDataCount, 2) = CadData(i, 4)
                            End If
                        Else
                            For k = 1 To SankakuDataCount
                                If SankakuData(k, 1) = CadData(i, 3) And SankakuData(k, 2) = CadData(i, 4) Then
                                    GoTo skip3
                                End If
                            Next k
                            SankakuDataCount = SankakuDataCount + 1
                            If SankakuDataCount <= 100 Then
                                SankakuData(SankakuDataCount, 1) = CadData(i, 3)
                                SankakuData(SankakuDataCount, 2) = CadData(i, 4)
                            End If
                        End If
skip3:

                        If CadData(i, 8) = Kaisu And 補助線表示ToolStripMenuItem.Checked = True And CadData(i, 0) = 1 And wxx1 < CadData(i, 1) And wxx2 > CadData(i, 1) And wyy1 < CadData(i, 2) And wyy2 > CadData(i, 2) Then
                            If SankakuDataCount = 0 Then
                                SankakuDataCount = SankakuDataCount + 1
                                If SankakuDataCount <= 100 Then
                                    SankakuData(SankakuDataCount, 1) = CadData(i, 1)
                                    SankakuData(SankakuDataCount, 2) = CadData(i, 2)
                                End If
                            Else
                                For k = 1 To SankakuDataCount
                                    If SankakuData(k, 1) = CadData(i, 1) And SankakuData(k, 2) = CadData(i, 2) Then
                                        GoTo skip4
                                    End If
                                Next k
                                SankakuDataCount = SankakuDataCount + 1
                                If SankakuDataCount <= 100 Then
                                    SankakuData(SankakuDataCount, 1) = CadData(i, 1)
                                    SankakuData(SankakuDataCount, 2) = CadData(i, 2)
                                End If
                            End If
                        End If
skip4:
                    End If
                Else
                    ' On the member path, a row is taken only if it is type 6, 8 or 9, lies inside
                    ' the area, and its kind was chosen (value 100) by EriaSerch2. Every other row
                    ' jumps to Moveskip.
                    If CadData(i, 8) = Kaisu And CadData(i, 0) = 6 And wxx1 < CadData(i, 1) And wxx2 > CadData(i, 1) And wyy1 < CadData(i, 2) And wyy2 > CadData(i, 2) Then
                        '単柱
                        If TA = 100 Then
                        Else
                            GoTo Moveskip
                        End If
                    ElseIf CadData(i, 0) = 8 And wxx1 < CadData(i, 1) And wxx2 > CadData(i, 1) And wyy1 < CadData(i, 2) And wyy2 > CadData(i, 2) Then
                        '通し柱
                        If TS = 100 Then
                        Else
                            GoTo Moveskip
                        End If
                    ElseIf CadData(i, 8) = Kaisu And CadData(i, 0) = 9 And wxx1 < CadData(i, 1) And wxx2 > CadData(i, 1) And wyy1 < CadData(i, 2) And wyy2 > CadData(i, 2) Then
                        If SU = 100 Then
                        Else
                            GoTo Moveskip
                        End If
                    Else
                        GoTo Moveskip
                    End If
                    ' BuzaColCount numbers the ItijiData rows from 1, one per taken row.
                    BuzaColCount = BuzaColCount + 1

                    ' With WorkStyle 112 the row stays in CadData, marked with 5 in column 7, and
                    ' WWorkLine keeps the index of the first such row. Columns 0 to 15 are still
                    ' copied to ItijiData.
                    If WorkStyle = 112 Then
                        CadData(i, 7) = 5
                        If WWorkLine = 0 Then
                            WWorkLine = i
                        End If

                        '範囲内の部材のデータを退避

                        For sk = 0 To 15
                            ItijiData(BuzaColCount, sk) = CadData(i, sk)
                        Next sk
                    Else
                        '範囲内の部材のデータを退避

                        For sk = 0 To 15
                            ' Otherwise each of columns 0 to 15 is copied and then zeroed, which
                            ' removes the row from CadData.
                            ItijiData(BuzaColCount, sk) = CadData(i, sk)
                            CadData(i, sk) = 0
                        Next sk
                    End If
                End If
            End If
Moveskip:
        Next i


        ' Members only: publish the count and call DataSeiri.
        If SankakuDataCount = 0 And BuzaColCount > 0 Then
            '部材だけ
            ItijiDataCount = BuzaColCount
            DataSeiri()
        ElseIf SankakuDataCount > 0 And BuzaColCount = 0 Then
            '三角点のみ
            If SankakuDataCount > 100 Then SankakuDataCount = 100

            ' Points only: the count is capped at 100, the number actually written, before being
            ' published to Module1. The method then returns without the menu changes below.
            Module1.SankakuDataCount = SankakuDataCount
            EriaSerchChk = True
            Exit Sub
        End If

        ' On the members path this is checked after DataSeiri has run.
        If ItijiDataCount > 0 Then


            EriaSerchChk = True
            ' In mode 1 with SetugoKekkaKeisanCHK set, the flag is cleared, KanaHyojiCHK is set to
            ' 3, and the related menu items are unchecked and disabled.
            If WorkSentakuSyile = 1 And SetugoKekkaKeisanCHK = True Then
                SetugoKekkaKeisanCHK = False
                KanaHyojiCHK = 3
                金物平面表示ToolStripMenuItem.Checked = False
                金物Ｎ値平面表示ToolStripMenuItem.Checked = False
                金物い平面表示無ToolStripMenuItem.Checked = False

                金物平面表示ToolStripMenuItem.Enabled = False
                金物Ｎ値平面表示ToolStripMenuItem.Enabled = False
                金物い平面表示無ToolStripMenuItem.Enabled = False
                金物数量一覧ToolStripMenuItem.Enabled = False
                接合部仕様ToolStripMenuItem.Enabled = False

            End If
        Else
            ''移動するデータが無い場合
            GamenSaihyoji()
            ' Nothing was taken, so the screen is redrawn and a beep signals the empty selection.
            Console.Beep()
        End If
    End Sub


End Class
