' Scores one row of the shared KabeYoso table by matching substrings in its text cells, then
' writes a numeric total to column 16 and a code to column 17. KabeBairituSantei picks the row
' from KabeShiyoSentaku or KabeNumber, then runs one of two nearly identical rule sets chosen by
' TaiShindan. Each rule set adds a value for the column 1 text, another for "土塗壁" text, and values
' for the face texts in columns 0 and 2, with extra materials switched on by TSdataChk1 and
' TSdataChk2. When TSBairitudataChk is True, column 16 is replaced by a value derived from columns
' 3 to 5. Results live only in KabeYoso; the method returns nothing.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Row index into KabeYoso, read only when BairituSanteiCHK equals 1; it is converted to
    ''' Integer on assignment to KabeRyo, so it must hold a value that converts to a valid row.
    ''' </summary>
    Dim KabeShiyoSentaku As Object
    ''' <summary>
    ''' Untyped switch: 1 selects KabeShiyoSentaku as the row, and any other value, including unset,
    ''' selects KabeNumber.
    ''' </summary>
    Dim BairituSanteiCHK

    ''' <summary>
    ''' Works entirely by side effect on row KabeRyo; columns 16 and 17 are cleared first, so with
    ''' unchanged flags a second call on the same row gives the same result rather than doubling it.
    ''' </summary>
    Private Sub KabeBairituSantei()
        Dim i As Integer
        Dim KabeRyo As Integer
        Dim KabeJyoho As Single

        KabeJyoho = 0
        If BairituSanteiCHK = 1 Then
            KabeRyo = KabeShiyoSentaku
        Else
            KabeRyo = KabeNumber
        End If
        ' Both branches make the same additions, with three differences. Only this branch awards 1
        ' for "壁仕様不明" in column 1. The face loop tests materials in a different order, which does
        ' not change the sums. The sheathing-board rule matches full-width "シージングボード" here and a
        ' half-width katakana spelling in the other branch.
        If TaiShindan = 1 Then

            ' Clear both outputs before accumulating; column 17 stays 0 when the column 1 text
            ' matches none of the sizes that set it.
            KabeYoso(KabeRyo, 16) = 0
            KabeYoso(KabeRyo, 17) = 0
            ' The size tests form an ElseIf chain, so only the first matching size counts even if
            ' several appear, and "タスキ" in the same cell picks the larger pair. Example: "45*90
            ' タスキ" gives 16 = 4 and 17 = 6, while "45*90" alone gives 2 and 4.
            If InStr(KabeYoso(KabeRyo, 1), "30*90") > 0 Then
                If InStr(KabeYoso(KabeRyo, 1), "タスキ") > 0 Then
                    KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 3
                    KabeYoso(KabeRyo, 17) = 3
                Else
                    KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 1.5
                    KabeYoso(KabeRyo, 17) = 1
                End If
            ElseIf InStr(KabeYoso(KabeRyo, 1), "45*90") > 0 Then
                If InStr(KabeYoso(KabeRyo, 1), "タスキ") > 0 Then
                    KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 4
                    KabeYoso(KabeRyo, 17) = 6
                Else
                    KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 2
                    KabeYoso(KabeRyo, 17) = 4
                End If
            ElseIf InStr(KabeYoso(KabeRyo, 1), "90*90") > 0 Then
                If InStr(KabeYoso(KabeRyo, 1), "タスキ") > 0 Then
                    KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 5
                    KabeYoso(KabeRyo, 17) = 9
                Else
                    KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 3
                    KabeYoso(KabeRyo, 17) = 7
                End If
            ElseIf InStr(KabeYoso(KabeRyo, 1), "鉄筋9φ") > 0 Then
                If InStr(KabeYoso(KabeRyo, 1), "タスキ") > 0 Then
                    KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 2
                Else
                    KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 1
                End If
            ElseIf InStr(KabeYoso(KabeRyo, 1), "15*90") > 0 Then
                If InStr(KabeYoso(KabeRyo, 1), "タスキ") > 0 Then
                    KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 2
                Else
                    KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 1
                End If
            ElseIf InStr(KabeYoso(KabeRyo, 1), "壁仕様不明") > 0 Then
                KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 1
            End If
            ' Independent of the size chain, so this amount stacks on any size value; either
            ' thickness string gives 1.5, otherwise 0.5.
            If InStr(KabeYoso(KabeRyo, 1), "土塗壁") > 0 Then
                If InStr(KabeYoso(KabeRyo, 1), "9cm以上") > 0 Or InStr(KabeYoso(KabeRyo, 1), "7cm以上") > 0 Then
                    KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 1.5
                Else
                    KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 0.5
                End If
            End If
            ' i = 0 and 1 visit columns 0 and 2, the two face cells; each face is scored on its
            ' own and the amounts add up.
            For i = 0 To 1
                ' These two materials are exclusive within a face (ElseIf), but the flagged groups
                ' below are separate If blocks, so a face text matching several materials collects
                ' each amount.
                If InStr(KabeYoso(KabeRyo, i * 2), "木摺り") > 0 Then
                    KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 0.5
                ElseIf InStr(KabeYoso(KabeRyo, i * 2), "構造用合板") > 0 Then
                    ' Whenever "胴縁" appears, a board earns only 0.5 instead of its full amount,
                    ' and every board rule in the loop follows this. Example: column 0 "構造用合板" and
                    ' column 2 "構造用合板 胴縁" add 2.5 + 0.5 = 3.
                    If InStr(KabeYoso(KabeRyo, i * 2), "胴縁") > 0 Then
                        KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 0.5
                    Else
                        KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 2.5
                    End If
                End If
                ' This board is scored only when TSdataChk1 is exactly 1.
                If TSdataChk1 = 1 Then
                    If InStr(KabeYoso(KabeRyo, i * 2), "石膏ボード張") > 0 Then
                        If InStr(KabeYoso(KabeRyo, i * 2), "胴縁") > 0 Then
                            KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 0.5
                        Else
                            KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 1
                        End If
                    End If
                End If
                ' TSdataChk2 = 1 switches on the remaining board materials; with any other value
                ' these texts add nothing.
                If TSdataChk2 = 1 Then
                    If InStr(KabeYoso(KabeRyo, i * 2), "構造用パネル") > 0 Then
                        If InStr(KabeYoso(KabeRyo, i * 2), "胴縁") > 0 Then
                            KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 0.5
                        Else
                            KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 2.5
                        End If
                    End If
                    ' Either material gives the same amounts, and a text containing both is
                    ' counted once by this block.
                    If InStr(KabeYoso(KabeRyo, i * 2), "硬質木片セメント板") > 0 Or InStr(KabeYoso(KabeRyo, i * 2), "炭酸マグネシウム板") > 0 Then
                        If InStr(KabeYoso(KabeRyo, i * 2), "胴縁") > 0 Then
                            KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 0.5
                        Else
                            KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 2
                        End If
                    End If
                    If InStr(KabeYoso(KabeRyo, i * 2), "フレキシブルボード") > 0 Then
                        If InStr(KabeYoso(KabeRyo, i * 2), "胴縁") > 0 Then
                            KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 0.5
                        Else
                            KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 2
                        End If
                    End If

                    If InStr(KabeYoso(KabeRyo, i * 2), "パルプセメント板") > 0 Then
                        If InStr(KabeYoso(KabeRyo, i * 2), "胴縁") > 0 Then
                            KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 0.5
                        Else
                            KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 1.5
                        End If
                    End If
                    If InStr(KabeYoso(KabeRyo, i * 2), "シージングボード") > 0 Then
                        If InStr(KabeYoso(KabeRyo, i * 2), "胴縁") > 0 Then
                            KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 0.5
                        Else
                            KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 1
                        End If
                    End If
                    If InStr(KabeYoso(KabeRyo, i * 2), "ラスシート") > 0 Then
                        If InStr(KabeYoso(KabeRyo, i * 2), "胴縁") > 0 Then
                            KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 0.5
                        Else
                            KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 1
                        End If
                    End If
                End If
            Next i
            ' Override path: everything accumulated in column 16 above is discarded and replaced,
            ' while column 17 keeps the code set from column 1.
            If TSBairitudataChk = True Then
                ' Val reads the leading number of each of columns 3 to 5 and gives 0 for text that
                ' does not start with one, so blank cells add nothing.
                KabeJyoho = (Val(KabeYoso(KabeRyo, 3)) + Val(KabeYoso(KabeRyo, 4)) + Val(KabeYoso(KabeRyo, 5)))
                ' Divides the sum by 1.96 and truncates to two decimals. TSdataChk3 = 0 adds only
                ' 0.01 hundredths before Fix, and any other value adds 0.9, which pushes most
                ' fractions up. Example: sum 1.5 gives 76.53 hundredths, so 76.54 becomes 0.76
                ' with 0.01, but 77.43 becomes 0.77 with 0.9.
                If TSdataChk3 = 0 Then
                    KabeYoso(KabeRyo, 16) = Fix(KabeJyoho * 100 / 1.96 + 0.01) / 100
                Else
                    KabeYoso(KabeRyo, 16) = Fix(KabeJyoho * 100 / 1.96 + 0.9) / 100
                End If

            End If
        Else

            ' Same reset as the first branch; the steps below mirror it except for the differences
            ' listed there.
            KabeYoso(KabeRyo, 16) = 0
            KabeYoso(KabeRyo, 17) = 0
            ' This chain has no "壁仕様不明" case, so such text adds nothing from column 1.
            If InStr(KabeYoso(KabeRyo, 1), "30*90") > 0 Then
                If InStr(KabeYoso(KabeRyo, 1), "タスキ") > 0 Then
                    KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 3
                    KabeYoso(KabeRyo, 17) = 3
                Else
                    KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 1.5
                    KabeYoso(KabeRyo, 17) = 1
                End If
            ElseIf InStr(KabeYoso(KabeRyo, 1), "45*90") > 0 Then
                If InStr(KabeYoso(KabeRyo, 1), "タスキ") > 0 Then
                    KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 4
                    KabeYoso(KabeRyo, 17) = 6
                Else
                    KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 2
                    KabeYoso(KabeRyo, 17) = 4
                End If
            ElseIf InStr(KabeYoso(KabeRyo, 1), "90*90") > 0 Then
                If InStr(KabeYoso(KabeRyo, 1), "タスキ") > 0 Then
                    KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 5
                    KabeYoso(KabeRyo, 17) = 9
                Else
                    KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 3
                    KabeYoso(KabeRyo, 17) = 7
                End If
            ElseIf InStr(KabeYoso(KabeRyo, 1), "鉄筋9φ") > 0 Then
                If InStr(KabeYoso(KabeRyo, 1), "タスキ") > 0 Then
                    KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 2
                Else
                    KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 1
                End If
            ElseIf InStr(KabeYoso(KabeRyo, 1), "15*90") > 0 Then
                If InStr(KabeYoso(KabeRyo, 1), "タスキ") > 0 Then
                    KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 2
                Else
                    KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 1
                End If
            End If
            If InStr(KabeYoso(KabeRyo, 1), "土塗壁") > 0 Then
                If InStr(KabeYoso(KabeRyo, 1), "9cm以上") > 0 Or InStr(KabeYoso(KabeRyo, 1), "7cm以上") > 0 Then
                    KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 1.5
                Else
                    KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 0.5
                End If
            End If
            For i = 0 To 1
                If InStr(KabeYoso(KabeRyo, i * 2), "木摺り") > 0 Then
                    KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 0.5
                ElseIf InStr(KabeYoso(KabeRyo, i * 2), "構造用合板") > 0 Then
                    ' Uses <> 0 where the first branch uses > 0; InStr returns 0 when the text is
                    ' absent and a positive position otherwise, so both tests mean "found".
                    If InStr(KabeYoso(KabeRyo, i * 2), "胴縁") <> 0 Then
                        KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 0.5
                    Else
                        KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 2.5
                    End If
                End If
                If TSdataChk1 = 1 Then
                    If InStr(KabeYoso(KabeRyo, i * 2), "石膏ボード張") > 0 Then
                        If InStr(KabeYoso(KabeRyo, i * 2), "胴縁") > 0 Then
                            KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 0.5
                        Else
                            KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 1
                        End If
                    End If
                End If
                If TSdataChk2 = 1 Then
                    If InStr(KabeYoso(KabeRyo, i * 2), "硬質木片セメント板") > 0 Or InStr(KabeYoso(KabeRyo, i * 2), "炭酸マグネシウム板") > 0 Then
                        If InStr(KabeYoso(KabeRyo, i * 2), "胴縁") > 0 Then
                            KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 0.5
                        Else
                            KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 2
                        End If
                    End If
                    If InStr(KabeYoso(KabeRyo, i * 2), "構造用パネル") > 0 Then
                        If InStr(KabeYoso(KabeRyo, i * 2), "胴縁") > 0 Then
                            KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 0.5
                        Else
                            KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 2.5
                        End If
                    End If
                    If InStr(KabeYoso(KabeRyo, i * 2), "フレキシブルボード") > 0 Then
                        If InStr(KabeYoso(KabeRyo, i * 2), "胴縁") > 0 Then
                            KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 0.5
                        Else
                            KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 2
                        End If
                    End If
                    If InStr(KabeYoso(KabeRyo, i * 2), "パルプセメント板") > 0 Then
                        If InStr(KabeYoso(KabeRyo, i * 2), "胴縁") > 0 Then
                            KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 0.5
                        Else
                            KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 1.5
                        End If
                    End If
                    ' Matches the half-width katakana spelling, so a face cell written in the
                    ' full-width form the first branch looks for earns nothing here.
                    If InStr(KabeYoso(KabeRyo, i * 2), "ｼｰｼﾞﾝｸﾞｲﾝｼｭﾚｰｼｮﾝﾎﾞｰﾄﾞ") > 0 Then
                        If InStr(KabeYoso(KabeRyo, i * 2), "胴縁") > 0 Then
                            KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 0.5
                        Else
                            KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 1
                        End If
                    End If
                    If InStr(KabeYoso(KabeRyo, i * 2), "ラスシート") > 0 Then
                        If InStr(KabeYoso(KabeRyo, i * 2), "胴縁") > 0 Then
                            KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 0.5
                        Else
                            KabeYoso(KabeRyo, 16) = KabeYoso(KabeRyo, 16) + 1
                        End If
                    End If
                End If
            Next i
            ' Same override as the first branch, with the same rounding rule chosen by TSdataChk3.
            If TSBairitudataChk = True Then
                KabeJyoho = (Val(KabeYoso(KabeRyo, 3)) + Val(KabeYoso(KabeRyo, 4)) + Val(KabeYoso(KabeRyo, 5)))

                If TSdataChk3 = 0 Then
                    KabeYoso(KabeRyo, 16) = Fix(KabeJyoho * 100 / 1.96 + 0.01) / 100
                Else
                    KabeYoso(KabeRyo, 16) = Fix(KabeJyoho * 100 / 1.96 + 0.9) / 100
                End If

            End If

        End If


    End Sub


End Class
