' Hit-tests the point WX, WY against floor outlines and records the first one that contains it.
' Each routine takes the rows of CadData whose column 9 equals a group number ix, whose column 8
' equals Kaisu and whose column 0 equals a given code. It builds an axis-aligned bounding box from
' their end points, columns 1–4, in the shared fields wxx1, wxx2, wyy1 and wyy2, then tests the
' point against that box. On a hit, the attribute-edit menu item is enabled and SentakuZumiChk is
' set; on a miss, the selection count and ItijiDataCount are reset to zero.
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic
Imports System.Math

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '床係数での面積編集
    Private Sub YukaEriaSerch2()
        ' Any single-line selection is cleared before searching, so only this search's result
        ' remains selected.
        TansenSentakuKaijo()

        Dim TatemonoMei$
        ' Groups are tried in ascending order, so when boxes overlap, the lowest-numbered group
        ' containing the point is chosen.
        For ix As Integer = 1 To YukaGoseiCount
            ' CutKei records whether the box has been seeded: the first matching row sets wxx1 to
            ' wyy2 outright and later rows only widen them, so values left over from an earlier
            ' group never leak in.
            Dim CutKei As Integer = 0
            For ib As Integer = 1 To LineCount
                ' Only rows with code 13 in column 0 that belong to group ix and match Kaisu
                ' contribute to the box.
                If CadData(ib, 9) = ix And CadData(ib, 8) = Kaisu And CadData(ib, 0) = 13 Then
                    '最小最大座標設定

                    If CutKei = 0 Then
                        ' Each coordinate pair is ordered so that wxx1 and wyy1 hold the smaller
                        ' values and wxx2 and wyy2 the larger, whichever way the line was drawn.
                        If CadData(ib, 1) <= CadData(ib, 3) Then
                            wxx1 = CadData(ib, 1)
                            wxx2 = CadData(ib, 3)
                        Else
                            wxx1 = CadData(ib, 3)
                            wxx2 = CadData(ib, 1)
                        End If
                        If CadData(ib, 2) <= CadData(ib, 4) Then
                            wyy1 = CadData(ib, 2)
                            wyy2 = CadData(ib, 4)
                        Else
                            wyy1 = CadData(ib, 4)
                            wyy2 = CadData(ib, 2)
                        End If
                        CutKei = 1
                    Else


                        ' Widens the box to take in this line; for lines (0,0)-(10,0) and
                        ' (10,5)-(10,0), the box ends as x 0–10, y 0–5.
                        If CadData(ib, 1) <= CadData(ib, 3) Then
                            If wxx1 > CadData(ib, 1) Then wxx1 = CadData(ib, 1)
                            If wxx2 < CadData(ib, 3) Then wxx2 = CadData(ib, 3)
                        Else
                            If wxx1 > CadData(ib, 3) Then wxx1 = CadData(ib, 3)
                            If wxx2 < CadData(ib, 1) Then wxx2 = CadData(ib, 1)
                        End If
                        If CadData(ib, 2) <= CadData(ib, 4) Then
                            If wyy1 > CadData(ib, 2) Then wyy1 = CadData(ib, 2)
                            If wyy2 < CadData(ib, 4) Then wyy2 = CadData(ib, 4)
                        Else
                            If wyy1 > CadData(ib, 4) Then wyy1 = CadData(ib, 4)
                            If wyy2 < CadData(ib, 2) Then wyy2 = CadData(ib, 2)
                        End If
                    End If
                End If
            Next ib
            ' A group with no matching rows keeps CutKei at 0 and is skipped, so stale box values
            ' from a previous group are never tested.
            If CutKei <> 0 Then
                ' The test is strict and uses the bounding box, not the outline: with box x 0–10,
                ' y 0–5, the point (5,2) hits but (10,2) on the edge misses, and a point inside
                ' the box but outside a non-rectangular outline still hits.
                If wxx1 < WX And WX < wxx2 And wyy1 < WY And WY < wyy2 Then
                    SentakuYukaGoseiCount = ix '選択外形誇
                    ' Column 10 of row WWorkLine picks the label: codes 1–16 give circled
                    ' numerals, 17–22 other strings, and any other code leaves the label unset.
                    If CadData(WWorkLine, 10) = 1 Then TatemonoMei$ = "①"
                    If CadData(WWorkLine, 10) = 2 Then TatemonoMei$ = "②"
                    If CadData(WWorkLine, 10) = 3 Then TatemonoMei$ = "③"
                    If CadData(WWorkLine, 10) = 4 Then TatemonoMei$ = "④"
                    If CadData(WWorkLine, 10) = 5 Then TatemonoMei$ = "⑤"
                    If CadData(WWorkLine, 10) = 6 Then TatemonoMei$ = "⑥"
                    If CadData(WWorkLine, 10) = 7 Then TatemonoMei$ = "⑦"
                    If CadData(WWorkLine, 10) = 8 Then TatemonoMei$ = "⑧"
                    If CadData(WWorkLine, 10) = 9 Then TatemonoMei$ = "⑨"
                    If CadData(WWorkLine, 10) = 10 Then TatemonoMei$ = "⑩"
                    If CadData(WWorkLine, 10) = 11 Then TatemonoMei$ = "⑪"
                    If CadData(WWorkLine, 10) = 12 Then TatemonoMei$ = "⑫"
                    If CadData(WWorkLine, 10) = 13 Then TatemonoMei$ = "⑬"
                    If CadData(WWorkLine, 10) = 14 Then TatemonoMei$ = "⑭"
                    If CadData(WWorkLine, 10) = 15 Then TatemonoMei$ = "⑮"
                    If CadData(WWorkLine, 10) = 16 Then TatemonoMei$ = "⑯"
                    If CadData(WWorkLine, 10) = 17 Then TatemonoMei$ = ""
                    If CadData(WWorkLine, 10) = 18 Then TatemonoMei$ = "31"
                    If CadData(WWorkLine, 10) = 19 Then TatemonoMei$ = "32"
                    If CadData(WWorkLine, 10) = 20 Then TatemonoMei$ = "33"
                    If CadData(WWorkLine, 10) = 21 Then TatemonoMei$ = "34"
                    If CadData(WWorkLine, 10) = 22 Then TatemonoMei$ = "35"
                    '属性編集メニューイネーブル設定
                    属性編集ToolStripMenuItem.Enabled = True
                    SentakuZumiChk = True
                    ' Leaving here skips the reset below, so the found group stays selected.
                    Exit Sub
                End If
            End If
        Next ix
        ' Reached only when no group's box holds the point, so the selection and ItijiDataCount
        ' are cleared.
        SentakuYukaGoseiCount = 0
        ItijiDataCount = 0


    End Sub

    '床区画サーチ
    Private Sub YukaEriaSerch3()
        ' As in the code-13 search, any single-line selection is cleared first.
        TansenSentakuKaijo()
        ' Floor sections are tried in ascending order, and the first whose box holds the point
        ' wins.
        For ix As Integer = 1 To YukaKukakuCount
            Dim CutKei As Integer = 0
            For ib As Integer = 1 To LineCount
                ' Both branches differ only in the direction value: a row with code 14 counts when
                ' its column 6 equals YukaKukakuHoko, which is 1 or 2. With any other value no row
                ' matches, every CutKei stays 0, and the search ends with nothing selected.
                If YukaKukakuHoko = 1 And CadData(ib, 9) = ix And CadData(ib, 8) = Kaisu And CadData(ib, 0) = 14 And CadData(ib, 6) = 1 Then
                    '最小最大座標設定

                    If CutKei = 0 Then
                        If CadData(ib, 1) <= CadData(ib, 3) Then
                            wxx1 = CadData(ib, 1)
                            wxx2 = CadData(ib, 3)
                        Else
                            wxx1 = CadData(ib, 3)
                            wxx2 = CadData(ib, 1)
                        End If
                        If CadData(ib, 2) <= CadData(ib, 4) Then
                            wyy1 = CadData(ib, 2)
                            wyy2 = CadData(ib, 4)
                        Else
                            wyy1 = CadData(ib, 4)
                            wyy2 = CadData(ib, 2)
                        End If
                        CutKei = 1
                    Else


                        If CadData(ib, 1) <= CadData(ib, 3) Then
                            If wxx1 > CadData(ib, 1) Then wxx1 = CadData(ib, 1)
                            If wxx2 < CadData(ib, 3) Then wxx2 = CadData(ib, 3)
                        Else
                            If wxx1 > CadData(ib, 3) Then wxx1 = CadData(ib, 3)
                            If wxx2 < CadData(ib, 1) Then wxx2 = CadData(ib, 1)
                        End If
                        If CadData(ib, 2) <= CadData(ib, 4) Then
                            If wyy1 > CadData(ib, 2) Then wyy1 = CadData(ib, 2)
                            If wyy2 < CadData(ib, 4) Then wyy2 = CadData(ib, 4)
                        Else
                            If wyy1 > CadData(ib, 4) Then wyy1 = CadData(ib, 4)
                            If wyy2 < CadData(ib, 2) Then wyy2 = CadData(ib, 2)
                        End If
                    End If
                ElseIf YukaKukakuHoko = 2 And CadData(ib, 9) = ix And CadData(ib, 8) = Kaisu And CadData(ib, 0) = 14 And CadData(ib, 6) = 2 Then
                    '最小最大座標設定

                    If CutKei = 0 Then
                        If CadData(ib, 1) <= CadData(ib, 3) Then
                            wxx1 = CadData(ib, 1)
                            wxx2 = CadData(ib, 3)
                        Else
                            wxx1 = CadData(ib, 3)
                            wxx2 = CadData(ib, 1)
                        End If
                        If CadData(ib, 2) <= CadData(ib, 4) Then
                            wyy1 = CadData(ib, 2)
                            wyy2 = CadData(ib, 4)
                        Else
                            wyy1 = CadData(ib, 4)
                            wyy2 = CadData(ib, 2)
                        End If
                        CutKei = 1
                    Else


                        If CadData(ib, 1) <= CadData(ib, 3) Then
                            If wxx1 > CadData(ib, 1) Then wxx1 = CadData(ib, 1)
                            If wxx2 < CadData(ib, 3) Then wxx2 = CadData(ib, 3)
                        Else
                            If wxx1 > CadData(ib, 3) Then wxx1 = CadData(ib, 3)
                            If wxx2 < CadData(ib, 1) Then wxx2 = CadData(ib, 1)
                        End If
                        If CadData(ib, 2) <= CadData(ib, 4) Then
                            If wyy1 > CadData(ib, 2) Then wyy1 = CadData(ib, 2)
                            If wyy2 < CadData(ib, 4) Then wyy2 = CadData(ib, 4)
                        Else
                            If wyy1 > CadData(ib, 4) Then wyy1 = CadData(ib, 4)
                            If wyy2 < CadData(ib, 2) Then wyy2 = CadData(ib, 2)
                        End If
                    End If
                End If
            Next ib
            ' Sections with no row in the current direction are skipped.
            If CutKei <> 0 Then
                ' This is the same strict bounding-box test as in YukaEriaSerch2, so a point on
                ' the box edge does not select the section.
                If wxx1 < WX And WX < wxx2 And wyy1 < WY And WY < wyy2 Then
                    SentakuYukaKukakuCount = ix '選択外形誇
                    '属性編集メニューイネーブル設定
                    属性編集ToolStripMenuItem.Enabled = True
                    SentakuZumiChk = True
                    Exit Sub
                End If
            End If
        Next ix
        ' Reached only when no section matched, so the section selection and ItijiDataCount are
        ' cleared.
        SentakuYukaKukakuCount = 0
        ItijiDataCount = 0

    End Sub

End Class
