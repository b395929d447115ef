' Computes, for up to three levels, weighted totals of NX, NY and area, and stores the ratio of
' each NX or NY total to the area total in JusinX and JusinY. It first runs one of the
' HituyoTairyokuCheck routines. It then picks its formulas by YukamensekiKoryoChk, Kaidate (1 or
' 2), TyokuYukaMensekiChk and by flags read from column 9 of the per-level output tables. Each
' level's total adds its own sums times YaneJuryo to the sums of the levels above it times
' YukaJuryo. All inputs and outputs are class-level fields of maincad, read as they stand when
' this runs.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub YukaMensekiSantei2()

        Dim i As Integer
        Dim Kani As Boolean
        Dim GokeiNX(3) As Object
        Dim GokeiNY(3) As Object
        Dim GokeiYukaMenseki(3) As Object
        Dim TekiyouSyouryaku As Boolean

        ' Only TaiShindan = 1 with TairyokuKeisan = 3 and RyakuHituyoTairyoku set runs
        ' HituyoTairyokuCheck3. Under TaiShindan = 1, a TairyokuKeisan other than 2 or 3 runs no
        ' check at all. Any other TaiShindan runs HituyoTairyokuCheck.
        If TaiShindan = 1 Then
            If TairyokuKeisan = 2 Then
                HituyoTairyokuCheck()
            ElseIf TairyokuKeisan = 3 Then
                If RyakuHituyoTairyoku Then
                    HituyoTairyokuCheck3()
                Else
                    HituyoTairyokuCheck()
                End If
            End If
        Else
            HituyoTairyokuCheck()
        End If


        ' Levels use indices 1 to 3 and index 0 is never touched. The zeroing matters because a
        ' level left at 0 is skipped by the final loop.
        For i = 1 To 3
            GokeiNX(i) = 0
            GokeiNY(i) = 0
            GokeiYukaMenseki(i) = 0
        Next

        If YukamensekiKoryoChk Then
            If Kaidate = 2 Then
                Kani = False
                TekiyouSyouryaku = False
                ' A 1 in column 9 of any level-3 row sets Kani, and a 2 sets TekiyouSyouryaku.
                ' Both can end True from different rows, and both stay False when YukaMaisu(3) is
                ' 0. This scan of the upper table decides the area formula for index 2.
                For i = 1 To YukaMaisu(3)
                    If YukaSyuturyokuData3(i, 9) = 1 Then
                        Kani = True
                    ElseIf YukaSyuturyokuData3(i, 9) = 2 Then
                        TekiyouSyouryaku = True
                    End If
                Next i

                ' Example: SumNX(2)=10, YaneJuryo=1.5, SumNXSub(3)=4 and YukaJuryo=2 give 15 + 8 =
                ' 23.
                GokeiNX(2) = SumNX(2) * YaneJuryo + SumNXSub(3) * YukaJuryo
                GokeiNY(2) = SumNY(2) * YaneJuryo + SumNYSub(3) * YukaJuryo

                ' With Kani, the upper level adds its SumYukaMensekiSub figure in place of the
                ' Tyoku or Sum area terms.
                If Kani Then
                    GokeiYukaMenseki(2) = ((TyokuYukaMenseki(2) + TyokuKoryoHoseiMenseki(2) - TyokuKoyaMenseki(2)) * YaneJuryo + SumYukaMensekiSub(3) * YukaJuryo)
                Else
                    ' TyokuYukaMensekiChk picks the Tyoku area figures. Otherwise the Sum figures
                    ' are used, less KoyauraSakujoMenseki.
                    If TyokuYukaMensekiChk Then
                        GokeiYukaMenseki(2) = ((TyokuYukaMenseki(2) + TyokuKoryoHoseiMenseki(2) - TyokuKoyaMenseki(2)) * YaneJuryo + (TyokuYukaMenseki(3) + TyokuKoryoHoseiMenseki(3) - TyokuKoryoMenseki(3)) * YukaJuryo)
                    Else
                        GokeiYukaMenseki(2) = ((SumYukaMenseki(2) + SumKoryoHoseiMenseki(2) - KoyauraSakujoMenseki(2)) * YaneJuryo + (SumYukaMenseki(3) + SumKoryoHoseiMenseki(3) - SumKoryoMenseki(3) - KoyauraSakujoMenseki(3)) * YukaJuryo)
                    End If
                End If

                ' The flags are reset so the level-3 scan cannot carry into the level-2 scan,
                ' which governs index 1.
                Kani = False
                TekiyouSyouryaku = False
                For i = 1 To YukaMaisu(2)
                    If YukaSyuturyokuData2(i, 9) = 1 Then
                        Kani = True
                    ElseIf YukaSyuturyokuData2(i, 9) = 2 Then
                        TekiyouSyouryaku = True
                    End If
                Next i

                ' Index 1 carries both upper levels, each weighted by YukaJuryo. For example,
                ' SumNX(1)=10, SumNXSub(2)=4 and SumNXSub(3)=3, with weights 1.5 and 2, give 15 +
                ' 8 + 6 = 29.
                GokeiNX(1) = SumNX(1) * YaneJuryo + SumNXSub(2) * YukaJuryo + SumNXSub(3) * YukaJuryo
                GokeiNY(1) = SumNY(1) * YaneJuryo + SumNYSub(2) * YukaJuryo + SumNYSub(3) * YukaJuryo

                If Kani Then
                    GokeiYukaMenseki(1) = ((TyokuYukaMenseki(1) + TyokuKoryoHoseiMenseki(1) - TyokuKoyaMenseki(1)) * YaneJuryo + SumYukaMensekiSub(2) * YukaJuryo) + SumYukaMensekiSub(3) * YukaJuryo
                Else
                    If TyokuYukaMensekiChk Then
                        GokeiYukaMenseki(1) = ((TyokuYukaMenseki(1) + TyokuKoryoHoseiMenseki(1) - TyokuKoyaMenseki(1)) * YaneJuryo + (TyokuYukaMenseki(2) + TyokuKoryoHoseiMenseki(2) - TyokuKoryoMenseki(2)) * YukaJuryo) + (TyokuYukaMenseki(3) - TyokuKoryoMenseki(3)) * YukaJuryo
                    Else
                        GokeiYukaMenseki(1) = ((SumYukaMenseki(1) + SumKoryoHoseiMenseki(1) - KoyauraSakujoMenseki(1)) * YaneJuryo + (SumYukaMenseki(2) + SumKoryoHoseiMenseki(2) - SumKoryoMenseki(2)) * YukaJuryo) + (SumYukaMenseki(3) - SumKoryoMenseki(3)) * YukaJuryo
                    End If
                End If

            ElseIf Kaidate = 1 Then
                ' With one upper level only index 1 is computed. Indices 2 and 3 stay 0, so JusinX
                ' and JusinY for them keep their earlier values.
                Kani = False
                TekiyouSyouryaku = False
                For i = 1 To YukaMaisu(2)
                    If YukaSyuturyokuData2(i, 9) = 1 Then
                        Kani = True
                    ElseIf YukaSyuturyokuData2(i, 9) = 2 Then
                        TekiyouSyouryaku = True
                    End If
                Next i


                GokeiNX(1) = SumNX(1) * YaneJuryo + SumNXSub(2) * YukaJuryo
                GokeiNY(1) = SumNY(1) * YaneJuryo + SumNYSub(2) * YukaJuryo
                If Kani Then
                    ' This gives the same result as the Sum branch below, so only
                    ' TyokuYukaMensekiChk without Kani changes the area here.
                    GokeiYukaMenseki(1) = SumYukaMensekiSub(2) * YukaJuryo + (SumYukaMenseki(1) + SumKoryoHoseiMenseki(1) - KoyauraSakujoMenseki(1)) * YaneJuryo
                Else
                    If TyokuYukaMensekiChk Then
                        GokeiYukaMenseki(1) = (TyokuYukaMenseki(2) - TyokuKoryoMenseki(2)) * YukaJuryo + (TyokuYukaMenseki(1) + TyokuKoryoHoseiMenseki(1) - TyokuKoyaMenseki(1)) * YaneJuryo
                    Else
                        GokeiYukaMenseki(1) = SumYukaMensekiSub(2) * YukaJuryo + (SumYukaMenseki(1) + SumKoryoHoseiMenseki(1) - KoyauraSakujoMenseki(1)) * YaneJuryo
                    End If
                End If
            End If

        Else
            '２階
            If Kaidate = 2 Then
                Kani = False
                TekiyouSyouryaku = False
                ' Same scan as above, but here TekiyouSyouryaku also decides whether index 3 gets
                ' a value at all.
                For i = 1 To YukaMaisu(3)
                    If YukaSyuturyokuData3(i, 9) = 1 Then
                        Kani = True
                    ElseIf YukaSyuturyokuData3(i, 9) = 2 Then
                        TekiyouSyouryaku = True
                    End If
                Next i

                ' Index 3 is filled only here, as plain sums with no YaneJuryo or YukaJuryo
                ' weighting. Otherwise it stays 0 and the final loop leaves JusinX(3) and
                ' JusinY(3) unchanged.
                If TekiyouSyouryaku Then
                    GokeiNX(3) = SumNX(3) + SumNXDSub(3)
                    GokeiNY(3) = SumNY(3) + SumNYDSub(3)
                    GokeiYukaMenseki(3) = SumYukaMenseki(3) + SumKoryoMenseki(3)
                End If

                ' In this branch the level's own DSub terms are added before the YaneJuryo
                ' weighting.
                GokeiNX(2) = (SumNX(2) + SumNXDSub(2)) * YaneJuryo + SumNXSub(3) * YukaJuryo
                GokeiNY(2) = (SumNY(2) + SumNYDSub(2)) * YaneJuryo + SumNYSub(3) * YukaJuryo

                ' Here TyokuYukaMensekiChk is tested first. Kani then falls back to the Sum and
                ' Sub figures, the same formula as the Else case.
                If TyokuYukaMensekiChk Then
                    If Kani Then
                        GokeiYukaMenseki(2) = ((SumYukaMenseki(2) + SumYukaMensekiDSub(2) - KoyauraSakujoMenseki(2)) * YaneJuryo + (SumYukaMensekiSub(3) - KoyauraSakujoMenseki(3)) * YukaJuryo)
                    Else
                        GokeiYukaMenseki(2) = ((TyokuYukaMenseki(2) + TyokuKoryoMenseki(2) - TyokuKoyaMenseki(2)) * YaneJuryo + (TyokuYukaMenseki(3) - TyokuKoyaMenseki(3)) * YukaJuryo)
                    End If
                Else
                    GokeiYukaMenseki(2) = ((SumYukaMenseki(2) + SumYukaMensekiDSub(2) - KoyauraSakujoMenseki(2)) * YaneJuryo + (SumYukaMensekiSub(3) - KoyauraSakujoMenseki(3)) * YukaJuryo)
                End If


                Kani = False
                TekiyouSyouryaku = False
                For i = 1 To YukaMaisu(2)
                    If YukaSyuturyokuData2(i, 9) = 1 Then
                        Kani = True
                    ElseIf YukaSyuturyokuData2(i, 9) = 2 Then
                        TekiyouSyouryaku = True
                    End If
                Next i


                GokeiNX(1) = SumNX(1) * YaneJuryo + SumNXSub(2) * YukaJuryo + SumNXSub(3) * YukaJuryo
                GokeiNY(1) = SumNY(1) * YaneJuryo + SumNYSub(2) * YukaJuryo + SumNYSub(3) * YukaJuryo
                ' The Tyoku formula for index 1 takes the upper levels' TyokuYukaMenseki as they
                ' are, with no deductions.
                If TyokuYukaMensekiChk Then
                    If Kani Then
                        GokeiYukaMenseki(1) = (SumYukaMenseki(1) - KoyauraSakujoMenseki(1)) * YaneJuryo + SumYukaMensekiSub(2) * YukaJuryo + SumYukaMensekiSub(3) * YukaJuryo
                    Else
                        GokeiYukaMenseki(1) = (TyokuYukaMenseki(1) - TyokuKoyaMenseki(1)) * YaneJuryo + TyokuYukaMenseki(2) * YukaJuryo + TyokuYukaMenseki(3) * YukaJuryo
                    End If
                Else

                    GokeiYukaMenseki(1) = (SumYukaMenseki(1) - KoyauraSakujoMenseki(1)) * YaneJuryo + SumYukaMensekiSub(2) * YukaJuryo + SumYukaMensekiSub(3) * YukaJuryo
                End If
            ElseIf Kaidate = 1 Then
                Kani = False
                TekiyouSyouryaku = False
                For i = 1 To YukaMaisu(2)
                    If YukaSyuturyokuData2(i, 9) = 1 Then
                        Kani = True
                    ElseIf YukaSyuturyokuData2(i, 9) = 2 Then
                        TekiyouSyouryaku = True
                    End If
                Next i


                ' With one upper level, TekiyouSyouryaku fills index 2 with unweighted sums. Index
                ' 2 then gets its own JusinX and JusinY alongside index 1.
                If TekiyouSyouryaku Then
                    GokeiNX(2) = SumNX(2) + SumNXDSub(2)
                    GokeiNY(2) = SumNY(2) + SumNYDSub(2)
                    GokeiYukaMenseki(2) = SumYukaMenseki(2) + SumKoryoMenseki(2)
                End If

                GokeiNX(1) = SumNX(1) * YaneJuryo + SumNXSub(2) * YukaJuryo
                GokeiNY(1) = SumNY(1) * YaneJuryo + SumNYSub(2) * YukaJuryo

                ' The Kani case and the Else case use the same formula. Only TyokuYukaMensekiChk
                ' without Kani switches to the Tyoku areas.
                If TyokuYukaMensekiChk Then
                    If Kani Then
                        GokeiYukaMenseki(1) = SumYukaMensekiSub(2) * YukaJuryo + (SumYukaMenseki(1) - KoyauraSakujoMenseki(1)) * YaneJuryo
                    Else
                        GokeiYukaMenseki(1) = TyokuYukaMenseki(2) * YukaJuryo + (TyokuYukaMenseki(1) - TyokuKoyaMenseki(1)) * YaneJuryo
                    End If
                Else
                    GokeiYukaMenseki(1) = SumYukaMensekiSub(2) * YukaJuryo + (SumYukaMenseki(1) - KoyauraSakujoMenseki(1)) * YaneJuryo
                End If
            End If

        End If

        ' A level whose weighted area is zero or negative keeps its previous JusinX and JusinY,
        ' which also avoids dividing by zero. The ratio is scaled by 1000, and Fix truncates
        ' toward zero: NX total 23 over area 7 gives 23000 / 7 = 3285.71, stored as 3285.
        For i = 1 To 3

            If GokeiYukaMenseki(i) > 0 Then
                JusinX(i) = Fix(GokeiNX(i) * 1000 / GokeiYukaMenseki(i))
                JusinY(i) = Fix(GokeiNY(i) * 1000 / GokeiYukaMenseki(i))
            End If
        Next

    End Sub

End Class
