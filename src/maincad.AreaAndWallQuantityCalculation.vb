Option Strict Off
Option Explicit On

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 床面積算定：CadData の床（種別 2 の四角形、5 の三角形）と小屋床（10）を、階・種別・図形番号（列 9）
    ''' ごとの辺から面積と重心を求め、階別の床リスト YukaSyuturyokuData1～3、合計と両端を出す。
    ''' SumYukaMenseki は 100 倍の値（HituyoTairyokuCheck が㎡にする）で渡し、必要耐力と重心は
    ''' YukaMensekiSantei2（一般診断）または SeimituYukaMensekiSantei2（精密診断）が求める。
    ''' </summary>
    Private Sub YukaMensekiSantei()
        Dim i, j, k, Kai, n As Integer
        Dim Men, Gx, Gy, Cr, Omomi As Double
        Dim XMin, XMax, YMin, YMax As Double
        Dim Syumei As String
        Dim Zokusei As Integer
        Dim Sumi(3) As Boolean
        ' Zumi runs from 0 to LineCount, so every edge index 1 to LineCount has a slot. A set flag
        ' means that edge's shape has already been handled.
        Dim Zumi(LineCount) As Boolean
        Dim YData(,) As Object
        Dim Px(), Py() As Double

        ' Every per-floor total is cleared, index 0 included. Without this a second run would add
        ' onto the previous run's sums.
        For i = 0 To 3
            YukaMaisu(i) = 0
            SumYukaMenseki(i) = 0 : SumNX(i) = 0 : SumNY(i) = 0
            SumYukaMensekiSub(i) = 0 : SumNXSub(i) = 0 : SumNYSub(i) = 0
            SumYukaMensekiDSub(i) = 0 : SumNXDSub(i) = 0 : SumNYDSub(i) = 0
            SumKoryoMenseki(i) = 0 : SumKoryoHoseiMenseki(i) = 0
            SumHukiMenseki(i) = 0 : SumBalMenseki(i) = 0 : SumOHMenseki(i) = 0 : SumPochMenseki(i) = 0
            SumKoyauraMenseki(i) = 0 : SumKoyauraSakujoMenseki(i) = 0
            KoyauraMenseki(i) = 0 : KoyauraSakujoMenseki(i) = 0 : MaxKoyaTakasa(i) = 0
            MaxWidthX1(i) = 0 : MaxWidthX2(i) = 0 : MaxWidthY1(i) = 0 : MaxWidthY2(i) = 0
            For j = 5 To 9
                SumKakuMenseki(i, j) = 0
            Next j
        Next i

        '床の両端（小屋床は含まない）
        For i = 1 To LineCount
            ' Only rectangle (2) and triangle (5) floors on floors 1 to 3 widen the extents. These
            ' MaxWidth values later place the quarter bands in JusokuObiKasan.
            If (CadData(i, 0) = 2 Or CadData(i, 0) = 5) And CadData(i, 8) >= 1 And CadData(i, 8) <= 3 Then
                Kai = CadData(i, 8)
                ' The first edge found on a floor seeds its minimum and maximum from its own
                ' endpoints. Otherwise the zero left by the reset would drag every minimum toward
                ' the origin.
                If Sumi(Kai) = False Then
                    MaxWidthX1(Kai) = Math.Min(CadData(i, 1), CadData(i, 3)) : MaxWidthX2(Kai) = Math.Max(CadData(i, 1), CadData(i, 3))
                    MaxWidthY1(Kai) = Math.Min(CadData(i, 2), CadData(i, 4)) : MaxWidthY2(Kai) = Math.Max(CadData(i, 2), CadData(i, 4))
                    Sumi(Kai) = True
                End If
                MaxWidthX1(Kai) = Math.Min(MaxWidthX1(Kai), Math.Min(CadData(i, 1), CadData(i, 3)))
                MaxWidthX2(Kai) = Math.Max(MaxWidthX2(Kai), Math.Max(CadData(i, 1), CadData(i, 3)))
                MaxWidthY1(Kai) = Math.Min(MaxWidthY1(Kai), Math.Min(CadData(i, 2), CadData(i, 4)))
                MaxWidthY2(Kai) = Math.Max(MaxWidthY2(Kai), Math.Max(CadData(i, 2), CadData(i, 4)))
            End If
            ' Each floor keeps only the highest roof-floor height from column 5. Every roof-floor
            ' shape on that floor is later weighted with this single value.
            If CadData(i, 0) = 10 And CadData(i, 8) >= 1 And CadData(i, 8) <= 3 Then
                If Val(CadData(i, 5)) > MaxKoyaTakasa(CadData(i, 8)) Then MaxKoyaTakasa(CadData(i, 8)) = Val(CadData(i, 5))
            End If
        Next i

        '図形ごと：同じ種別・階・図形番号の辺を集め、面積と重心を出す
        For i = 1 To LineCount
            ' Each shape is handled once, starting from its first edge. Later edges of the same
            ' shape are skipped because their Zumi flags are already set.
            If Zumi(i) = False And (CadData(i, 0) = 2 Or CadData(i, 0) = 5 Or CadData(i, 0) = 10) And CadData(i, 8) >= 1 And CadData(i, 8) <= 3 Then
                Kai = CadData(i, 8)
                For j = i To LineCount
                    If CadData(j, 0) = CadData(i, 0) And CadData(j, 8) = Kai And CadData(j, 9) = CadData(i, 9) Then Zumi(j) = True
                Next j
                ' A shape with fewer than three edges, or whose edges do not chain into a loop, is
                ' skipped. Its edges stay marked, so it is not tried again.
                If Not JusokuZukei(CadData(i, 0), Kai, CadData(i, 9), False, Px, Py) Then Continue For
                Men = 0 : Gx = 0 : Gy = 0
                XMin = Px(0) : XMax = Px(0) : YMin = Py(0) : YMax = Py(0)
                ' This is the shoelace sum, where Cr is twice the signed area against the origin.
                ' For example, the rectangle (0,0)-(4000,0)-(4000,3000)-(0,3000) in mm gives Men
                ' 24,000,000, Gx 2000, Gy 1500 and 12 ㎡.
                For j = 0 To Px.Length - 1
                    k = (j + 1) Mod Px.Length
                    Cr = Px(j) * Py(k) - Px(k) * Py(j)
                    Men = Men + Cr
                    Gx = Gx + (Px(j) + Px(k)) * Cr
                    Gy = Gy + (Py(j) + Py(k)) * Cr
                    XMin = Math.Min(XMin, Px(j)) : XMax = Math.Max(XMax, Px(j))
                    YMin = Math.Min(YMin, Py(j)) : YMax = Math.Max(YMax, Py(j))
                Next j
                ' Collinear points give a signed area of zero, which would divide by zero in the
                ' centroid, so such a shape adds nothing.
                If Men = 0 Then Continue For
                ' The signed Men is used here so the sign cancels for either vertex order. Only
                ' afterwards is Men made positive and converted from mm² to ㎡.
                Gx = Gx / (3 * Men)
                Gy = Gy / (3 * Men)
                Men = Math.Abs(Men) / 2 / 1000000      '㎡

                If CadData(i, 0) = 10 Then
                    '小屋裏物置：面積×高さ／2.1
                    KoyauraMenseki(Kai) = KoyauraMenseki(Kai) + Men
                    ' For example, a highest height of 1.4 gives a weight of 1.4/2.1 ≈ 0.667.
                    ' SumKakuMenseki(Kai, 8) takes the unweighted area.
                    Omomi = MaxKoyaTakasa(Kai) / 2.1
                    SumKoyauraMenseki(Kai) = SumKoyauraMenseki(Kai) + Men * Omomi
                    SumKakuMenseki(Kai, 8) = SumKakuMenseki(Kai, 8) + Men
                    Syumei = ""
                    Zokusei = 0
                Else
                    ' Room name (column 5) and attribute (column 15) are read only for types 2 and
                    ' 5. Roof floors get an empty name and attribute 0, so they go into both the
                    ' full sums and the Sub sums below.
                    Syumei = Trim(CStr(CadData(i, 5)))
                    Zokusei = Val(CadData(i, 15))
                    Omomi = 1
                    ' The balcony weight of 0.4 reaches the list and every sum below, because Men
                    ' is multiplied after this block. Void, OH and porch keep weight 1 and still
                    ' count in SumYukaMenseki unless their attribute is 2.
                    If Syumei = "Bal" Then
                        Omomi = 0.4
                        SumBalMenseki(Kai) = SumBalMenseki(Kai) + Men * Omomi
                        SumKakuMenseki(Kai, 7) = SumKakuMenseki(Kai, 7) + Men
                    ElseIf Syumei = "吹抜" Then
                        SumHukiMenseki(Kai) = SumHukiMenseki(Kai) + Men
                        SumKakuMenseki(Kai, 6) = SumKakuMenseki(Kai, 6) + Men
                    ElseIf Syumei = "OH" Or Syumei = "oh" Or Syumei = "Oh" Or Syumei = "ＯＨ" Or Syumei = "ｏｈ" Or Syumei = "Ｏｈ" Then
                        SumOHMenseki(Kai) = SumOHMenseki(Kai) + Men
                        SumKakuMenseki(Kai, 6) = SumKakuMenseki(Kai, 6) + Men
                    ElseIf Syumei = "ポーチ" Or Syumei = "ﾎﾟｰﾁ" Then
                        SumPochMenseki(Kai) = SumPochMenseki(Kai) + Men
                        SumKakuMenseki(Kai, 6) = SumKakuMenseki(Kai, 6) + Men
                    ElseIf Zokusei <> 2 Then
                        SumKakuMenseki(Kai, 5) = SumKakuMenseki(Kai, 5) + Men
                    End If
                End If
                Men = Men * Omomi

                '床リスト：0,1 = 四角形の幅・奥行、2,3 = 重心、4 = 面積、5 = 種別、6,7 = A・X、A・Y、8 = 室名、9 = 属性
                If YukaMaisu(Kai) < 100 Then
                    YukaMaisu(Kai) = YukaMaisu(Kai) + 1
                    n = YukaMaisu(Kai)
                    ' YData refers to the chosen field's array, so the writes below land directly
                    ' in that floor's list.
                    If Kai = 1 Then
                        YData = YukaSyuturyokuData1
                    ElseIf Kai = 2 Then
                        YData = YukaSyuturyokuData2
                    Else
                        YData = YukaSyuturyokuData3
                    End If
                    For k = 0 To 9
                        YData(n, k) = 0
                    Next k
                    ' Triangles show "⊿" in the depth column and 0 width. Rectangles use the
                    ' bounding box of their vertices.
                    If CadData(i, 0) = 5 Then
                        YData(n, 1) = "⊿"
                    Else
                        YData(n, 0) = XMax - XMin
                        YData(n, 1) = YMax - YMin
                    End If
                    YData(n, 2) = Fix(Gx)
                    YData(n, 3) = Fix(Gy)
                    ' Area is truncated to 4 decimals. Columns 6 and 7 hold that area times the
                    ' centroid in mm, truncated and divided by 1000; for example, 12 ㎡ × 2000 mm
                    ' gives 24.
                    YData(n, 4) = Fix(Men * 10000) / 10000
                    YData(n, 5) = CadData(i, 0)
                    YData(n, 6) = Fix(YData(n, 4) * Gx) / 1000
                    YData(n, 7) = Fix(YData(n, 4) * Gy) / 1000
                    YData(n, 8) = Syumei
                    YData(n, 9) = Zokusei
                End If

                '属性 2 は考慮しない床（下の階へ置換）、属性 1 は上の階の重さとしては数えない床
                If Zokusei = 2 Then
                    SumKoryoMenseki(Kai) = SumKoryoMenseki(Kai) + Men
                    SumYukaMensekiDSub(Kai) = SumYukaMensekiDSub(Kai) + Men
                    SumNXDSub(Kai) = SumNXDSub(Kai) + Men * Gx / 1000
                    SumNYDSub(Kai) = SumNYDSub(Kai) + Men * Gy / 1000
                Else
                    SumYukaMenseki(Kai) = SumYukaMenseki(Kai) + Men
                    SumNX(Kai) = SumNX(Kai) + Men * Gx / 1000
                    SumNY(Kai) = SumNY(Kai) + Men * Gy / 1000
                    If Zokusei = 0 Then
                        SumYukaMensekiSub(Kai) = SumYukaMensekiSub(Kai) + Men
                        SumNXSub(Kai) = SumNXSub(Kai) + Men * Gx / 1000
                        SumNYSub(Kai) = SumNYSub(Kai) + Men * Gy / 1000
                    End If
                End If
            End If
        Next i

        For i = 1 To 3
            ' Moments are truncated to 3 decimals, and the Sub area is rounded to 0.01 ㎡.
            SumNX(i) = Fix(SumNX(i) * 1000) / 1000 : SumNY(i) = Fix(SumNY(i) * 1000) / 1000
            SumNXSub(i) = Fix(SumNXSub(i) * 1000) / 1000 : SumNYSub(i) = Fix(SumNYSub(i) * 1000) / 1000
            SumYukaMensekiSub(i) = Fix(SumYukaMensekiSub(i) * 100 + 0.5) / 100
            '必要耐力の算定は 100 倍の値で受け取る
            SumYukaMenseki(i) = Fix(SumYukaMenseki(i) * 10000 + 0.5) / 100
            ' The moment in ㎡·m is turned into a centroid in mm. For example, SumNX 24 and
            ' SumYukaMenseki 1200 give 24 × 100000 / 1200 = 2000 mm. A floor with no area leaves
            ' JusinX as it was.
            If SumYukaMenseki(i) > 0 Then JusinX(i) = Fix(SumNX(i) * 100000 / SumYukaMenseki(i)) : JusinY(i) = Fix(SumNY(i) * 100000 / SumYukaMenseki(i))
            ' This is the floor above's attribute-2 area, scaled by 100 to match SumYukaMenseki.
            ' Floor 3 keeps the zero from the reset.
            If YukamensekiKoryoChk And i < 3 Then
                SumKoryoHoseiMenseki(i) = SumKoryoMenseki(i + 1) * 100
            End If
        Next i

        ' In general diagnosis, YukaMensekiSantei2 receives the 100× values. In precise diagnosis
        ' the conversion runs first, so SeimituYukaMensekiSantei2 sees ㎡.
        If TaiShindan = 1 Then
            YukaMensekiSantei2()
            'HituyoTairyokuCheck が走らない時はここで㎡にする
            If Not (TairyokuKeisan = 2 Or TairyokuKeisan = 3) Then
                For i = 1 To 3
                    SumYukaMensekiB(i) = SumYukaMenseki(i) / 100
                    ' For example, 1234.57 gives SumYukaMensekiB = 12.3457 and SumYukaMenseki =
                    ' Fix(1235.47)/100 = 12.35. The result rounds up whenever the part beyond 0.01
                    ' ㎡ exceeds a tenth of that step.
                    SumYukaMenseki(i) = Fix(SumYukaMenseki(i) + 0.9) / 100
                Next i
            End If
        Else
            For i = 1 To 3
                SumYukaMensekiB(i) = SumYukaMenseki(i) / 100
                SumYukaMenseki(i) = Fix(SumYukaMenseki(i) + 0.9) / 100
            Next i
            SeimituYukaMensekiSantei2()
        End If
        YukaMensekiSanteiCHK = True
    End Sub

    ''' <summary>
    ''' 耐力壁量算定：壁量の表と合計を空にして、CadData の壁（種別 4）を一本ずつ KabeTairyokuTeigen で
    ''' 低減係数を出してから NanameKabeSantei1 で階・方向の表に入れる。続いてダンパー（KabeRyoSantei11、
    ''' KabeRyoSantei12）と柱（HasiraTairyokuSantei）を加え、剛心からの距離とねじり剛性を求めてから、
    ''' 偏心率・充足率と評点を Radio報告書作成_CheckedChanged と同じ選び方で求める。壁は KabeHoseiSantei の補正後の基準耐力・剛性で
    ''' 計算し、補正の値を壁表の列 9、31～43 に入れる（補正壁一覧が読む）。
    ''' </summary>
    Private Sub KabeRyoSantei()
        Dim i, ii, Kai, MaeX, MaeY As Integer
        Dim Hosei() As Object, W14, W15 As Object

        ' Counts, sums and all six wall tables are emptied, so no row or total from an earlier run
        ' can survive.
        For i = 0 To 3
            KabeMaisuDataX(i) = 0 : KabeMaisuDataY(i) = 0
            KabeRyoX(i) = 0 : KabeRyoY(i) = 0 : KabeRyoXK(i) = 0 : KabeRyoYK(i) = 0
            WGosinX(i) = 0 : WGosinY(i) = 0 : WGosinXK(i) = 0 : WGosinYK(i) = 0
            GosinX(i) = 0 : GosinY(i) = 0 : GosinXK(i) = 0 : GosinYK(i) = 0
            SumKabeRyoX(i) = 0 : SumKabeRyoY(i) = 0 : SumKabeRyoXK(i) = 0 : SumKabeRyoYK(i) = 0
            SumZatuKabeRyoX(i) = 0 : SumZatuKabeRyoY(i) = 0 : SumZatuKabeRyoXK(i) = 0 : SumZatuKabeRyoYK(i) = 0
            SumHasiraRyoX(i) = 0 : SumHasiraRyoY(i) = 0 : SumHasiraRyoXK(i) = 0 : SumHasiraRyoYK(i) = 0
            SumKabeNejiriX(i) = 0 : SumKabeNejiriY(i) = 0 : SumKabeNejiriXK(i) = 0 : SumKabeNejiriYK(i) = 0
            SumKabeKryoriX(i) = 0 : SumKabeKryoriY(i) = 0 : SumKabeKryoriXK(i) = 0 : SumKabeKryoriYK(i) = 0
        Next i
        Array.Clear(KabeSyuturyokuData1X, 0, KabeSyuturyokuData1X.Length)
        Array.Clear(KabeSyuturyokuData1Y, 0, KabeSyuturyokuData1Y.Length)
        Array.Clear(KabeSyuturyokuData2X, 0, KabeSyuturyokuData2X.Length)
        Array.Clear(KabeSyuturyokuData2Y, 0, KabeSyuturyokuData2Y.Length)
        Array.Clear(KabeSyuturyokuData3X, 0, KabeSyuturyokuData3X.Length)
        Array.Clear(KabeSyuturyokuData3Y, 0, KabeSyuturyokuData3Y.Length)
        NanameKabeUMU = False

        For ii = 1 To LineCount
            If CadData(ii, 0) = 4 Then
                ' KabeHoseiSantei reads columns 14 and 15 as its base. The corrected values are
                ' swapped in for the steps below and the drawn values restored at the end, so
                ' CadData is unchanged and the next call does not apply the correction twice.
                Hosei = KabeHoseiSantei(ii)
                W14 = CadData(ii, 14) : W15 = CadData(ii, 15)
                CadData(ii, 14) = Hosei(10) : CadData(ii, 15) = Hosei(11)
                Kai = Val(CadData(ii, 8))
                ' These W fields carry the current wall's data to KabeTairyokuTeigen and
                ' NanameKabeSantei1.
                WWKaisu = CadData(ii, 8)
                WSetugoNo = CadData(ii, 16)
                WRekaNo = CadData(ii, 18)
                WKaikoHaba = CadData(ii, 20)
                WKaikoBetu = CadData(ii, 21)
                WKabeTiryoku = CadData(ii, 14)
                ' Length is in m. Vertical and horizontal walls use the coordinate difference.
                ' Diagonal walls use the length truncated to whole mm and set NanameKabeUMU; for
                ' example, offsets of 3000 and 4000 mm give 5.000 m.
                If CadData(ii, 1) = CadData(ii, 3) Then
                    WKabeNagasa = Math.Abs(Val(CadData(ii, 4)) - Val(CadData(ii, 2))) / 1000
                ElseIf CadData(ii, 2) = CadData(ii, 4) Then
                    WKabeNagasa = Math.Abs(Val(CadData(ii, 3)) - Val(CadData(ii, 1))) / 1000
                Else
                    WKabeNagasa = Fix(Math.Sqrt((Val(CadData(ii, 3)) - Val(CadData(ii, 1))) ^ 2 + (Val(CadData(ii, 4)) - Val(CadData(ii, 2))) ^ 2)) / 1000
                    NanameKabeUMU = True
                End If
                ' Any wall longer than 3 m counts as 3 m, so the 5 m wall above counts as 3.
                If WKabeNagasa > 3 Then WKabeNagasa = 3
                ' A zero in column 23 falls back to the building-wide KisoBunRui.
                If Val(CadData(ii, 23)) = 0 Then
                    WKisoBunRui = KisoBunRui
                Else
                    WKisoBunRui = CadData(ii, 23)
                End If
                ' KabeNumber tells JokaiEriaSerch which wall to search for. It runs for floor 1
                ' when Kaidate is 1, and for floors 1 and 2 when Kaidate is 2.
                If JokaiChk1 = True Then
                    KabeNumber = ii
                    JokaiChk2 = True
                    If Kaidate = 1 And CadData(ii, 8) = 1 Then JokaiEriaSerch()
                    If Kaidate = 2 And CadData(ii, 8) <= 2 Then JokaiEriaSerch()
                Else
                    JokaiChk2 = False
                End If
                KabeTairyokuTeigen()
                CadNoChk = ii
                ' The counts taken before the call show which table NanameKabeSantei1 added a row
                ' to. Only that newly added last row gets the correction values; Choose picks the
                ' table for floor 1 to 3.
                MaeX = KabeMaisuDataX(Kai) : MaeY = KabeMaisuDataY(Kai)
                NanameKabeSantei1()
                If KabeMaisuDataX(Kai) > MaeX Then KabeHoseiKakunou(Choose(Kai, KabeSyuturyokuData1X, KabeSyuturyokuData2X, KabeSyuturyokuData3X), KabeMaisuDataX(Kai), Hosei)
                If KabeMaisuDataY(Kai) > MaeY Then KabeHoseiKakunou(Choose(Kai, KabeSyuturyokuData1Y, KabeSyuturyokuData2Y, KabeSyuturyokuData3Y), KabeMaisuDataY(Kai), Hosei)
                CadData(ii, 14) = W14 : CadData(ii, 15) = W15
            End If
        Next ii

        ' Dampers, secondary walls and columns are added only after every wall. This way the
        ' torsion step below sees complete tables and final centre values.
        KabeRyoSantei11()       'ダンパー
        KabeRyoSantei12()       '２次壁
        HasiraTairyokuSantei()  '柱

        '剛心からの距離（列 24、27）とねじり剛性（列 25、28）
        KabeNejiriSantei(KabeSyuturyokuData1X, KabeMaisuDataX(1), GosinYK(1), GosinY(1), SumKabeKryoriXK, SumKabeNejiriXK, SumKabeKryoriX, SumKabeNejiriX, 1)
        KabeNejiriSantei(KabeSyuturyokuData1Y, KabeMaisuDataY(1), GosinXK(1), GosinX(1), SumKabeKryoriYK, SumKabeNejiriYK, SumKabeKryoriY, SumKabeNejiriY, 1)
        KabeNejiriSantei(KabeSyuturyokuData2X, KabeMaisuDataX(2), GosinYK(2), GosinY(2), SumKabeKryoriXK, SumKabeNejiriXK, SumKabeKryoriX, SumKabeNejiriX, 2)
        KabeNejiriSantei(KabeSyuturyokuData2Y, KabeMaisuDataY(2), GosinXK(2), GosinX(2), SumKabeKryoriYK, SumKabeNejiriYK, SumKabeKryoriY, SumKabeNejiriY, 2)
        KabeNejiriSantei(KabeSyuturyokuData3X, KabeMaisuDataX(3), GosinYK(3), GosinY(3), SumKabeKryoriXK, SumKabeNejiriXK, SumKabeKryoriX, SumKabeNejiriX, 3)
        KabeNejiriSantei(KabeSyuturyokuData3Y, KabeMaisuDataY(3), GosinXK(3), GosinX(3), SumKabeKryoriYK, SumKabeNejiriYK, SumKabeKryoriY, SumKabeNejiriY, 3)

        ' When TaiShindan is 1 and TairyokuKeisan is neither 2 nor 3, neither routine runs here.
        If TaiShindan = 1 Then
            If TairyokuKeisan = 2 Then
                HensinrituSantei()
            ElseIf TairyokuKeisan = 3 Then
                JusokuRituSantei()
            End If
        Else
            SeimituHensinrituSantei()
        End If
        KabeRyoSanteiCHK = True
    End Sub

    ''' <summary>
    ''' 一つの階・方向の壁表について、列 0 の位置と剛心の差（m）を列 24（列 20 の耐力用）、27（列 21 用）に、
    ''' 耐力×距離² を列 25、28 に入れ、モーメント（列 23、26）とねじり剛性を合計する。
    ''' </summary>
    Private Sub KabeNejiriSantei(ByVal KData(,) As Object, ByVal Maisu As Object, ByVal GosinK As Object, ByVal Gosin As Object, _
                                 ByVal KryoriK() As Object, ByVal NejiriK() As Object, ByVal Kryori() As Object, ByVal Nejiri() As Object, ByVal Kai As Integer)
        Dim k As Integer
        ' Maisu is read with Val, so a zero count leaves the sums unchanged. Arrays passed ByVal
        ' still refer to the caller's arrays, so the writes reach the tables and sums.
        For k = 1 To Val(Maisu)
            ' Distance is truncated to whole mm before dividing by 1000. For example, position
            ' 5000 and centre 3200 give 1.8 m, and a strength of 2.5 in column 20 gives 2.5 × 3.24
            ' = 8.1 in column 25.
            KData(k, 24) = Fix(Math.Abs(KData(k, 0) - GosinK)) / 1000
            KData(k, 25) = Fix(Val(KData(k, 20)) * KData(k, 24) ^ 2 * 1000) / 1000
            KData(k, 27) = Fix(Math.Abs(KData(k, 0) - Gosin)) / 1000
            KData(k, 28) = Fix(Val(KData(k, 21)) * KData(k, 27) ^ 2 * 1000) / 1000
            ' Columns 23 and 26 are only summed here; their values are already in the table.
            KryoriK(Kai) = KryoriK(Kai) + Val(KData(k, 23))
            NejiriK(Kai) = NejiriK(Kai) + KData(k, 25)
            Kryori(Kai) = Kryori(Kai) + Val(KData(k, 26))
            Nejiri(Kai) = Nejiri(Kai) + KData(k, 28)
        Next k
    End Sub

    ''' <summary>
    ''' 補正壁一覧：開口の無い壁 i の、外・内面材高（列 35、36）が壁内法高（列 32、m）の 7 割を超え内法高未満の時の
    ''' 面材の低減（面材高／内法高×0.9 を乗じる：GaiyoSettei2 と同じ式で、CadData 列 14、15 には入っている）と、
    ''' 精密診断で内法高／壁長が 3.5 を超える時の筋かいの低減（3.5×壁長／内法高を乗じる）を求め、壁表の列
    ''' 9（筋かいの低減率）、31～43（内法高、外・内面材高、仕様番号、外面材の低減率と補正後の耐力・剛性、筋かい、
    ''' 内面材）に入る値を返す。列 2 は壁長（mm）、列 10、11 は筋かいの低減を加えた壁の基準耐力・剛性。
    ''' </summary>
    Private Function KabeHoseiSantei(ByVal i As Integer) As Object()
        ' All 44 slots start at 0, so an early return yields zero corrections while still carrying
        ' the base values and the length.
        Dim H(43) As Object, S, m, c As Integer, KT, KG As Double
        For S = 0 To 43
            H(S) = 0
        Next S
        H(10) = CadData(i, 14) : H(11) = CadData(i, 15)
        ' H(2) is the length in mm, found by the same three cases as in KabeRyoSantei but without
        ' the 3 m cap.
        If CadData(i, 1) = CadData(i, 3) Then
            H(2) = Math.Abs(Val(CadData(i, 4)) - Val(CadData(i, 2)))
        ElseIf CadData(i, 2) = CadData(i, 4) Then
            H(2) = Math.Abs(Val(CadData(i, 3)) - Val(CadData(i, 1)))
        Else
            H(2) = Fix(Math.Sqrt((Val(CadData(i, 3)) - Val(CadData(i, 1))) ^ 2 + (Val(CadData(i, 4)) - Val(CadData(i, 2))) ^ 2))
        End If
        ' The specification number in column 9 is 1-based. Only numbers 1 to 40, on walls with no
        ' opening width in column 20, get corrections.
        S = Val(CadData(i, 9)) - 1
        If S < 0 Or S > 39 Or Val(CadData(i, 20)) > 0 Then Return H

        ' H(36) and H(37) start at the outer-face strength and stiffness, and H(42) and H(43) at
        ' the inner face. KT and KG are the remainder of the totals after both faces, stored as
        ' the bracing values H(39) and H(40).
        H(31) = Val(CadData(i, 32)) : H(34) = S + 1
        H(36) = Val(KabeYoso(S, 3)) : H(37) = Val(KabeYoso(S, 8))
        KT = Val(KabeYoso(S, 6)) - Val(KabeYoso(S, 3)) - Val(KabeYoso(S, 5)) : H(39) = KT
        KG = Val(KabeYoso(S, 11)) - Val(KabeYoso(S, 8)) - Val(KabeYoso(S, 10)) : H(40) = KG
        H(42) = Val(KabeYoso(S, 5)) : H(43) = Val(KabeYoso(S, 10))
        '外面材（m = 0：高さ列 35→32、低減率 35、耐力 36、剛性 37）と内面材（m = 1：列 36→33、41、42、43）
        For m = 0 To 1
            c = 35 + 6 * m
            ' The inner height must be at least 1. The face height must be positive, below the
            ' inner height and over 70% of it; otherwise that face keeps its full value.
            If H(31) >= 1 AndAlso Val(CadData(i, 35 + m)) > 0 AndAlso Val(CadData(i, 35 + m)) < H(31) AndAlso Val(CadData(i, 35 + m)) / H(31) > 0.7 Then
                H(32 + m) = Val(CadData(i, 35 + m))
                ' For example, inner height 2.7 and face 2.4 give 2.4/2.7 × 0.9 = 0.8. A strength
                ' of 1.5 then loses Fix(30.01)/100 = 0.3, leaving 1.2. The added 0.01 lets a
                ' product such as 29.999… count as 30. The stiffness loss is truncated to a whole
                ' number.
                H(c) = Fix((H(32 + m) / H(31) * 0.9) * 1000) / 1000
                H(c + 1) = H(c + 1) - Fix(H(c + 1) * (1 - H(c)) * 100 + 0.01) / 100
                H(c + 2) = H(c + 2) - Fix(H(c + 2) * (1 - H(c)) + 0.01)
            End If
        Next m
        ' The ratio divides a height in mm by a length in mm. For example, 2.7 m over 700 mm is
        ' 3.86, above 3.5, so H(9) = Fix(3.5 × 700 / 2.7)/1000 = 0.907. KT = 2.0 then loses
        ' Fix(18.61)/100 = 0.18, leaving 1.82.
        If TaiShindan = 2 And Val(KabeYoso(S, 4)) > 0 And H(31) * 1000 / H(2) > 3.5 Then
            H(9) = Fix(3.5 * H(2) / H(31)) / 1000
            H(39) = KT - Fix(KT * (1 - H(9)) * 100 + 0.01) / 100
            H(40) = KG - Fix(KG * (1 - H(9)) + 0.01)
            ' Only the bracing loss is taken off H(10) and H(11). Face-height reductions change
            ' only columns 36, 37, 42 and 43.
            H(10) = Val(H(10)) - (KT - H(39))
            H(11) = Val(H(11)) - (KG - H(40))
        End If
        Return H
    End Function

    ''' <summary>
    ''' 壁表 KData の行 Gyo に KabeHoseiSantei の列 9 と 31～43 を入れる。
    ''' </summary>
    Private Sub KabeHoseiKakunou(ByVal KData(,) As Object, ByVal Gyo As Object, ByVal H() As Object)
        Dim c As Integer
        ' Only column 9 and columns 31 to 43 of row Gyo are overwritten.
        KData(Gyo, 9) = H(9)
        For c = 31 To 43
            KData(Gyo, c) = H(c)
        Next c
    End Sub

    ''' <summary>
    ''' 補正壁の検索：開口の無い壁で、内法高／壁長が 3.5 を超えるもの又は面材高の補正が有るもの（補正壁一覧に
    ''' 載る壁）が一つでも有れば KabeSujiHoseiChk を立て（補正壁一覧と印刷の補正壁リストが使う）、補正壁一覧の
    ''' メニューをそれに合わせて使えるようにする。
    ''' </summary>
    Private Sub 有開口壁筋かいChk()
        Dim i As Integer, H() As Object
        ' Walls with an opening, or with a specification out of range, return H(31) = 0 and zero
        ' face heights, so they never raise the flag. The ratio test here ignores the diagnosis
        ' mode and the bracing value, and stops at the first hit.
        KabeSujiHoseiChk = False
        For i = 1 To LineCount
            If CadData(i, 0) = 4 Then
                H = KabeHoseiSantei(i)
                If H(31) * 1000 / H(2) > 3.5 Or H(32) > 0 Or H(33) > 0 Then
                    KabeSujiHoseiChk = True
                    Exit For
                End If
            End If
        Next i
        補正壁一覧ToolStripMenuItem.Enabled = KabeSujiHoseiChk
    End Sub

    ''' <summary>
    ''' 回転した小屋床（種別 10、列 11 が 0 でないもの）の、各階の側端部分（床の両端から 1/4 の帯：列 0 = Ｘの小さい側、
    ''' 1 = 大きい側、2 = Ｙの小さい側、3 = 大きい側）に入る面積×（MaxKoyaTakasa／2.1）を JusikuKoyaMenseki に加える。
    ''' </summary>
    Private Sub JusokuKaitenKoyauraMenseki()
        Dim g, i As Integer
        Dim Px(), Py() As Double
        For g = 1 To 3
            ' Figure numbers are tried up to the larger of the two shape counts, and numbers with
            ' no matching edges are skipped. Results are added to whatever JusikuKoyaMenseki
            ' already holds, since it is not cleared here.
            For i = 1 To Math.Max(Kaku4Count, Kaku3Count)
                If JusokuZukei(10, g, i, True, Px, Py) Then
                    JusokuObiKasan(Px, Py, g, MaxKoyaTakasa(g) / 2.1, JusikuKoyaMenseki, g)
                End If
            Next i
        Next g
    End Sub

    ''' <summary>
    ''' 階別の面積：下の階の側端部分に入る上の階の床面積（㎡）。JusikuKaiMenseki1 の行 0 は１階の帯に入る２階、
    ''' 行 1 は１階の帯に入る３階、JusikuKaiMenseki2 の行 0 は２階の帯に入る３階の床。列は帯（0～3）。
    ''' あわせて各階の帯に入るその階の床（バルコニーと属性 2 を除く）を TakakuMenseki、JusokuTakakuMenseki に、
    ''' 小屋裏とバルコニーを加えた帯の床面積（直接入力の時は MaxKaberituMenseki）を MaxTakakuMenseki に出す。
    ''' </summary>
    Private Sub JusokuKAIBETUMenseki()
        Dim i, j, g, Syu As Integer
        Dim Px(), Py() As Double
        ' Both band tables and TakakuMenseki are cleared. Row 0 of TakakuMenseki is never filled
        ' below, because g runs from 1 to 3.
        For i = 0 To 1
            For j = 0 To 3
                JusikuKaiMenseki1(i, j) = 0
                JusikuKaiMenseki2(i, j) = 0
            Next j
        Next i
        For i = 0 To 3
            For j = 0 To 3
                TakakuMenseki(i, j) = 0
            Next j
        Next i
        ' Rectangles and triangles use the same range of figure numbers, tried up to the larger
        ' count.
        For Each Syu In New Integer() {2, 5}
            For i = 1 To Math.Max(Kaku4Count, Kaku3Count)
                For g = 1 To 3
                    If JusokuJiKaiYuka(Syu, g, i) AndAlso JusokuZukei(Syu, g, i, False, Px, Py) Then
                        JusokuObiKasan(Px, Py, g, 1, TakakuMenseki, g)
                    End If
                Next g
                ' Upper-floor shapes are cut against the lower floor's bands (Obi 1 or 2), not
                ' their own. A floor-3 shape therefore counts toward both floor 1 and floor 2.
                If JusokuZukei(Syu, 2, i, False, Px, Py) Then
                    JusokuObiKasan(Px, Py, 1, 1, JusikuKaiMenseki1, 0)
                End If
                If JusokuZukei(Syu, 3, i, False, Px, Py) Then
                    JusokuObiKasan(Px, Py, 1, 1, JusikuKaiMenseki1, 1)
                    JusokuObiKasan(Px, Py, 2, 1, JusikuKaiMenseki2, 0)
                End If
            Next i
        Next Syu
        For i = 0 To 1
            For j = 0 To 3
                ' Each band total is truncated to 0.01 ㎡.
                JusikuKaiMenseki1(i, j) = Fix(JusikuKaiMenseki1(i, j) * 100) / 100
                JusikuKaiMenseki2(i, j) = Fix(JusikuKaiMenseki2(i, j) * 100) / 100
            Next j
        Next i

        '帯の床面積：ＤＦ壁率比面積表示と同じく、１階は上の階の小屋裏（TA1）、２階は３階の小屋裏（TA2）も加える
        For i = 0 To 3
            For j = 0 To 3
                TakakuMenseki(i, j) = Fix(TakakuMenseki(i, j) * 100) / 100
                JusokuTakakuMenseki(i, j) = TakakuMenseki(i, j)
                ' Direct input replaces the computed value. Otherwise row 0 stays 0, and rows 1 to
                ' 3 add roof storage, balcony and, for floors 1 and 2, the upper floors' roof
                ' storage.
                If TyokuKaberituMensekiChk = True Then
                    MaxTakakuMenseki(i, j) = MaxKaberituMenseki(i, j)
                ElseIf i = 0 Then
                    MaxTakakuMenseki(i, j) = 0
                Else
                    If JusokuChk Then
                        MaxTakakuMenseki(i, j) = TakakuMenseki(i, j) + JusikuKoyaMenseki(i, j) + JusikuBalMenseki(i, j)
                    Else
                        MaxTakakuMenseki(i, j) = JusokuTakakuMenseki(i, j) + JusikuKoyaMenseki(i, j) + JusikuBalMenseki(i, j)
                    End If
                    If i = 1 Then
                        MaxTakakuMenseki(i, j) = MaxTakakuMenseki(i, j) + Fix(JusikuKoyaMensekiTA1(2, j) * 100) / 100 + Fix(JusikuKoyaMensekiTA1(3, j) * 100) / 100
                    ElseIf i = 2 Then
                        MaxTakakuMenseki(i, j) = MaxTakakuMenseki(i, j) + Fix(JusikuKoyaMensekiTA2(3, j) * 100) / 100
                    End If
                    ' The final band area is rounded to 0.01 ㎡.
                    MaxTakakuMenseki(i, j) = Fix(MaxTakakuMenseki(i, j) * 100 + 0.5) / 100
                End If
            Next j
        Next i
    End Sub

    ''' <summary>
    ''' 種別 Syu・階 Kai・図形番号 No の床が、その階の帯の床面積に入るか：バルコニー（"Bal"、JusikuBalMenseki が
    ''' 0.4 倍で数える）と属性 2（考慮しない床）は入らない。
    ''' </summary>
    Private Function JusokuJiKaiYuka(ByVal Syu As Integer, ByVal Kai As Integer, ByVal No As Integer) As Boolean
        Dim j As Integer
        ' Only the first matching edge's name and attribute are read. A shape with no edges
        ' returns False and is not added.
        For j = 1 To LineCount
            If CadData(j, 0) = Syu And CadData(j, 8) = Kai And CadData(j, 9) = No Then
                Return Trim(CStr(CadData(j, 5))) <> "Bal" And Val(CadData(j, 15)) <> 2
            End If
        Next j
        Return False
    End Function

    ''' <summary>
    ''' 種別 Syu・階 Kai・図形番号 No の辺をつないで頂点の順に並べる（四角形の辺は左右下上の順に入っていて
    ''' 向きも揃わないので、端点の一致でたどる）。Kaiten が True なら列 11 が 0 でない辺だけ。
    ''' </summary>
    Private Function JusokuZukei(ByVal Syu As Integer, ByVal Kai As Integer, ByVal No As Integer, ByVal Kaiten As Boolean, ByRef Px() As Double, ByRef Py() As Double) As Boolean
        Dim j, k, n As Integer
        Dim Hen As New List(Of Integer)
        Dim Tugi As Boolean
        For j = 1 To LineCount
            ' When Kaiten is True, edges with zero in column 11 are left out, so a shape can fall
            ' below three edges and fail.
            If CadData(j, 0) = Syu And CadData(j, 8) = Kai And CadData(j, 9) = No And (Not Kaiten Or Val(CadData(j, 11)) <> 0) Then
                Hen.Add(j)
            End If
        Next j
        If Hen.Count < 3 Then Return False
        ReDim Px(Hen.Count - 1), Py(Hen.Count - 1)
        ' The first edge supplies two vertices. Each later match appends the far end of the next
        ' edge, which may be stored in either direction.
        Px(0) = CadData(Hen(0), 1) : Py(0) = CadData(Hen(0), 2)
        Px(1) = CadData(Hen(0), 3) : Py(1) = CadData(Hen(0), 4)
        Hen.RemoveAt(0)
        n = 1
        ' The loop stops with one edge left. That closing edge runs back to Px(0) and adds no
        ' vertex; for example, four edges give four vertices.
        Do While Hen.Count > 1
            Tugi = False
            For k = 0 To Hen.Count - 1
                j = Hen(k)
                ' Endpoints within less than 1 unit on both axes count as joined.
                If Math.Abs(CadData(j, 1) - Px(n)) < 1 And Math.Abs(CadData(j, 2) - Py(n)) < 1 Then
                    Px(n + 1) = CadData(j, 3) : Py(n + 1) = CadData(j, 4) : Tugi = True
                ElseIf Math.Abs(CadData(j, 3) - Px(n)) < 1 And Math.Abs(CadData(j, 4) - Py(n)) < 1 Then
                    Px(n + 1) = CadData(j, 1) : Py(n + 1) = CadData(j, 2) : Tugi = True
                End If
                If Tugi Then
                    Hen.RemoveAt(k)
                    n = n + 1
                    Exit For
                End If
            Next k
            ' If no remaining edge continues the chain, the shape is rejected.
            If Not Tugi Then Return False
        Loop
        Return True
    End Function

    ''' <summary>
    ''' 階 Obi の床の両端から 1/4 の線で多角形を切り、帯ごとの面積（㎡）×Omomi を Men(Gyo, 帯) に加える。
    ''' </summary>
    Private Sub JusokuObiKasan(ByVal Px() As Double, ByVal Py() As Double, ByVal Obi As Integer, ByVal Omomi As Double, ByVal Men(,) As Object, ByVal Gyo As Integer)
        Dim Sen1, Sen2 As Double
        ' For example, a floor spanning X 0 to 8000 gives cut lines at 2000 and 6000. A zero-width
        ' floor, such as one with no floor shapes, gets no band.
        If MaxWidthX1(Obi) <> MaxWidthX2(Obi) Then
            Sen1 = Math.Min(MaxWidthX1(Obi), MaxWidthX2(Obi)) + Math.Abs(MaxWidthX2(Obi) - MaxWidthX1(Obi)) / 4
            Sen2 = Math.Max(MaxWidthX1(Obi), MaxWidthX2(Obi)) - Math.Abs(MaxWidthX2(Obi) - MaxWidthX1(Obi)) / 4
            ' mm² × Omomi / 100, truncated, then divided by 10000 gives ㎡ truncated to 0.0001; for
            ' example, 6,000,000 mm² gives 6 ㎡.
            Men(Gyo, 0) = Men(Gyo, 0) + Fix(JusokuKiriMenseki(Px, Py, True, Sen1, False) * Omomi / 100) / 10000
            Men(Gyo, 1) = Men(Gyo, 1) + Fix(JusokuKiriMenseki(Px, Py, True, Sen2, True) * Omomi / 100) / 10000
        End If
        If MaxWidthY1(Obi) <> MaxWidthY2(Obi) Then
            Sen1 = Math.Min(MaxWidthY1(Obi), MaxWidthY2(Obi)) + Math.Abs(MaxWidthY2(Obi) - MaxWidthY1(Obi)) / 4
            Sen2 = Math.Max(MaxWidthY1(Obi), MaxWidthY2(Obi)) - Math.Abs(MaxWidthY2(Obi) - MaxWidthY1(Obi)) / 4
            Men(Gyo, 2) = Men(Gyo, 2) + Fix(JusokuKiriMenseki(Px, Py, False, Sen1, False) * Omomi / 100) / 10000
            Men(Gyo, 3) = Men(Gyo, 3) + Fix(JusokuKiriMenseki(Px, Py, False, Sen2, True) * Omomi / 100) / 10000
        End If
    End Sub

    ''' <summary>
    ''' 多角形のうち、Ｘ（XJiku が False ならＹ）が Sen 以下（Ue が True なら以上）の部分の面積（mm²）。
    ''' </summary>
    Private Function JusokuKiriMenseki(ByVal Px() As Double, ByVal Py() As Double, ByVal XJiku As Boolean, ByVal Sen As Double, ByVal Ue As Boolean) As Double
        Dim Qx As New List(Of Double)
        Dim Qy As New List(Of Double)
        Dim i, j As Integer
        Dim a, b, t, Men As Double
        ' The polygon is clipped against one half-plane. Kept vertices are those on the wanted
        ' side, and a crossing point is added for each edge that changes side.
        For i = 0 To Px.Length - 1
            j = (i + 1) Mod Px.Length
            If XJiku Then a = Px(i) - Sen : b = Px(j) - Sen Else a = Py(i) - Sen : b = Py(j) - Sen
            ' Negating both distances lets the same "≤ 0 is kept" test keep the upper side.
            If Ue Then a = -a : b = -b
            If a <= 0 Then Qx.Add(Px(i)) : Qy.Add(Py(i))
            ' A crossing point is added only when the ends are strictly on opposite sides. A
            ' vertex lying on the line is already kept by the test above.
            If (a < 0 And b > 0) Or (a > 0 And b < 0) Then
                ' t is the fraction along the edge where the distance reaches zero. For example, a
                ' = -1000 and b = 3000 give t = 0.25.
                t = a / (a - b)
                Qx.Add(Px(i) + (Px(j) - Px(i)) * t)
                Qy.Add(Py(i) + (Py(j) - Py(i)) * t)
            End If
        Next i
        Men = 0
        ' The shoelace sum of the clipped polygon gives the area. For example, the 4000 × 3000
        ' rectangle cut at X = 1000 keeps 3,000,000 mm².
        For i = 0 To Qx.Count - 1
            j = (i + 1) Mod Qx.Count
            Men = Men + Qx(i) * Qy(j) - Qx(j) * Qy(i)
        Next i
        Return Math.Abs(Men) / 2
    End Function

End Class
