' Draws the label for one wall of the plan, the row KabeNumber of CadData, onto the shared
' Graphics g. It first paints square markers on the wall's two endpoints, then returns early for
' walls with a zero column 14, for short walls that RenkabeChk rejects and for walls with a column
' 20 value that KaikokabeTairyokuChk rejects. The label text comes from whichever display menu
' item is checked, and its colour comes from WorkSentakuSyile, KabeSiyoHyoji and Kaisu. The text
' is placed by the wall's column 12 code. Shared fields such as RenkabeDATAChk, the W* working
' values and JokaiChk2 are filled just before the helper routines that read them, so each
' assignment must stay ahead of its call.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub KabeBairituHyoji2()
        Dim KabeBairituFont As Font
        ' The base size is 220 drawing units. Once scaleFactor exceeds 0.04 the size shrinks in
        ' inverse proportion, so the text stays the same size relative to the view: scaleFactor
        ' 0.08 gives Fix(220*0.04/0.08)=110, and at 0.04 or below the full 220 is kept.
        Dim FontSize As Integer = 220
        If scaleFactor > 0.04 Then
            FontSize = Fix(FontSize * 0.04 / scaleFactor)
        End If
        KabeBairituFont = New Font("ＭＳ Ｐゴシック", FontSize, FontStyle.Regular)
        Dim BlushSyoji As System.Drawing.SolidBrush
        Dim PenAoMD As Pen = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        ' This is the endpoint-marker colour used when WorkSentakuSyile is none of 0, 1, 3 or 4;
        ' those values replace it below.
        BlushSyoji = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
        Dim kabeText As String = ""
        Dim KabeString As New StringFormat()              '文字列のレイアウトを指定
        Dim HojyoNariSu As Single
        Dim XX0, YY0 As Single
        Dim sum As Double
        Dim TotaiCald As Object

        ' Elements 1 to 4 hold X1, Y1, X2 and Y2 from columns 1 to 4; element 0 is not used.
        Dim ChrZ(4) As Integer
        ' The Finally block disposes the font, brushes and StringFormat on every exit path,
        ' including each early Exit Sub and the GoTo jump.
        Try
        ' Each time the brush is replaced, the old one is disposed first so no GDI brush handle is
        ' left behind.
        If WorkSentakuSyile = 1 Or WorkSentakuSyile = 3 Or WorkSentakuSyile = 4 Then
            BlushSyoji.Dispose() : BlushSyoji = New SolidBrush(Color.Black)
        ElseIf WorkSentakuSyile = 0 Then
            BlushSyoji.Dispose() : BlushSyoji = New SolidBrush(ColorTranslator.FromOle(RGB(100, 100, 100)))
        End If
        ' Each marker is a 160-unit square centred on an endpoint; an endpoint at (1000,2000)
        ' fills from (920,1920) to (1080,2080).
        If TaiShindanKOHO < 3 Then
            For ChrI As Integer = 1 To 4
                ' Val turns a non-numeric cell into 0, and Int floors the result, so 1000.7
                ' becomes 1000.
                ChrZ(ChrI) = Int(Val(CadData(KabeNumber, ChrI)))
            Next ChrI
            g.FillRectangle(BlushSyoji, ChrZ(1) - 80, ChrZ(2) - 80, 160, 160)
            g.FillRectangle(BlushSyoji, ChrZ(3) - 80, ChrZ(4) - 80, 160, 160)
        End If

        ' The markers are already drawn at this point, so KanaHyojiCHK = 2 shows the endpoint
        ' squares without any label.
        If KanaHyojiCHK = 2 Then Exit Sub
        ' A wall whose column 14 is zero gets markers but no label.
        If Val(CadData(KabeNumber, 14)) = 0 Then Exit Sub

        ' SumSyahen is the truncated straight-line length between the endpoints; (0,0) to
        ' (600,800) gives 1000. It is stored in a shared field, not a local.
        SumSyahen = Fix(Math.Sqrt((Val(CadData(KabeNumber, 3)) - Val(CadData(KabeNumber, 1))) ^ 2 + _
                                    (Val(CadData(KabeNumber, 4)) - Val(CadData(KabeNumber, 2))) ^ 2))
        ' Miman900Chk sets the short-wall threshold to 899 when False and 599 when True. Walls at
        ' or above the threshold skip the check. Shorter walls are labelled only if DFRenkabe is
        ' set and RenkabeChk leaves Renkabe True. A 700-unit wall passes straight through under
        ' 599 but must pass RenkabeChk under 899.
        If Miman900Chk = False Then
            If SumSyahen < 899 Then
                If DFRenkabe = False Then Exit Sub
                ' Slots 0 to 6 take columns 0, 1, 2, 3, 4, 8 and 12 so RenkabeChk can read this
                ' wall; they must be filled before the call.
                RenkabeDATAChk(0) = Val(CadData(KabeNumber, 0)) : RenkabeDATAChk(1) = Val(CadData(KabeNumber, 1))
                RenkabeDATAChk(2) = Val(CadData(KabeNumber, 2)) : RenkabeDATAChk(3) = Val(CadData(KabeNumber, 3))
                RenkabeDATAChk(4) = Val(CadData(KabeNumber, 4)) : RenkabeDATAChk(5) = Val(CadData(KabeNumber, 8))
                RenkabeDATAChk(6) = Val(CadData(KabeNumber, 12))
                RenkabeChk()
                If Renkabe = False Then Exit Sub
            End If
        Else
            ' This branch runs the same check as the 899 branch, with the lower threshold.
            If SumSyahen < 599 Then
                If DFRenkabe = False Then Exit Sub
                RenkabeDATAChk(0) = Val(CadData(KabeNumber, 0)) : RenkabeDATAChk(1) = Val(CadData(KabeNumber, 1))
                RenkabeDATAChk(2) = Val(CadData(KabeNumber, 2)) : RenkabeDATAChk(3) = Val(CadData(KabeNumber, 3))
                RenkabeDATAChk(4) = Val(CadData(KabeNumber, 4)) : RenkabeDATAChk(5) = Val(CadData(KabeNumber, 8))
                RenkabeDATAChk(6) = Val(CadData(KabeNumber, 12))
                RenkabeChk()
                If Renkabe = False Then Exit Sub
            End If
        End If

        ' A positive column 20 also fills slot 7. KaikokabeTairyokuChk then sets
        ' KaikokabeKeisanChk, and a False result suppresses the label.
        If Val(CadData(KabeNumber, 20)) > 0 Then
            RenkabeDATAChk(0) = Val(CadData(KabeNumber, 0)) : RenkabeDATAChk(1) = Val(CadData(KabeNumber, 1))
            RenkabeDATAChk(2) = Val(CadData(KabeNumber, 2)) : RenkabeDATAChk(3) = Val(CadData(KabeNumber, 3))
            RenkabeDATAChk(4) = Val(CadData(KabeNumber, 4)) : RenkabeDATAChk(5) = Val(CadData(KabeNumber, 8))
            RenkabeDATAChk(6) = Val(CadData(KabeNumber, 12)) : RenkabeDATAChk(7) = Val(CadData(KabeNumber, 20))
            KaikokabeTairyokuChk()
            If KaikokabeKeisanChk = False Then Exit Sub
        End If


        ' Label text and colour are produced only for WorkSentakuSyile 1, 3 or 4; other values
        ' stop after the markers.
        If WorkSentakuSyile = 1 Or WorkSentakuSyile = 3 Or WorkSentakuSyile = 4 Then
            ' The text is black unless another rule applies. It is red only when column 20 is 0,
            ' KabeSiyoHyoji is 0, Kaisu is 1 and column 23 is neither 0 nor equal to KisoBunRui.
            ' It is grey whenever column 20 or KabeSiyoHyoji is nonzero.
            If Val(CadData(KabeNumber, 20)) = 0 Then
                If KabeSiyoHyoji = 0 Then
                    If Kaisu = 1 Then
                        If KabeSiyoHyoji = 0 Or KabeSiyoHyoji = 3 Then
                            If Val(Val(CadData(KabeNumber, 23))) = 0 Or Val(CadData(KabeNumber, 23)) = KisoBunRui Then
                                BlushSyoji.Dispose() : BlushSyoji = New SolidBrush(Color.Black)
                            Else
                                BlushSyoji.Dispose() : BlushSyoji = New SolidBrush(Color.Red)
                            End If
                        Else
                            BlushSyoji.Dispose() : BlushSyoji = New SolidBrush(Color.Black)
                        End If
                    Else
                        BlushSyoji.Dispose() : BlushSyoji = New SolidBrush(Color.Black)
                    End If

                Else
                    BlushSyoji.Dispose() : BlushSyoji = New SolidBrush(ColorTranslator.FromOle(RGB(128, 128, 128)))
                End If
            Else
                BlushSyoji.Dispose() : BlushSyoji = New SolidBrush(ColorTranslator.FromOle(RGB(128, 128, 128)))
            End If
            ' If any of the three 壁仕様 items is checked, the text is a symbol label. Otherwise the
            ' 壁基準, 壁算定 and 壁倍率 branches are tried in that order, and the first checked one wins.
            If 壁仕様接合ToolStripMenuItem.Checked = True Or 壁仕様ToolStripMenuItem.Checked = True Or 壁仕様精密窓掃出ToolStripMenuItem.Checked = True Then
                ' A wall with column 20 of at least 1 shows 窓 for column 21 = 1 and 掃出 for 2.
                ' Under TaiShindan 2 this applies only when the 精密窓掃出 item is checked. Any other
                ' wall gets its column 9 code: 1 to 20 map to circled numerals and 21 to 40 to
                ' full-width Ａ to Ｔ. Any other value leaves the text empty.
                If (TaiShindan = 1 And Val(CadData(KabeNumber, 20)) >= 1) Then
                    If Val(CadData(KabeNumber, 21)) = 1 Then kabeText = "窓"
                    If Val(CadData(KabeNumber, 21)) = 2 Then kabeText = "掃出"
                ElseIf (TaiShindan = 2 And Val(CadData(KabeNumber, 20)) >= 1 And 壁仕様精密窓掃出ToolStripMenuItem.Checked = True) Then
                    If Val(CadData(KabeNumber, 21)) = 1 Then kabeText = "窓"
                    If Val(CadData(KabeNumber, 21)) = 2 Then kabeText = "掃出"
                Else
                    If Val(CadData(KabeNumber, 9)) = 1 Then kabeText = "①"
                    If Val(CadData(KabeNumber, 9)) = 2 Then kabeText = "②"
                    If Val(CadData(KabeNumber, 9)) = 3 Then kabeText = "③"
                    If Val(CadData(KabeNumber, 9)) = 4 Then kabeText = "④"
                    If Val(CadData(KabeNumber, 9)) = 5 Then kabeText = "⑤"
                    If Val(CadData(KabeNumber, 9)) = 6 Then kabeText = "⑥"
                    If Val(CadData(KabeNumber, 9)) = 7 Then kabeText = "⑦"
                    If Val(CadData(KabeNumber, 9)) = 8 Then kabeText = "⑧"
                    If Val(CadData(KabeNumber, 9)) = 9 Then kabeText = "⑨"
                    If Val(CadData(KabeNumber, 9)) = 10 Then kabeText = "⑩"
                    If Val(CadData(KabeNumber, 9)) = 11 Then kabeText = "⑪"
                    If Val(CadData(KabeNumber, 9)) = 12 Then kabeText = "⑫"
                    If Val(CadData(KabeNumber, 9)) = 13 Then kabeText = "⑬"
                    If Val(CadData(KabeNumber, 9)) = 14 Then kabeText = "⑭"
                    If Val(CadData(KabeNumber, 9)) = 15 Then kabeText = "⑮"
                    If Val(CadData(KabeNumber, 9)) = 16 Then kabeText = "⑯"
                    If Val(CadData(KabeNumber, 9)) = 17 Then kabeText = "⑰"
                    If Val(CadData(KabeNumber, 9)) = 18 Then kabeText = "⑱"
                    If Val(CadData(KabeNumber, 9)) = 19 Then kabeText = "⑲"
                    If Val(CadData(KabeNumber, 9)) = 20 Then kabeText = "⑳"
                    If Val(CadData(KabeNumber, 9)) = 21 Then kabeText = "Ａ"
                    If Val(CadData(KabeNumber, 9)) = 22 Then kabeText = "Ｂ"
                    If Val(CadData(KabeNumber, 9)) = 23 Then kabeText = "Ｃ"
                    If Val(CadData(KabeNumber, 9)) = 24 Then kabeText = "Ｄ"
                    If Val(CadData(KabeNumber, 9)) = 25 Then kabeText = "Ｅ"
                    If Val(CadData(KabeNumber, 9)) = 26 Then kabeText = "Ｆ"
                    If Val(CadData(KabeNumber, 9)) = 27 Then kabeText = "Ｇ"
                    If Val(CadData(KabeNumber, 9)) = 28 Then kabeText = "Ｈ"
                    If Val(CadData(KabeNumber, 9)) = 29 Then kabeText = "Ｉ"
                    If Val(CadData(KabeNumber, 9)) = 30 Then kabeText = "Ｊ"
                    If Val(CadData(KabeNumber, 9)) = 31 Then kabeText = "Ｋ"
                    If Val(CadData(KabeNumber, 9)) = 32 Then kabeText = "Ｌ"
                    If Val(CadData(KabeNumber, 9)) = 33 Then kabeText = "Ｍ"
                    If Val(CadData(KabeNumber, 9)) = 34 Then kabeText = "Ｎ"
                    If Val(CadData(KabeNumber, 9)) = 35 Then kabeText = "Ｏ"
                    If Val(CadData(KabeNumber, 9)) = 36 Then kabeText = "Ｐ"
                    If Val(CadData(KabeNumber, 9)) = 37 Then kabeText = "Ｑ"
                    If Val(CadData(KabeNumber, 9)) = 38 Then kabeText = "Ｒ"
                    If Val(CadData(KabeNumber, 9)) = 39 Then kabeText = "Ｓ"
                    If Val(CadData(KabeNumber, 9)) = 40 Then kabeText = "Ｔ"
                End If
                ' Under TaiShindan 2 with the 精密窓掃出 item, the 窓/掃出 text is drawn as it stands,
                ' bypassing the KabeSiyoHyoji rules below.
                If TaiShindan = 2 And Val(CadData(KabeNumber, 20)) >= 1 And 壁仕様精密窓掃出ToolStripMenuItem.Checked = True Then GoTo skipKabeBairituHyoji
                ' Mode 1 replaces the text with a Roman numeral for column 16 values 1 to 4. It
                ' appends 改 when column 25 = 1; if column 16 is out of range, 改 is appended to the
                ' column 9 label instead.
                If KabeSiyoHyoji = 1 Then
                    If Val(CadData(KabeNumber, 16)) = 1 Then kabeText = "Ⅰ"
                    If Val(CadData(KabeNumber, 16)) = 2 Then kabeText = "Ⅱ"
                    If Val(CadData(KabeNumber, 16)) = 3 Then kabeText = "Ⅲ"
                    If Val(CadData(KabeNumber, 16)) = 4 Then kabeText = "Ⅳ"
                    If Val(CadData(KabeNumber, 25)) = 1 Then kabeText = kabeText & "改"
                ElseIf KabeSiyoHyoji = 2 Then
                    If Val(CadData(KabeNumber, 23)) = 1 Then kabeText = "Ⅰ"
                    If Val(CadData(KabeNumber, 23)) = 2 Then kabeText = "Ⅱ"
                    If Val(CadData(KabeNumber, 23)) = 3 Then kabeText = "Ⅲ"
                    If Val(CadData(KabeNumber, 26)) = 1 Then kabeText = kabeText & "改"
                    If Kaidate = 2 Then
                        If Val(CadData(KabeNumber, 8)) = 3 Then kabeText = "Ⅰ"
                    ElseIf Kaidate = 1 Then
                        If Val(CadData(KabeNumber, 8)) = 2 Then kabeText = "Ⅰ"
                    End If
                ElseIf KabeSiyoHyoji = 3 Then
                    ' Mode 3 keeps the column 9 label and appends a suffix. With KaisyuHyojiNO 0,
                    ' column 9 = 22 (Ｂ) and column 25 = 1, the result is "Ｂ壁接".
                    If Val(CadData(KabeNumber, 9)) > KaisyuHyojiNO + 20 And Val(CadData(KabeNumber, 25)) = 1 Then
                        kabeText = kabeText & "壁接"
                    ElseIf Val(CadData(KabeNumber, 9)) > KaisyuHyojiNO + 20 Then
                        kabeText = kabeText & "壁"
                    ElseIf Val(CadData(KabeNumber, 25)) = 1 Then
                        kabeText = kabeText & "接"
                    End If
                ElseIf KabeSiyoHyoji = 4 Then
                    ' Mode 4 works like mode 1 but reads column 18 for values 1 to 3 and column 24
                    ' for 改.
                    If Val(CadData(KabeNumber, 18)) = 1 Then kabeText = "Ⅰ"
                    If Val(CadData(KabeNumber, 18)) = 2 Then kabeText = "Ⅱ"
                    If Val(CadData(KabeNumber, 18)) = 3 Then kabeText = "Ⅲ"
                    If Val(CadData(KabeNumber, 24)) = 1 Then kabeText = kabeText & "改"
                ElseIf KabeSiyoHyoji = 6 Then

                ElseIf KabeSiyoHyoji = 7 Then
                    ' Mode 7 shows column 32 ×1000 divided by the wall length. The length is
                    ' measured along the axis for straight walls and as the truncated diagonal
                    ' otherwise. The value is shown only above 3.5, truncated to one decimal.
                    ' Column 32 = 5.5 on a 1500-unit wall gives 3.666, so Fix(36.66)/10 = 3.6,
                    ' which is converted to a String.
                    If Val(CadData(KabeNumber, 1)) = Val(CadData(KabeNumber, 3)) Then
                        If Val(CadData(KabeNumber, 32)) * 1000 / Math.Abs((Val(CadData(KabeNumber, 2)) - Val(CadData(KabeNumber, 4)))) > 3.5 Then
                            kabeText = Fix(Val(CadData(KabeNumber, 32)) * 1000 / Math.Abs((Val(CadData(KabeNumber, 2)) - Val(CadData(KabeNumber, 4)))) * 10) / 10
                        Else
                            kabeText = ""
                        End If
                    ElseIf Val(CadData(KabeNumber, 2)) = Val(CadData(KabeNumber, 4)) Then
                        If Val(CadData(KabeNumber, 32)) * 1000 / Math.Abs((Val(CadData(KabeNumber, 1)) - Val(CadData(KabeNumber, 3)))) > 3.5 Then
                            kabeText = Fix(Val(CadData(KabeNumber, 32)) * 1000 / Math.Abs((Val(CadData(KabeNumber, 1)) - Val(CadData(KabeNumber, 3)))) * 10) / 10
                        Else
                            kabeText = ""
                        End If
                    Else
                        sum = Fix(Math.Sqrt((Val(CadData(KabeNumber, 1)) - Val(CadData(KabeNumber, 3))) ^ 2 + (Val(CadData(KabeNumber, 2)) - Val(CadData(KabeNumber, 4))) ^ 2))
                        If Val(CadData(KabeNumber, 32)) * 1000 / sum > 3.5 Then
                            kabeText = Fix(Val(CadData(KabeNumber, 32)) * 1000 / sum * 10) / 10
                        Else
                            kabeText = ""
                        End If
                    End If
                ElseIf KabeSiyoHyoji = 8 Then
                    kabeText = ""
                ElseIf TaiShindan = 2 And 壁仕様ToolStripMenuItem.Checked = False Then
                    kabeText = kabeText & Trim(Str(CadData(KabeNumber, 16))) & Trim(Str(CadData(KabeNumber, 21))) & Trim(Str(CadData(KabeNumber, 18)))
                ElseIf TaiShindan = 1 And 壁仕様ToolStripMenuItem.Checked = False Then
                    If Val(CadData(KabeNumber, 20)) = 0 Then
                        If Val(CadData(KabeNumber, 16)) = 0 Then
                            kabeText = kabeText & Trim(Str(WWSetugoNo(Kaisu)))
                        Else
                            kabeText = kabeText & Trim(Str(CadData(KabeNumber, 16)))
                        End If

                        If Val(CadData(KabeNumber, 8)) = 1 Then
                            If Val(CadData(KabeNumber, 23)) = 0 Then
                                kabeText = kabeText & Trim(Str(KisoBunRui))
                            Else
                                kabeText = kabeText & Trim(Str(CadData(KabeNumber, 23)))
                            End If
                        End If
                    End If
                End If


            ElseIf 壁基準ToolStripMenuItem.Checked = True Then
                ' A wall with column 20 = 0 shows column 14 to two decimals. Under TaiShindan 1, a
                ' wall with column 20 set gets the fixed 0.60 or 0.30 chosen by column 21; other
                ' cases are computed below.
                If CadData(KabeNumber, 20) = 0 Then
                    kabeText = Format(CadData(KabeNumber, 14), "0.00")
                ElseIf TaiShindan = 1 Then
                    If CadData(KabeNumber, 21) = 1 Then kabeText = "0.60"
                    If CadData(KabeNumber, 21) = 2 Then kabeText = "0.30"
                Else
                    ' The length is converted to thousands of drawing units and capped at 3 before
                    ' use as a divisor.
                    If CadData(KabeNumber, 1) = CadData(KabeNumber, 3) Then
                        HojyoNariSu = Math.Abs(Val(CadData(KabeNumber, 4)) - Val(CadData(KabeNumber, 2))) / 1000
                    ElseIf CadData(KabeNumber, 2) = CadData(KabeNumber, 4) Then
                        HojyoNariSu = Math.Abs(Val(CadData(KabeNumber, 3)) - Val(CadData(KabeNumber, 1))) / 1000
                    Else
                        HojyoNariSu = (Fix(Math.Sqrt((Val(CadData(KabeNumber, 3)) - Val(CadData(KabeNumber, 1))) ^ 2 + _
                                                     (Val(CadData(KabeNumber, 4)) - Val(CadData(KabeNumber, 2))) ^ 2))) / 1000
                    End If
                    If HojyoNariSu > 3 Then HojyoNariSu = 3
                    Dim HojyoSakiDan As Single
                    ' The factor 0.40/length, or 0.20/length, is truncated to two decimals,
                    ' multiplied by column 14 and truncated again. Length 2.0, column 21 = 1 and
                    ' column 14 = 2.5 give 0.20, then 0.5, shown as "0.50".
                    If CadData(KabeNumber, 21) = 1 Then
                        HojyoSakiDan = Fix(40 / HojyoNariSu) / 100
                    Else
                        HojyoSakiDan = Fix(20 / HojyoNariSu) / 100
                    End If
                    HojyoSakiDan = Fix(Val(CadData(KabeNumber, 14)) * HojyoSakiDan * 100) / 100
                    kabeText = Format(HojyoSakiDan, "0.00")
                End If
            ElseIf 壁算定ToolStripMenuItem.Checked = True Then
                ' These shared W* fields are the inputs for JokaiEriaSerch and KabeTairyokuTeigen,
                ' so they must be assigned before those calls.
                WWKaisu = Val(CadData(KabeNumber, 8))                         ' '壁の存在する層別
                WSetugoNo = Val(CadData(KabeNumber, 16))                      ' '接合仕様
                WRekaNo = Val(CadData(KabeNumber, 18))                        ' '連過仕様
                WKaikoHaba = Val(CadData(KabeNumber, 20))                     ' '開口の幅
                WKaikoBetu = Val(CadData(KabeNumber, 21))                     ' '開口の種類
                WKabeTiryoku = Val(CadData(KabeNumber, 14))                   ' '耐力
                If CadData(KabeNumber, 1) = CadData(KabeNumber, 3) Then
                    WKabeNagasa = Math.Abs(Val(CadData(KabeNumber, 4)) - Val(CadData(KabeNumber, 2))) / 1000
                ElseIf CadData(KabeNumber, 2) = CadData(KabeNumber, 4) Then
                    WKabeNagasa = Math.Abs(Val(CadData(KabeNumber, 3)) - Val(CadData(KabeNumber, 1))) / 1000
                Else
                    WKabeNagasa = (Fix(Math.Sqrt((Val(CadData(KabeNumber, 3)) - Val(CadData(KabeNumber, 1))) ^ 2 + _
                            (Val(CadData(KabeNumber, 4)) - Val(CadData(KabeNumber, 2))) ^ 2))) / 1000
                End If
                ' Kaisuu holds this capped length and is the multiplier applied to column 14
                ' below.
                If WKabeNagasa > 3 Then WKabeNagasa = 3
                Dim Kaisuu As Object
                Kaisuu = WKabeNagasa
                ' WKisoBunRui falls back to the global KisoBunRui when the wall's own column 23 is
                ' 0.
                If Val(CadData(KabeNumber, 23)) = 0 Then
                    WKisoBunRui = KisoBunRui
                Else
                    WKisoBunRui = Val(CadData(KabeNumber, 23))
                End If

                ' JokaiChk1 is copied into JokaiChk2. JokaiEriaSerch runs only for lower storeys:
                ' column 8 = 1 when Kaidate is 1, or column 8 of 2 or less when Kaidate is 2. It
                ' always runs before KabeTairyokuTeigen.
                If JokaiChk1 = True Then
                    JokaiChk2 = True
                    If Kaidate = 1 And Val(CadData(KabeNumber, 8)) = 1 Then JokaiEriaSerch()
                    If Kaidate = 2 And Val(CadData(KabeNumber, 8)) <= 2 Then JokaiEriaSerch()
                Else
                    JokaiChk2 = False
                End If

                ' WKaikoTeigen, WSetugoTeigen and WRekaTeigen are read right after this call.
                KabeTairyokuTeigen()
                ' The base value is column 14 times the capped length; both branches give the same
                ' product when Kaisuu is 1.
                If Kaisuu <> 1 Then
                    TotaiCald = Val(CadData(KabeNumber, 14)) * Kaisuu
                Else
                    TotaiCald = Val(CadData(KabeNumber, 14))
                End If
                ' WKaikoTeigen is applied only when strictly between 0 and 1; 0 or any value of 1
                ' or more leaves the total unchanged.
                If WKaikoTeigen > 0 And WKaikoTeigen < 1 Then
                    TotaiCald = TotaiCald * WKaikoTeigen
                End If
                ' The smaller of the two factors is applied. TaiShindan 1 forces WRekaTeigen to 1,
                ' so only a WSetugoTeigen below 1 has an effect. Column 14 = 2.5, length 2,
                ' WSetugoTeigen 0.8 and WRekaTeigen 0.9 give 5 × 0.8 = 4.00.
                If TaiShindan = 1 Then WRekaTeigen = 1
                If WSetugoTeigen < WRekaTeigen Then
                    TotaiCald = TotaiCald * WSetugoTeigen
                Else
                    TotaiCald = TotaiCald * WRekaTeigen
                End If
                If TaiShindan = 1 Then
                    If CadData(KabeNumber, 20) = 0 Then
                        ' Adding 0.1 before Fix keeps floating-point results like 3.99999 from
                        ' dropping a cent: 399.999+0.1 = 400.099, which gives 400 and then "4.00"
                        ' instead of "3.99".
                        TotaiCald = Fix(TotaiCald * 100 + 0.1) / 100
                        kabeText = Format(TotaiCald, "0.00")
                    Else
                        ' Walls with column 20 set use a fixed 0.6 or 0.3 per capped length in
                        ' place of the computed value; length 2.0 with column 21 = 2 shows "0.60".
                        ' Other column 21 values leave the text unchanged.
                        If Val(CadData(KabeNumber, 21)) = 1 Then
                            If Kaisuu <> 1 Then
                                TotaiCald = 0.6 * Kaisuu
                            Else
                                TotaiCald = 0.6
                            End If
                            TotaiCald = Fix(TotaiCald * 100 + 0.1) / 100
                            kabeText = Format(TotaiCald, "0.00")
                        ElseIf Val(CadData(KabeNumber, 21)) = 2 Then
                            If Kaisuu <> 1 Then
                                TotaiCald = 0.3 * Kaisuu
                            Else
                                TotaiCald = 0.3
                            End If
                            TotaiCald = Fix(TotaiCald * 100 + 0.1) / 100
                            kabeText = Format(TotaiCald, "0.00")
                        End If
                    End If
                ElseIf TaiShindan = 2 Then
                    TotaiCald = Fix(TotaiCald * 100 + 0.1) / 100
                    kabeText = Format(TotaiCald, "0.00")
                End If
            ElseIf 壁倍率ToolStripMenuItem.Checked = True Then
                ' This branch shows column 10 to two decimals, or 窓/掃出 when column 20 is set.
                If CadData(KabeNumber, 20) = 0 Then
                    kabeText = Format(CadData(KabeNumber, 10), "0.00")
                Else
                    If Val(CadData(KabeNumber, 21)) = 1 Then kabeText = "窓"
                    If Val(CadData(KabeNumber, 21)) = 2 Then kabeText = "掃出"
                End If
            End If
skipKabeBairituHyoji:
            ' Flipping Y here, and again at the end, lets the text draw upright; for the same
            ' reason every Y coordinate below is negated. No exit lies between the two flips, so
            ' g's transform is always restored.
            g.ScaleTransform(1.0F, -1.0F)
            ' A layout width of 3000 units means only longer text wraps.
            Dim RectText As SizeF = g.MeasureString(kabeText, KabeBairituFont, 3000, KabeString)
            ' Column 12 picks the placement. Code 1 centres the text over the midpoint, 50 units
            ' off the column 4 Y. Code 2 rotates it upright along the wall, or puts it left of the
            ' wall. Any other wall follows its slope when NanameMojiHyojiChk is set, otherwise
            ' codes 3 and 4 use fixed offsets.
            If Val(CadData(KabeNumber, 12)) = 1 Then
                XX0 = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2 - RectText.Width / 2
                YY0 = -Val(CadData(KabeNumber, 4)) - 50 - RectText.Height
                g.DrawString(kabeText, KabeBairituFont, BlushSyoji, XX0, YY0)
            ElseIf Val(CadData(KabeNumber, 12)) = 2 Then
                If YkabeMojiHyojiChk = True Then
                    XX0 = Val(CadData(KabeNumber, 3))
                    YY0 = -(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2
                    ' The translate and rotate are undone in reverse order afterwards, so later
                    ' drawing on g is not shifted.
                    g.TranslateTransform(XX0, YY0)
                    g.RotateTransform(-90)
                    g.DrawString(kabeText, KabeBairituFont, BlushSyoji, -RectText.Width / 2, -RectText.Height - 50)
                    g.RotateTransform(90)
                    g.TranslateTransform(-XX0, -YY0)
                Else
                    RectText = g.MeasureString(kabeText, KabeBairituFont, 3000, KabeString)
                    ' The text's right edge sits 50 units left of the wall's X, with its width
                    ' rounded to whole units.
                    XX0 = Int(Val(CadData(KabeNumber, 3)) - 50) - Math.Round(RectText.Width, 0)
                    YY0 = -Int((Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2) - 30 - Math.Round(RectText.Height / 2, 0)
                    g.DrawString(kabeText, KabeBairituFont, BlushSyoji, XX0, YY0)
                End If
            ElseIf NanameMojiHyojiChk = True Then
                Dim Katamuki As Double
                Dim Kaku As Double
                ' The angle is atan(dy/dx) in degrees, truncated to one decimal; dy = dx = 1000
                ' gives 45. Angles between -45 and -90 get 180 added, so -60 becomes 120. The
                ' rotation is negated because Y is flipped.
                Katamuki = (Val(CadData(KabeNumber, 4)) - Val(CadData(KabeNumber, 2))) / (Val(CadData(KabeNumber, 3)) - Val(CadData(KabeNumber, 1)))
                Katamuki = Math.Atan(Katamuki)
                Kaku = Fix(Katamuki * 1800 / 3.141592653589793) / 10
                If Kaku < -45 And Kaku > -90 Then Kaku = 180 + Kaku
                XX0 = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2
                YY0 = -(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2
                g.TranslateTransform(XX0, YY0)
                g.RotateTransform(-Kaku)
                g.DrawString(kabeText, KabeBairituFont, BlushSyoji, -RectText.Width / 2, -RectText.Height - 50)
                g.RotateTransform(Kaku)
                g.TranslateTransform(-XX0, -YY0)
            ElseIf Val(CadData(KabeNumber, 12)) = 3 Then
                ' For code 3 the text ends at the midpoint when Y1 < Y2 and starts there
                ' otherwise, 30 units off the wall in both cases.
                If Val(CadData(KabeNumber, 2)) < Val(CadData(KabeNumber, 4)) Then
                    XX0 = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2 - RectText.Width
                    YY0 = -(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2 - 30 - RectText.Height
                    g.DrawString(kabeText, KabeBairituFont, BlushSyoji, XX0, YY0)
                Else
                    XX0 = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2
                    YY0 = -(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2 - 30 - RectText.Height
                    g.DrawString(kabeText, KabeBairituFont, BlushSyoji, XX0, YY0)
                End If
            ElseIf Val(CadData(KabeNumber, 12)) = 4 Then
                ' For code 4 the text's right edge sits 50 units left of the midpoint, with the
                ' text roughly centred vertically on it.
                XX0 = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2 - 50 - RectText.Width
                YY0 = -(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2 - 30 - RectText.Height / 2
                g.DrawString(kabeText, KabeBairituFont, BlushSyoji, XX0, YY0)
            End If
            ' This second flip cancels the one made before measuring.
            g.ScaleTransform(1.0F, -1.0F)
        End If
        Finally
            ' The disposals here also cover the brush objects replaced earlier, since only the
            ' current BlushSyoji is still undisposed.
            KabeBairituFont.Dispose()
            BlushSyoji.Dispose()
            PenAoMD.Dispose()
            KabeString.Dispose()
        End Try
    End Sub

End Class
