Option Strict Off
Option Explicit On

Partial Module Module1
    ''' <summary>
    ''' Ｎ値計算：KenkokuSetugo1（１階）と KenkokuSetugo2（２階）の行 1 から KenkokuSetugoCount まで、
    ''' 同じ行番号が同じ柱位置の上下の柱。列 6 = A（両側の壁倍率の差）、7 = α補正、8 = B、9 = L、
    ''' 10 = その階のＮ値、11 = 上下合計、22 = ΣＮ、12 = 接合耐力(kN)、13 = 告示 表三の仕様。
    ''' </summary>
    Public Sub SetugoKeisanAll()
        Dim i As Integer
        Dim Desumi1, Desumi2 As Boolean
        Dim WWidth1(1), WWidth2(1) As Object

        ' With a count of 0 the routine leaves every column untouched, including column 7, which
        ' the loop below would otherwise clear.
        If KenkokuSetugoCount = 0 Then Exit Sub

        '筋かいの補正値 α（列７）
        For i = 1 To KenkokuSetugoCount
            ' Column 7 is cleared on both floors first because SetugoKeisanAllahosei2 writes only
            ' KenkokuSetugo2, and a row that matches none of its branches keeps its old column 7.
            ' This loop is what sets floor 1's column 7 to 0.
            KenkokuSetugo1(i, 7) = 0
            KenkokuSetugo2(i, 7) = 0
        Next i
        SetugoKeisanAllahosei2()

        If JikuHyoji = 3 Then
            '斜め通り：出隅の B と L
            If SumiKakuChk Then
                NanameDesumiARI()
            Else
                NanameDesumiNASHI()
            End If
            NanameL()
        Else
            'Ｘ通りは XWidth、Ｙ通りは YWidth が各階の床の両端
            If JikuHyoji = 1 Then
                ' WWidth1 and WWidth2 hold the two floor edges for the axis in use. SetugoDesumi
                ' compares column 1 against them.
                WWidth1(0) = XWidth1(0) : WWidth1(1) = XWidth1(1)
                WWidth2(0) = XWidth2(0) : WWidth2(1) = XWidth2(1)
            Else
                WWidth1(0) = YWidth1(0) : WWidth1(1) = YWidth1(1)
                WWidth2(0) = YWidth2(0) : WWidth2(1) = YWidth2(1)
            End If
            For i = 1 To KenkokuSetugoCount
                Desumi1 = SetugoDesumi(KenkokuSetugo1, i, 1, WWidth1)
                Desumi2 = SetugoDesumi(KenkokuSetugo2, i, 2, WWidth2)
                ' B is 0.8 for a corner post and 0.5 for any other. L on floor 2 is 0.4 for a
                ' corner and 0.6 otherwise.
                If Desumi1 Then KenkokuSetugo1(i, 8) = 0.8 Else KenkokuSetugo1(i, 8) = 0.5
                If Desumi2 Then KenkokuSetugo2(i, 8) = 0.8 Else KenkokuSetugo2(i, 8) = 0.5
                If Desumi2 Then KenkokuSetugo2(i, 9) = 0.4 Else KenkokuSetugo2(i, 9) = 0.6
                '上に柱が有れば、１階の L は２階の L との差（出隅 1.0 - 0.4、その他 1.6 - 0.6）
                If CStr(KenkokuSetugo2(i, 15)) = "有" Then
                    If Desumi1 Then KenkokuSetugo1(i, 9) = 0.6 Else KenkokuSetugo1(i, 9) = 1
                Else
                    If Desumi1 Then KenkokuSetugo1(i, 9) = 0.4 Else KenkokuSetugo1(i, 9) = 0.6
                End If
            Next i
        End If

        For i = 1 To KenkokuSetugoCount
            ' N1N2KeisanSekisetu reads its row through KeisanNo1 and KeisanNo2, not through
            ' arguments, so both must hold i before the calls below.
            KeisanNo1 = i
            KeisanNo2 = i
            'Ｎ＝（A＋α）×B－L
            KenkokuSetugo1(i, 6) = Math.Abs(Val(KenkokuSetugo1(i, 2)) - Val(KenkokuSetugo1(i, 4)))
            KenkokuSetugo2(i, 6) = Math.Abs(Val(KenkokuSetugo2(i, 2)) - Val(KenkokuSetugo2(i, 4)))
            ' For example, columns 2 and 4 of 2.5 and 1 give A = 1.5. With α 0, B 0.5 and L 0.6, N
            ' is 1.5 × 0.5 − 0.6 = 0.15.
            KenkokuSetugo1(i, 10) = Math.Round((KenkokuSetugo1(i, 6) + KenkokuSetugo1(i, 7)) * KenkokuSetugo1(i, 8) - KenkokuSetugo1(i, 9), 2)
            KenkokuSetugo2(i, 10) = Math.Round((KenkokuSetugo2(i, 6) + KenkokuSetugo2(i, 7)) * KenkokuSetugo2(i, 8) - KenkokuSetugo2(i, 9), 2)

            If CStr(KenkokuSetugo2(i, 15)) = "有" Then
                N1N2Keisan()
            Else
                ' With no column above, the total is this floor's N alone.
                KenkokuSetugo1(i, 11) = KenkokuSetugo1(i, 10)
            End If
            If TasetuTiku = 2 And CStr(KenkokuSetugo2(i, 15)) = "有" Then
                ' This call writes column 22 itself from columns 10 and 21 and does not read
                ' column 11. The Else path subtracts column 21 from column 11.
                N1N2KeisanSekisetu()
            Else
                KenkokuSetugo1(i, 22) = Math.Round(KenkokuSetugo1(i, 11) - Val(KenkokuSetugo1(i, 21)), 2)
            End If
            KenkokuSetugo2(i, 22) = Math.Round(KenkokuSetugo2(i, 10) - Val(KenkokuSetugo2(i, 21)), 2)

            '接合耐力（Ｎ×5.3kN）と告示 表三の仕様
            KenkokuSetugo1(i, 12) = KenkokuSetugo1(i, 22) * 5.3
            KenkokuSetugo2(i, 12) = KenkokuSetugo2(i, 22) * 5.3
            ' For example, N 0.15 selects index 1 in row 0 of KanaITIRAN.
            KenkokuSetugo1(i, 13) = KanaITIRAN(0, SetugoHyo3(KenkokuSetugo1(i, 22)))
            KenkokuSetugo2(i, 13) = KanaITIRAN(0, SetugoHyo3(KenkokuSetugo2(i, 22)))
        Next i
    End Sub

    ''' <summary>
    ''' 出隅か：隅角入力（CadData 種別 9）が有る時はその位置、無い時は床の両端 WWidth に一致する柱。
    ''' </summary>
    Private Function SetugoDesumi(ByVal Setugo(,) As Object, ByVal i As Integer, ByVal Kai As Integer, ByVal WWidth() As Object) As Boolean
        Dim L As Integer
        Dim PX, PY As Object
        If SumiKakuChk Then
            'Ｘ通りは列１がＸ座標、Ｙ通りは列１がＹ座標
            If JikuHyoji = 1 Then
                ' On the X axis, column 1 is the X coordinate and column 16 the Y. On any other
                ' axis the two swap.
                PX = Setugo(i, 1) : PY = Setugo(i, 16)
            Else
                PX = Setugo(i, 16) : PY = Setugo(i, 1)
            End If
            For L = 1 To LineCount
                ' Only type 9 entries on the same floor count. The match is a square of half-width
                ' SakuzuGosa around the entry.
                If CadData(L, 0) = 9 And CadData(L, 8) = Kai Then
                    If PX >= (CadData(L, 1) - SakuzuGosa) And PX <= (CadData(L, 1) + SakuzuGosa) And _
                       PY >= (CadData(L, 2) - SakuzuGosa) And PY <= (CadData(L, 2) + SakuzuGosa) Then
                        Return True
                    End If
                End If
            Next L
            Return False
        End If
        ' Equal edges give no span, so no post counts as a corner.
        If WWidth(0) = WWidth(1) Then Return False
        ' A post is a corner when column 1 lies within SakuzuGosa of either edge.
        Return (Setugo(i, 1) >= WWidth(0) - SakuzuGosa And Setugo(i, 1) <= WWidth(0) + SakuzuGosa) Or _
               (Setugo(i, 1) >= WWidth(1) - SakuzuGosa And Setugo(i, 1) <= WWidth(1) + SakuzuGosa)
    End Function

    ''' <summary>
    ''' 告示 表三：Ｎ値から (い)～(ぬ) の番号 0～9、5.6 を超えれば 10。
    ''' </summary>
    Private Function SetugoHyo3(ByVal N As Object) As Integer
        ' Each bound is inclusive, so 0.65 gives 1 and 0.66 gives 2.
        If N <= 0 Then
            Return 0
        ElseIf N <= 0.65 Then
            Return 1
        ElseIf N <= 1 Then
            Return 2
        ElseIf N <= 1.4 Then
            Return 3
        ElseIf N <= 1.6 Then
            Return 4
        ElseIf N <= 1.8 Then
            Return 5
        ElseIf N <= 2.8 Then
            Return 6
        ElseIf N <= 3.7 Then
            Return 7
        ElseIf N <= 4.7 Then
            Return 8
        ElseIf N <= 5.6 Then
            Return 9
        End If
        Return 10
    End Function
End Module
