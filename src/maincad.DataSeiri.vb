' Cleans up the drawing table CadData and the SinData table in place, then shows a notice if any
' wall was removed for being too short. One routine runs fixed passes in order: it drops floor
' groups whose lines all sit near the first line's start, removes duplicate SinData rows, removes
' orphaned, too-short or duplicate elements, and drops 4-sided and 3-sided frames that are not
' complete. Every pass only zeroes rows, so a later compaction packs the surviving rows to the
' front and resets LineCount. After that, wall endpoints are ordered and wall ids renumbered with
' their type-201 references. Coordinates are snapped to one decimal, and frame group numbers are
' made contiguous.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "データ整理"
    ''' <summary>
    ''' Rows are marked deleted by setting all 39 columns to zero, so a column 0 of 0 means an empty
    ''' row in every later test.
    ''' </summary>
    Private Sub DataSeiri()

        Dim a As Integer
        Dim b As Integer
        Dim c As Integer
        Dim d As Integer
        Dim selex As Object
        ' Scratch table used twice for compaction: first with 19 columns for SinData, then with
        ' all 39 for CadData, so it is cleared before each use.
        Dim BackupData(1001, 38) As Object
        Dim nind As Integer

        ' When DataSeiriChk is False the tables and counters are left untouched.
        If DataSeiriChk = False Then Exit Sub

        '### ２０１７．６．２６ 追加 #####################################
        '2つ以上の床で傾斜が"03"になっているデータがあることが分かったので追加
        '（内容は床鏡と同一の記述）
        If YukaGoseiCount > 0 Then
            ' For each floor group b, c holds the first line found in the group and nind becomes 1
            ' once some other member counts as a separate edge.
            For b = 1 To YukaGoseiCount
                c = 0
                nind = 0
                For a = 1 To LineCount
                    If CadData(a, 0) = 13 And CadData(a, 9) = b Then
                        If c = 0 Then
                            c = a
                        Else
                            ' A member counts only if one of its endpoint coordinates is more than
                            ' GRID from the first line's start point; within GRID it is treated as
                            ' the same spot.
                            If Math.Abs(CadData(c, 1) - CadData(a, 1)) > GRID _
                            Or Math.Abs(CadData(c, 1) - CadData(a, 3)) > GRID _
                            Or Math.Abs(CadData(c, 2) - CadData(a, 2)) > GRID _
                            Or Math.Abs(CadData(c, 2) - CadData(a, 4)) > GRID Then
                                ' And binds tighter than Or here, so a member whose ends both
                                ' share the first line's x, or both share its y, is still ignored
                                ' even when it is far away.
                                If CadData(c, 1) = CadData(a, 1) And CadData(c, 1) = CadData(a, 3) _
                                Or CadData(c, 2) = CadData(a, 2) And CadData(c, 2) = CadData(a, 4) Then
                                Else
                                    nind = 1
                                End If
                            End If
                        End If
                    End If
                Next a
                ' No separate edge was found, so the whole group is erased; a group with a single
                ' line is also erased this way.
                If nind = 0 Then
                    For a = 1 To LineCount
                        If CadData(a, 0) = 13 And CadData(a, 9) = b Then
                            For d = 0 To 38
                                CadData(a, d) = 0
                            Next d
                        End If
                    Next a
                End If
            Next b
            '   無くなった床を前につっかえ棒
            c = 1
            ' Renumbers surviving floor groups to 1, 2, 3… in old order and erases any line tagged
            ' with a group above YukaGoseiCount; ids above 200 are not examined. Example: groups 1
            ' and 3 survive, group 2 was erased, so 1 stays 1, 3 becomes 2, and the count ends at
            ' 2.
            For b = 1 To 200
                nind = 0
                For a = 1 To LineCount
                    If b <= YukaGoseiCount Then
                        If CadData(a, 0) = 13 And CadData(a, 9) = b Then
                            CadData(a, 9) = c
                            nind = 1
                        End If
                    Else
                        If CadData(a, 0) = 13 And CadData(a, 9) = b Then
                            For d = 0 To 38
                                CadData(a, d) = 0
                            Next d
                        End If
                    End If
                Next a
                If nind = 1 Then
                    c += 1
                End If
            Next b
            ' c is one past the last id given out, so this is the number of floor groups left.
            YukaGoseiCount = c - 1
        End If
        '##################################################################
        If SinCount > 0 Then
            ' Rows that match in columns 0 to 4 are duplicates; the later row is cleared and the
            ' first kept.
            For a = 1 To SinCount - 1
                For b = a + 1 To SinCount
                    If SinData(a, 0) = SinData(b, 0) And SinData(a, 1) = SinData(b, 1) _
                                And SinData(a, 2) = SinData(b, 2) _
                                And SinData(a, 3) = SinData(b, 3) _
                                And SinData(a, 4) = SinData(b, 4) Then
                        For c = 0 To 18
                            SinData(b, c) = 0
                        Next c
                    End If
                Next b
            Next a
            ' Only rows 0 to 100 and columns 0 to 18 are cleared, matching the part of SinData
            ' that is copied back.
            For a = 0 To 100
                For b = 0 To 18
                    BackupData(a, b) = 0
                Next b
            Next a
            c = 0
            ' Packs non-empty rows into 1..c in their original order; a row whose column 0 is 0 is
            ' dropped even if other columns hold data.
            For a = 1 To SinCount
                If SinData(a, 0) <> 0 Then
                    c += 1
                    For b = 0 To 18
                        BackupData(c, b) = SinData(a, b)
                    Next b
                End If
            Next a
            For a = 0 To 100
                For b = 0 To 18
                    SinData(a, b) = 0
                Next b
            Next a
            XSinCount = 0
            YSinCount = 0
            ' Column 0 tags each row as X (1) or Y (2), and the two counters are rebuilt from the
            ' packed rows.
            If c > 0 Then
                For a = 1 To c
                    For b = 0 To 18
                        SinData(a, b) = BackupData(a, b)
                    Next b
                    If SinData(a, 0) = 1 Then XSinCount += 1
                    If SinData(a, 0) = 2 Then YSinCount += 1
                Next a
            End If
            SinCount = c
        End If
        ' Later passes and the compaction only cover rows 1 to 1000, so rows past that are ignored
        ' from here on.
        If LineCount > 1000 Then LineCount = 1000
        If KabeJuhukuChk = True Then
            KabeSeiri2()    '### ２０１６．１０．６
        End If

        HasiraSeiri2()    '### 2016.10.6 HasiraSeiri() を修正
        TareKabeSeiri2()  '### 2016.10.6 追加

        '
        '   柱がなくなった壁、たれ壁の整理
        '
        selex = 0
        ' Single pass over all lines; each branch either erases row a or erases later duplicates
        ' of it.
        For a = 1 To LineCount
            If CadData(a, 0) = 201 Then
                For b = 1 To LineCount
                    ' Type 201 rows are kept only when a type-4 wall has a column 11 id equal to
                    ' their column 25; the jump skips the erase below.
                    If CadData(a, 25) = CadData(b, 11) And CadData(b, 0) = 4 Then GoTo SKIPLOOP1
                Next b
                For c = 0 To 38
                    CadData(a, c) = 0
                Next c
            ElseIf CadData(a, 0) = 4 Then
                ' Both the x and y extents must be under 100 for a wall to be removed, e.g.
                ' extents 60 and 80 remove it, but 60 and 120 keep it; selex triggers the closing
                ' message.
                If Math.Abs(CadData(a, 1) - CadData(a, 3)) < 100 And _
                Math.Abs(CadData(a, 2) - CadData(a, 4)) < 100 Then
                    selex = 1
                    For c = 0 To 38
                        CadData(a, c) = 0
                    Next c
                End If
            ElseIf CadData(a, 0) = 6 Then
                For b = 1 To LineCount
                    '#### 2016.11.8 || TaishindanKOHO = 2 追加
                    If TaiShindanKOHO <> 2 Then
                        ' Only when columns 15 and 22 are both zero is a type-6 point removed for
                        ' sitting within SakuzuGosa of either end of a type-4 or 41 line with the
                        ' same column 8.
                        If Val(CadData(a, 15)) = 0 And Val(CadData(a, 22)) = 0 Then
                            If (CadData(b, 0) = 4 Or CadData(b, 0) = 41) And CadData(b, 8) = CadData(a, 8) _
                            And CadData(b, 1) - SakuzuGosa <= CadData(a, 1) And CadData(b, 1) + SakuzuGosa >= CadData(a, 1) _
                            And CadData(b, 2) - SakuzuGosa <= CadData(a, 2) And CadData(b, 2) + SakuzuGosa >= CadData(a, 2) Then
                                For c = 0 To 38
                                    CadData(a, c) = 0
                                Next c
                            ElseIf (CadData(b, 0) = 4 Or CadData(b, 0) = 41) And CadData(b, 8) = CadData(a, 8) _
                            And CadData(b, 3) - SakuzuGosa <= CadData(a, 1) And CadData(b, 3) + SakuzuGosa >= CadData(a, 1) _
                            And CadData(b, 4) - SakuzuGosa <= CadData(a, 2) And CadData(b, 4) + SakuzuGosa >= CadData(a, 2) Then
                                For c = 0 To 38
                                    CadData(a, c) = 0
                                Next c
                            End If
                        End If
                    End If
                Next b
                ' Later type-6 points with the same column 8 within SakuzuGosa of this one are
                ' erased, so the first row in table order wins.
                For b = a + 1 To LineCount
                    If CadData(b, 0) = 6 And CadData(b, 8) = CadData(a, 8) And _
                       CadData(b, 1) - SakuzuGosa <= CadData(a, 1) And CadData(b, 1) + SakuzuGosa >= CadData(a, 1) _
                        And CadData(b, 2) - SakuzuGosa <= CadData(a, 2) And CadData(b, 2) + SakuzuGosa >= CadData(a, 2) Then

                        For c = 0 To 38
                            CadData(b, c) = 0
                        Next c
                    End If
                Next b
                ' Type-6 elements are points, so the end coordinates are forced to equal the
                ' start.
                If CadData(a, 1) <> CadData(a, 3) Or CadData(a, 2) <> CadData(a, 4) Then
                    CadData(a, 3) = CadData(a, 1)
                    CadData(a, 4) = CadData(a, 2)
                End If
            ElseIf CadData(a, 0) = 8 Then
                ' Type-8 duplicates are matched on position only, with no column 8 check, unlike
                ' types 6 and 9.
                For b = a + 1 To LineCount
                    If CadData(b, 0) = 8 And _
                       CadData(b, 1) - SakuzuGosa <= CadData(a, 1) And CadData(b, 1) + SakuzuGosa >= CadData(a, 1) _
                        And CadData(b, 2) - SakuzuGosa <= CadData(a, 2) And CadData(b, 2) + SakuzuGosa >= CadData(a, 2) Then
                        For c = 0 To 38
                            CadData(b, c) = 0
                        Next c
                    End If
                Next b
                If CadData(a, 1) <> CadData(a, 3) Or CadData(a, 2) <> CadData(a, 4) Then
                    CadData(a, 3) = CadData(a, 1)
                    CadData(a, 4) = CadData(a, 2)
                End If
            ElseIf CadData(a, 0) = 9 Then
                ' Same duplicate rule as type 6: same column 8 and a start within SakuzuGosa on
                ' both axes.
                For b = a + 1 To LineCount
                    If CadData(b, 0) = 9 And CadData(b, 8) = CadData(a, 8) And _
                       CadData(b, 1) - SakuzuGosa <= CadData(a, 1) And CadData(b, 1) + SakuzuGosa >= CadData(a, 1) _
                        And CadData(b, 2) - SakuzuGosa <= CadData(a, 2) And CadData(b, 2) + SakuzuGosa >= CadData(a, 2) Then
                        For c = 0 To 38
                            CadData(b, c) = 0
                        Next c
                    End If
                Next b
                If CadData(a, 1) <> CadData(a, 3) Or CadData(a, 2) <> CadData(a, 4) Then
                    CadData(a, 3) = CadData(a, 1)
                    CadData(a, 4) = CadData(a, 2)
                End If
            End If
SKIPLOOP1:
        Next a

        ' Type-12 lines are duplicates only if both endpoints match within SakuzuGosa, in the same
        ' order, with the same column 8.
        For a = 1 To LineCount - 1
            If CadData(a, 0) = 12 Then
                For b = a + 1 To LineCount
                    If CadData(b, 0) = 12 And CadData(b, 8) = CadData(a, 8) And _
                                            CadData(b, 1) - SakuzuGosa <= CadData(a, 1) And CadData(b, 1) + SakuzuGosa >= CadData(a, 1) _
                                             And CadData(b, 2) - SakuzuGosa <= CadData(a, 2) And CadData(b, 2) + SakuzuGosa >= CadData(a, 2) _
                       And CadData(b, 3) - SakuzuGosa <= CadData(a, 3) And CadData(b, 3) + SakuzuGosa >= CadData(a, 3) _
                       And CadData(b, 4) - SakuzuGosa <= CadData(a, 4) And CadData(b, 4) + SakuzuGosa >= CadData(a, 4) Then
                        For c = 0 To 38
                            CadData(b, c) = 0
                        Next c
                    End If
                Next b
            End If
        Next a


        '
        '   削除された壁枠、たれ壁枠、足固め４辺を消す
        '   レッド枠を整理
        '
        If Kaku4Count > 0 Then
            ' Frame b is made of type 2, 10 and 21 lines tagged with b in column 9; it is valid
            ' only with exactly four of them.
            For b = 1 To Kaku4Count
                nind = 0
                For a = 1 To LineCount
                    If CadData(a, 0) = 2 Or CadData(a, 0) = 10 Or CadData(a, 0) = 21 Then
                        If CadData(a, 9) = b Then
                            nind += 1
                        End If
                    End If
                Next a

                ' A frame with too few or too many sides, e.g. three after a side was erased, is
                ' removed whole.
                If nind <> 4 Then
                    For a = 1 To LineCount
                        If CadData(a, 0) = 2 Or CadData(a, 0) = 10 Or CadData(a, 0) = 21 Then
                            If (CadData(a, 9) = b) Then
                                For c = 0 To 38
                                    CadData(a, c) = 0
                                Next c
                            End If
                        End If
                    Next a
                End If
            Next b
        End If


        If Kaku3Count > 0 Then
            For b = 1 To Kaku3Count
                nind = 0
                For a = 1 To LineCount
                    If CadData(a, 0) = 5 Or CadData(a, 0) = 51 Then
                        If CadData(a, 9) = b Then nind += 1
                    End If
                Next a

                ' Three-sided frames use types 5 and 51 and must have exactly three members.
                If nind <> 3 Then
                    For a = 1 To LineCount
                        If CadData(a, 0) = 5 Or CadData(a, 0) = 51 Then
                            If CadData(a, 9) = b Then
                                For c = 0 To 38
                                    CadData(a, c) = 0
                                Next c
                            End If
                        End If
                    Next a
                End If
            Next b
        End If


        ' Clears the whole scratch table so no SinData values from the earlier pass leak into the
        ' CadData copy.
        For a = 0 To 1001
            For b = 0 To 38
                BackupData(a, b) = 0
            Next b
        Next a

        c = 0
        ' Packs non-deleted rows into 1..c, keeping their relative order.
        For a = 1 To LineCount
            If CadData(a, 0) <> 0 Then
                c += 1
                For b = 0 To 38
                    BackupData(c, b) = CadData(a, b)
                Next b
            End If
        Next a

        ' Row 0 is cleared too, so CadData holds only the packed rows afterwards.
        For a = 0 To 1000
            For b = 0 To 38
                CadData(a, b) = 0
            Next b
        Next a

        If c > 0 Then
            For a = 1 To c
                For b = 0 To 38
                    CadData(a, b) = BackupData(a, b)
                Next b
            Next a
        End If
        ' From here LineCount is the number of surviving rows, and rows above it are zero.
        LineCount = c

        '端点が逆になる壁を補正
        c = 0
        If LineCount > 0 Then
            For a = 1 To LineCount
                ' Vertical walls are stored bottom to top and horizontal walls left to right;
                ' WorkData(2000, 0) is only used as a swap slot. Sloped walls are left as drawn.
                If CadData(a, 0) = 4 And CadData(a, 1) = CadData(a, 3) And CadData(a, 2) > CadData(a, 4) Then
                    WorkData(2000, 0) = CadData(a, 2)
                    CadData(a, 2) = CadData(a, 4)
                    CadData(a, 4) = WorkData(2000, 0)
                ElseIf CadData(a, 0) = 4 And CadData(a, 2) = CadData(a, 4) And CadData(a, 1) > CadData(a, 3) Then
                    WorkData(2000, 0) = CadData(a, 1)
                    CadData(a, 1) = CadData(a, 3)
                    CadData(a, 3) = WorkData(2000, 0)
                End If
                If CadData(a, 0) = 4 Then
                    c += 1
                    ' Wall ids in column 11 are renumbered 1..n in row order, and type-201 rows
                    ' that point to the old id through column 25 are moved to the new one.
                    If CadData(a, 11) <> c Then
                        For b = 1 To LineCount
                            If CadData(b, 0) = 201 And CadData(b, 25) = CadData(a, 11) Then CadData(b, 25) = c
                        Next b
                    End If
                    CadData(a, 11) = c
                    If TaiShindan = 2 Then
                        CadData(a, 15) = KabeYoso(CadData(a, 9) - 1, 11) ' 耐力壁1/2判別する為のトリガー  2016.11.18
                    End If
                    '
                    '   準耐トリガー  2016.11.23
                    '
                    If CadData(a, 8) > 1 Then
                        ' Applies to any wall whose column 8 is above 1.
                        CadData(a, 23) = 1
                        CadData(a, 26) = 0
                    End If
                End If

                ' Point-like types 3, 6, 8 and 9 have only their start coordinates adjusted; every
                ' other type has both ends adjusted.
                If CadData(a, 0) = 3 Or CadData(a, 0) = 6 Or CadData(a, 0) = 8 Or CadData(a, 0) = 9 Then
                    For b = 1 To 2
                        If InStr(Str(CadData(a, b)), ".") > 0 Then
                            ' Looks at the first digit after the decimal point in Str's text. A 9
                            ' pushes the value away from zero and a 1 pulls it toward zero, by
                            ' 0.1. Example: 123.9 becomes 124, and 50.15 becomes 50.05.
                            If Strings.Right(Mid(Str(CadData(a, b)), InStr(Str(CadData(a, b)), "."), 2), 1) = "9" Then
                                If CadData(a, b) > 0 Then
                                    CadData(a, b) += 0.1
                                ElseIf CadData(a, b) < 0 Then
                                    CadData(a, b) -= 0.1
                                End If
                            ElseIf Strings.Right(Mid(Str(CadData(a, b)), InStr(Str(CadData(a, b)), "."), 2), 1) = "1" Then
                                If CadData(a, b) > 0 Then
                                    CadData(a, b) -= 0.1
                                ElseIf CadData(a, b) < 0 Then
                                    CadData(a, b) += 0.1
                                End If
                            End If
                        End If
                    Next b
                Else
                    For b = 1 To 4
                        If InStr(Str(CadData(a, b)), ".") > 0 Then
                            If Strings.Right(Mid(Str(CadData(a, b)), InStr(Str(CadData(a, b)), "."), 2), 1) = "9" Then
                                If CadData(a, b) > 0 Then
                                    CadData(a, b) += 0.1
                                ElseIf CadData(a, b) < 0 Then
                                    CadData(a, b) -= 0.1
                                End If
                            ElseIf Strings.Right(Mid(Str(CadData(a, b)), InStr(Str(CadData(a, b)), "."), 2), 1) = "1" Then
                                If CadData(a, b) > 0 Then
                                    CadData(a, b) -= 0.1
                                ElseIf CadData(a, b) < 0 Then
                                    CadData(a, b) += 0.1
                                End If
                            End If
                        End If
                    Next b
                End If

                For b = 1 To 4
                    ' Then every value is cut to one decimal toward zero, e.g. 50.05 gives 50.0
                    ' and -12.37 gives -12.3. For point-like types this also applies to columns 3
                    ' and 4, which were copied from the start earlier.
                    CadData(a, b) = Fix(CadData(a, b) * 10) / 10
                Next b
            Next a
        End If
        ' c counted the type-4 rows during renumbering, so this is the number of walls.
        KabeCount = c

        ' In these work modes the frame counters and group numbers are left as they are.
        If (WorkSentakuSyile = 0 Or WorkSentakuSyile = 6) AndAlso (WorkStyle = 4 _
           Or WorkStyle = 5) Then
            GoTo 1000
        End If

        b = 0
        For a = 1 To LineCount
            If CadData(a, 0) = 2 Or CadData(a, 0) = 10 Then
                b = 1
                Exit For
            End If
        Next a
        ' Only types 2 and 10 are checked here; a frame made only of type-21 lines still resets
        ' the count to zero.
        If b = 0 Then
            Kaku4Count = 0
        End If

        b = 0
        For a = 1 To LineCount
            If CadData(a, 0) = 5 Or CadData(a, 0) = 51 Then
                b = 1
                Exit For
            End If
        Next a
        ' With no type 5 or 51 lines left, no three-sided frame exists.
        If b = 0 Then
            Kaku3Count = 0
        End If

        If Kaku4Count > 0 Then
            c = 0 : nind = 0
            d = Kaku4Count
            ' Gives surviving frames contiguous ids in old order; each frame has exactly four
            ' lines after the removal above, so c moves on after the fourth. Example: frames 1 and
            ' 3 survive, so they become 1 and 2 and Kaku4Count ends at 2.
            For b = 1 To d
                For a = 1 To LineCount
                    If CadData(a, 0) = 2 Or CadData(a, 0) = 10 Or CadData(a, 0) = 21 Then
                        If CadData(a, 9) = b Then
                            If nind = 0 And c = 0 Then c = 1
                            nind = nind + 1
                            CadData(a, 9) = c
                            Kaku4Count = c
                            ' Exiting after the fourth member means each old id is processed once;
                            ' the next b starts a new scan.
                            If nind = 4 Then
                                c += 1 : nind = 0
                                Exit For
                            End If
                        End If
                    End If
                Next a
            Next b
        End If
        If Kaku3Count > 0 Then
            c = 0 : nind = 0
            d = Kaku3Count
            For b = 1 To d
                For a = 1 To LineCount
                    If CadData(a, 0) = 5 Or CadData(a, 0) = 51 Then
                        If CadData(a, 9) = b Then
                            If nind = 0 And c = 0 Then c = 1
                            nind = nind + 1
                            CadData(a, 9) = c
                            Kaku3Count = c
                            If nind = 3 Then
                                c += 1 : nind = 0
                                Exit For
                            End If
                        End If
                    End If
                Next a
            Next b
        End If
1000:

        ' Shown once at the end, however many short walls were removed.
        If selex = 1 Then
            MessageBox.Show("長さ１００ｍｍ未満の壁がありましたので、削除しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub
#End Region

End Class
