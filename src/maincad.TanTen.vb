' Snaps the working point WX, WY to the nearest line endpoint lying within Gosa of it on both
' axes. It searches, in turn, the DxfData sets chosen by Kaisu and the radio buttons, then the
' CadData lines, then the ItijiData lines. Each stage appends matching endpoints and their
' distances to the Ten table, stopping early at 20. A minimum pass then copies the closest
' endpoint into WX, WY and sets TanTenChk to True. The menu items decide which stages run and
' whether DXF candidates are settled alone or carried into the CadData stage; when nothing
' matches, the sub beeps and leaves WX, WY as they were.
Partial Public Class maincad
    Inherits Form

    ''' <summary>
    ''' Reads WX, WY, Gosa, Kaisu, WorkSentakuSyile, the DxfData, CadData and ItijiData tables with
    ''' their counts, and several menu and radio states. It writes only WX, WY and TanTenChk.
    ''' TanTenChk is only ever set to True here, so after a miss it keeps whatever value it held
    ''' before the call.
    ''' </summary>
    Private Sub TanTen()
        Dim I As Integer
        Dim K As Integer
        ' Candidate endpoints: column 0 is x, column 1 is y, column 2 is the distance to WX, WY at
        ' the moment the row was written. Rows start at 1 and row 0 stays unused; an index past
        ' 200 raises an error that is caught at eh.
        Dim Ten(200, 2) As Object
        ' Declared As Object, so the additions and comparisons on TensCount and TensL are late
        ' bound at run time.
        Dim TensCount As Object
        ' Holds the smallest distance chosen so far; its starting 0 marks that no winner exists
        ' yet for the tests after enditj and endforI.
        Dim TensL As Object

        ' Any run-time error, such as an index outside Ten or outside a data table, jumps to eh,
        ' which shows a warning and skips the remaining stages.
        On Error GoTo eh
        TensCount = 0
        TensL = 0

        ' Three cases. With 一般バックデータ表示 checked, the DXF search runs and then continues into
        ' CadData. With only バックデータ表示 checked, the DXF search runs and settles on its own result.
        ' With both unchecked, the DXF search is skipped and p_loop2 decides.
        If 一般バックデータ表示ToolStripMenuItem.Checked = True Then
        ElseIf バックデータ表示ToolStripMenuItem.Checked = False Then
            GoTo p_loop2
        End If

        ' Kaisu selects which DxfData set (1, 2 or 3) is searched first, and the radio buttons may
        ' add one neighbouring set; any other Kaisu goes straight to the beep.
        If Kaisu = 1 Then
            If DxfData1count > 0 Then
                For I = 1 To DxfData1count
                    For K = 1 To 2
                        ' K = 1 reads columns 1 and 2 and K = 2 reads columns 3 and 4, so both
                        ' ends of each row are tested. The window is a square of half-width Gosa:
                        ' with WX = 100, WY = 100 and Gosa = 5, an end at (103, 96) passes because
                        ' 95 <= 103 <= 105 and 95 <= 96 <= 105, while (106, 100) fails on x.
                        If WX - Gosa <= DxfData1(I, K * 2 - 1) And DxfData1(I, K * 2 - 1) <= WX + Gosa And _
                    WY - Gosa <= DxfData1(I, K * 2) And DxfData1(I, K * 2) <= WY + Gosa Then
                            TensCount = TensCount + 1
                            Ten(TensCount, 0) = DxfData1(I, K * 2 - 1)
                            Ten(TensCount, 1) = DxfData1(I, K * 2)
                            ' Euclidean distance, used only for ranking. A corner of the square
                            ' can pass the box test with a distance above Gosa: (104, 104) gives
                            ' about 5.66 for Gosa 5, while (103, 96) gives Sqrt(9 + 16) = 5.
                            Ten(TensCount, 2) = System.Math.Sqrt((WX - DxfData1(I, K * 2 - 1)) ^ 2 + (WY - DxfData1(I, K * 2)) ^ 2)
                            ' At 20 candidates the scan stops and jumps past the empty check, so
                            ' endpoints stored later in the tables are never compared, even if
                            ' they are nearer.
                            If TensCount = 20 Then GoTo endfor
                        End If
                    Next K
                Next I
            End If

            ' With RadioButton上階 checked, DxfData2 endpoints join the same candidate list after
            ' the DxfData1 ones.
            If RadioButton上階.Checked = True And DxfData2count > 0 Then
                For I = 1 To DxfData2count
                    For K = 1 To 2
                        If WX - Gosa <= DxfData2(I, K * 2 - 1) And DxfData2(I, K * 2 - 1) <= WX + Gosa And _
                    WY - Gosa <= DxfData2(I, K * 2) And DxfData2(I, K * 2) <= WY + Gosa Then
                            TensCount = TensCount + 1
                            Ten(TensCount, 0) = DxfData2(I, K * 2 - 1)
                            Ten(TensCount, 1) = DxfData2(I, K * 2)
                            Ten(TensCount, 2) = System.Math.Sqrt((WX - DxfData2(I, K * 2 - 1)) ^ 2 + (WY - DxfData2(I, K * 2)) ^ 2)
                            If TensCount = 20 Then GoTo endfor
                        End If
                    Next K
                Next I
            End If
            ' Nothing found in the DXF sets: with 一般バックデータ表示 the drawn lines are still searched;
            ' otherwise the sub beeps.
            If TensCount = 0 Then
                If 一般バックデータ表示ToolStripMenuItem.Checked = True Then
                    GoTo p_loop
                Else
                    GoTo m_loop
                End If
            End If
endfor:
            ' With 一般バックデータ表示 the drawn lines are searched next, around the same click, and the
            ' nearest of all candidates is taken there.
            If 一般バックデータ表示ToolStripMenuItem.Checked = True Then GoTo p_loop
            ' Minimum pass: row 1 seeds the winner, and a later row replaces it only when strictly
            ' closer, so on equal distances the first-stored endpoint wins. For distances 5, 2.24,
            ' 2.24 the winner is row 2.
            For I = 1 To TensCount
                If I = 1 Then
                    WX = Ten(I, 0)
                    WY = Ten(I, 1)
                    TensL = Ten(I, 2)
                Else
                    If TensL > Ten(I, 2) Then
                        WX = Ten(I, 0)
                        WY = Ten(I, 1)
                        TensL = Ten(I, 2)
                    End If
                End If
            Next I
            ' Reached only in the DXF-only case; WX, WY now hold the chosen endpoint's exact
            ' coordinates.
            TanTenChk = True
            Exit Sub
        ElseIf Kaisu = 2 Then
            ' Same search as for Kaisu 1, starting from DxfData2.
            If DxfData2count > 0 Then
                For I = 1 To DxfData2count
                    For K = 1 To 2
                        If WX - Gosa <= DxfData2(I, K * 2 - 1) And DxfData2(I, K * 2 - 1) <= WX + Gosa And _
                    WY - Gosa <= DxfData2(I, K * 2) And DxfData2(I, K * 2) <= WY + Gosa Then
                            TensCount = TensCount + 1
                            Ten(TensCount, 0) = DxfData2(I, K * 2 - 1)
                            Ten(TensCount, 1) = DxfData2(I, K * 2)
                            Ten(TensCount, 2) = System.Math.Sqrt((WX - DxfData2(I, K * 2 - 1)) ^ 2 + (WY - DxfData2(I, K * 2)) ^ 2)
                            If TensCount = 20 Then GoTo endfor2
                        End If
                    Next K
                Next I
            End If

            ' RadioButton下階 takes precedence through the ElseIf, so at most one of DxfData1 and
            ' DxfData3 is added here.
            If RadioButton下階.Checked = True And DxfData1count > 0 Then
                For I = 1 To DxfData1count
                    For K = 1 To 2
                        If WX - Gosa <= DxfData1(I, K * 2 - 1) And DxfData1(I, K * 2 - 1) <= WX + Gosa And _
                    WY - Gosa <= DxfData1(I, K * 2) And DxfData1(I, K * 2) <= WY + Gosa Then
                            TensCount = TensCount + 1
                            Ten(TensCount, 0) = DxfData1(I, K * 2 - 1)
                            Ten(TensCount, 1) = DxfData1(I, K * 2)
                            Ten(TensCount, 2) = System.Math.Sqrt((WX - DxfData1(I, K * 2 - 1)) ^ 2 + (WY - DxfData1(I, K * 2)) ^ 2)
                            If TensCount = 20 Then GoTo endfor2
                        End If
                    Next K
                Next I
            ElseIf RadioButton上階.Checked = True And DxfData3count > 0 Then
                For I = 1 To DxfData3count
                    For K = 1 To 2
                        If WX - Gosa <= DxfData3(I, K * 2 - 1) And DxfData3(I, K * 2 - 1) <= WX + Gosa And _
                    WY - Gosa <= DxfData3(I, K * 2) And DxfData3(I, K * 2) <= WY + Gosa Then
                            TensCount = TensCount + 1
                            Ten(TensCount, 0) = DxfData3(I, K * 2 - 1)
                            Ten(TensCount, 1) = DxfData3(I, K * 2)
                            Ten(TensCount, 2) = System.Math.Sqrt((WX - DxfData3(I, K * 2 - 1)) ^ 2 + (WY - DxfData3(I, K * 2)) ^ 2)
                            If TensCount = 20 Then GoTo endfor2
                        End If
                    Next K
                Next I
            End If

            If TensCount = 0 Then
                If 一般バックデータ表示ToolStripMenuItem.Checked = True Then
                    GoTo p_loop
                Else
                    GoTo m_loop
                End If
            End If
endfor2:
            If 一般バックデータ表示ToolStripMenuItem.Checked = True Then GoTo p_loop
            For I = 1 To TensCount
                If I = 1 Then
                    WX = Ten(I, 0)
                    WY = Ten(I, 1)
                    TensL = Ten(I, 2)
                Else
                    If TensL > Ten(I, 2) Then
                        WX = Ten(I, 0)
                        WY = Ten(I, 1)
                        TensL = Ten(I, 2)
                    End If
                End If
            Next I
            TanTenChk = True
            Exit Sub
        ElseIf Kaisu = 3 Then
            ' For Kaisu 3 only the RadioButton下階 neighbour DxfData2 can be added; RadioButton上階
            ' adds nothing here.
            If DxfData3count > 0 Then
                For I = 1 To DxfData3count
                    For K = 1 To 2
                        If WX - Gosa <= DxfData3(I, K * 2 - 1) And DxfData3(I, K * 2 - 1) <= WX + Gosa And _
                    WY - Gosa <= DxfData3(I, K * 2) And DxfData3(I, K * 2) <= WY + Gosa Then
                            TensCount = TensCount + 1
                            Ten(TensCount, 0) = DxfData3(I, K * 2 - 1)
                            Ten(TensCount, 1) = DxfData3(I, K * 2)
                            Ten(TensCount, 2) = System.Math.Sqrt((WX - DxfData3(I, K * 2 - 1)) ^ 2 + (WY - DxfData3(I, K * 2)) ^ 2)
                            If TensCount = 20 Then GoTo endfor3
                        End If
                    Next K
                Next I
            End If

            If RadioButton下階.Checked = True And DxfData2count > 0 Then
                For I = 1 To DxfData2count
                    For K = 1 To 2
                        If WX - Gosa <= DxfData2(I, K * 2 - 1) And DxfData2(I, K * 2 - 1) <= WX + Gosa And _
                    WY - Gosa <= DxfData2(I, K * 2) And DxfData2(I, K * 2) <= WY + Gosa Then
                            TensCount = TensCount + 1
                            Ten(TensCount, 0) = DxfData2(I, K * 2 - 1)
                            Ten(TensCount, 1) = DxfData2(I, K * 2)
                            Ten(TensCount, 2) = System.Math.Sqrt((WX - DxfData2(I, K * 2 - 1)) ^ 2 + (WY - DxfData2(I, K * 2)) ^ 2)
                            If TensCount = 20 Then GoTo endfor3
                        End If
                    Next K
                Next I
            End If

            If TensCount = 0 Then
                If 一般バックデータ表示ToolStripMenuItem.Checked = True Then
                    GoTo p_loop
                Else
                    GoTo m_loop
                End If
            End If
endfor3:
            If 一般バックデータ表示ToolStripMenuItem.Checked = True Then GoTo p_loop
            For I = 1 To TensCount
                If I = 1 Then
                    WX = Ten(I, 0)
                    WY = Ten(I, 1)
                    TensL = Ten(I, 2)
                Else
                    If TensL > Ten(I, 2) Then
                        WX = Ten(I, 0)
                        WY = Ten(I, 1)
                        TensL = Ten(I, 2)
                    End If
                End If
            Next I
            TanTenChk = True
            Exit Sub
        Else
            ' Kaisu outside 1 to 3 with background display on: no stage is searched, not even
            ' CadData.
            GoTo m_loop
        End If

p_loop2:
        ' Reached with both background menu items unchecked; 一般表示ToolStripMenuItem alone decides
        ' whether the drawn lines are searched or the sub just beeps.
        If 一般表示ToolStripMenuItem.Checked = True Then
            GoTo p_loop
        Else
            GoTo m_loop
        End If

p_loop:
        ' With no drawn lines the search goes straight to the temporary lines.
        If LineCount = 0 Then GoTo endTB

        ' CadData rows: column 0 is a type code, columns 1 to 4 hold the two endpoints, and column
        ' 8 is compared with Kaisu. Candidates are appended after any DXF ones, so the minimum at
        ' endforL spans both sources.
        For I = 1 To LineCount
            ' With 補助線表示 unchecked, type 1 rows are skipped before any WorkSentakuSyile branch is
            ' tested.
            If 補助線表示ToolStripMenuItem.Checked = False And CadData(I, 0) = 1 Then Continue For
            For K = 1 To 2
                ' WorkSentakuSyile picks the filter: 0 restricts type codes, 2 takes any row, 11
                ' has its own rule, and any other value keeps rows whose column 8 equals Kaisu.
                If WorkSentakuSyile = 0 Then
                    If Kaisu = 1 Then
                        ' Kaisu 1 in mode 0 accepts types 1, 2, 21, 5 or 51 on the same Kaisu.
                        ' Types 4, 41 or 6 count only while 床小屋裏床剛性入力時柱壁表示 is checked, also on the
                        ' same Kaisu.
                        If WX - Gosa <= CadData(I, K * 2 - 1) And CadData(I, K * 2 - 1) <= WX + Gosa And _
                            WY - Gosa <= CadData(I, K * 2) And CadData(I, K * 2) <= WY + Gosa And _
                            (CadData(I, 0) = 1 Or CadData(I, 0) = 2 Or CadData(I, 0) = 21 Or CadData(I, 0) = 5 Or CadData(I, 0) = 51) And _
                            CadData(I, 8) = Kaisu Then
                            TensCount = TensCount + 1
                            Ten(TensCount, 0) = CadData(I, K * 2 - 1)
                            Ten(TensCount, 1) = CadData(I, K * 2)
                            Ten(TensCount, 2) = System.Math.Sqrt((WX - CadData(I, K * 2 - 1)) ^ 2 + (WY - CadData(I, K * 2)) ^ 2)
                            If TensCount = 20 Then GoTo endforL
                        ElseIf 床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Checked = True And _
                            WX - Gosa <= CadData(I, K * 2 - 1) And CadData(I, K * 2 - 1) <= WX + Gosa And _
                            WY - Gosa <= CadData(I, K * 2) And CadData(I, K * 2) <= WY + Gosa And _
                            (CadData(I, 0) = 4 Or CadData(I, 0) = 41 Or CadData(I, 0) = 6) And _
                            CadData(I, 8) = Kaisu Then
                            TensCount = TensCount + 1
                            Ten(TensCount, 0) = CadData(I, K * 2 - 1)
                            Ten(TensCount, 1) = CadData(I, K * 2)
                            Ten(TensCount, 2) = System.Math.Sqrt((WX - CadData(I, K * 2 - 1)) ^ 2 + (WY - CadData(I, K * 2)) ^ 2)
                            If TensCount = 20 Then GoTo endforL
                        End If
                    ElseIf Kaisu = 2 Or Kaisu = 3 Then
                        ' For Kaisu 2 or 3, the first type set also accepts rows whose column 8 is
                        ' one below Kaisu; Kaisu 3, for example, takes 2 and 3. The 4, 41, 6 set
                        ' stays on Kaisu alone, and a Kaisu outside 1 to 3 collects nothing in
                        ' mode 0.
                        If WX - Gosa <= CadData(I, K * 2 - 1) And CadData(I, K * 2 - 1) <= WX + Gosa And _
                    WY - Gosa <= CadData(I, K * 2) And CadData(I, K * 2) <= WY + Gosa And _
                    (CadData(I, 0) = 1 Or CadData(I, 0) = 2 Or CadData(I, 0) = 21 Or CadData(I, 0) = 5 Or CadData(I, 0) = 51) And _
                    (CadData(I, 8) = Kaisu Or CadData(I, 8) = Kaisu - 1) Then
                            TensCount = TensCount + 1
                            Ten(TensCount, 0) = CadData(I, K * 2 - 1)
                            Ten(TensCount, 1) = CadData(I, K * 2)
                            Ten(TensCount, 2) = System.Math.Sqrt((WX - CadData(I, K * 2 - 1)) ^ 2 + (WY - CadData(I, K * 2)) ^ 2)
                            If TensCount = 20 Then GoTo endforL
                        ElseIf 床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Checked = True And _
                            WX - Gosa <= CadData(I, K * 2 - 1) And CadData(I, K * 2 - 1) <= WX + Gosa And _
                            WY - Gosa <= CadData(I, K * 2) And CadData(I, K * 2) <= WY + Gosa And _
                            (CadData(I, 0) = 4 Or CadData(I, 0) = 41 Or CadData(I, 0) = 6) And _
                            CadData(I, 8) = Kaisu Then
                            TensCount = TensCount + 1
                            Ten(TensCount, 0) = CadData(I, K * 2 - 1)
                            Ten(TensCount, 1) = CadData(I, K * 2)
                            Ten(TensCount, 2) = System.Math.Sqrt((WX - CadData(I, K * 2 - 1)) ^ 2 + (WY - CadData(I, K * 2)) ^ 2)
                            If TensCount = 20 Then GoTo endforL
                        End If
                    End If
                ElseIf WorkSentakuSyile = 2 Then
                    ' Mode 2: every row inside the box counts, regardless of type code or column
                    ' 8.
                    If WX - Gosa <= CadData(I, K * 2 - 1) And CadData(I, K * 2 - 1) <= WX + Gosa And _
                                WY - Gosa <= CadData(I, K * 2) And CadData(I, K * 2) <= WY + Gosa Then
                        TensCount = TensCount + 1
                        Ten(TensCount, 0) = CadData(I, K * 2 - 1)
                        Ten(TensCount, 1) = CadData(I, K * 2)
                        Ten(TensCount, 2) = System.Math.Sqrt((WX - CadData(I, K * 2 - 1)) ^ 2 + (WY - CadData(I, K * 2)) ^ 2)
                        If TensCount = 20 Then GoTo endforL
                    End If
                ElseIf WorkSentakuSyile = 11 Then
                    ' Mode 11 with the menu item unchecked and Kaisu 1 accepts types 1, 2 and 5
                    ' whose column 8 is 1 or 2. Every other mode-11 case accepts any type whose
                    ' column 8 equals Kaisu.
                    If 床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Checked = False And Kaisu = 1 Then
                        If WX - Gosa <= CadData(I, K * 2 - 1) And CadData(I, K * 2 - 1) <= WX + Gosa And _
                        WY - Gosa <= CadData(I, K * 2) And CadData(I, K * 2) <= WY + Gosa And _
                        (CadData(I, 0) = 1 Or CadData(I, 0) = 2 Or CadData(I, 0) = 5) And _
                        (CadData(I, 8) = 1 Or CadData(I, 8) = 2) Then
                            TensCount = TensCount + 1
                            Ten(TensCount, 0) = CadData(I, K * 2 - 1)
                            Ten(TensCount, 1) = CadData(I, K * 2)
                            Ten(TensCount, 2) = System.Math.Sqrt((WX - CadData(I, K * 2 - 1)) ^ 2 + (WY - CadData(I, K * 2)) ^ 2)
                            If TensCount = 20 Then GoTo endforL
                        End If
                    Else
                        If WX - Gosa <= CadData(I, K * 2 - 1) And CadData(I, K * 2 - 1) <= WX + Gosa And _
                                WY - Gosa <= CadData(I, K * 2) And CadData(I, K * 2) <= WY + Gosa And _
                                CadData(I, 8) = Kaisu Then
                            TensCount = TensCount + 1
                            Ten(TensCount, 0) = CadData(I, K * 2 - 1)
                            Ten(TensCount, 1) = CadData(I, K * 2)
                            Ten(TensCount, 2) = System.Math.Sqrt((WX - CadData(I, K * 2 - 1)) ^ 2 + (WY - CadData(I, K * 2)) ^ 2)
                            If TensCount = 20 Then GoTo endforL
                        End If
                    End If
                Else
                    ' Remaining modes: any type, with column 8 equal to Kaisu.
                    If WX - Gosa <= CadData(I, K * 2 - 1) And CadData(I, K * 2 - 1) <= WX + Gosa And _
                                WY - Gosa <= CadData(I, K * 2) And CadData(I, K * 2) <= WY + Gosa And _
                                CadData(I, 8) = Kaisu Then
                        TensCount = TensCount + 1
                        Ten(TensCount, 0) = CadData(I, K * 2 - 1)
                        Ten(TensCount, 1) = CadData(I, K * 2)
                        Ten(TensCount, 2) = System.Math.Sqrt((WX - CadData(I, K * 2 - 1)) ^ 2 + (WY - CadData(I, K * 2)) ^ 2)
                        If TensCount = 20 Then GoTo endforL
                    End If
                End If
            Next K
        Next I

        '*************************
        ' 1 回目の LineCount 計算
        '*************************

        If TensCount = 0 Then GoTo endTB

' Minimum over the DXF and CadData candidates. WX, WY move to the winner before the ItijiData
' search, so that search's box is centred on this endpoint, and TanTenChk is already True even if
' ItijiData adds nothing.
endforL:
        For I = 1 To TensCount
            If I = 1 Then
                WX = Ten(I, 0)
                WY = Ten(I, 1)
                TensL = Ten(I, 2)
            Else
                If TensL > Ten(I, 2) Then
                    WX = Ten(I, 0)
                    WY = Ten(I, 1)
                    TensL = Ten(I, 2)
                End If
            End If
        Next I
        TanTenChk = True
        GoTo endTB

endTB:
        ' ItijiData rows use the same columns as CadData. Here there is no 補助線表示 skip, mode 0 has
        ' no 4, 41, 6 branch, and mode 11 falls into the Kaisu-only rule.
        If ItijiDataCount = 0 Then GoTo enditj
        ' Candidates are appended after the existing ones. The stop tests for equality with 20, so
        ' it fires only when an increment here lands exactly on 20; a count already at 20 runs on,
        ' bounded by Ten's 200 rows.
        For I = 1 To ItijiDataCount
            For K = 1 To 2
                If WorkSentakuSyile = 0 Then
                    If Kaisu = 1 Then
                        If WX - Gosa <= ItijiData(I, K * 2 - 1) And ItijiData(I, K * 2 - 1) <= WX + Gosa And _
                        WY - Gosa <= ItijiData(I, K * 2) And ItijiData(I, K * 2) <= WY + Gosa And _
                        (ItijiData(I, 0) = 1 Or ItijiData(I, 0) = 2 Or ItijiData(I, 0) = 21 Or ItijiData(I, 0) = 5 Or ItijiData(I, 0) = 51) And _
                        ItijiData(I, 8) = Kaisu Then
                            TensCount = TensCount + 1
                            Ten(TensCount, 0) = ItijiData(I, K * 2 - 1)
                            Ten(TensCount, 1) = ItijiData(I, K * 2)
                            Ten(TensCount, 2) = System.Math.Sqrt((WX - ItijiData(I, K * 2 - 1)) ^ 2 + (WY - ItijiData(I, K * 2)) ^ 2)
                            If TensCount = 20 Then GoTo endforI
                        End If
                    ElseIf Kaisu = 2 Or Kaisu = 3 Then
                        If WX - Gosa <= ItijiData(I, K * 2 - 1) And ItijiData(I, K * 2 - 1) <= WX + Gosa And _
                    WY - Gosa <= ItijiData(I, K * 2) And ItijiData(I, K * 2) <= WY + Gosa And _
                    (ItijiData(I, 0) = 1 Or ItijiData(I, 0) = 2 Or ItijiData(I, 0) = 21 Or ItijiData(I, 0) = 5 Or ItijiData(I, 0) = 51) And _
                    (ItijiData(I, 8) = Kaisu Or ItijiData(I, 8) = Kaisu - 1) Then
                            TensCount = TensCount + 1
                            Ten(TensCount, 0) = ItijiData(I, K * 2 - 1)
                            Ten(TensCount, 1) = ItijiData(I, K * 2)
                            Ten(TensCount, 2) = System.Math.Sqrt((WX - ItijiData(I, K * 2 - 1)) ^ 2 + (WY - ItijiData(I, K * 2)) ^ 2)
                            If TensCount = 20 Then GoTo endforI
                        End If
                    End If
                ElseIf WorkSentakuSyile = 2 Then
                    If WX - Gosa <= ItijiData(I, K * 2 - 1) And ItijiData(I, K * 2 - 1) <= WX + Gosa And _
                            WY - Gosa <= ItijiData(I, K * 2) And ItijiData(I, K * 2) <= WY + Gosa Then
                        TensCount = TensCount + 1
                        Ten(TensCount, 0) = ItijiData(I, K * 2 - 1)
                        Ten(TensCount, 1) = ItijiData(I, K * 2)
                        Ten(TensCount, 2) = System.Math.Sqrt((WX - ItijiData(I, K * 2 - 1)) ^ 2 + (WY - ItijiData(I, K * 2)) ^ 2)
                        If TensCount = 20 Then GoTo endforI
                    End If
                Else
                    If WX - Gosa <= ItijiData(I, K * 2 - 1) And ItijiData(I, K * 2 - 1) <= WX + Gosa And _
                            WY - Gosa <= ItijiData(I, K * 2) And ItijiData(I, K * 2) <= WY + Gosa And _
                            ItijiData(I, 8) = Kaisu Then
                        TensCount = TensCount + 1
                        Ten(TensCount, 0) = ItijiData(I, K * 2 - 1)
                        Ten(TensCount, 1) = ItijiData(I, K * 2)
                        Ten(TensCount, 2) = System.Math.Sqrt((WX - ItijiData(I, K * 2 - 1)) ^ 2 + (WY - ItijiData(I, K * 2)) ^ 2)
                        If TensCount = 20 Then GoTo endforI
                    End If
                End If
            Next K
        Next I

enditj:
        ' TensCount is cumulative across all stages, so 0 here means no stage found an endpoint
        ' and the sub beeps.
        If TensCount = 0 And TensL = 0 Then GoTo m_loop

endforI:
        For I = 1 To TensCount
            ' With TensL = 0, row 1 seeds the minimum; after endforL picked a winner with a
            ' nonzero distance, every row, earlier ones included, must beat TensL strictly.
            ' Earlier rows' distances were measured from the original WX, WY, and ItijiData rows'
            ' from the moved point.
            If I = 1 And TensL = 0 Then
                WX = Ten(I, 0)
                WY = Ten(I, 1)
                TensL = Ten(I, 2)
            Else
                If TensL > Ten(I, 2) Then
                    WX = Ten(I, 0)
                    WY = Ten(I, 1)
                    TensL = Ten(I, 2)
                End If
            End If
        Next I
        ' Success exit after the ItijiData stage, with WX, WY on the closest stored candidate.
        TanTenChk = True
        Exit Sub

m_loop:
        ' No endpoint in range: beep, with WX, WY and TanTenChk unchanged.
        Console.Beep()
        Exit Sub

eh:
        ' Shown for any run-time error trapped by eh; WX, WY keep whatever the completed stages
        ' had already written.
        MessageBox.Show("端点部分がオーバーフローしました。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub
End Class
