' Fills column 7 of each row of the shared array KenkokuSetugo2 with a value chosen from the pair
' of codes in columns 3 and 5, refined by the numeric levels in columns 2 and 4 that go with those
' codes. SetugoKeisanAllahosei2 walks rows 1 to KenkokuSetugoCount and runs one long ElseIf chain
' on each row; the first matching branch fixes the value. It then stores the row index in the
' shared MMM and calls SetugoKeisanAllahosei21 for that row. Results are 0 or a signed 0.5 or 2
' when one column holds 0, 20 or 30, and 0, 0.5, 1, 2, 2.5 or 4 when both hold codes. Earlier
' branches claim some code pairs first, so the order of the branches is part of the rules.
Partial Module Module1

    ''' <summary>
    ''' Takes no arguments, reads columns 2 to 5 of each row and writes only column 7, so columns 2
    ''' to 5 must be filled before the call. The chain has no final Else. A row whose code pair
    ''' matches no branch therefore keeps whatever column 7 already held. Examples are column 3 = 0
    ''' with column 5 = 0, or column 3 = 3 with column 5 = 3.
    ''' </summary>
    Sub SetugoKeisanAllahosei2()


        ' Row index. It is also handed to SetugoKeisanAllahosei21 through MMM at the end of each
        ' pass.
        Dim i As Integer
        ' Rows are 1-based and the upper bound is inclusive. When KenkokuSetugoCount is 0 or less
        ' the body never runs, so SetugoKeisanAllahosei21 is not called at all.
        For i = 1 To KenkokuSetugoCount
            ' One-sided case A: column 3 holds a code and column 5 is 0, 20 or 30. Codes 1, 5, 31,
            ' 34, 37, 40 and 42 give a negative value, and 2, 6, 32, 35, 38, 41 and 43 a positive
            ' one. The size is 0.5 or 2: for 1, 2, 5, 6 and 40 to 43 it is picked by the level in
            ' column 2, and for 31 to 38 by the code alone. Three separate If blocks follow, not
            ' one chain.
            If KenkokuSetugo2(i, 3) <> 0 And (KenkokuSetugo2(i, 5) = 0 Or KenkokuSetugo2(i, 5) = 20 Or KenkokuSetugo2(i, 5) = 30) Then
                '①無し：○、無し：○
                '※この時点で（３，４），（５，６），（７，８）に状態性１のデータが入っていることを想定しています

                If KenkokuSetugo2(i, 3) = 1 And (KenkokuSetugo2(i, 2) = 1.5 Or KenkokuSetugo2(i, 2) = 2) Then
                    '１．足台無し：EMS　＋　１．左脇下：－EMS
                    KenkokuSetugo2(i, 7) = -0.5

                ElseIf KenkokuSetugo2(i, 3) = 1 And KenkokuSetugo2(i, 2) = 3 Then
                    '１．足台無し：EMS　＋　３．左全体：－２
                    KenkokuSetugo2(i, 7) = -2

                ElseIf KenkokuSetugo2(i, 3) = 5 And (KenkokuSetugo2(i, 2) = 2 Or KenkokuSetugo2(i, 2) = 2.5) Then
                    '５．３点（足台前右左上）：EMS　＋　１．左脇下：－EMS
                    KenkokuSetugo2(i, 7) = -0.5

                ElseIf KenkokuSetugo2(i, 3) = 5 And KenkokuSetugo2(i, 2) = 3.5 Then
                    '５．３点（足台前右左上）：EMS　＋　３．左全体：－２
                    KenkokuSetugo2(i, 7) = -2

                ElseIf KenkokuSetugo2(i, 3) = 2 And (KenkokuSetugo2(i, 2) = 1.5 Or KenkokuSetugo2(i, 2) = 2) Then
                    '２．足台左下：EMSの場合　＋　１．左脇下：－EMS
                    KenkokuSetugo2(i, 7) = 0.5

                ElseIf KenkokuSetugo2(i, 3) = 2 And KenkokuSetugo2(i, 2) = 3 Then
                    '２．足台左下：EMSの場合　＋　３．左全体：－２
                    KenkokuSetugo2(i, 7) = 2

                ElseIf KenkokuSetugo2(i, 3) = 6 And (KenkokuSetugo2(i, 2) = 2 Or KenkokuSetugo2(i, 2) = 2.5) Then
                    '６．４点（足台・上・左・前）：EMS　＋　１．左脇下：－EMS
                    KenkokuSetugo2(i, 7) = 0.5

                ElseIf KenkokuSetugo2(i, 3) = 6 And KenkokuSetugo2(i, 2) = 3.5 Then
                    '６．４点（足台・上・左・前）：EMS　＋　３．左全体：－２
                    KenkokuSetugo2(i, 7) = 2

                Else
                    ' Default for any column-3 code not matched above. This covers codes 20 and
                    ' 30, codes 31 to 43, and codes 1, 2, 5, 6 whose column-2 level is not listed;
                    ' for example column 3 = 1 with column 2 = 2.5 stays 0. It also clears any
                    ' earlier value. The two blocks below overwrite it only for their own codes,
                    ' so this reset has to stay before them.
                    KenkokuSetugo2(i, 7) = 0

                End If

                ' Runs after the first block has already set 0. For example, column 3 = 34 takes
                ' the Else above (0) and is then overwritten with -0.5 here, so codes 31 to 38
                ' never depend on column 2.
                If KenkokuSetugo2(i, 3) = 31 Or KenkokuSetugo2(i, 3) = 34 Then
                    '１：１．足台無し：EMS　＋　金：－EMS
                    KenkokuSetugo2(i, 7) = -0.5

                ElseIf KenkokuSetugo2(i, 3) = 37 Then
                    '１：１．足台無し：EMS　＋　硬：－２
                    KenkokuSetugo2(i, 7) = -2

                ElseIf KenkokuSetugo2(i, 3) = 32 Or KenkokuSetugo2(i, 3) = 35 Then
                    '２：足台左下：EMS　＋　金：－EMS
                    KenkokuSetugo2(i, 7) = 0.5

                ElseIf KenkokuSetugo2(i, 3) = 38 Then
                    '２：足台左下：EMS　＋　硬：－２
                    KenkokuSetugo2(i, 7) = 2

                End If

                ' Codes 40 to 43 use shifted level bands. For 40 and 41 the 0.5 band is column 2 =
                ' 2.5, 3 or 3.5 and the 2 level is 4; for 42 and 43 the 0.5 band is 3 or 3.5 and
                ' the 2 level is 4.5. Any other level keeps the 0 from the first block; for
                ' example column 3 = 42 with column 2 = 2.5 stays 0.
                If KenkokuSetugo2(i, 3) = 40 And (KenkokuSetugo2(i, 2) = 2.5 Or KenkokuSetugo2(i, 2) = 3 Or KenkokuSetugo2(i, 2) = 3.5) Then
                    '１：５．下・上・左（左脇下）＋　前：EMS　＋　１．左脇下：－EMS
                    KenkokuSetugo2(i, 7) = -0.5

                ElseIf KenkokuSetugo2(i, 3) = 40 And KenkokuSetugo2(i, 2) = 4 Then
                    '１：５．下・上・左（左脇下）＋　前：EMS　＋　３．左全体：－２
                    KenkokuSetugo2(i, 7) = -2

                ElseIf KenkokuSetugo2(i, 3) = 42 And (KenkokuSetugo2(i, 2) = 3 Or KenkokuSetugo2(i, 2) = 3.5) Then
                    '２：５．下・上・左（左脇下）＋　前：EMS　＋　１．左脇下：－EMS
                    KenkokuSetugo2(i, 7) = -0.5

                ElseIf KenkokuSetugo2(i, 3) = 42 And KenkokuSetugo2(i, 2) = 4.5 Then
                    '２：５．下・上・左（左脇下）＋　前：EMS　＋　３．左全体：－２
                    KenkokuSetugo2(i, 7) = -2

                ElseIf KenkokuSetugo2(i, 3) = 41 And (KenkokuSetugo2(i, 2) = 2.5 Or KenkokuSetugo2(i, 2) = 3 Or KenkokuSetugo2(i, 2) = 3.5) Then
                    '２：５．下・下・上（左脇下）＋　４．前右左上　４．前右上左
                    KenkokuSetugo2(i, 7) = 0.5

                ElseIf KenkokuSetugo2(i, 3) = 41 And KenkokuSetugo2(i, 2) = 4 Then
                    '２：５．下・下・上（左脇下）＋　４．前右左上　４．前右上左
                    KenkokuSetugo2(i, 7) = 2

                ElseIf KenkokuSetugo2(i, 3) = 43 And (KenkokuSetugo2(i, 2) = 3 Or KenkokuSetugo2(i, 2) = 3.5) Then
                    '２：５．下・下・上（左脇下）＋　６．前上左右　１０．前上右左
                    KenkokuSetugo2(i, 7) = 0.5

                ElseIf KenkokuSetugo2(i, 3) = 43 And KenkokuSetugo2(i, 2) = 4.5 Then
                    '２：５．下・下・上（左脇下）＋　６．前上左右　１０．前上右左
                    KenkokuSetugo2(i, 7) = 2

                End If

            ElseIf (KenkokuSetugo2(i, 3) = 0 Or KenkokuSetugo2(i, 3) = 20 Or KenkokuSetugo2(i, 3) = 30) And KenkokuSetugo2(i, 5) <> 0 Then
                '無し：○、無し：○以外の組み合わせは５、６、７と同じ

                If KenkokuSetugo2(i, 5) = 1 And (KenkokuSetugo2(i, 4) = 1.5 Or KenkokuSetugo2(i, 4) = 2) Then
                    '平坦　フラ　１．左脇下：EMS　＋　２．足台下：－EMS
                    KenkokuSetugo2(i, 7) = 0.5

                ElseIf KenkokuSetugo2(i, 5) = 1 And KenkokuSetugo2(i, 4) = 3 Then
                    '平坦　フラ　１．左脇下：EMS　＋　４．足台全体：－２
                    KenkokuSetugo2(i, 7) = 2

                ElseIf KenkokuSetugo2(i, 5) = 5 And (KenkokuSetugo2(i, 4) = 2 Or KenkokuSetugo2(i, 4) = 2.5) Then
                    '足台上：５．３点（足台前右左上）　６．４点（足台・上・左・前）：EMS　＋　２．足台下：－EMS
                    KenkokuSetugo2(i, 7) = 0.5

                ElseIf KenkokuSetugo2(i, 5) = 5 And KenkokuSetugo2(i, 4) = 3.5 Then
                    '足台上：５．３点（足台前右左上）　６．４点（足台・上・左・前）：EMS　＋　４．足台全体：－２
                    KenkokuSetugo2(i, 7) = 2

                ElseIf KenkokuSetugo2(i, 5) = 2 And (KenkokuSetugo2(i, 4) = 1.5 Or KenkokuSetugo2(i, 4) = 2) Then
                    '足台上：2.足台右上－EMS　＋　３．足台左上：－EMS
                    KenkokuSetugo2(i, 7) = -0.5

                ElseIf KenkokuSetugo2(i, 5) = 2 And KenkokuSetugo2(i, 4) = 3 Then
                    '足台上：2.足台右上－EMS　＋　５．足台右左上
                    KenkokuSetugo2(i, 7) = -2

                ElseIf KenkokuSetugo2(i, 5) = 6 And (KenkokuSetugo2(i, 4) = 2 Or KenkokuSetugo2(i, 4) = 2.5) Then
                    '足台上：7.足台右左−EMS　＋　4.足台下　8.足台下右
                    KenkokuSetugo2(i, 7) = -0.5

                ElseIf KenkokuSetugo2(i, 5) = 6 And KenkokuSetugo2(i, 4) = 3.5 Then
                    '足台上：7.足台右左−EMS　＋　4.足台下　8.足台下右
                    KenkokuSetugo2(i, 7) = -2

                Else
                    ' Default for case B: column 5 holds a code outside 1, 2, 5 and 6, or a listed
                    ' code with an unlisted column-4 level. The two blocks below may overwrite it.
                    ' Column 3 = 0 with column 5 = 20 or 30 also ends here at 0, because 20 and 30
                    ' count as nonzero in the test that enters case B.
                    KenkokuSetugo2(i, 7) = 0

                End If

                ' Case B reads columns 5 and 4 with the same codes and level bands as case A, but
                ' every sign is reversed. Code 1 in column 5 with column 4 = 3 gives +2, where
                ' code 1 in column 3 with column 2 = 3 gave -2. Here 31 and 34 give +0.5, 37 gives
                ' +2, 32 and 35 give -0.5 and 38 gives -2, and column 4 is not read for them.
                If KenkokuSetugo2(i, 5) = 31 Or KenkokuSetugo2(i, 5) = 34 Then
                    '1(71) EMS　＋　金：－EMS
                    KenkokuSetugo2(i, 7) = 0.5

                ElseIf KenkokuSetugo2(i, 5) = 37 Then
                    '1(71) EMS　＋　硬：－２
                    KenkokuSetugo2(i, 7) = 2

                ElseIf KenkokuSetugo2(i, 5) = 32 Or KenkokuSetugo2(i, 5) = 35 Then
                    '2(74) EMS　＋　金：－EMS
                    KenkokuSetugo2(i, 7) = -0.5

                ElseIf KenkokuSetugo2(i, 5) = 38 Then
                    '2(74) EMS　＋　硬：－２
                    KenkokuSetugo2(i, 7) = -2

                End If

                ' Column-4 bands match the column-2 bands of case A: for 40 and 41, 2.5 to 3.5
                ' gives 0.5 and 4 gives 2; for 42 and 43, 3 to 3.5 gives 0.5 and 4.5 gives 2. Now
                ' 40 and 42 are positive and 41 and 43 negative; for example column 5 = 41 with
                ' column 4 = 4 gives -2.
                If KenkokuSetugo2(i, 5) = 40 And (KenkokuSetugo2(i, 4) = 2.5 Or KenkokuSetugo2(i, 4) = 3 Or KenkokuSetugo2(i, 4) = 3.5) Then
                    'フラ　５．下・上・左（足台上）：EMS　＋　２．足台下：－EMS
                    KenkokuSetugo2(i, 7) = 0.5

                ElseIf KenkokuSetugo2(i, 5) = 40 And KenkokuSetugo2(i, 4) = 4 Then
                    'フラ　５．下・上・左（足台上）：EMS　＋　4.足台全体：－２
                    KenkokuSetugo2(i, 7) = 2

                ElseIf KenkokuSetugo2(i, 5) = 42 And (KenkokuSetugo2(i, 4) = 3 Or KenkokuSetugo2(i, 4) = 3.5) Then
                    '２：５．下・上・左（足台上）：EMS　＋　２．足台下：－EMS
                    KenkokuSetugo2(i, 7) = 0.5

                ElseIf KenkokuSetugo2(i, 5) = 42 And KenkokuSetugo2(i, 4) = 4.5 Then
                    '２：５．下・上・左（足台上）：EMS　＋　4.足台全体：－２
                    KenkokuSetugo2(i, 7) = 2

                ElseIf KenkokuSetugo2(i, 5) = 41 And (KenkokuSetugo2(i, 4) = 2.5 Or KenkokuSetugo2(i, 4) = 3 Or KenkokuSetugo2(i, 4) = 3.5) Then
                    '２：5.下下上（足台上）：EMS　＋　４．下上左　４．下左上
                    KenkokuSetugo2(i, 7) = -0.5

                ElseIf KenkokuSetugo2(i, 5) = 41 And KenkokuSetugo2(i, 4) = 4 Then
                    '２：5.下下上（足台上）：EMS　＋　4.下上左　4.下左上
                    KenkokuSetugo2(i, 7) = -2

                ElseIf KenkokuSetugo2(i, 5) = 43 And (KenkokuSetugo2(i, 4) = 3 Or KenkokuSetugo2(i, 4) = 3.5) Then
                    '２：５．下・下・上（足台上）：EMS　＋　６．下上・左右　１０．前上右左
                    KenkokuSetugo2(i, 7) = -0.5

                ElseIf KenkokuSetugo2(i, 5) = 43 And KenkokuSetugo2(i, 4) = 4.5 Then
                    '２：５．下・下・上（足台上）：EMS　＋　６．下上・左右　１０．前上右左
                    KenkokuSetugo2(i, 7) = -2

                End If

            ElseIf (KenkokuSetugo2(i, 3) = 1 Or KenkokuSetugo2(i, 3) = 5 _
                    Or KenkokuSetugo2(i, 3) = 31 Or KenkokuSetugo2(i, 3) = 34 Or KenkokuSetugo2(i, 3) = 37 Or KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 42) _
                    And (KenkokuSetugo2(i, 5) = 2 Or KenkokuSetugo2(i, 5) = 6 Or KenkokuSetugo2(i, 5) = 10 Or KenkokuSetugo2(i, 5) = 13 Or KenkokuSetugo2(i, 5) = 15 Or KenkokuSetugo2(i, 5) = 17 Or KenkokuSetugo2(i, 5) = 32 Or KenkokuSetugo2(i, 5) = 35 Or KenkokuSetugo2(i, 5) = 38 _
                    Or KenkokuSetugo2(i, 5) = 41 Or KenkokuSetugo2(i, 5) = 43) Then
                '＋金：－EMS、＋硬：－２

                KenkokuSetugo2(i, 7) = 0

            ElseIf (KenkokuSetugo2(i, 3) = 1 Or KenkokuSetugo2(i, 3) = 2 Or KenkokuSetugo2(i, 3) = 5 Or KenkokuSetugo2(i, 3) = 6) _
                    And (KenkokuSetugo2(i, 5) = 1 Or KenkokuSetugo2(i, 5) = 2 Or KenkokuSetugo2(i, 5) = 5 Or KenkokuSetugo2(i, 5) = 6) Then
                '足台斜め-EMS、＋EMS：ー１、上下－EMS　－Ｅ●Ｓ　＋　上：Ｅ●Ｓ
                If (KenkokuSetugo2(i, 2) = 3 Or KenkokuSetugo2(i, 2) = 3.5) _
                    And (KenkokuSetugo2(i, 4) = 3 Or KenkokuSetugo2(i, 4) = 3.5) Then
                    'EMS同士はあり
                    KenkokuSetugo2(i, 7) = 4

                ElseIf ((KenkokuSetugo2(i, 2) = 1 And (KenkokuSetugo2(i, 3) = 1 Or KenkokuSetugo2(i, 3) = 2)) _
                            Or (KenkokuSetugo2(i, 2) = 1.5 And (KenkokuSetugo2(i, 3) = 5 Or KenkokuSetugo2(i, 3) = 6))) _
                        And ((KenkokuSetugo2(i, 4) = 1 And (KenkokuSetugo2(i, 5) = 1 Or KenkokuSetugo2(i, 5) = 2)) _
                             Or (KenkokuSetugo2(i, 4) = 1.5 And (KenkokuSetugo2(i, 5) = 5 Or KenkokuSetugo2(i, 5) = 6))) Then
                    '括弧内（左）はクリア。　ＡＡＡ　＋　ＢＢＢ
                    KenkokuSetugo2(i, 7) = 0

                ElseIf ((KenkokuSetugo2(i, 2) = 3 Or KenkokuSetugo2(i, 2) = 3.5) _
                            And ((KenkokuSetugo2(i, 4) = 1 And (KenkokuSetugo2(i, 5) = 1 Or KenkokuSetugo2(i, 5) = 2)) _
                                 Or (KenkokuSetugo2(i, 4) = 1.5 And (KenkokuSetugo2(i, 5) = 5 Or KenkokuSetugo2(i, 5) = 6)))) _
                        Or ((KenkokuSetugo2(i, 4) = 3 Or KenkokuSetugo2(i, 4) = 3.5) _
                            And ((KenkokuSetugo2(i, 2) = 1 And (KenkokuSetugo2(i, 3) = 1 Or KenkokuSetugo2(i, 3) = 2)) _
                                 Or (KenkokuSetugo2(i, 2) = 1.5 And (KenkokuSetugo2(i, 3) = 5 Or KenkokuSetugo2(i, 3) = 6)))) Then
                    '括弧以外からマッチ２つ　ＣＤＣ　＋　ＡＡＡ又はＢＢＢ
                    KenkokuSetugo2(i, 7) = 2

                ElseIf ((KenkokuSetugo2(i, 2) = 1 And (KenkokuSetugo2(i, 3) = 1 Or KenkokuSetugo2(i, 3) = 2)) _
                            Or (KenkokuSetugo2(i, 2) = 1.5 And (KenkokuSetugo2(i, 3) = 5 Or KenkokuSetugo2(i, 3) = 6))) _
                        Or ((KenkokuSetugo2(i, 4) = 1 And (KenkokuSetugo2(i, 5) = 1 Or KenkokuSetugo2(i, 5) = 2)) _
                            Or (KenkokuSetugo2(i, 4) = 1.5 And (KenkokuSetugo2(i, 5) = 5 Or KenkokuSetugo2(i, 5) = 6))) Then
                    ' Each side is sorted into a class. A side is top when its level (column 2 or
                    ' 4) is 3 or 3.5. It is bottom when its level is 1 with code 1 or 2, or 1.5
                    ' with code 5 or 6. The arms above give 4 for top with top, 0 for bottom with
                    ' bottom and 2 for top with bottom. This arm takes one bottom side with a side
                    ' that is neither; for example column 2 = 1, column 3 = 2, column 4 = 2,
                    ' column 5 = 6 gives 0.5.
                    KenkokuSetugo2(i, 7) = 0.5

                ElseIf (KenkokuSetugo2(i, 2) = 3 Or KenkokuSetugo2(i, 2) = 3.5) _
                    Or (KenkokuSetugo2(i, 4) = 3 Or KenkokuSetugo2(i, 4) = 3.5) Then
                    ' One top side with a side that is neither. For example column 2 = 3.5, column
                    ' 3 = 6, column 4 = 2.5, column 5 = 5 gives 2.5, because level 2.5 with code 5
                    ' is neither top nor bottom.
                    KenkokuSetugo2(i, 7) = 2.5

                Else
                    ' Neither side is top or bottom; for example column 2 = 2, column 3 = 2,
                    ' column 4 = 2, column 5 = 1 gives 1. This ladder never sees column 3 = 1 or 5
                    ' with column 5 = 2 or 6. Those pairs were already set to 0 by the earlier
                    ' zero branch.
                    KenkokuSetugo2(i, 7) = 1

                End If

            ElseIf (KenkokuSetugo2(i, 3) = 1 Or KenkokuSetugo2(i, 3) = 2 Or KenkokuSetugo2(i, 3) = 5 Or KenkokuSetugo2(i, 3) = 6) _
                    And (KenkokuSetugo2(i, 5) = 31 Or KenkokuSetugo2(i, 5) = 32 Or KenkokuSetugo2(i, 5) = 34 Or KenkokuSetugo2(i, 5) = 35 Or KenkokuSetugo2(i, 5) = 37 Or KenkokuSetugo2(i, 5) = 38) Then
                '＋金：－EMS、＋硬：－２

                If (KenkokuSetugo2(i, 2) = 3 Or KenkokuSetugo2(i, 2) = 3.5) _
                    And (KenkokuSetugo2(i, 5) = 37 Or KenkokuSetugo2(i, 5) = 38) Then
                    'EMS同士はあり
                    KenkokuSetugo2(i, 7) = 4

                ElseIf ((KenkokuSetugo2(i, 2) = 1 And (KenkokuSetugo2(i, 3) = 1 Or KenkokuSetugo2(i, 3) = 2)) _
                            Or (KenkokuSetugo2(i, 2) = 1.5 And (KenkokuSetugo2(i, 3) = 5 Or KenkokuSetugo2(i, 3) = 6))) _
                        And (KenkokuSetugo2(i, 5) = 37 Or KenkokuSetugo2(i, 5) = 38) Then
                    '平坦、足台２つ　＋　EMS：―2
                    KenkokuSetugo2(i, 7) = 2

                ElseIf (KenkokuSetugo2(i, 2) = 1 And (KenkokuSetugo2(i, 3) = 1 Or KenkokuSetugo2(i, 3) = 2)) _
                            Or (KenkokuSetugo2(i, 2) = 1.5 And (KenkokuSetugo2(i, 3) = 5 Or KenkokuSetugo2(i, 3) = 6)) Then
                    ' Column 3 is 1, 2, 5 or 6 and column 5 is 31 to 38. The left side keeps the
                    ' top and bottom classes above. The right side has no level: 37 and 38 count
                    ' as top, the other codes as neither, and column 4 is ignored. No arm here
                    ' gives 0. This arm is a bottom left side against 31 to 35; for example column
                    ' 2 = 1.5, column 3 = 5, column 5 = 31 gives 0.5.
                    KenkokuSetugo2(i, 7) = 0.5

                ElseIf (KenkokuSetugo2(i, 2) = 3 Or KenkokuSetugo2(i, 2) = 3.5) _
                        Or (KenkokuSetugo2(i, 5) = 37 Or KenkokuSetugo2(i, 5) = 38) Then
                    ' A top left side against 31 to 35, or 37 or 38 against a left side that is
                    ' neither. For example column 2 = 2, column 3 = 2, column 5 = 38 gives 2.5.
                    KenkokuSetugo2(i, 7) = 2.5

                Else
                    '　金金、金硬（硬金）硬硬　＋　金はもう片方しか残っていない
                    KenkokuSetugo2(i, 7) = 1

                End If

            ElseIf (KenkokuSetugo2(i, 3) = 1 Or KenkokuSetugo2(i, 3) = 2 Or KenkokuSetugo2(i, 3) = 5 Or KenkokuSetugo2(i, 3) = 6) _
                    And (KenkokuSetugo2(i, 5) = 40 Or KenkokuSetugo2(i, 5) = 41 Or KenkokuSetugo2(i, 5) = 42 Or KenkokuSetugo2(i, 5) = 43) Then

                ' Column 3 is 1, 2, 5 or 6 and column 5 is 40 to 43. The right side is top at
                ' column 4 = 4 with code 40 or 41, or 4.5 with 42 or 43. It is bottom at 2 with 40
                ' or 41, or 2.5 with 42 or 43. The left side keeps its classes, and the arms
                ' follow the same ladder as before.
                If (KenkokuSetugo2(i, 2) = 3 Or KenkokuSetugo2(i, 2) = 3.5) _
                        And ((KenkokuSetugo2(i, 4) = 4 And (KenkokuSetugo2(i, 5) = 40 Or KenkokuSetugo2(i, 5) = 41)) _
                             Or (KenkokuSetugo2(i, 4) = 4.5 And (KenkokuSetugo2(i, 5) = 42 Or KenkokuSetugo2(i, 5) = 43))) Then
                    ' Example: column 2 = 3, column 3 = 2, column 4 = 4.5, column 5 = 43 gives 4.
                    KenkokuSetugo2(i, 7) = 4

                ElseIf ((KenkokuSetugo2(i, 2) = 1 And (KenkokuSetugo2(i, 3) = 1 Or KenkokuSetugo2(i, 3) = 2)) _
                            Or (KenkokuSetugo2(i, 2) = 1.5 And (KenkokuSetugo2(i, 3) = 5 Or KenkokuSetugo2(i, 3) = 6))) _
                        And ((KenkokuSetugo2(i, 4) = 2 And (KenkokuSetugo2(i, 5) = 40 Or KenkokuSetugo2(i, 5) = 41)) _
                             Or (KenkokuSetugo2(i, 4) = 2.5 And (KenkokuSetugo2(i, 5) = 42 Or KenkokuSetugo2(i, 5) = 43))) Then
                    ' Example: column 2 = 1, column 3 = 1, column 4 = 2, column 5 = 40 gives 0.
                    ' Column 3 = 1 or 5 with column 5 = 41 or 43 never reaches this ladder, having
                    ' been set to 0 earlier.
                    KenkokuSetugo2(i, 7) = 0

                ElseIf ((KenkokuSetugo2(i, 2) = 3 Or KenkokuSetugo2(i, 2) = 3.5) _
                            And ((KenkokuSetugo2(i, 4) = 2 And (KenkokuSetugo2(i, 5) = 40 Or KenkokuSetugo2(i, 5) = 41)) _
                                 Or (KenkokuSetugo2(i, 4) = 2.5 And (KenkokuSetugo2(i, 5) = 42 Or KenkokuSetugo2(i, 5) = 43)))) _
                        Or (((KenkokuSetugo2(i, 4) = 4 And (KenkokuSetugo2(i, 5) = 40 Or KenkokuSetugo2(i, 5) = 41)) _
                                 Or (KenkokuSetugo2(i, 4) = 4.5 And (KenkokuSetugo2(i, 5) = 42 Or KenkokuSetugo2(i, 5) = 43))) _
                            And ((KenkokuSetugo2(i, 2) = 1 And (KenkokuSetugo2(i, 3) = 1 Or KenkokuSetugo2(i, 3) = 2)) _
                                 Or (KenkokuSetugo2(i, 2) = 1.5 And (KenkokuSetugo2(i, 3) = 5 Or KenkokuSetugo2(i, 3) = 6)))) Then
                    ' Top on one side and bottom on the other, tested both ways round. For example
                    ' column 2 = 1.5, column 3 = 6, column 4 = 4, column 5 = 41 gives 2.
                    KenkokuSetugo2(i, 7) = 2

                ElseIf ((KenkokuSetugo2(i, 2) = 1 And (KenkokuSetugo2(i, 3) = 1 Or KenkokuSetugo2(i, 3) = 2)) _
                            Or (KenkokuSetugo2(i, 2) = 1.5 And (KenkokuSetugo2(i, 3) = 5 Or KenkokuSetugo2(i, 3) = 6))) _
                        Or ((KenkokuSetugo2(i, 4) = 2 And (KenkokuSetugo2(i, 5) = 40 Or KenkokuSetugo2(i, 5) = 41)) _
                            Or (KenkokuSetugo2(i, 4) = 2.5 And (KenkokuSetugo2(i, 5) = 42 Or KenkokuSetugo2(i, 5) = 43))) Then
                    ' One bottom side with a side that is neither. For example column 2 = 2.5,
                    ' column 3 = 5, column 4 = 2.5, column 5 = 42 gives 0.5.
                    KenkokuSetugo2(i, 7) = 0.5

                ElseIf (KenkokuSetugo2(i, 2) = 3 Or KenkokuSetugo2(i, 2) = 3.5) _
                        Or ((KenkokuSetugo2(i, 4) = 4 And (KenkokuSetugo2(i, 5) = 40 Or KenkokuSetugo2(i, 5) = 41)) _
                            Or (KenkokuSetugo2(i, 4) = 4.5 And (KenkokuSetugo2(i, 5) = 42 Or KenkokuSetugo2(i, 5) = 43))) Then
                    ' One top side with a side that is neither. For example column 2 = 3, column 3
                    ' = 1, column 4 = 3, column 5 = 40 gives 2.5, since level 3 is neither top nor
                    ' bottom for code 40.
                    KenkokuSetugo2(i, 7) = 2.5

                Else
                    ' Neither class on either side. For example column 2 = 2, column 3 = 6, column
                    ' 4 = 3, column 5 = 42 gives 1.
                    KenkokuSetugo2(i, 7) = 1

                End If

            ElseIf (KenkokuSetugo2(i, 3) = 31 Or KenkokuSetugo2(i, 3) = 32 Or KenkokuSetugo2(i, 3) = 34 Or KenkokuSetugo2(i, 3) = 35 Or KenkokuSetugo2(i, 3) = 37 Or KenkokuSetugo2(i, 3) = 38) _
                     And (KenkokuSetugo2(i, 5) = 1 Or KenkokuSetugo2(i, 5) = 2 Or KenkokuSetugo2(i, 5) = 5 Or KenkokuSetugo2(i, 5) = 6) Then

                ' The same case as the 31 to 38 one above, with the sides swapped. Column 3 (31 to
                ' 38) has no level, and 37 and 38 count as top. Column 5 (1, 2, 5 or 6) is classed
                ' by column 4: top at 3 or 3.5, bottom at 1 with code 1 or 2, or 1.5 with code 5
                ' or 6. Column 2 is not read.
                If (KenkokuSetugo2(i, 4) = 3 Or KenkokuSetugo2(i, 4) = 3.5) _
                    And (KenkokuSetugo2(i, 3) = 37 Or KenkokuSetugo2(i, 3) = 38) Then
                    ' Example: column 3 = 38, column 4 = 3.5, column 5 = 6 gives 4. Column 3 = 37
                    ' with column 5 = 2 or 6 does not arrive here, because the earlier zero branch
                    ' takes it.
                    KenkokuSetugo2(i, 7) = 4

                ElseIf ((KenkokuSetugo2(i, 4) = 1 And (KenkokuSetugo2(i, 5) = 1 Or KenkokuSetugo2(i, 5) = 2)) _
                            Or (KenkokuSetugo2(i, 4) = 1.5 And (KenkokuSetugo2(i, 5) = 5 Or KenkokuSetugo2(i, 5) = 6))) _
                        And (KenkokuSetugo2(i, 3) = 37 Or KenkokuSetugo2(i, 3) = 38) Then
                    ' Column 3 = 37 or 38 with a bottom right side. For example column 3 = 37,
                    ' column 4 = 1, column 5 = 1 gives 2.
                    KenkokuSetugo2(i, 7) = 2

                ElseIf (KenkokuSetugo2(i, 4) = 1 And (KenkokuSetugo2(i, 5) = 1 Or KenkokuSetugo2(i, 5) = 2)) _
                            Or (KenkokuSetugo2(i, 4) = 1.5 And (KenkokuSetugo2(i, 5) = 5 Or KenkokuSetugo2(i, 5) = 6)) Then
                    ' A bottom right side against 31 to 35. For example column 3 = 32, column 4 =
                    ' 1.5, column 5 = 5 gives 0.5.
                    KenkokuSetugo2(i, 7) = 0.5

                ElseIf (KenkokuSetugo2(i, 4) = 3 Or KenkokuSetugo2(i, 4) = 3.5) _
                        Or (KenkokuSetugo2(i, 3) = 37 Or KenkokuSetugo2(i, 3) = 38) Then
                    ' A top right side against 31 to 35, or 37 or 38 against a right side that is
                    ' neither. For example column 3 = 35, column 4 = 3, column 5 = 2 gives 2.5.
                    KenkokuSetugo2(i, 7) = 2.5

                Else
                    '　金金、金硬（硬金）硬硬　＋　金はもう片方しか残っていない
                    KenkokuSetugo2(i, 7) = 1

                End If

            ElseIf (KenkokuSetugo2(i, 3) = 31 Or KenkokuSetugo2(i, 3) = 32 Or KenkokuSetugo2(i, 3) = 34 Or KenkokuSetugo2(i, 3) = 35 Or KenkokuSetugo2(i, 3) = 37 Or KenkokuSetugo2(i, 3) = 38) _
                     And (KenkokuSetugo2(i, 5) = 31 Or KenkokuSetugo2(i, 5) = 32 Or KenkokuSetugo2(i, 5) = 34 Or KenkokuSetugo2(i, 5) = 35 Or KenkokuSetugo2(i, 5) = 37 Or KenkokuSetugo2(i, 5) = 38) Then

                ' Both columns hold 31 to 38, so no level column is read. Codes 37 and 38 count as
                ' top on either side and there is no bottom class, so the only results are 4, 2.5
                ' and 1.
                If (KenkokuSetugo2(i, 3) = 37 Or KenkokuSetugo2(i, 3) = 38) _
                    And (KenkokuSetugo2(i, 5) = 37 Or KenkokuSetugo2(i, 5) = 38) Then
                    ' Column 3 = 37 with column 5 = 38 was already set to 0 by the earlier zero
                    ' branch. Only 37/37, 38/37 and 38/38 reach this 4.
                    KenkokuSetugo2(i, 7) = 4

                ElseIf (KenkokuSetugo2(i, 3) = 37 Or KenkokuSetugo2(i, 3) = 38) _
                        Or (KenkokuSetugo2(i, 5) = 37 Or KenkokuSetugo2(i, 5) = 38) Then
                    ' Exactly one side is 37 or 38. For example column 3 = 31 with column 5 = 37
                    ' gives 2.5. Column 3 = 31, 34 or 37 with column 5 = 32, 35 or 38 never
                    ' arrives here, because it was set to 0 earlier.
                    KenkokuSetugo2(i, 7) = 2.5

                Else
                    '　金金、金硬（硬金）硬硬　＋　金はもう片方しか残っていない
                    KenkokuSetugo2(i, 7) = 1

                End If

            ElseIf (KenkokuSetugo2(i, 3) = 31 Or KenkokuSetugo2(i, 3) = 32 Or KenkokuSetugo2(i, 3) = 34 Or KenkokuSetugo2(i, 3) = 35 Or KenkokuSetugo2(i, 3) = 37 Or KenkokuSetugo2(i, 3) = 38) _
                     And (KenkokuSetugo2(i, 5) = 40 Or KenkokuSetugo2(i, 5) = 41 Or KenkokuSetugo2(i, 5) = 42 Or KenkokuSetugo2(i, 5) = 43) Then

                ' Column 3 in 31 to 38 and column 5 in 40 to 43. The left side is top only for 37
                ' and 38. The right side uses the top level (4 or 4.5) and bottom level (2 or 2.5)
                ' of codes 40 to 43.
                If (KenkokuSetugo2(i, 3) = 37 Or KenkokuSetugo2(i, 3) = 38) _
                        And ((KenkokuSetugo2(i, 4) = 4 And (KenkokuSetugo2(i, 5) = 40 Or KenkokuSetugo2(i, 5) = 41)) _
                             Or (KenkokuSetugo2(i, 4) = 4.5 And (KenkokuSetugo2(i, 5) = 42 Or KenkokuSetugo2(i, 5) = 43))) Then
                    ' Example: column 3 = 38, column 4 = 4, column 5 = 41 gives 4.
                    KenkokuSetugo2(i, 7) = 4

                ElseIf (KenkokuSetugo2(i, 3) = 37 Or KenkokuSetugo2(i, 3) = 38) _
                        And ((KenkokuSetugo2(i, 4) = 2 And (KenkokuSetugo2(i, 5) = 40 Or KenkokuSetugo2(i, 5) = 41)) _
                             Or (KenkokuSetugo2(i, 4) = 2.5 And (KenkokuSetugo2(i, 5) = 42 Or KenkokuSetugo2(i, 5) = 43))) Then
                    ' Column 3 = 37 or 38 with a bottom right side. For example column 3 = 37,
                    ' column 4 = 2.5, column 5 = 42 gives 2.
                    KenkokuSetugo2(i, 7) = 2

                ElseIf (KenkokuSetugo2(i, 3) = 37 Or KenkokuSetugo2(i, 3) = 38) _
                        Or ((KenkokuSetugo2(i, 4) = 4 And (KenkokuSetugo2(i, 5) = 40 Or KenkokuSetugo2(i, 5) = 41)) _
                            Or (KenkokuSetugo2(i, 4) = 4.5 And (KenkokuSetugo2(i, 5) = 42 Or KenkokuSetugo2(i, 5) = 43))) Then
                    ' Only one side is top. For example column 3 = 32, column 4 = 4, column 5 = 40
                    ' gives 2.5.
                    KenkokuSetugo2(i, 7) = 2.5

                Else
                    ' This ladder has no 0.5 arm. A bottom right side against 31 to 35 lands here:
                    ' for example column 3 = 35, column 4 = 2, column 5 = 40 gives 1.
                    KenkokuSetugo2(i, 7) = 1

                End If

            ElseIf (KenkokuSetugo2(i, 5) = 1 Or KenkokuSetugo2(i, 5) = 2 Or KenkokuSetugo2(i, 5) = 5 Or KenkokuSetugo2(i, 5) = 6) _
                     And (KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 41 Or KenkokuSetugo2(i, 3) = 42 Or KenkokuSetugo2(i, 3) = 43) Then

                ' Column 5 is 1, 2, 5 or 6 and column 3 is 40 to 43, the reverse of the earlier 40
                ' to 43 case. The column-3 side is top at column 2 = 4 (codes 40, 41) or 4.5
                ' (codes 42, 43), and bottom at 2 or 2.5. The column-5 side is top at column 4 = 3
                ' or 3.5, and bottom at 1 (codes 1, 2) or 1.5 (codes 5, 6).
                If (KenkokuSetugo2(i, 4) = 3 Or KenkokuSetugo2(i, 4) = 3.5) _
                        And ((KenkokuSetugo2(i, 2) = 4 And (KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 41)) _
                             Or (KenkokuSetugo2(i, 2) = 4.5 And (KenkokuSetugo2(i, 3) = 42 Or KenkokuSetugo2(i, 3) = 43))) Then
                    ' Example: column 2 = 4, column 3 = 41, column 4 = 3, column 5 = 5 gives 4.
                    KenkokuSetugo2(i, 7) = 4

                ElseIf ((KenkokuSetugo2(i, 4) = 1 And (KenkokuSetugo2(i, 5) = 1 Or KenkokuSetugo2(i, 5) = 2)) _
                            Or (KenkokuSetugo2(i, 4) = 1.5 And (KenkokuSetugo2(i, 5) = 5 Or KenkokuSetugo2(i, 5) = 6))) _
                        And ((KenkokuSetugo2(i, 2) = 2 And (KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 41)) _
                             Or (KenkokuSetugo2(i, 2) = 2.5 And (KenkokuSetugo2(i, 3) = 42 Or KenkokuSetugo2(i, 3) = 43))) Then
                    ' Both sides bottom; for example column 2 = 2.5, column 3 = 43, column 4 = 1,
                    ' column 5 = 2 gives 0. Column 3 = 40 or 42 with column 5 = 2 or 6 was already
                    ' 0 from the earlier branch.
                    KenkokuSetugo2(i, 7) = 0

                ElseIf ((KenkokuSetugo2(i, 4) = 3 Or KenkokuSetugo2(i, 4) = 3.5) _
                            And ((KenkokuSetugo2(i, 2) = 2 And (KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 41)) _
                                 Or (KenkokuSetugo2(i, 2) = 2.5 And (KenkokuSetugo2(i, 3) = 42 Or KenkokuSetugo2(i, 3) = 43)))) _
                        Or (((KenkokuSetugo2(i, 2) = 4 And (KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 41)) _
                                 Or (KenkokuSetugo2(i, 2) = 4.5 And (KenkokuSetugo2(i, 3) = 42 Or KenkokuSetugo2(i, 3) = 43))) _
                            And ((KenkokuSetugo2(i, 4) = 1 And (KenkokuSetugo2(i, 5) = 1 Or KenkokuSetugo2(i, 5) = 2)) _
                                 Or (KenkokuSetugo2(i, 4) = 1.5 And (KenkokuSetugo2(i, 5) = 5 Or KenkokuSetugo2(i, 5) = 6)))) Then
                    ' Top and bottom on opposite sides, either way round. For example column 2 =
                    ' 2, column 3 = 40, column 4 = 3.5, column 5 = 1 gives 2.
                    KenkokuSetugo2(i, 7) = 2

                ElseIf ((KenkokuSetugo2(i, 4) = 1 And (KenkokuSetugo2(i, 5) = 1 Or KenkokuSetugo2(i, 5) = 2)) _
                            Or (KenkokuSetugo2(i, 4) = 1.5 And (KenkokuSetugo2(i, 5) = 5 Or KenkokuSetugo2(i, 5) = 6))) _
                        Or ((KenkokuSetugo2(i, 2) = 2 And (KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 41)) _
                            Or (KenkokuSetugo2(i, 2) = 2.5 And (KenkokuSetugo2(i, 3) = 42 Or KenkokuSetugo2(i, 3) = 43))) Then
                    ' One bottom side with a side that is neither. For example column 2 = 3,
                    ' column 3 = 43, column 4 = 1.5, column 5 = 6 gives 0.5.
                    KenkokuSetugo2(i, 7) = 0.5

                ElseIf (KenkokuSetugo2(i, 4) = 3 Or KenkokuSetugo2(i, 4) = 3.5) _
                        Or ((KenkokuSetugo2(i, 2) = 4 And (KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 41)) _
                            Or (KenkokuSetugo2(i, 2) = 4.5 And (KenkokuSetugo2(i, 3) = 42 Or KenkokuSetugo2(i, 3) = 43))) Then
                    ' One top side with a side that is neither. For example column 2 = 4.5, column
                    ' 3 = 42, column 4 = 2, column 5 = 1 gives 2.5, since level 2 is not bottom
                    ' for code 1.
                    KenkokuSetugo2(i, 7) = 2.5

                Else
                    ' Neither class on either side. For example column 2 = 3, column 3 = 40,
                    ' column 4 = 2, column 5 = 5 gives 1.
                    KenkokuSetugo2(i, 7) = 1

                End If

            ElseIf (KenkokuSetugo2(i, 5) = 31 Or KenkokuSetugo2(i, 5) = 32 Or KenkokuSetugo2(i, 5) = 34 Or KenkokuSetugo2(i, 5) = 35 Or KenkokuSetugo2(i, 5) = 37 Or KenkokuSetugo2(i, 5) = 38) _
                     And (KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 41 Or KenkokuSetugo2(i, 3) = 42 Or KenkokuSetugo2(i, 3) = 43) Then

                ' Column 5 in 31 to 38 and column 3 in 40 to 43. Only column 2 is read for levels.
                ' Code 37 or 38 in column 5 counts as top and the other codes as neither.
                If (KenkokuSetugo2(i, 5) = 37 Or KenkokuSetugo2(i, 5) = 38) _
                        And ((KenkokuSetugo2(i, 2) = 4 And (KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 41)) _
                             Or (KenkokuSetugo2(i, 2) = 4.5 And (KenkokuSetugo2(i, 3) = 42 Or KenkokuSetugo2(i, 3) = 43))) Then
                    ' Example: column 2 = 4.5, column 3 = 43, column 5 = 37 gives 4.
                    KenkokuSetugo2(i, 7) = 4

                ElseIf (KenkokuSetugo2(i, 5) = 37 Or KenkokuSetugo2(i, 5) = 38) _
                        And ((KenkokuSetugo2(i, 2) = 2 And (KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 41)) _
                             Or (KenkokuSetugo2(i, 2) = 2.5 And (KenkokuSetugo2(i, 3) = 42 Or KenkokuSetugo2(i, 3) = 43))) Then
                    ' Column 5 = 37 or 38 with a bottom left side. For example column 2 = 2,
                    ' column 3 = 41, column 5 = 38 gives 2. Column 3 = 40 or 42 with column 5 =
                    ' 32, 35 or 38 was already 0 earlier.
                    KenkokuSetugo2(i, 7) = 2

                ElseIf (KenkokuSetugo2(i, 5) = 37 Or KenkokuSetugo2(i, 5) = 38) _
                        Or ((KenkokuSetugo2(i, 2) = 4 And (KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 41)) _
                            Or (KenkokuSetugo2(i, 2) = 4.5 And (KenkokuSetugo2(i, 3) = 42 Or KenkokuSetugo2(i, 3) = 43))) Then
                    ' Only one side is top. For example column 2 = 4, column 3 = 40, column 5 = 31
                    ' gives 2.5.
                    KenkokuSetugo2(i, 7) = 2.5

                Else
                    ' There is no 0.5 arm here either. A bottom left side against 31 to 35 lands
                    ' here: for example column 2 = 2.5, column 3 = 42, column 5 = 34 gives 1.
                    KenkokuSetugo2(i, 7) = 1

                End If

            ElseIf (KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 41 Or KenkokuSetugo2(i, 3) = 42 Or KenkokuSetugo2(i, 3) = 43) _
                     And (KenkokuSetugo2(i, 5) = 40 Or KenkokuSetugo2(i, 5) = 41 Or KenkokuSetugo2(i, 5) = 42 Or KenkokuSetugo2(i, 5) = 43) Then

                ' Both columns hold 40 to 43, and each side is classed by its own level. A side is
                ' top at 4 (codes 40, 41) or 4.5 (codes 42, 43), and bottom at 2 or 2.5
                ' respectively. The ladder is the same as in the other two-level cases.
                If ((KenkokuSetugo2(i, 2) = 4 And (KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 41)) _
                        Or (KenkokuSetugo2(i, 2) = 4.5 And (KenkokuSetugo2(i, 3) = 42 Or KenkokuSetugo2(i, 3) = 43))) _
                    And ((KenkokuSetugo2(i, 4) = 4 And (KenkokuSetugo2(i, 5) = 40 Or KenkokuSetugo2(i, 5) = 41)) _
                         Or (KenkokuSetugo2(i, 4) = 4.5 And (KenkokuSetugo2(i, 5) = 42 Or KenkokuSetugo2(i, 5) = 43))) Then
                    ' Example: column 2 = 4, column 3 = 40, column 4 = 4.5, column 5 = 42 gives 4.
                    KenkokuSetugo2(i, 7) = 4

                ElseIf ((KenkokuSetugo2(i, 2) = 2 And (KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 41)) _
                            Or (KenkokuSetugo2(i, 2) = 2.5 And (KenkokuSetugo2(i, 3) = 42 Or KenkokuSetugo2(i, 3) = 43))) _
                        And ((KenkokuSetugo2(i, 4) = 2 And (KenkokuSetugo2(i, 5) = 40 Or KenkokuSetugo2(i, 5) = 41)) _
                             Or (KenkokuSetugo2(i, 4) = 2.5 And (KenkokuSetugo2(i, 5) = 42 Or KenkokuSetugo2(i, 5) = 43))) Then
                    ' Both sides bottom; for example column 2 = 2.5, column 3 = 43, column 4 = 2,
                    ' column 5 = 41 gives 0. Code 40 or 42 in column 3 with 41 or 43 in column 5
                    ' was already 0 from the earlier branch.
                    KenkokuSetugo2(i, 7) = 0

                ElseIf (((KenkokuSetugo2(i, 2) = 4 And (KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 41)) _
                                 Or (KenkokuSetugo2(i, 2) = 4.5 And (KenkokuSetugo2(i, 3) = 42 Or KenkokuSetugo2(i, 3) = 43))) _
                            And ((KenkokuSetugo2(i, 4) = 2 And (KenkokuSetugo2(i, 5) = 40 Or KenkokuSetugo2(i, 5) = 41)) _
                                 Or (KenkokuSetugo2(i, 4) = 2.5 And (KenkokuSetugo2(i, 5) = 42 Or KenkokuSetugo2(i, 5) = 43)))) _
                        Or (((KenkokuSetugo2(i, 4) = 4 And (KenkokuSetugo2(i, 5) = 40 Or KenkokuSetugo2(i, 5) = 41)) _
                                 Or (KenkokuSetugo2(i, 4) = 4.5 And (KenkokuSetugo2(i, 5) = 42 Or KenkokuSetugo2(i, 5) = 43))) _
                            And ((KenkokuSetugo2(i, 2) = 2 And (KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 41)) _
                                 Or (KenkokuSetugo2(i, 2) = 2.5 And (KenkokuSetugo2(i, 3) = 42 Or KenkokuSetugo2(i, 3) = 43)))) Then
                    ' Top and bottom on opposite sides, in either order. For example column 2 = 2,
                    ' column 3 = 41, column 4 = 4, column 5 = 40 gives 2.
                    KenkokuSetugo2(i, 7) = 2

                ElseIf ((KenkokuSetugo2(i, 2) = 2 And (KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 41)) _
                            Or (KenkokuSetugo2(i, 2) = 2.5 And (KenkokuSetugo2(i, 3) = 42 Or KenkokuSetugo2(i, 3) = 43))) _
                        Or ((KenkokuSetugo2(i, 4) = 2 And (KenkokuSetugo2(i, 5) = 40 Or KenkokuSetugo2(i, 5) = 41)) _
                            Or (KenkokuSetugo2(i, 4) = 2.5 And (KenkokuSetugo2(i, 5) = 42 Or KenkokuSetugo2(i, 5) = 43))) Then
                    ' One bottom side with a side that is neither. For example column 2 = 3,
                    ' column 3 = 41, column 4 = 2.5, column 5 = 43 gives 0.5.
                    KenkokuSetugo2(i, 7) = 0.5

                ElseIf ((KenkokuSetugo2(i, 2) = 4 And (KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 41)) _
                            Or (KenkokuSetugo2(i, 2) = 4.5 And (KenkokuSetugo2(i, 3) = 42 Or KenkokuSetugo2(i, 3) = 43))) _
                        Or ((KenkokuSetugo2(i, 4) = 4 And (KenkokuSetugo2(i, 5) = 40 Or KenkokuSetugo2(i, 5) = 41)) _
                            Or (KenkokuSetugo2(i, 4) = 4.5 And (KenkokuSetugo2(i, 5) = 42 Or KenkokuSetugo2(i, 5) = 43))) Then
                    ' One top side with a side that is neither. For example column 2 = 4.5, column
                    ' 3 = 42, column 4 = 3, column 5 = 40 gives 2.5.
                    KenkokuSetugo2(i, 7) = 2.5

                Else
                    ' Neither class on either side. For example column 2 = 3, column 3 = 43,
                    ' column 4 = 3.5, column 5 = 42 gives 1.
                    KenkokuSetugo2(i, 7) = 1

                End If

            ElseIf (KenkokuSetugo2(i, 3) = 2 Or KenkokuSetugo2(i, 3) = 6) _
                    And (KenkokuSetugo2(i, 5) = 3 Or KenkokuSetugo2(i, 5) = 4 Or (KenkokuSetugo2(i, 5) >= 7 And KenkokuSetugo2(i, 5) <= 18) Or KenkokuSetugo2(i, 5) = 33 Or KenkokuSetugo2(i, 5) = 36 Or KenkokuSetugo2(i, 5) = 39 Or KenkokuSetugo2(i, 5) >= 44) Then
                'Ｇ：１．足台無し併用による制限（複数値使用時：数字小を優先）
                If KenkokuSetugo2(i, 2) = 3 Or KenkokuSetugo2(i, 2) = 3.5 Then
                    '足台３点　×　請求１：EMS　→　＋：EMS
                    KenkokuSetugo2(i, 7) = 2

                ElseIf (KenkokuSetugo2(i, 2) = 1 And KenkokuSetugo2(i, 3) = 2) _
                        Or (KenkokuSetugo2(i, 2) = 1.5 And KenkokuSetugo2(i, 3) = 6) Then
                    '足台３点　×　請求１　→　EMS併用なし
                    KenkokuSetugo2(i, 7) = 0

                Else
                    ' Column 3 = 2 or 6 against the group 3, 4, 7 to 18, 33, 36, 39, or 44 and
                    ' above. The last bound is open, so any larger code matches. The column-5 code
                    ' plays no further part and only column 2 decides. Level 3 or 3.5 gives 2, and
                    ' the bottom level (1 for code 2, 1.5 for code 6) gives 0. Anything else, such
                    ' as column 2 = 2, lands here at 0.5.
                    KenkokuSetugo2(i, 7) = 0.5

                End If

            ElseIf (KenkokuSetugo2(i, 3) = 1 Or KenkokuSetugo2(i, 3) = 5) _
                    And (KenkokuSetugo2(i, 5) = 3 Or KenkokuSetugo2(i, 5) = 4 Or KenkokuSetugo2(i, 5) = 7 Or KenkokuSetugo2(i, 5) = 8 Or KenkokuSetugo2(i, 5) = 9 Or KenkokuSetugo2(i, 5) = 10 Or KenkokuSetugo2(i, 5) = 11 Or KenkokuSetugo2(i, 5) = 18 Or KenkokuSetugo2(i, 5) = 12 Or KenkokuSetugo2(i, 5) = 13 Or KenkokuSetugo2(i, 5) = 14 Or KenkokuSetugo2(i, 5) = 15 Or KenkokuSetugo2(i, 5) = 16 Or KenkokuSetugo2(i, 5) = 17 Or KenkokuSetugo2(i, 5) = 33 Or KenkokuSetugo2(i, 5) = 36 Or KenkokuSetugo2(i, 5) = 39 Or KenkokuSetugo2(i, 5) >= 44) Then

                ' Column 3 = 1 or 5 against the same group always gives 0, whatever the levels.
                ' Pairs with 10, 13, 15 or 17 were already 0 from the earlier zero branch.
                KenkokuSetugo2(i, 7) = 0

            ElseIf (KenkokuSetugo2(i, 3) = 31 Or KenkokuSetugo2(i, 3) = 32 Or KenkokuSetugo2(i, 3) = 34 Or KenkokuSetugo2(i, 3) = 35 Or KenkokuSetugo2(i, 3) = 37 Or KenkokuSetugo2(i, 3) = 38) _
                    And (KenkokuSetugo2(i, 5) = 3 Or KenkokuSetugo2(i, 5) = 4 Or KenkokuSetugo2(i, 5) = 7 Or KenkokuSetugo2(i, 5) = 8 Or KenkokuSetugo2(i, 5) = 9 Or KenkokuSetugo2(i, 5) = 10 Or KenkokuSetugo2(i, 5) = 11 Or KenkokuSetugo2(i, 5) = 18 Or KenkokuSetugo2(i, 5) = 12 Or KenkokuSetugo2(i, 5) = 13 Or KenkokuSetugo2(i, 5) = 14 Or KenkokuSetugo2(i, 5) = 15 Or KenkokuSetugo2(i, 5) = 16 Or KenkokuSetugo2(i, 5) = 17 Or KenkokuSetugo2(i, 5) = 33 Or KenkokuSetugo2(i, 5) = 36 Or KenkokuSetugo2(i, 5) = 39 Or KenkokuSetugo2(i, 5) >= 44) Then

                ' Column 3 in 31 to 38 against the same group. The column-3 code alone decides and
                ' neither column 2 nor column 4 is read.
                If KenkokuSetugo2(i, 3) = 31 Or KenkokuSetugo2(i, 3) = 34 Or KenkokuSetugo2(i, 3) = 37 Then
                    KenkokuSetugo2(i, 7) = 0
                ElseIf KenkokuSetugo2(i, 3) = 38 Then
                    KenkokuSetugo2(i, 7) = 2
                Else
                    ' Only codes 32 and 35 reach here, since the enclosing test admits just 31,
                    ' 32, 34, 35, 37 and 38.
                    KenkokuSetugo2(i, 7) = 0.5

                End If

            ElseIf (KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 41 Or KenkokuSetugo2(i, 3) = 42 Or KenkokuSetugo2(i, 3) = 43) _
                    And (KenkokuSetugo2(i, 5) = 3 Or KenkokuSetugo2(i, 5) = 4 Or KenkokuSetugo2(i, 5) = 7 Or KenkokuSetugo2(i, 5) = 8 Or KenkokuSetugo2(i, 5) = 9 Or KenkokuSetugo2(i, 5) = 10 Or KenkokuSetugo2(i, 5) = 11 Or KenkokuSetugo2(i, 5) = 18 Or KenkokuSetugo2(i, 5) = 12 Or KenkokuSetugo2(i, 5) = 13 Or KenkokuSetugo2(i, 5) = 14 Or KenkokuSetugo2(i, 5) = 15 Or KenkokuSetugo2(i, 5) = 16 Or KenkokuSetugo2(i, 5) = 17 Or KenkokuSetugo2(i, 5) = 33 Or KenkokuSetugo2(i, 5) = 36 Or KenkokuSetugo2(i, 5) = 39 Or KenkokuSetugo2(i, 5) >= 44) Then

                ' Column 3 in 40 to 43 against the same group. Codes 40 and 42 always give 0.
                ' Codes 41 and 43 are graded by column 2: their top level (4 or 4.5) gives 2 and
                ' their bottom level (2 or 2.5) gives 0.
                If KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 42 Then
                    KenkokuSetugo2(i, 7) = 0
                ElseIf (KenkokuSetugo2(i, 3) = 41 And KenkokuSetugo2(i, 2) = 4) Or (KenkokuSetugo2(i, 3) = 43 And KenkokuSetugo2(i, 2) = 4.5) Then
                    KenkokuSetugo2(i, 7) = 2
                ElseIf (KenkokuSetugo2(i, 3) = 41 And KenkokuSetugo2(i, 2) = 2) Or (KenkokuSetugo2(i, 3) = 43 And KenkokuSetugo2(i, 2) = 2.5) Then
                    KenkokuSetugo2(i, 7) = 0
                Else
                    ' Any other level for 41 or 43 gives 0.5; for example column 2 = 3 with code
                    ' 41.
                    KenkokuSetugo2(i, 7) = 0.5

                End If

            ElseIf (KenkokuSetugo2(i, 3) = 3 Or KenkokuSetugo2(i, 3) = 4 Or KenkokuSetugo2(i, 3) = 7 Or KenkokuSetugo2(i, 3) = 8 Or KenkokuSetugo2(i, 3) = 9 Or KenkokuSetugo2(i, 3) = 10 Or KenkokuSetugo2(i, 3) = 11 Or KenkokuSetugo2(i, 3) = 18 Or KenkokuSetugo2(i, 3) = 12 Or KenkokuSetugo2(i, 3) = 13 Or KenkokuSetugo2(i, 3) = 14 Or KenkokuSetugo2(i, 3) = 15 Or KenkokuSetugo2(i, 3) = 16 Or KenkokuSetugo2(i, 3) = 17 Or KenkokuSetugo2(i, 3) = 33 Or KenkokuSetugo2(i, 3) = 36 Or KenkokuSetugo2(i, 3) = 39 Or KenkokuSetugo2(i, 3) >= 44) _
                    And (KenkokuSetugo2(i, 5) = 1 Or KenkokuSetugo2(i, 5) = 5) Then
                'あり【平坦環境】のみ　【左斜】

                If KenkokuSetugo2(i, 4) = 3 Or KenkokuSetugo2(i, 4) = 3.5 Then
                    ' From here the roles swap. Column 3 is in the group 3, 4, 7 to 18, 33, 36,
                    ' 39, or 44 and above, and the column-5 code decides. This is the column 3 = 2
                    ' or 6 case above with the sides swapped. Column 5 = 2 or 6 gives 0 further
                    ' down, just as column 3 = 1 or 5 gave 0 there.
                    KenkokuSetugo2(i, 7) = 2
                ElseIf (KenkokuSetugo2(i, 4) = 1 And KenkokuSetugo2(i, 5) = 1) _
                        Or (KenkokuSetugo2(i, 4) = 1.5 And KenkokuSetugo2(i, 5) = 5) Then
                    KenkokuSetugo2(i, 7) = 0
                Else
                    ' Any other column-4 level gives 0.5, for example 2 with code 5 or 1.5 with
                    ' code 1. The bottom level is 1 for code 1 and 1.5 for code 5.
                    KenkokuSetugo2(i, 7) = 0.5

                End If

            ElseIf (KenkokuSetugo2(i, 3) = 3 Or KenkokuSetugo2(i, 3) = 4 Or KenkokuSetugo2(i, 3) = 7 Or KenkokuSetugo2(i, 3) = 8 Or KenkokuSetugo2(i, 3) = 9 Or KenkokuSetugo2(i, 3) = 10 Or KenkokuSetugo2(i, 3) = 11 Or KenkokuSetugo2(i, 3) = 18 Or KenkokuSetugo2(i, 3) = 12 Or KenkokuSetugo2(i, 3) = 13 Or KenkokuSetugo2(i, 3) = 14 Or KenkokuSetugo2(i, 3) = 15 Or KenkokuSetugo2(i, 3) = 16 Or KenkokuSetugo2(i, 3) = 17 Or KenkokuSetugo2(i, 3) = 33 Or KenkokuSetugo2(i, 3) = 36 Or KenkokuSetugo2(i, 3) = 39 Or KenkokuSetugo2(i, 3) >= 44) _
                    And (KenkokuSetugo2(i, 5) = 9 Or KenkokuSetugo2(i, 5) = 12 Or KenkokuSetugo2(i, 5) = 14 Or KenkokuSetugo2(i, 5) = 16) Then

                ' Column 5 = 9, 12, 14 or 16. Only code 9 at column 4 = 5 gives 2. Codes 12, 14
                ' and 16, and code 9 at any other level, give 0.5.
                If KenkokuSetugo2(i, 5) = 9 And KenkokuSetugo2(i, 4) = 5 Then
                    KenkokuSetugo2(i, 7) = 2
                Else
                    KenkokuSetugo2(i, 7) = 0.5

                End If

            ElseIf (KenkokuSetugo2(i, 3) = 3 Or KenkokuSetugo2(i, 3) = 4 Or KenkokuSetugo2(i, 3) = 7 Or KenkokuSetugo2(i, 3) = 8 Or KenkokuSetugo2(i, 3) = 9 Or KenkokuSetugo2(i, 3) = 10 Or KenkokuSetugo2(i, 3) = 11 Or KenkokuSetugo2(i, 3) = 18 Or KenkokuSetugo2(i, 3) = 12 Or KenkokuSetugo2(i, 3) = 13 Or KenkokuSetugo2(i, 3) = 14 Or KenkokuSetugo2(i, 3) = 15 Or KenkokuSetugo2(i, 3) = 16 Or KenkokuSetugo2(i, 3) = 17 Or KenkokuSetugo2(i, 3) = 33 Or KenkokuSetugo2(i, 3) = 36 Or KenkokuSetugo2(i, 3) = 39 Or KenkokuSetugo2(i, 3) >= 44) _
                    And (KenkokuSetugo2(i, 5) = 2 Or KenkokuSetugo2(i, 5) = 6 Or KenkokuSetugo2(i, 5) = 10 Or KenkokuSetugo2(i, 5) = 13 Or KenkokuSetugo2(i, 5) = 15 Or KenkokuSetugo2(i, 5) = 17) Then

                ' Column 5 = 2, 6, 10, 13, 15 or 17 with a column-3 code from the group always
                ' gives 0, and no level is read.
                KenkokuSetugo2(i, 7) = 0

            ElseIf (KenkokuSetugo2(i, 3) = 3 Or KenkokuSetugo2(i, 3) = 4 Or KenkokuSetugo2(i, 3) = 7 Or KenkokuSetugo2(i, 3) = 8 Or KenkokuSetugo2(i, 3) = 9 Or KenkokuSetugo2(i, 3) = 10 Or KenkokuSetugo2(i, 3) = 11 Or KenkokuSetugo2(i, 3) = 18 Or KenkokuSetugo2(i, 3) = 12 Or KenkokuSetugo2(i, 3) = 13 Or KenkokuSetugo2(i, 3) = 14 Or KenkokuSetugo2(i, 3) = 15 Or KenkokuSetugo2(i, 3) = 16 Or KenkokuSetugo2(i, 3) = 17 Or KenkokuSetugo2(i, 3) = 33 Or KenkokuSetugo2(i, 3) = 36 Or KenkokuSetugo2(i, 3) = 39 Or KenkokuSetugo2(i, 3) >= 44) _
                    And (KenkokuSetugo2(i, 5) = 31 Or KenkokuSetugo2(i, 5) = 32 Or KenkokuSetugo2(i, 5) = 34 Or KenkokuSetugo2(i, 5) = 35 Or KenkokuSetugo2(i, 5) = 37 Or KenkokuSetugo2(i, 5) = 38) Then

                ' Column 5 in 31 to 38 decides alone, as column 3 did in the 31 to 38 case above
                ' but with the codes paired the other way: 32, 35 and 38 give 0, 37 gives 2, and
                ' 31 and 34 fall to 0.5.
                If KenkokuSetugo2(i, 5) = 32 Or KenkokuSetugo2(i, 5) = 35 Or KenkokuSetugo2(i, 5) = 38 Then
                    KenkokuSetugo2(i, 7) = 0
                ElseIf KenkokuSetugo2(i, 5) = 37 Then
                    KenkokuSetugo2(i, 7) = 2
                Else
                    KenkokuSetugo2(i, 7) = 0.5

                End If

            ElseIf (KenkokuSetugo2(i, 3) = 3 Or KenkokuSetugo2(i, 3) = 4 Or KenkokuSetugo2(i, 3) = 7 Or KenkokuSetugo2(i, 3) = 8 Or KenkokuSetugo2(i, 3) = 9 Or KenkokuSetugo2(i, 3) = 10 Or KenkokuSetugo2(i, 3) = 11 Or KenkokuSetugo2(i, 3) = 18 Or KenkokuSetugo2(i, 3) = 12 Or KenkokuSetugo2(i, 3) = 13 Or KenkokuSetugo2(i, 3) = 14 Or KenkokuSetugo2(i, 3) = 15 Or KenkokuSetugo2(i, 3) = 16 Or KenkokuSetugo2(i, 3) = 17 Or KenkokuSetugo2(i, 3) = 33 Or KenkokuSetugo2(i, 3) = 36 Or KenkokuSetugo2(i, 3) = 39 Or KenkokuSetugo2(i, 3) >= 44) _
                    And (KenkokuSetugo2(i, 5) = 40 Or KenkokuSetugo2(i, 5) = 41 Or KenkokuSetugo2(i, 5) = 42 Or KenkokuSetugo2(i, 5) = 43) Then

                ' Column 5 in 40 to 43: 41 and 43 always give 0. Codes 40 and 42 are graded by
                ' column 4: the top level (4 or 4.5) gives 2, the bottom level (2 or 2.5) gives 0,
                ' and any other level gives 0.5, for example column 4 = 3 with code 40.
                If KenkokuSetugo2(i, 5) = 41 Or KenkokuSetugo2(i, 5) = 43 Then
                    KenkokuSetugo2(i, 7) = 0
                ElseIf (KenkokuSetugo2(i, 5) = 40 And KenkokuSetugo2(i, 4) = 4) Or (KenkokuSetugo2(i, 5) = 42 And KenkokuSetugo2(i, 4) = 4.5) Then
                    KenkokuSetugo2(i, 7) = 2
                ElseIf (KenkokuSetugo2(i, 5) = 40 And KenkokuSetugo2(i, 4) = 2) Or (KenkokuSetugo2(i, 5) = 42 And KenkokuSetugo2(i, 4) = 2.5) Then
                    KenkokuSetugo2(i, 7) = 0
                Else
                    KenkokuSetugo2(i, 7) = 0.5

                End If

            End If

            ' MMM is shared with SetugoKeisanAllahosei21, which is called without arguments. The
            ' index is written just before the call, so that routine sees the row just processed.
            ' The call runs for every row, including rows whose column 7 no branch touched.
            MMM = i
            ' Runs inside the loop, after column 7 of row i is settled and before column 7 of row
            ' i + 1 is computed.
            SetugoKeisanAllahosei21()
        Next

    End Sub
End Module
