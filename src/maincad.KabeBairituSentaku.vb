' Draws the text label of one wall, the row KabeNumber of the shared table ItijiData, onto the
' shared Graphics object gM in magenta, with the font sized to the current scaleFactor. Before any
' text is chosen it may mark the wall's endpoints, then runs RenkabeChk and KaikokabeTairyokuChk
' and leaves without drawing when their result flags Renkabe and KaikokabeKeisanChk are False. The
' label text depends on which wall-display menu item is checked and on fields such as TaiShindan
' and KabeSiyoHyoji. In the calculation mode the text is a value computed from the factors read
' right after KabeTairyokuTeigen is called. The text is placed above, beside or along the wall
' according to column 12 of the row, with gM's y axis flipped while it draws.
Imports System.ComponentModel            ' BackgroundWorker を使う際に必要
Imports System.Runtime.InteropServices   'API定義に必要
Imports System.Drawing.Drawing2D

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '壁倍率
    Private Sub KabeBairituSentaku()

        Dim i As Integer = 0
        ' Holds the wall's endpoints as integers, indexes 1 to 4 being x1, y1, x2, y2, the same
        ' columns the length calculations below use; index 0 is not used.
        Dim ax(4) As Integer
        Dim f As Font
        Dim num As Integer = 220

        ' Above a scaleFactor of 0.04 the font shrinks in proportion, so 0.08 gives Fix(220 * 0.04
        ' / 0.08) = 110, while 0.04 or below keeps 220.
        If scaleFactor > 0.04 Then
            num = Fix(num * 0.04 / scaleFactor)
        End If

        f = New Font("ＭＳ Ｐゴシック", num, FontStyle.Regular)
        Dim sf As New StringFormat

        Dim Pen1 As Pen
        Dim sb As SolidBrush
        Dim x As Single
        Dim y As Single
        Dim WKabeTako As Single
        Dim KabeMoji As String = ""

        ' Pen and brush get the same magenta colour; RGB builds an OLE colour value that FromOle
        ' turns into a Color.
        Pen1 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))
        sb = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))
        ' Everything after this, each early Exit Sub included, passes through the Finally block,
        ' which disposes the format, brush, pen and font created above.
        Try


        '窓開口の場合中央赤
        If TaiShindanKOHO < 3 Then
            ' Copies columns 1 to 4 of the row, parsed by Val and rounded down by Int.
            For i = 1 To 4
                ax(i) = Int(Val(ItijiData(KabeNumber, i)))
            Next
            ' Fills a 160 by 160 square centred on each endpoint (offset 80 each way) whenever
            ' TaiShindanKOHO is below 3; the squares are drawn even if the routine later exits
            ' without a label.
            gM.FillRectangle(sb, ax(1) - 80, ax(2) - 80, 160, 160)
            gM.FillRectangle(sb, ax(3) - 80, ax(4) - 80, 160, 160)
        End If

        ' When column 14 parses to zero, nothing past the endpoint squares is drawn and the y flip
        ' below never happens.
        If Not (Val(ItijiData(KabeNumber, 14)) = 0) Then

            ' Truncated straight-line length between the two endpoints, in the coordinate unit;
            ' e.g. (0,0) to (600,800) gives 1000.
            SumSyahen = Fix(Math.Sqrt((ItijiData(KabeNumber, 3) - ItijiData(KabeNumber, 1)) ^ 2 + (ItijiData(KabeNumber, 4) - ItijiData(KabeNumber, 2)) ^ 2))
            ' When Miman900Chk is True the length test is skipped; otherwise a wall shorter than
            ' 899 gets a label only if DFRenkabe is set and RenkabeChk then leaves Renkabe True.
            If Not Miman900Chk Then  '取り合いに注意表示抑止
                If SumSyahen < 899 Then
                    If DFRenkabe Then   '900m未満の長さで連壁計画作成
                        ' Columns 0 to 4, 8 and 12 reach RenkabeChk through the shared array
                        ' RenkabeDATAChk, so they have to be written before the call; the verdict
                        ' comes back in Renkabe.
                        RenkabeDATAChk(0) = ItijiData(KabeNumber, 0)
                        RenkabeDATAChk(1) = ItijiData(KabeNumber, 1)
                        RenkabeDATAChk(2) = ItijiData(KabeNumber, 2)
                        RenkabeDATAChk(3) = ItijiData(KabeNumber, 3)
                        RenkabeDATAChk(4) = ItijiData(KabeNumber, 4)
                        RenkabeDATAChk(5) = ItijiData(KabeNumber, 8)    '倍率区別番号
                        RenkabeDATAChk(6) = ItijiData(KabeNumber, 12)
                        Call RenkabeChk()
                        If Not Renkabe Then
                            Exit Sub
                        End If
                    Else
                        Exit Sub
                    End If
                ElseIf SumSyahen < 599 Then '特殊な帳壁規制
                    If DFRenkabe Then   '600m未満の長さで連壁計画作成
                        RenkabeDATAChk(0) = ItijiData(KabeNumber, 0)
                        RenkabeDATAChk(1) = ItijiData(KabeNumber, 1)
                        RenkabeDATAChk(2) = ItijiData(KabeNumber, 2)
                        RenkabeDATAChk(3) = ItijiData(KabeNumber, 3)
                        RenkabeDATAChk(4) = ItijiData(KabeNumber, 4)
                        RenkabeDATAChk(5) = ItijiData(KabeNumber, 8)    '倍率区別番号
                        RenkabeDATAChk(6) = ItijiData(KabeNumber, 12)
                        Call RenkabeChk()
                        If Not Renkabe Then
                            Exit Sub
                        End If
                    Else
                        Exit Sub
                    End If
                End If  '長さ制限終わり
            End If  '取り合いに注意抑止
            '開口がある場合の開口控除判定

            If Val(ItijiData(KabeNumber, 20)) > 0 Then
                ' The opening check gets the same seven fields as RenkabeChk, each parsed with Val
                ' here, plus the opening length from column 20 in slot 7; it runs only when that
                ' length is positive, and its verdict is read from KaikokabeKeisanChk.
                RenkabeDATAChk(0) = Val(ItijiData(KabeNumber, 0))
                RenkabeDATAChk(1) = Val(ItijiData(KabeNumber, 1))
                RenkabeDATAChk(2) = Val(ItijiData(KabeNumber, 2))
                RenkabeDATAChk(3) = Val(ItijiData(KabeNumber, 3))
                RenkabeDATAChk(4) = Val(ItijiData(KabeNumber, 4))
                RenkabeDATAChk(5) = Val(ItijiData(KabeNumber, 8))    '倍率区別番号
                RenkabeDATAChk(6) = Val(ItijiData(KabeNumber, 12))
                RenkabeDATAChk(7) = Val(ItijiData(KabeNumber, 20))  '開口の長さ
                Call KaikokabeTairyokuChk()
                If Not KaikokabeKeisanChk Then
                    Exit Sub
                End If
            End If

            '壁耐力判定　

            If 壁仕様接合ToolStripMenuItem.Checked Or 壁仕様ToolStripMenuItem.Checked Or 壁仕様精密窓掃出ToolStripMenuItem.Checked Then
                ' With one of the three wall-spec items checked, a row with an opening (column 20
                ' at least 1) starts with the word 窓 or 掃出 chosen by column 21: under TaiShindan 1
                ' in every case, under TaiShindan 2 only with 壁仕様精密窓掃出ToolStripMenuItem checked. A
                ' column 21 other than 1 or 2 leaves the label empty.
                If (TaiShindan = 1) And ItijiData(KabeNumber, 20) >= 1 Then
                    If Val(ItijiData(KabeNumber, 21)) = 1 Then
                        KabeMoji = "窓"
                    End If
                    If Val(ItijiData(KabeNumber, 21)) = 2 Then
                        KabeMoji = "掃出"
                    End If
                ElseIf (TaiShindan = 2) And (Val(ItijiData(KabeNumber, 20)) >= 1) And 壁仕様精密窓掃出ToolStripMenuItem.Checked Then
                    If Val(ItijiData(KabeNumber, 21)) = 1 Then
                        KabeMoji = "窓"
                    End If
                    If Val(ItijiData(KabeNumber, 21)) = 2 Then
                        KabeMoji = "掃出"
                    End If
                Else    '６号窓の表示
                    ' Otherwise column 9 picks the mark: 1 to 20 give circled numbers, 21 to 40
                    ' full-width letters Ａ to Ｔ (e.g. 23 gives Ｃ), and any other value leaves the
                    ' label empty.
                    If ItijiData(KabeNumber, 9) = 1 Then KabeMoji = "①"
                    If ItijiData(KabeNumber, 9) = 2 Then KabeMoji = "②"
                    If ItijiData(KabeNumber, 9) = 3 Then KabeMoji = "③"
                    If ItijiData(KabeNumber, 9) = 4 Then KabeMoji = "④"
                    If ItijiData(KabeNumber, 9) = 5 Then KabeMoji = "⑤"
                    If ItijiData(KabeNumber, 9) = 6 Then KabeMoji = "⑥"
                    If ItijiData(KabeNumber, 9) = 7 Then KabeMoji = "⑦"
                    If ItijiData(KabeNumber, 9) = 8 Then KabeMoji = "⑧"
                    If ItijiData(KabeNumber, 9) = 9 Then KabeMoji = "⑨"
                    If ItijiData(KabeNumber, 9) = 10 Then KabeMoji = "⑩"
                    If ItijiData(KabeNumber, 9) = 11 Then KabeMoji = "⑪"
                    If ItijiData(KabeNumber, 9) = 12 Then KabeMoji = "⑫"
                    If ItijiData(KabeNumber, 9) = 13 Then KabeMoji = "⑬"
                    If ItijiData(KabeNumber, 9) = 14 Then KabeMoji = "⑭"
                    If ItijiData(KabeNumber, 9) = 15 Then KabeMoji = "⑮"
                    If ItijiData(KabeNumber, 9) = 16 Then KabeMoji = "⑯"
                    If ItijiData(KabeNumber, 9) = 17 Then KabeMoji = "⑰"
                    If ItijiData(KabeNumber, 9) = 18 Then KabeMoji = "⑱"
                    If ItijiData(KabeNumber, 9) = 19 Then KabeMoji = "⑲"
                    If ItijiData(KabeNumber, 9) = 20 Then KabeMoji = "⑳"
                    If ItijiData(KabeNumber, 9) = 21 Then KabeMoji = "Ａ"
                    If ItijiData(KabeNumber, 9) = 22 Then KabeMoji = "Ｂ"
                    If ItijiData(KabeNumber, 9) = 23 Then KabeMoji = "Ｃ"
                    If ItijiData(KabeNumber, 9) = 24 Then KabeMoji = "Ｄ"
                    If ItijiData(KabeNumber, 9) = 25 Then KabeMoji = "Ｅ"
                    If ItijiData(KabeNumber, 9) = 26 Then KabeMoji = "Ｆ"
                    If ItijiData(KabeNumber, 9) = 27 Then KabeMoji = "Ｇ"
                    If ItijiData(KabeNumber, 9) = 28 Then KabeMoji = "Ｈ"
                    If ItijiData(KabeNumber, 9) = 29 Then KabeMoji = "Ｉ"
                    If ItijiData(KabeNumber, 9) = 30 Then KabeMoji = "Ｊ"
                    If ItijiData(KabeNumber, 9) = 31 Then KabeMoji = "Ｋ"
                    If ItijiData(KabeNumber, 9) = 32 Then KabeMoji = "Ｌ"
                    If ItijiData(KabeNumber, 9) = 33 Then KabeMoji = "Ｍ"
                    If ItijiData(KabeNumber, 9) = 34 Then KabeMoji = "Ｎ"
                    If ItijiData(KabeNumber, 9) = 35 Then KabeMoji = "Ｏ"
                    If ItijiData(KabeNumber, 9) = 36 Then KabeMoji = "Ｐ"
                    If ItijiData(KabeNumber, 9) = 37 Then KabeMoji = "Ｑ"
                    If ItijiData(KabeNumber, 9) = 38 Then KabeMoji = "Ｒ"
                    If ItijiData(KabeNumber, 9) = 39 Then KabeMoji = "Ｓ"
                    If ItijiData(KabeNumber, 9) = 40 Then KabeMoji = "Ｔ"
                End If

                '*****壁番号ｏｒレベル接合表示の際の見直し*******
                If (TaiShindan = 2) And Val(ItijiData(KabeNumber, 20)) >= 1 And 壁仕様精密窓掃出ToolStripMenuItem.Checked Then

                ElseIf KabeSiyoHyoji = 1 Then
                    ' KabeSiyoHyoji 1 replaces the mark with a Roman numeral from column 16 and
                    ' appends 改 when column 25 is 1. A column 16 outside 1 to 4 keeps the earlier
                    ' mark, so 改 may end up appended to it. The empty branch just above keeps the
                    ' opening word for TaiShindan 2 precise-window rows whatever KabeSiyoHyoji is.
                    If ItijiData(KabeNumber, 16) = 1 Then KabeMoji = "Ⅰ"
                    If ItijiData(KabeNumber, 16) = 2 Then KabeMoji = "Ⅱ"
                    If ItijiData(KabeNumber, 16) = 3 Then KabeMoji = "Ⅲ"
                    If ItijiData(KabeNumber, 16) = 4 Then KabeMoji = "Ⅳ"
                    If ItijiData(KabeNumber, 25) = 1 Then KabeMoji = KabeMoji & "改"
                ElseIf KabeSiyoHyoji = 2 Then
                    ' Mode 2 works the same way with column 23 (values 1 to 3) and column 26.
                    If ItijiData(KabeNumber, 23) = 1 Then KabeMoji = "Ⅰ"
                    If ItijiData(KabeNumber, 23) = 2 Then KabeMoji = "Ⅱ"
                    If ItijiData(KabeNumber, 23) = 3 Then KabeMoji = "Ⅲ"
                    If ItijiData(KabeNumber, 26) = 1 Then KabeMoji = KabeMoji & "改"
                ElseIf KabeSiyoHyoji = 3 Then
                    ' Mode 3 keeps the mark and adds a suffix: 壁接 when column 9 exceeds
                    ' KaisyuHyojiNO + 20 and column 25 is 1, 壁 for the first condition alone, 接
                    ' for the second alone. For example, with KaisyuHyojiNO 5, column 9 at 26 and
                    ' column 25 at 0, the suffix is 壁.
                    If ItijiData(KabeNumber, 9) > (KaisyuHyojiNO + 20) And ItijiData(KabeNumber, 25) = 1 Then

                        KabeMoji = KabeMoji & "壁接"    '壁規制と接着同時に規制された場合20120122
                    ElseIf ItijiData(KabeNumber, 9) > (KaisyuHyojiNO + 20) Then
                        KabeMoji = KabeMoji & "壁"  '20111208 ５号特殊の場合に壁を付加
                    ElseIf ItijiData(KabeNumber, 25) = 1 Then
                        KabeMoji = KabeMoji & "接"
                    End If
                ElseIf KabeSiyoHyoji = 4 Then
                    ' Mode 4 uses column 18 (1 to 3) and column 24 for 改; mode 6 leaves the mark
                    ' unchanged.
                    If ItijiData(KabeNumber, 18) = 1 Then KabeMoji = "Ⅰ"
                    If ItijiData(KabeNumber, 18) = 2 Then KabeMoji = "Ⅱ"
                    If ItijiData(KabeNumber, 18) = 3 Then KabeMoji = "Ⅲ"
                    If ItijiData(KabeNumber, 24) = 1 Then KabeMoji = KabeMoji & "改"
                    '仕様表示のなし
                ElseIf KabeSiyoHyoji = 6 Then
                    '仕様表示のなし　
                Else
                    '壁精密窓開口判定
                    If TaiShindan = 2 And 壁仕様ToolStripMenuItem.Checked = False Then
                        ' In any other mode, TaiShindan 2 without 壁仕様ToolStripMenuItem appends
                        ' columns 16, 21 and 18 as trimmed numbers, so 2, 1 and 3 add 213 after
                        ' the mark.
                        KabeMoji = KabeMoji & Trim(Str(ItijiData(KabeNumber, 16))) & Trim(Str(ItijiData(KabeNumber, 21))) & Trim(Str(ItijiData(KabeNumber, 18)))

                    ElseIf TaiShindan = 1 And 壁仕様ToolStripMenuItem.Checked = False Then
                        ' TaiShindan 1 appends codes only for rows without an opening: column 16,
                        ' or WWSetugoNo(Kaisu) when that column is 0, then, if column 8 is 1,
                        ' column 23, or KisoBunRui when it is 0.
                        If ItijiData(KabeNumber, 20) = 0 Then  '仕様表示の場合の開口　20120322
                            If Val(ItijiData(KabeNumber, 16)) = 0 Then
                                KabeMoji = KabeMoji & Trim(Str(WWSetugoNo(Kaisu)))    '20120318
                            Else
                                KabeMoji = KabeMoji & Trim(Str(ItijiData(KabeNumber, 16)))    '20120318
                            End If
                            If ItijiData(KabeNumber, 8) = 1 Then '倍率でない場合に区分を表示　20120322

                                If Val(ItijiData(KabeNumber, 23)) = 0 Then
                                    KabeMoji = KabeMoji & Trim(Str(KisoBunRui))    '20120318
                                Else
                                    KabeMoji = KabeMoji & Trim(Str(ItijiData(KabeNumber, 23)))
                                End If

                            End If
                        End If
                        '開口表示なし
                    End If
                End If
            Else   '  通常の倍率表記
                '******************************************************************************************
                If 壁基準ToolStripMenuItem.Checked Then
                    ' In 壁基準 mode a row without an opening shows column 14 with two decimals.
                    ' Under TaiShindan 1 an opening shows a fixed 0.60 for a window or 0.30 for a
                    ' sweep-out, whatever column 14 holds.
                    If ItijiData(KabeNumber, 20) = 0 Then
                        KabeMoji = Format(ItijiData(KabeNumber, 14), "0.00")
                    ElseIf TaiShindan = 1 Then
                        If ItijiData(KabeNumber, 21) = 1 Then
                            KabeMoji = "0.60"
                        End If
                        If ItijiData(KabeNumber, 21) = 2 Then
                            KabeMoji = "0.30"
                        End If
                    Else
                        Dim Kaiko As Single
                        Dim tempa As Single
                        ' In other cases the opening length is measured in thousands of the
                        ' coordinate unit. An axis-aligned wall uses the exact coordinate
                        ' difference, a slanted one the truncated distance, and the result is
                        ' capped at 3.
                        If ItijiData(KabeNumber, 1) = ItijiData(KabeNumber, 3) Then
                            Kaiko = Math.Abs(Val(ItijiData(KabeNumber, 4)) - Val(ItijiData(KabeNumber, 2))) / 1000
                        ElseIf ItijiData(KabeNumber, 2) = ItijiData(KabeNumber, 4) Then
                            Kaiko = Math.Abs(Val(ItijiData(KabeNumber, 3)) - Val(ItijiData(KabeNumber, 1))) / 1000
                        Else
                            Kaiko = Fix(Math.Sqrt((Val(ItijiData(KabeNumber, 3)) - Val(ItijiData(KabeNumber, 1))) ^ 2 + (Val(ItijiData(KabeNumber, 4)) - Val(ItijiData(KabeNumber, 2))) ^ 2)) / 1000
                        End If
                        If Kaiko > 3 Then
                            Kaiko = 3
                        End If
                        If ItijiData(KabeNumber, 21) = 1 Then
                            ' Window openings use 0.4 / length and all others 0.2 / length, both
                            ' truncated to two decimals: a length of 2 gives Fix(40 / 2) / 100 =
                            ' 0.20 for a window, and 3 gives Fix(20 / 3) / 100 = 0.06 otherwise.
                            tempa = Fix(40 / Kaiko) / 100
                        Else
                            tempa = Fix(20 / Kaiko) / 100
                        End If
                        ' Scales column 14 by that factor and truncates to two decimals, e.g. 2.5
                        ' and 0.20 give 0.50.
                        tempa = Fix(Val(ItijiData(KabeNumber, 14)) * tempa * 100) / 100
                        KabeMoji = Format(tempa, "0.00")
                    End If
                ElseIf 壁算定ToolStripMenuItem.Checked = True Then
                    '壁倍率を計算する
                    WWKaisu = ItijiData(KabeNumber, 8)  '倍率区別用簡易壁種　連壁倍率一覧判定抑止
                    ' 壁算定 mode copies the row into the shared W fields, all set before the call to
                    ' KabeTairyokuTeigen further down.
                    WSetugoNo = ItijiData(KabeNumber, 16)
                    WRekaNo = ItijiData(KabeNumber, 18)  '20120122連壁倍率一覧判定に９号を跳ばさない為に追加
                    WKaikoHaba = ItijiData(KabeNumber, 20)
                    WKaikoBetu = ItijiData(KabeNumber, 21)
                    WKabeTiryoku = ItijiData(KabeNumber, 14)
                    '2660788 start

                    If ItijiData(KabeNumber, 1) = ItijiData(KabeNumber, 3) Then
                        ' Wall length in thousands of the coordinate unit, worked out as for Kaiko
                        ' and capped at 3; (0,0) to (0,1820) gives 1.82, and a wall 4000 long
                        ' gives 3.
                        WKabeNagasa = Math.Abs(Val(ItijiData(KabeNumber, 4)) - Val(ItijiData(KabeNumber, 2))) / 1000
                    ElseIf ItijiData(KabeNumber, 2) = ItijiData(KabeNumber, 4) Then
                        WKabeNagasa = Math.Abs(Val(ItijiData(KabeNumber, 3)) - Val(ItijiData(KabeNumber, 1))) / 1000
                    Else
                        WKabeNagasa = Fix(Math.Sqrt((Val(ItijiData(KabeNumber, 3)) - Val(ItijiData(KabeNumber, 1))) ^ 2 + (Val(ItijiData(KabeNumber, 4)) - Val(ItijiData(KabeNumber, 2))) ^ 2)) / 1000
                    End If
                    '2660788 end

                    '入力２種方式へ  2450418 start
                    If WKabeNagasa > 3 Then
                        WKabeNagasa = 3
                    End If
                    ' The products below use this local copy of the capped length, not the shared
                    ' WKabeNagasa.
                    Dim tmpKaabeNagasa As Single = WKabeNagasa
                    If Val(ItijiData(KabeNumber, 23)) = 0 Then
                        ' A non-zero column 23 overrides the global KisoBunRui.
                        WKisoBunRui = KisoBunRui
                    Else
                        WKisoBunRui = ItijiData(KabeNumber, 23)
                    End If
                    '入力２種方式へ  2450418 end
                    If JokaiChk1 = True Then
                        ' JokaiChk2 follows JokaiChk1. JokaiEriaSerch runs for Kaidate 1 only when
                        ' column 8 is 1, and for Kaidate 2 when column 8 is 2 or less.
                        JokaiChk2 = True
                        If Kaidate = 1 And ItijiData(KabeNumber, 8) = 1 Then    '間柱高さ規制の計算20120904
                            JokaiEriaSerch()
                        End If
                        If Kaidate = 2 And ItijiData(KabeNumber, 8) <= 2 Then   '間柱高さ規制の計算20120904
                            JokaiEriaSerch()
                        End If
                    Else
                        JokaiChk2 = False
                    End If
                    ' WKaikoTeigen, WSetugoTeigen and WRekaTeigen are read straight after this
                    ' call.
                    Call KabeTairyokuTeigen()
                    '2450424 Add
                    If tmpKaabeNagasa <> 1 Then
                        ' Base value times length; the branch for a length of exactly 1 gives the
                        ' same product.
                        WKabeTako = ItijiData(KabeNumber, 14) * tmpKaabeNagasa
                    Else
                        WKabeTako = ItijiData(KabeNumber, 14)
                    End If
                    ' The opening factor applies only when it is strictly between 0 and 1; 0, 1 or
                    ' more leave the value as it is.
                    If WKaikoTeigen > 0 And WKaikoTeigen < 1 Then
                        WKabeTako = WKabeTako * WKaikoTeigen
                    End If
                    '調整結果の大きい方を採用
                    If TaiShindan = 1 Then  '20120515追加
                        ' Under TaiShindan 1, WRekaTeigen is forced to 1 before the comparison, so
                        ' only a WSetugoTeigen below 1 can lower the value.
                        WRekaTeigen = 1
                    End If
                    ' Multiplies by the smaller of the two factors: 0.8 and 0.9 apply 0.8, and
                    ' equal factors apply WRekaTeigen.
                    If WSetugoTeigen < WRekaTeigen Then  '20120515  大きい方を採用する
                        WKabeTako = WKabeTako * WSetugoTeigen
                    Else
                        WKabeTako = WKabeTako * WRekaTeigen
                    End If
                    If TaiShindan = 1 Then
                        If ItijiData(KabeNumber, 20) = 0 Then
                            ' Adds 0.1 to the value in hundredths before truncating, so 1.4999
                            ' becomes Fix(149.99 + 0.1) / 100 = 1.50, not 1.49; base 2.5 with
                            ' length 1.82 gives 4.55.
                            WKabeTako = Fix(WKabeTako * 100 + 0.1) / 100
                            KabeMoji = Format(WKabeTako, "0.00")
                        Else
                            If Val(ItijiData(KabeNumber, 21)) = 1 Then
                                If tmpKaabeNagasa <> 1 Then
                                    ' With an opening under TaiShindan 1 the computed value is
                                    ' dropped for 0.6 per unit length for a window or 0.3 for a
                                    ' sweep-out. A window of length 1.82 gives 1.092, shown as
                                    ' 1.09. Other column 21 values, and TaiShindan values other
                                    ' than 1 or 2, leave the label empty.
                                    WKabeTako = 0.6 * tmpKaabeNagasa
                                Else
                                    WKabeTako = 0.6
                                End If
                                WKabeTako = Fix(WKabeTako * 100 + 0.1) / 100
                                KabeMoji = Format(WKabeTako, "0.00")
                            End If
                            If Val(ItijiData(KabeNumber, 21)) = 2 Then
                                If tmpKaabeNagasa <> 1 Then
                                    WKabeTako = 0.3 * tmpKaabeNagasa
                                Else
                                    WKabeTako = 0.3
                                End If
                                WKabeTako = Fix(WKabeTako * 100 + 0.1) / 100
                                KabeMoji = Format(WKabeTako, "0.00")
                            End If
                        End If
                    ElseIf TaiShindan = 2 Then
                        WKabeTako = Fix(WKabeTako * 100 + 0.1) / 100
                        KabeMoji = Format(WKabeTako, "0.00")
                    End If
                ElseIf 壁倍率ToolStripMenuItem.Checked Then
                    If ItijiData(KabeNumber, 20) = 0 Then
                        ' 壁倍率 mode prints column 10, not column 14, for rows without an opening;
                        ' with an opening only the window or sweep-out word is shown.
                        KabeMoji = Format(ItijiData(KabeNumber, 10), "0.00")
                    Else  '窓・掃出しの表記
                        If Val(ItijiData(KabeNumber, 21)) = 1 Then
                            KabeMoji = "窓"
                        End If
                        If Val(ItijiData(KabeNumber, 21)) = 2 Then KabeMoji = "掃出"
                    End If
                End If
            End If
            ' Flips the y axis so the text is not drawn mirrored, which is why every position
            ' below negates the row's y values; all early exits happen before this line, so they
            ' never split this flip from the one at the end.
            gM.ScaleTransform(1, -1)
            Dim mojiSizeWH As SizeF = gM.MeasureString(KabeMoji, f, 3000, sf)
            If ItijiData(KabeNumber, 12) = 1 Then  '水平壁ならば上に表示
                ' Column 12 value 1: the text is centred on the midpoint in x and sits wholly past
                ' y4, with a 50 gap from the line.
                x = (Val(ItijiData(KabeNumber, 1)) + Val(ItijiData(KabeNumber, 3))) / 2 - mojiSizeWH.Width / 2
                y = -Val(ItijiData(KabeNumber, 4)) - 50 - mojiSizeWH.Height
                gM.DrawString(KabeMoji, f, sb, x, y)
            ElseIf ItijiData(KabeNumber, 12) = 2 Then  '垂直壁ならば右に表示
                If YkabeMojiHyojiChk Then
                    ' With YkabeMojiHyojiChk the text runs along the wall. The origin moves to 50
                    ' short of x2 at mid-height and rotates -90 degrees, then the text is drawn
                    ' centred with a 50 gap. Rotation and translation are then undone in reverse
                    ' order, so later drawing on gM sees the original transform.
                    x = Val(ItijiData(KabeNumber, 3)) - 50
                    y = -(Val(ItijiData(KabeNumber, 2)) + Val(ItijiData(KabeNumber, 4))) / 2
                    gM.TranslateTransform(x, y)
                    gM.RotateTransform(-90)
                    gM.DrawString(KabeMoji, f, sb, -mojiSizeWH.Width / 2, -mojiSizeWH.Height - 50)
                    gM.RotateTransform(90)
                    gM.TranslateTransform(-x, -y)
                Else
                    ' Otherwise the text stays horizontal and ends 50 before x2, offset 30 from
                    ' mid-height; the measured size is rounded to whole units.
                    x = Int(Val(ItijiData(KabeNumber, 3)) - 50) - Math.Round(mojiSizeWH.Width, 0)
                    y = -Int((Val(ItijiData(KabeNumber, 2)) + Val(ItijiData(KabeNumber, 4))) / 2) - 30 - Math.Round(mojiSizeWH.Height / 2, 0)
                    gM.DrawString(KabeMoji, f, sb, x, y)
                End If
            ElseIf NanameMojiHyojiChk Then   'ななめ壁ならば回転して表示
                ' This test comes before the checks for column 12 values 3 and 4. While
                ' NanameMojiHyojiChk is True, any row whose column 12 is not 1 or 2 is drawn
                ' rotated here, so those later branches run only when it is False.
                Dim KabeAngle As Double
                Dim theta As Double
                ' The slope's angle is converted to degrees and truncated to a tenth; a rise of
                ' 1000 over a run of 1000 gives 45.0.
                theta = (Val(ItijiData(KabeNumber, 4)) - Val(ItijiData(KabeNumber, 2))) / (Val(ItijiData(KabeNumber, 3)) - Val(ItijiData(KabeNumber, 1)))
                theta = Math.Atan(theta)
                KabeAngle = Fix(theta * 1800 / 3.141592653589793) / 10
                ' Angles strictly between -45 and -90 are turned by 180, so -60 becomes 120.
                If KabeAngle < -45 And KabeAngle > -90 Then
                    KabeAngle = 180 + KabeAngle
                End If
                ' Rotation is about the wall's midpoint, the text is centred with a 50 gap, and
                ' the transforms are undone in reverse order.
                x = (Val(ItijiData(KabeNumber, 1)) + Val(ItijiData(KabeNumber, 3))) / 2
                y = -(Val(ItijiData(KabeNumber, 2)) + Val(ItijiData(KabeNumber, 4))) / 2
                gM.TranslateTransform(x, y)
                gM.RotateTransform(-KabeAngle)
                gM.DrawString(KabeMoji, f, sb, -mojiSizeWH.Width / 2, -mojiSizeWH.Height - 50)
                gM.RotateTransform(KabeAngle)
                gM.TranslateTransform(-x, -y)

            ElseIf ItijiData(KabeNumber, 12) = 3 Then   '縦の線を横にした場合
                ' Column 12 value 3: when y2 is less than y4 the text ends at the midpoint,
                ' otherwise it starts there; in both cases it sits 30 off the midpoint.
                If ItijiData(KabeNumber, 2) < ItijiData(KabeNumber, 4) Then
                    x = (Val(ItijiData(KabeNumber, 1)) + Val(ItijiData(KabeNumber, 3))) / 2 - mojiSizeWH.Width
                    y = -(Val(ItijiData(KabeNumber, 2)) + Val(ItijiData(KabeNumber, 4))) / 2 - 30 - mojiSizeWH.Height
                    gM.DrawString(KabeMoji, f, sb, x, y)
                Else
                    x = (Val(ItijiData(KabeNumber, 1)) + Val(ItijiData(KabeNumber, 3))) / 2
                    y = -(Val(ItijiData(KabeNumber, 2)) + Val(ItijiData(KabeNumber, 4))) / 2 - 30 - mojiSizeWH.Height
                    gM.DrawString(KabeMoji, f, sb, x, y)
                End If
            ElseIf ItijiData(KabeNumber, 12) = 4 Then   '横の線を縦にした場合
                ' Column 12 value 4: the text ends 50 before the midpoint in x and is centred 30
                ' off it in y; any other column 12 value draws nothing.
                x = (Val(ItijiData(KabeNumber, 1)) + Val(ItijiData(KabeNumber, 3))) / 2 - 50 - mojiSizeWH.Width
                y = -(Val(ItijiData(KabeNumber, 2)) + Val(ItijiData(KabeNumber, 4))) / 2 - 30 - mojiSizeWH.Height / 2
                gM.DrawString(KabeMoji, f, sb, x, y)
            End If
            gM.ScaleTransform(1, -1)  '座標を元に戻す
        End If

        Finally
            sf.Dispose()
            sb.Dispose()
            Pen1.Dispose()
            f.Dispose()
        End Try

    End Sub

End Class
