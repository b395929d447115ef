' Part of the maincad form that runs a recalculation pass, tallies rows of the CadData layout
' table for two on-screen counts, and checks the wall table against the current diagnosis mode.
' HanteiSaikeisan brackets four calculation routines with the SaiKeisanCHK flag and a wait cursor,
' then copies HozonCHK into six fields. KakubuKento3CHK walks CadData rows 1 to LineCount, reads
' coded columns (0, 9, 10 and 15 to 24) and writes only to two labels. KabeSiyoKakunin scans the
' 40 rows of KabeYoso and sets KabeSiyoMsg; in mode 1 it also clears wall and layout columns when
' it finds a match.
Imports System.Math

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Dim SaiKeisanCHK As Boolean '再計算中ならTrue
    ''' <summary>
    ''' '再計算中?のフラグ計算後にOFFする
    ''' </summary>
    Dim SaiKeisanCHK1 As Boolean '耐力計算書印刷用判定 判定後はTrueで同じ計算を行わない対策
    ''' <summary>
    ''' Set by KabeSiyoKakunin: True when a KabeYoso row meets the condition of the active
    ''' TaiShindan mode. It is reset to False at the start of each check and stays False for modes
    ''' other than 1 and 2.
    ''' </summary>
    Dim KabeSiyoMsg As Boolean

    ''' <summary>
    ''' 計算実行用プログラム
    ''' </summary>
    Private Sub HanteiSaikeisan()
        ' The wait cursor is shown only while the four calls below run and is restored at the end
        ' of the method.
        Cursor.Current = Cursors.WaitCursor
        ' SaiKeisanCHK stays True while the four routines run, so any of them that reads it sees a
        ' recalculation in progress; it is cleared right after the last one.
        SaiKeisanCHK = True
        GaiyoSettei2()
        DataSeiri()
        YukaMensekiSantei()
        KabeRyoSantei()
        SaiKeisanCHK = False
        ' Both flags end False whatever their value before the call, so SaiKeisanCHK1 is cleared
        ' for the next check that reads it.
        SaiKeisanCHK1 = False
        ' All six fields receive the same value of HozonCHK, read after the recalculation has
        ' finished.
        stuvwxy = HozonCHK
        stuuwxy = HozonCHK
        stuvvxy = HozonCHK
        stuvxxy = HozonCHK
        sttvwxy = HozonCHK
        stuwwxy = HozonCHK
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' 換気扇、窓付き建具算出
    ''' </summary>
    Private Sub KakubuKento3CHK()

        ' dtu(0) collects the total count and dtu(1) the subset count. dtu is declared without a
        ' type, so its elements start as Nothing and are set to 0 before the additions below.
        Dim dtu(1)
        dtu(0) = 0
        dtu(1) = 0

        ' Each row from 1 to LineCount is examined on its own, and the two flags below are
        ' recreated for each row so one row's result never carries over. A row adds at most 1 to
        ' each counter, and any row that adds to dtu(1) also adds to dtu(0), so dtu(1) never
        ' exceeds dtu(0).
        For kad = 1 To LineCount '配置表ループ
            ' kaskb records that this row already added to dtu(1) in the first section, which
            ' stops the wall section from adding it again.
            Dim kaskb As Boolean = False '換気扇カウントフラグ
            ' dotkb records that this row already added to dtu(0), so a row meeting both the
            ' column 0 test and the column 15 test counts once in the total.
            Dim dotkb As Boolean = False '1面カウントフラグ

            ' First section: rows whose column 0 is 6 and column 22 is 1 always add to the total.
            ' Whether they also add to dtu(1) depends on column 9 (side), column 10 (next
            ' direction), column 23 and column 24.
            If CadData(kad, 0) = 6 Then  '1面採用
                If CadData(kad, 22) = 1 Then
                    dtu(0) = dtu(0) + 1 '建具総カウント
                    dotkb = True
                    '建具算定
                    Select Case CadData(kad, 9) '建具方向位置上下左右位置
                        ' With column 9 equal to 1 the row adds to dtu(1) without looking at
                        ' columns 10, 23 or 24.
                        Case 1 '上勝手から見ていく
                            dtu(1) = dtu(1) + 1
                            kaskb = True
                        Case 2 '下勝手から見ていく
                            ' Example: column 10 = 1, column 23 = 1, column 24 = 3 adds 1, but the
                            ' same row with column 24 = 1 adds nothing, while column 23 = 2 adds 1
                            ' regardless of column 24.
                            If CadData(kad, 10) = 1 Then  '次が上
                                If CadData(kad, 23) = 1 Then
                                    If CadData(kad, 24) = 2 Or CadData(kad, 24) = 3 Then
                                        dtu(1) = dtu(1) + 1
                                        kaskb = True
                                    End If
                                ElseIf CadData(kad, 23) = 2 Then
                                    dtu(1) = dtu(1) + 1
                                    kaskb = True
                                End If
                            ElseIf CadData(kad, 10) = 2 Then ' 次が右
                                If CadData(kad, 23) = 1 Then
                                    If CadData(kad, 24) = 2 Or CadData(kad, 24) = 3 Then
                                        dtu(1) = dtu(1) + 1
                                        kaskb = True
                                    End If
                                ElseIf CadData(kad, 23) = 2 Then
                                    If CadData(kad, 24) = 2 Or CadData(kad, 24) = 3 Then
                                        dtu(1) = dtu(1) + 1
                                        kaskb = True
                                    End If
                                End If
                            ElseIf CadData(kad, 10) = 3 Then '次が左
                                If CadData(kad, 23) = 1 Then
                                    If Not (CadData(kad, 24) = 2 Or CadData(kad, 24) = 3) Then
                                        ' The jump lands on the label at the end of this Case and
                                        ' leaves the Select with no increment, the same outcome as
                                        ' the If/Then form used in the neighbouring branches.
                                        GoTo TOTYO11
                                    End If
                                    dtu(1) = dtu(1) + 1
                                    kaskb = True
                                ElseIf CadData(kad, 23) = 2 Then
                                    If CadData(kad, 24) = 2 Or CadData(kad, 24) = 3 Then
                                        dtu(1) = dtu(1) + 1
                                        kaskb = True
                                    End If
                                End If
                            End If
TOTYO11:
                        Case 3 '右勝手から見ていく
                            ' For column 9 = 3 and 4 the rules are narrower: several branches
                            ' accept only column 24 = 3, and some combinations of column 10 and
                            ' column 23 have no branch, so those rows add only to the total.
                            If CadData(kad, 10) = 1 Then  '次が上
                                If CadData(kad, 23) = 1 Then
                                    If CadData(kad, 24) = 3 Then
                                        dtu(1) = dtu(1) + 1
                                        kaskb = True
                                    End If
                                ElseIf CadData(kad, 23) = 2 Then
                                    If CadData(kad, 24) = 2 Or CadData(kad, 24) = 3 Then
                                        dtu(1) = dtu(1) + 1
                                        kaskb = True
                                    End If
                                End If
                            ElseIf CadData(kad, 10) = 2 Then  '次が下
                                If CadData(kad, 23) = 2 Then
                                    If CadData(kad, 24) = 2 Or CadData(kad, 24) = 3 Then
                                        dtu(1) = dtu(1) + 1
                                        kaskb = True
                                    End If
                                End If
                            ElseIf CadData(kad, 10) = 3 Then '次が左
                                If CadData(kad, 23) = 2 Then
                                    If CadData(kad, 24) = 2 Or CadData(kad, 24) = 3 Then
                                        dtu(1) = dtu(1) + 1
                                        kaskb = True
                                    End If
                                End If
                            End If
                        Case 4 '左勝手から見ていく
                            ' With column 9 = 4, only column 23 = 2 together with column 24 = 3
                            ' adds to dtu(1), whichever of the three column 10 values applies.
                            If CadData(kad, 10) = 1 Then  '次が上
                                If CadData(kad, 23) = 2 Then
                                    If CadData(kad, 24) = 3 Then
                                        dtu(1) = dtu(1) + 1
                                        kaskb = True
                                    End If
                                End If
                            ElseIf CadData(kad, 10) = 2 Then '次が下
                                If CadData(kad, 23) = 2 Then
                                    If CadData(kad, 24) = 3 Then
                                        dtu(1) = dtu(1) + 1
                                        kaskb = True
                                    End If
                                End If
                            ElseIf CadData(kad, 10) = 3 Then '次が右
                                If CadData(kad, 23) = 2 Then
                                    If CadData(kad, 24) = 3 Then
                                        dtu(1) = dtu(1) + 1
                                        kaskb = True
                                    End If
                                End If
                            End If  '方向
                    End Select
                End If
            End If

            ' Wall section: applies to any row with column 15 = 1, whatever its column 0 code, and
            ' uses columns 16 and 17 in place of 23 and 24. Every increment of dtu(1) here is
            ' guarded by kaskb, so a row already counted above is not counted twice.
            If CadData(kad, 15) = 1 Then '壁であれば 
                '場所にかかわらず部材がなければカウント関係NO、換気扇フラグOFF
                If dotkb = False Then  '1面も無しであれば
                    ' Example: a row with column 0 = 4 and column 15 = 1 was skipped by the first
                    ' section, so dotkb is False and the row adds 1 to the total here.
                    dtu(0) = dtu(0) + 1 '建具総カウント

                End If
                Select Case CadData(kad, 9) '建具方向位置上下左右位置
                    Case 1 '上勝手から見ていく
                        If kaskb = False Then
                            dtu(1) = dtu(1) + 1
                        End If
                    Case 2 '下勝手から見ていく
                        If CadData(kad, 10) = 1 Then '下勝手　上配置
                            If CadData(kad, 16) = 1 Then
                                If CadData(kad, 17) = 2 Or CadData(kad, 17) = 3 Then '上下左右方向位置 窓の場合上下左右に建具がある場合
                                    If kaskb = False Then
                                        dtu(1) = dtu(1) + 1
                                    End If
                                End If
                            ElseIf CadData(kad, 16) = 2 Then '開口上辻柱
                                If kaskb = False Then
                                    dtu(1) = dtu(1) + 1
                                End If
                            End If
                        ElseIf CadData(kad, 10) = 2 Then '下勝手　右配置
                            If CadData(kad, 16) = 1 Then
                                If CadData(kad, 17) = 2 Or CadData(kad, 17) = 3 Then '上下左右方向位置
                                    If kaskb = False Then
                                        dtu(1) = dtu(1) + 1
                                    End If
                                End If
                            ElseIf CadData(kad, 16) = 2 Then '開口上辻柱
                                If CadData(kad, 17) = 2 Or CadData(kad, 17) = 3 Then '上下左右方向位置
                                    If kaskb = False Then
                                        dtu(1) = dtu(1) + 1
                                    End If
                                End If
                            End If
                        ElseIf CadData(kad, 10) = 3 Then '下勝手　左配置
                            If CadData(kad, 16) = 1 Then
                                If Not (CadData(kad, 17) = 2 Or CadData(kad, 17) = 3) Then '上下左右方向位置
                                    ' Jumps to the label at the end of this Case and leaves the
                                    ' Select without changing dtu(1).
                                    GoTo TETE11
                                End If
                                If kaskb = True Then
                                    ' TOTYO10 sits just before Next, so these jumps end the row.
                                    ' The wall section is the last step of the loop body, so only
                                    ' the rest of this Select is skipped.
                                    GoTo TOTYO10
                                End If
                                dtu(1) = dtu(1) + 1
                                GoTo TOTYO10
                            ElseIf CadData(kad, 16) = 2 Then '開口上辻柱
                                If CadData(kad, 17) = 2 Or CadData(kad, 17) = 3 Then '上下左右方向位置
                                    If kaskb = True Then
                                        GoTo TOTYO10
                                    End If
                                    dtu(1) = dtu(1) + 1
                                End If
                            End If
                        End If
TETE11:
                    Case 3 '右勝手から見ていく
                        ' Example: column 9 = 3, column 10 = 1, column 16 = 1 and column 17 = 2
                        ' adds nothing, while column 17 = 3 adds 1 if kaskb is False.
                        If CadData(kad, 10) = 1 Then '右勝手　上配置
                            If CadData(kad, 16) = 1 Then
                                If CadData(kad, 17) = 3 Then '上下左右方向位置
                                    If kaskb = False Then
                                        dtu(1) = dtu(1) + 1
                                    End If
                                End If
                            ElseIf CadData(kad, 16) = 2 Then '開口上辻柱
                                If CadData(kad, 17) = 2 Or CadData(kad, 17) = 3 Then '上下左右方向位置
                                    If kaskb = False Then
                                        dtu(1) = dtu(1) + 1
                                    End If
                                End If
                            End If
                        ElseIf CadData(kad, 10) = 2 Then  '右勝手　下配置
                            If CadData(kad, 16) = 2 Then
                                If CadData(kad, 17) = 2 Or CadData(kad, 17) = 3 Then '上下左右方向位置
                                    If kaskb = False Then
                                        dtu(1) = dtu(1) + 1
                                    End If
                                End If
                            End If
                        ElseIf CadData(kad, 10) = 3 Then  '右勝手　左配置
                            If CadData(kad, 16) = 2 Then '開口上辻柱
                                '上下左右方向位置
                                If CadData(kad, 17) = 2 Or CadData(kad, 17) = 3 Then
                                    If kaskb = False Then
                                        dtu(1) = dtu(1) + 1
                                    End If
                                End If
                            End If
                        End If
                    Case 4 '左勝手から見ていく
                        If CadData(kad, 10) = 1 Then '左勝手　上配置
                            If CadData(kad, 16) = 2 Then
                                If CadData(kad, 17) = 3 Then '上下左右方向位置
                                    If kaskb = False Then
                                        dtu(1) = dtu(1) + 1
                                    End If
                                End If
                            End If
                        ElseIf CadData(kad, 10) = 2 Then '左勝手　下配置
                            If CadData(kad, 16) = 2 Then
                                If CadData(kad, 17) = 3 Then '上下左右方向位置
                                    If kaskb = False Then
                                        dtu(1) = dtu(1) + 1
                                    End If
                                End If
                            End If
                        ElseIf CadData(kad, 10) = 3 Then '左勝手　右配置
                            If CadData(kad, 16) = 2 Then
                                If CadData(kad, 17) = 3 Then '上下左右方向位置
                                    If kaskb = False Then
                                        dtu(1) = dtu(1) + 1
                                    End If
                                End If
                            End If
                        End If
                End Select
            End If '壁であれば
TOTYO10:
        Next

        ' The subset count goes to the damage label and the total to the overall count label, each
        ' followed by the unit 本. Both labels are overwritten on every call.
        Label精密独立柱損傷.Text = dtu(1) & " 本"
        Label精密独立柱総本数.Text = dtu(0) & " 本"
    End Sub

    ''' <summary>
    ''' 無壁長確認処理
    ''' </summary>
    Private Sub KabeSiyoKakunin()
        Dim a As Integer
        ' The flag is cleared first, so it ends True only when the scan for the current mode finds
        ' a match.
        KabeSiyoMsg = False
        ' In mode 1 a match is a KabeYoso row with column 6 above zero and column 11 above zero.
        ' Val reads the leading number of column 11, so text without one counts as zero.
        If TaiShindan = 1 Then
            For a = 0 To 39
                If KabeYoso(a, 6) > 0 And Val(KabeYoso(a, 11)) > 0 Then
                    GoTo SITEI_KABE_ARI
                End If
            Next a
            ' If none of the 40 rows matches, both tables are left untouched and the message flag
            ' stays False.
            Exit Sub
SITEI_KABE_ARI:
            ' From here the method changes data. Every layout row coded 4 or 201 gets column 18
            ' set to 1 and columns 20 and 21 set to 0, and then columns 7 to 11, 16 and 17 of all
            ' 40 KabeYoso rows are zeroed.
            KabeSiyoMsg = True
            ' With LineCount at 0 the layout loop is skipped and only the KabeYoso columns are
            ' cleared.
            If LineCount <> 0 Then
                For a = 1 To LineCount
                    If CadData(a, 0) = 4 Or CadData(a, 0) = 201 Then
                        CadData(a, 18) = 1
                        CadData(a, 20) = 0
                        CadData(a, 21) = 0
                    End If
                Next a
            End If
            For a = 0 To 39
                KabeYoso(a, 7) = 0
                KabeYoso(a, 8) = 0
                KabeYoso(a, 9) = 0
                KabeYoso(a, 10) = 0
                ' Zeroing column 11 means a second call in mode 1 finds no match and leaves the
                ' data as it is.
                KabeYoso(a, 11) = 0
                KabeYoso(a, 16) = 0
                KabeYoso(a, 17) = 0
            Next a

        ElseIf TaiShindan = 2 Then
            For a = 0 To 39
                ' Mode 2 looks for the opposite case in column 11: a row with column 6 above zero
                ' and column 11 reading as zero. A match only raises KabeSiyoMsg and changes no
                ' data.
                If KabeYoso(a, 6) > 0 And Val(KabeYoso(a, 11)) = 0 Then
                    GoTo SITEI_KABE_ARI_HI
                End If
            Next a
            Exit Sub
SITEI_KABE_ARI_HI:
            KabeSiyoMsg = True
        End If

    End Sub
End Class
