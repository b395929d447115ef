Option Strict Off
Option Explicit On

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 四分割法の壁量充足率：各階の側端部分（床の両端から 1/4 の帯）について、帯に入る壁の一覧（KabeJusokuData、
    ''' 列 0 = 位置、1 = 仕様、2 = 壁長、3 = 耐力）、存在耐力 SumKabe1P4X/Y、必要耐力 HituyoKabe1P4X/Y と
    ''' 壁量充足率 JusokuRituX/Y を求める。Ｘ方向の添字 0 は下（帯の列 2）、1 は上（列 3）、Ｙ方向の 0 は左（列 0）、
    ''' 1 は右（列 1）。壁は KabeRyoXK、KabeRyoYK に入るものを数える。必要耐力は MaxTakakuMenseki（小屋裏を含む）に、
    ''' 帯の上に載る階数の必要耐力係数（HoseiSonotaJisinRyoku、表 3.1 を採る時は HoseiSonotaJisinRyoku31）を掛ける。
    ''' </summary>
    Private Sub JusokuKabeRyoSantei()
        Dim Kai, s As Integer
        ' These hold references to the per-floor arrays, not copies, so the rows JusokuObiKabe
        ' writes through DX, UX, LY and RY land in the matching KabeJusokuData arrays.
        Dim KX(,), KY(,), UX(,), DX(,), LY(,), RY(,) As Object

        ' This must run first, because JusokuObiHituyo reads HoseiSonotaJisinRyoku or
        ' HoseiSonotaJisinRyoku31, which this call fills.
        JusokuKeisuSantei()

        For Each t As Array In New Array() {KabeJusokuData1UX, KabeJusokuData1DX, KabeJusokuData1LY, KabeJusokuData1RY,
                                                     KabeJusokuData2UX, KabeJusokuData2DX, KabeJusokuData2LY, KabeJusokuData2RY,
                                                     KabeJusokuData3UX, KabeJusokuData3DX, KabeJusokuData3LY, KabeJusokuData3RY}
            ' JusokuObiKabe writes only the rows it finds, so without this clearing, rows from an
            ' earlier run would remain after the last new wall.
            Array.Clear(t, 0, t.Length)
        Next
        For Kai = 0 To 3
            For s = 0 To 1
                ' The sums are cleared because JusokuObiKabe adds to them instead of assigning
                ' them, and floors the loop below never reaches stay at zero.
                SumKabe1P4X(Kai, s) = 0 : SumKabe1P4Y(Kai, s) = 0
                HituyoKabe1P4X(Kai, s) = 0 : HituyoKabe1P4Y(Kai, s) = 0
                JusokuRituX(Kai, s) = 0 : JusokuRituY(Kai, s) = 0
            Next s
        Next Kai

        For Kai = 1 To Kaidate + 1
            Select Case Kai
                Case 1
                    KX = KabeSyuturyokuData1X : KY = KabeSyuturyokuData1Y
                    UX = KabeJusokuData1UX : DX = KabeJusokuData1DX : LY = KabeJusokuData1LY : RY = KabeJusokuData1RY
                Case 2
                    KX = KabeSyuturyokuData2X : KY = KabeSyuturyokuData2Y
                    UX = KabeJusokuData2UX : DX = KabeJusokuData2DX : LY = KabeJusokuData2LY : RY = KabeJusokuData2RY
                Case Else
                    KX = KabeSyuturyokuData3X : KY = KabeSyuturyokuData3Y
                    UX = KabeJusokuData3UX : DX = KabeJusokuData3DX : LY = KabeJusokuData3LY : RY = KabeJusokuData3RY
            End Select
            'Ｘ方向の壁（位置はＹ）はＹの帯、Ｙ方向の壁（位置はＸ）はＸの帯
            JusokuObiKabe(KX, KabeMaisuDataX(Kai), MaxWidthY1(Kai), MaxWidthY2(Kai), DX, UX, SumKabe1P4X, Kai)
            ' An array passed ByVal is still the caller's array, so both calls add straight into
            ' SumKabe1P4X or SumKabe1P4Y at row Kai.
            JusokuObiKabe(KY, KabeMaisuDataY(Kai), MaxWidthX1(Kai), MaxWidthX2(Kai), LY, RY, SumKabe1P4Y, Kai)
            For s = 0 To 1
                HituyoKabe1P4X(Kai, s) = JusokuObiHituyo(Kai, 2 + s)
                HituyoKabe1P4Y(Kai, s) = JusokuObiHituyo(Kai, s)
                ' A requirement of zero leaves the ratio at 0 instead of dividing. Otherwise the
                ' percentage gets 0.01 added and is cut to a whole percent: a sum of 5 over a
                ' requirement of 4 gives 125.01, so 1.25, and a sum of 1 over 3 gives 33.343, so
                ' 0.33.
                If HituyoKabe1P4X(Kai, s) > 0 Then JusokuRituX(Kai, s) = Fix(SumKabe1P4X(Kai, s) * 100 / HituyoKabe1P4X(Kai, s) + 0.01) / 100
                If HituyoKabe1P4Y(Kai, s) > 0 Then JusokuRituY(Kai, s) = Fix(SumKabe1P4Y(Kai, s) * 100 / HituyoKabe1P4Y(Kai, s) + 0.01) / 100
            Next s
        Next Kai
    End Sub

    ''' <summary>
    ''' 壁表 KData の行 1～Maisu のうち、位置（列 0）が床の両端 W1・W2 から 1/4 の線の外（線上を含む）にあるものを、
    ''' 小さい側は Sita、大きい側は Ue の一覧に入れ、耐力（列 20）を Sum(Kai, 0)、Sum(Kai, 1) に合計する。
    ''' 開口の有る壁（列 12）は、偏心・充足率の計算に含める指定（SonotaTrykChk と Check偏心充足計算）の時だけ数える。
    ''' </summary>
    Private Sub JusokuObiKabe(ByVal KData(,) As Object, ByVal Maisu As Object, ByVal W1 As Object, ByVal W2 As Object,
                              ByVal Sita(,) As Object, ByVal Ue(,) As Object, ByVal Sum(,) As Object, ByVal Kai As Integer)
        Dim k, n0, n1 As Integer
        Dim Sen1, Sen2 As Double
        Dim Ichiran(,) As Object
        Dim n As Integer
        ' Equal ends leave no span, so the lists and sums stay as the caller cleared them.
        If W1 = W2 Then Exit Sub
        ' The order of W1 and W2 does not matter: W1 = 8000 and W2 = 0 give Sen1 = 2000 and Sen2 =
        ' 6000, and walls strictly between them are skipped.
        Sen1 = Math.Min(W1, W2) + Math.Abs(W2 - W1) / 4
        Sen2 = Math.Max(W1, W2) - Math.Abs(W2 - W1) / 4
        For k = 1 To Val(Maisu)
            If Not (KData(k, 12) > 0) Or (SonotaTrykChk And Check偏心充足計算.Checked) Then
                If KData(k, 0) <= Sen1 Then
                    n0 = n0 + 1 : n = n0 : Ichiran = Sita
                    ' Every matching wall is summed, although the list below keeps at most 100
                    ' rows per band.
                    Sum(Kai, 0) = Sum(Kai, 0) + Val(KData(k, 20))
                ElseIf KData(k, 0) >= Sen2 Then
                    n1 = n1 + 1 : n = n1 : Ichiran = Ue
                    Sum(Kai, 1) = Sum(Kai, 1) + Val(KData(k, 20))
                Else
                    ' Without this skip, n and Ichiran would still point at the previous wall's
                    ' row, and the lines below would overwrite it.
                    Continue For
                End If
                If n <= 100 Then
                    Ichiran(n, 0) = KData(k, 0)
                    Ichiran(n, 1) = KData(k, 1)
                    Ichiran(n, 2) = KData(k, 2)
                    Ichiran(n, 3) = KData(k, 20)
                End If
            End If
        Next k
        ' Positive totals round half up to two decimals, so 3.456 gives Fix(346.1) / 100 = 3.46.
        Sum(Kai, 0) = Fix(Sum(Kai, 0) * 100 + 0.5) / 100
        Sum(Kai, 1) = Fix(Sum(Kai, 1) * 100 + 0.5) / 100
    End Sub

    ''' <summary>
    ''' 階 Kai の帯 Retu（0 = 左、1 = 右、2 = 下、3 = 上）の必要耐力：充足率の印刷（充足率Ｘ方向出力）と同じく、
    ''' 帯の床面積から小屋裏を除いた面積と小屋裏の面積に、帯の上に載る階（JusikuKaiMenseki1、2）で決まる係数を掛ける。
    ''' </summary>
    Private Function JusokuObiHituyo(ByVal Kai As Integer, ByVal Retu As Integer) As Object
        Dim Koya, Men, Keisu As Object
        Dim Ue As Integer
        If Kai = 1 Then
            Koya = JusikuKoyaMenseki(1, Retu) + JusikuKoyaMensekiTA1(2, Retu) + JusikuKoyaMensekiTA1(3, Retu)
            ' Ue is 0 when both entries are zero, 1 when only the second is zero, and 2 whenever
            ' the second is nonzero.
            If JusikuKaiMenseki1(0, Retu) = 0 And JusikuKaiMenseki1(1, Retu) = 0 Then
                Ue = 0
            ElseIf JusikuKaiMenseki1(1, Retu) = 0 Then
                Ue = 1
            Else
                Ue = 2
            End If
        ElseIf Kai = 2 Then
            Koya = JusikuKoyaMenseki(2, Retu) + JusikuKoyaMensekiTA2(3, Retu)
            If JusikuKaiMenseki2(0, Retu) = 0 Then Ue = 0 Else Ue = 1
        Else
            Koya = JusikuKoyaMenseki(3, Retu)
            Ue = 0
        End If
        ' And binds tighter than Or, so this is true unless Jusoku31Chk is set and
        ' RyakuHituyoTairyoku is not, and only that case takes the table 3.1 factors.
        If Jusoku31Chk = False And RyakuHituyoTairyoku = False Or RyakuHituyoTairyoku Then
            Keisu = HoseiSonotaJisinRyoku(Kai, Ue)
        Else
            Keisu = HoseiSonotaJisinRyoku31(Kai, Ue)
        End If
        Men = Fix((MaxTakakuMenseki(Kai, Retu) - Koya) * 100 + 0.5) / 100
        ' Each product is cut to three decimals before adding, so a factor of 0.333 with Men 10
        ' and Koya 1.1 gives 3.33 + 0.366 = 3.696.
        Return Fix(Keisu * Men * 1000) / 1000 + Fix(Keisu * Koya * 1000) / 1000
    End Function

    ''' <summary>
    ''' 帯の必要耐力係数（kN/㎡）：SonotaJisinRyoku31(階, 上に載る階数) は表 3.1（HituyoTairyokuCheck3 の係数）、
    ''' SonotaJisinRyoku は建物と同じ階数の欄だけ算定した HituyoTAK に置き換えたもの。Hosei の付く方は、積雪を加えて
    ''' 必要耐力と同じ割増（混構造・地域・構造体・地盤・形状）を掛け、小数 3 桁に丸める。
    ''' </summary>
    Private Sub JusokuKeisuSantei()
        Dim Kai, Ue As Integer
        Dim Warimasi As Object
        Dim Hyo(,) As Double
        ' The row index is the floor and the column is the number of floors above. Row 0, and
        ' entries where the two add to more than 3, are zero. Any YaneSyurui other than 1 or 2
        ' takes the last table.
        If YaneSyurui = 2 Then
            Hyo = {{0, 0, 0}, {0.64, 1.41, 2.07}, {0.78, 1.59, 0}, {0.91, 0, 0}}
        ElseIf YaneSyurui = 1 Then
            Hyo = {{0, 0, 0}, {0.4, 1.06, 1.66}, {0.53, 1.25, 0}, {0.62, 0, 0}}
        Else
            Hyo = {{0, 0, 0}, {0.28, 0.83, 1.34}, {0.37, 0.98, 0}, {0.43, 0, 0}}
        End If
        For Kai = 1 To 3
            If Check形状割増.Checked = False And TanpenWarimasi(Kai) > DfTanpenWarimasi(Kai) Then
                Warimasi = TanpenWarimasi(Kai)
            Else
                Warimasi = DfTanpenWarimasi(Kai)
            End If
            For Ue = 0 To 2
                SonotaJisinRyoku31(Kai, Ue) = Hyo(Kai, Ue)
                ' The entry whose floors reach the top takes HituyoTAK. With Kaidate = 1, floor 1
                ' with one floor above and floor 2 with none use HituyoTAK(1) and HituyoTAK(2).
                If Kai + Ue = Kaidate + 1 Then
                    SonotaJisinRyoku(Kai, Ue) = HituyoTAK(Kai)
                Else
                    SonotaJisinRyoku(Kai, Ue) = Hyo(Kai, Ue)
                End If
                ' Both factors get the same snow term and multipliers and round half up to three
                ' decimals, so a product of 0.12345 gives Fix(123.95) / 1000 = 0.123.
                HoseiSonotaJisinRyoku(Kai, Ue) = Fix((SonotaJisinRyoku(Kai, Ue) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * JibanBairitu * Warimasi * 1000 + 0.5) / 1000
                HoseiSonotaJisinRyoku31(Kai, Ue) = Fix((SonotaJisinRyoku31(Kai, Ue) + SekisetuTairyoku) * KonKozoWarimasi * JisinTiikiKeisu * Kouzoutai * JibanBairitu * Warimasi * 1000 + 0.5) / 1000
            Next Ue
        Next Kai
    End Sub

End Class
