' Adds column 10 of the current ① and ② rows, each cut to two decimals, subtracts ①'s column 21,
' and stores the result in ①'s column 22. Results just beyond -0.15, -0.6, 1.05 or 4.2 are snapped
' onto those values.
Option Strict Off
Option Explicit On

Partial Module Module1

    '-------------------------------------------------------------------------------
    '　入力結果から健康接合部の①と②の交差0.05刻みの形状を求める処理
    '
    Sub N1N2KeisanSekisetu()

        ' Single precision, so the sums below can land slightly off a two-decimal value.
        Dim Nvalue As Single        '指定ステップの形状を交差へ

        ' When ①'s column 10 is zero its term is dropped, leaving only ② and column 21.
        If Val(KenkokuSetugo1(KeisanNo1, 10)) = 0 Then  '①と②が交差している
            ' Each term is scaled by 100 and truncated with Fix, with the ±0.001 nudge following
            ' the sign, so 1.2299999 becomes 1.23 and -0.4499999 becomes -0.45 rather than losing
            ' a hundredth.
            If Val(KenkokuSetugo2(KeisanNo2, 10)) > 0 Then
                '②がマイナス側
                Nvalue = Fix(KenkokuSetugo2(KeisanNo2, 10) * 100 + 0.001) / 100 - Fix(KenkokuSetugo1(KeisanNo1, 21) * 100 + 0.001) / 100
            Else
                '②がプラス側
                Nvalue = Fix(KenkokuSetugo2(KeisanNo2, 10) * 100 - 0.001) / 100 - Fix(KenkokuSetugo1(KeisanNo1, 21) * 100 + 0.001) / 100
            End If
        ElseIf Val(KenkokuSetugo1(KeisanNo1, 10)) > 0 Then
            '①がプラス側
            If Val(KenkokuSetugo2(KeisanNo2, 10)) > 0 Then
                '②がマイナス側
                Nvalue = Fix(KenkokuSetugo1(KeisanNo1, 10) * 100 + 0.001) / 100 + Fix(KenkokuSetugo2(KeisanNo2, 10) * 100 + 0.001) / 100 - Fix(KenkokuSetugo1(KeisanNo1, 21) * 100 + 0.001) / 100
            Else
                '②がプラス側
                Nvalue = Fix(KenkokuSetugo1(KeisanNo1, 10) * 100 + 0.001) / 100 + Fix(KenkokuSetugo2(KeisanNo2, 10) * 100 - 0.001) / 100 - Fix(KenkokuSetugo1(KeisanNo1, 21) * 100 + 0.001) / 100
            End If
        ElseIf Val(KenkokuSetugo1(KeisanNo1, 10)) < 0 Then
            '①がマイナス側
            If Val(KenkokuSetugo2(KeisanNo2, 10)) > 0 Then
                '②がマイナス側
                Nvalue = Fix(KenkokuSetugo1(KeisanNo1, 10) * 100 - 0.001) / 100 + Fix(KenkokuSetugo2(KeisanNo2, 10) * 100 + 0.001) / 100 - Fix(KenkokuSetugo1(KeisanNo1, 21) * 100 + 0.001) / 100
            Else
                '②がプラス側
                Nvalue = Fix(KenkokuSetugo1(KeisanNo1, 10) * 100 - 0.001) / 100 + Fix(KenkokuSetugo2(KeisanNo2, 10) * 100 - 0.001) / 100 - Fix(KenkokuSetugo1(KeisanNo1, 21) * 100 + 0.001) / 100
            End If
        End If


        ' For example, a drifted -0.15000001 falls in (-0.16, -0.15] and is written as exactly
        ' -0.15.
        If Nvalue > -0.16F And Nvalue <= -0.15 Then
            KenkokuSetugo1(KeisanNo1, 22) = -0.15
        ElseIf Nvalue > -0.61 And Nvalue <= -0.6 Then
            KenkokuSetugo1(KeisanNo1, 22) = -0.6
        ElseIf Nvalue > 1.04 And Nvalue <= 1.05 Then
            KenkokuSetugo1(KeisanNo1, 22) = 1.05
        ElseIf Nvalue > 4.19F And Nvalue <= 4.2 Then
            KenkokuSetugo1(KeisanNo1, 22) = 4.2
        Else
            ' Values outside the four windows are stored unchanged.
            KenkokuSetugo1(KeisanNo1, 22) = Nvalue
        End If

    End Sub

End Module
