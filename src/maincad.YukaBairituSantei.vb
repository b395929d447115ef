' Sums an area for each category 1 to 3 from the CAD records of kind 13 and fills per-category
' detail tables in the form's shared arrays. All result arrays are reset first. Records are then
' matched group by group, so detail entries are stored in group order and then in line order.
' Finally each category total is divided by TyokuYukaMenseki or SumYukaMenseki, as
' TyokuYukaMensekiChk selects, to give a ratio.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '壁量及び床量計算

    Private Sub YukaBairituSantei()

        '変数定義

        Dim i As Integer
        Dim j As Integer

        ' Next free slot in each category's detail row for categories 1, 2 and 3. They are not
        ' reset for each group j, so entries from all groups are appended one after another, up to
        ' index 20.
        Dim section2111 As Integer
        Dim section2112 As Integer
        Dim section2113 As Integer


        ' Resetting every output means a rerun with fewer records leaves no stale values. The
        ' final division also relies on column 4 starting at zero.
        For i = 0 To 3
            For j = 0 To 4
                Yukabairitu(i, j) = 0 '初期化
            Next j
        Next i

        For i = 0 To 20
            HiutiSiyoBango(i) = 0 '使用部材の番号の初期化
            YukaSiyoBango(i) = 0 '使用部材の番号の初期化
        Next i

        For i = 0 To 3
            For j = 0 To 20
                YukaSeinoM1(i, j) = 0
                YukaSeinoM2(i, j) = 0
                YukaSeinoM3(i, j) = 0
                HiutiSeinoM1(i, j) = 0
            Next j
        Next i
        For i = 0 To 3
            For j = 0 To 10
                HiutiSeinoM2(i, j) = 0
                HiutiSeinoM3(i, j) = 0
            Next j
        Next i

        ' With no lines or no groups, everything stays zero and the last loop leaves column 4 at
        ' zero.
        If LineCount > 0 And YukaGoseiCount > 0 Then
            section2111 = 0
            section2112 = 0
            section2113 = 0

            For j = 1 To YukaGoseiCount

                For i = 1 To LineCount
                    ' A record counts only if its column 0 is 13 and its column 9 equals the
                    ' current group number, so a record whose group lies outside 1 to
                    ' YukaGoseiCount is never used.
                    If CadData(i, 9) = j And CadData(i, 0) = 13 Then
                        '壁量データ作成
                        If Val(CadData(i, 13)) > 0 Then
                            ' Column 13 is added to column 6 only when it is positive. For
                            ' example, 100 and 900 times a length of 2 give 2000, while 0 and 900
                            ' give 1800. Column 8 must be 0 to 3 to index the row.
                            Yukabairitu(CadData(i, 8), 0) = Yukabairitu(CadData(i, 8), 0) + (CadData(i, 13) + CadData(i, 6)) * CadData(i, 11)
                        Else
                            Yukabairitu(CadData(i, 8), 0) = Yukabairitu(CadData(i, 8), 0) + CadData(i, 6) * CadData(i, 11)
                        End If
                        '該当部材のフラグを1にする
                        YukaSiyoBango(CadData(i, 10) - 1) = 1
                        ' Column 10 must be 1 to 21 and column 12 must be 17 to 37, so that both
                        ' indexes fall within 0 to 20.
                        HiutiSiyoBango(CadData(i, 12) - 17) = 1

                        ' A record whose column 8 is 0 adds to row 0's total but fills no detail
                        ' row and is never divided.
                        Select Case CadData(i, 8)
                            '床用タイガー
                            Case 1
                                HiutiSeinoM1(1, section2111) = CadData(i, 13) '横桁幅
                                YukaSeinoM1(1, section2111) = CadData(i, 6)  '幅方向引き分け寸法
                                YukaSeinoM2(1, section2111) = CadData(i, 11)  '長さ方向の面積
                                If Val(CadData(i, 13)) > 0 Then
                                    YukaSeinoM3(1, section2111) = (CadData(i, 13) + CadData(i, 6)) * CadData(i, 11)   '面積
                                Else
                                    YukaSeinoM3(1, section2111) = CadData(i, 6) * CadData(i, 11)   '面積
                                End If
                                section2111 = section2111 + 1
                                '床用高周波ブロック
                            Case 2
                                HiutiSeinoM1(2, section2112) = CadData(i, 13) '横桁幅
                                YukaSeinoM1(2, section2112) = CadData(i, 6)  '幅方向引き分け寸法
                                YukaSeinoM2(2, section2112) = CadData(i, 11)  '長さ方向の面積
                                YukaSeinoM3(2, section2112) = CadData(i, 6) * CadData(i, 11)   '面積
                                If Val(CadData(i, 13)) > 0 Then
                                    YukaSeinoM3(2, section2112) = (CadData(i, 13) + CadData(i, 6)) * CadData(i, 11)   '面積
                                Else
                                    YukaSeinoM3(2, section2112) = CadData(i, 6) * CadData(i, 11)   '面積
                                End If
                                section2112 = section2112 + 1
                                '床用フェルトブロック
                            Case 3
                                HiutiSeinoM1(3, section2113) = CadData(i, 13) '横桁幅
                                YukaSeinoM1(3, section2113) = CadData(i, 6)  '幅方向引き分け寸法
                                YukaSeinoM2(3, section2113) = CadData(i, 11)  '長さ方向の面積
                                If Val(CadData(i, 13)) > 0 Then
                                    YukaSeinoM3(3, section2113) = (CadData(i, 13) + CadData(i, 6)) * CadData(i, 11) '面積
                                Else
                                    YukaSeinoM3(3, section2113) = CadData(i, 6) * CadData(i, 11) '面積
                                End If
                                section2113 = section2113 + 1
                        End Select
                    End If
                Next i
            Next j

        End If
        ' If the storey's divisor area (TyokuYukaMenseki or SumYukaMenseki) is zero, column 4 keeps
        ' the 0 set by the reset, so there is no division by zero.
        For i = 1 To 3
            ' For example, a total of 2000 over a divisor area of 500 gives a ratio of 4 in column
            ' 4.
            Yukabairitu(i, 3) = Yukabairitu(i, 0)
            If TyokuYukaMensekiChk = True Then
                If TyokuYukaMenseki(i) > 0 Then
                    Yukabairitu(i, 4) = Yukabairitu(i, 3) / TyokuYukaMenseki(i)
                End If
            Else
                If SumYukaMenseki(i) > 0 Then
                    Yukabairitu(i, 4) = Yukabairitu(i, 3) / SumYukaMenseki(i)
                End If
            End If
        Next i
    End Sub
End Class
