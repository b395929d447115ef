' Gathers the settings entered on the main form into class-level state before a calculation, and
' writes corrected values back to the controls. It sets the window caption, copies text fields
' into Komoku, and clamps the entered multipliers. It decides whether the two damper options are
' available and classifies the 40 rows of KabeYoso. It then rewrites the wall and floor records in
' CadData from KabeYoso and TokuYukaSiyo. The order matters: KabeYoso column 14 and TokuYukaSiyo
' are filled before the CadData loops read them. When GoPrnChk is True, the layout, radio-button
' and menu changes are skipped, while the data updates still run.
Partial Public Class maincad
    Inherits Form

    ''' <summary>
    ''' Assumes KabeYoso has rows 0 to 39 with columns up to 17, CadData has rows 1 to LineCount
    ''' with columns up to 36, and TokuYukaSiyo has rows 0 to 4.
    ''' </summary>
    Private Sub GaiyoSettei2()
        Dim i As Integer, LCNT As Integer, WorkWarimasi(,) As Double, WorkWarimasi2 As Double

        ' WorkWarimasi row 0 holds the reduction for the side read from CadData column 35, and row
        ' 1 holds it for column 36. Column 0 is kept to two decimals and column 1 is a whole
        ' number.
        WorkWarimasi2 = 0
        ReDim WorkWarimasi(1, 1)

        i = 0
        LCNT = 0

        ' The caption suffix depends on SindanNaiyoChk values 1 to 5, and any other value adds no
        ' suffix. When FormNameChk is False, EhimeSyosiki(3) is shown followed by 様, or nothing if
        ' it is blank. When FormNameChk is True, FileName is shown instead.
        If SindanNaiyoChk = 1 Then
            If FormNameChk = False Then
                If EhimeSyosiki(3) <> "" Then
                    Me.Text = "耐震Check5　　　" & EhimeSyosiki(3) & "　様　　補強前"
                Else
                    Me.Text = "耐震Check5　　　" & "補強前"
                End If
            Else
                Me.Text = "耐震Check5　　　" & FileName & "　補強前"
            End If
        ElseIf SindanNaiyoChk = 2 Then
            If FormNameChk = False Then
                If EhimeSyosiki(3) <> "" Then
                    Me.Text = "耐震Check5　　　" & EhimeSyosiki(3) & "　様　　補強後"
                Else
                    Me.Text = "耐震Check5　　　" & "補強後"
                End If
            Else
                Me.Text = "耐震Check5　　　" & FileName & "　補強後"
            End If
        ElseIf SindanNaiyoChk = 3 Then
            If FormNameChk = False Then
                If EhimeSyosiki(3) <> "" Then
                    Me.Text = "耐震Check5　　　" & EhimeSyosiki(3) & "　様　　診断時"
                Else
                    Me.Text = "耐震Check5　　　" & "診断時"
                End If
            Else
                Me.Text = "耐震Check5　　　" & FileName & "　診断時"
            End If
        ElseIf SindanNaiyoChk = 4 Then
            If FormNameChk = False Then
                If EhimeSyosiki(3) <> "" Then
                    Me.Text = "耐震Check5　　　" & EhimeSyosiki(3) & "　様　　改修診断時"
                Else
                    Me.Text = "耐震Check5　　　" & "改修診断時"
                End If
            Else
                Me.Text = "耐震Check5　　　" & FileName & "　改修診断時"
            End If
        ElseIf SindanNaiyoChk = 5 Then
            If FormNameChk = False Then
                If EhimeSyosiki(3) <> "" Then
                    Me.Text = "耐震Check5　　　" & EhimeSyosiki(3) & "　様　　改修完了時"
                Else
                    Me.Text = "耐震Check5　　　" & "改修完了時"
                End If
            Else
                Me.Text = "耐震Check5　　　" & FileName & "　改修完了時"
            End If
        Else
            If FormNameChk = False Then
                If EhimeSyosiki(3) <> "" Then
                    Me.Text = "耐震Check5　　　" & EhimeSyosiki(3) & "　様"
                Else
                    Me.Text = "耐震Check5　　　"
                End If
            Else
                Me.Text = "耐震Check5　　　" & FileName
            End If
        End If

        ' Komoku slots 8, 9, 12 and 13 are not set here, so they keep whatever they held before.
        Komoku(1) = Text設計郵便.Text
        Komoku(2) = Text設計住所１.Text
        Komoku(3) = Text設計事名１.Text
        Komoku(4) = Text設計氏名.Text
        Komoku(5) = Text設計電話.Text
        Komoku(6) = Text設計事登録.Text
        Komoku(7) = Text設計資格.Text
        Komoku(10) = Text設計住所２.Text
        Komoku(11) = Text設計事名２.Text
        Komoku(14) = Text建物仕様屋根.Text
        Komoku(15) = Text建物仕様外壁.Text
        Komoku(16) = Text焼津相談士１.Text
        Komoku(17) = Text焼津相談士２.Text
        Komoku(18) = Text焼津相談士３.Text
        Komoku(19) = Text焼津相談士４.Text

        ' The soft-ground multiplier is applied only for JibanSyurui 2 with the box checked.
        ' Otherwise it is exactly 1.
        If JibanSyurui = 2 And Check軟弱地盤.Checked = True Then
            ' A blank entry, or one outside 1 to 1.5, falls back to 1.5. Non-numeric text gives
            ' Val 0, so it also becomes 1.5.
            If Text軟弱地盤割増.Text = "" Or Val(Text軟弱地盤割増.Text) < 1 Or Val(Text軟弱地盤割増.Text) > 1.5 Then
                JibanBairitu = 1.5
            Else
                ' The value is truncated, not rounded, to two decimals. For example, "1.237" gives
                ' Fix(123.7) = 123, so 1.23, and the box is rewritten as "1.23".
                JibanBairitu = Fix(Val(Text軟弱地盤割増.Text) * 100) / 100
            End If
            Text軟弱地盤割増.Text = Format(JibanBairitu, "0.00")
        Else
            JibanBairitu = 1
        End If
        Label必耐軟弱地.Text = Format(JibanBairitu, "0.00")
        Label精必耐軟弱地.Text = Format(JibanBairitu, "0.00")
        ' Val returns 0 when the label text is not numeric, so a blank label gives zero here.
        WWWRekaTeigen = Val(Label劣化計算値.Text)

        ' If none of the three radio buttons is checked, TairyokuKeisan keeps its previous value.
        If Radio必耐基準施行.Checked = True Then
            TairyokuKeisan = 1
        ElseIf Radio必耐略算偏心.Checked = True Then
            TairyokuKeisan = 2
        ElseIf Radio必耐略算充足.Checked = True Then
            TairyokuKeisan = 3
        End If

        ' A shape multiplier is read only while its box is enabled, and a disabled box leaves
        ' DfTanpenWarimasi unchanged. Values below 1 are raised to 1 and the box is reset to
        ' "1.00". Values of 1 or more are kept without truncation, unlike the soft-ground value.
        If Text形状割増１階.Enabled = True And Val(Text形状割増１階.Text) >= 1 Then
            DfTanpenWarimasi(1) = Val(Text形状割増１階.Text)
        ElseIf Text形状割増１階.Enabled = True And Val(Text形状割増１階.Text) < 1 Then
            DfTanpenWarimasi(1) = 1
            Text形状割増１階.Text = "1.00"
        End If
        If Text形状割増２階.Enabled = True And Val(Text形状割増２階.Text) >= 1 Then
            DfTanpenWarimasi(2) = Val(Text形状割増２階.Text)
        ElseIf Text形状割増２階.Enabled = True And Val(Text形状割増２階.Text) < 1 Then
            DfTanpenWarimasi(2) = 1
            Text形状割増２階.Text = "1.00"
        End If
        If Text形状割増３階.Enabled = True And Val(Text形状割増３階.Text) >= 1 Then
            DfTanpenWarimasi(3) = Val(Text形状割増３階.Text)
        ElseIf Text形状割増３階.Enabled = True And Val(Text形状割増３階.Text) < 1 Then
            DfTanpenWarimasi(3) = 1
            Text形状割増３階.Text = "1.00"
        End If

        ' C0sendanryoku takes Sekoreikaju(21) only when it is strictly greater than 1. Exactly 1,
        ' blank or lower resets the stored string to "1.00" and uses 1.
        If TaiShindan = 2 Then
            If Val(Sekoreikaju(21)) > 1 Then
                C0sendanryoku = Val(Sekoreikaju(21))
            Else
                Sekoreikaju(21) = "1.00"
                C0sendanryoku = 1
            End If
            If GoPrnChk = False Then
                壁入替ToolStripMenuItem.Text = "耐力壁①-⑩に入替"
                If Button接合金物一覧.Visible = False Then
                    ' Kabeirekae runs when Group精密Box is taller than the free space below
                    ' GroupBox2. The lower limit of that space is the bottom of main_bord, or
                    ' Button接合金物一覧's top with a 6-pixel margin when that button is visible.
                    If Group精密Box.Height > main_bord.Top + main_bord.Height - GroupBox2.Top - GroupBox2.Height - 3 Then
                        Kabeirekae()
                    End If
                Else
                    If Group精密Box.Height > Button接合金物一覧.Top - GroupBox2.Top - GroupBox2.Height - 6 Then
                        Kabeirekae()
                    End If
                End If
            End If
        End If

        ' Snow depth is clamped to 1 through 2.5. For example, "3" becomes 2.5 with the box set to
        ' "2.5", and "0.4" becomes 1 with "1.0". In-range values keep their text as typed.
        If TasetuTiku = 2 Then
            If Val(Text最深積雪量.Text) >= 1 And Val(Text最深積雪量.Text) <= 2.5 Then
                SekisetuHukasa = Val(Text最深積雪量.Text)
            ElseIf Val(Text最深積雪量.Text) < 1 Then
                SekisetuHukasa = 1
                Text最深積雪量.Text = "1.0"
            ElseIf Val(Text最深積雪量.Text) > 2.5 Then
                SekisetuHukasa = 2.5
                Text最深積雪量.Text = "2.5"
            End If
        Else
            ' Any TasetuTiku other than 2 is forced to 1 and SekisetuTairyoku is zeroed, while
            ' SekisetuHukasa keeps its old value.
            TasetuTiku = 1
            SekisetuTairyoku = 0
        End If

        ' The empty Then branch means the focus and radio-button reset below runs only when
        ' SaiKeisanCHK is False.
        If SaiKeisanCHK = True Then
        Else
            FocusCHK = False

            If GoPrnChk = False Then
                ' With Kaidate 0, the three floor-selection buttons are disabled. Otherwise 当階 is
                ' selected. A KisoBunRui outside 1 to 3 leaves the foundation radio selection
                ' unchanged.
                If Kaidate = 0 Then
                    RadioButton下階.Enabled = False
                    RadioButton当階.Enabled = False
                    RadioButton上階.Enabled = False
                Else
                    RadioButton当階.Checked = True
                End If
                If KisoBunRui = 1 Then
                    Radio精密基礎1.Checked = True
                End If
                If KisoBunRui = 2 Then
                    Radio精密基礎2.Checked = True
                End If
                If KisoBunRui = 3 Then
                    Radio精密基礎3.Checked = True
                End If
                GroupBox1.Visible = True
                GroupBox2.Visible = True
                ' DoEvents processes pending window messages, so the newly shown group boxes are
                ' painted before the panel is enabled.
                Application.DoEvents()

                Panel入力状態.Enabled = True
                Application.DoEvents()
            End If
        End If


        ' A damper checkbox is cleared only when both its name and its strength box are blank.
        If Text制震壁付.Text = "" And Text制震壁付耐力.Text = "" Then
            Check制震壁付.Checked = False
        End If
        If Text制震仕口.Text = "" And Text制震仕口耐力.Text = "" Then
            Check制震仕口.Checked = False
        End If
        DanperName = Text制震仕口.Text
        ' With TaiShindan 1, only the strength value decides whether a damper is usable. In other
        ' modes, strength and stiffness must both be nonzero. The wall-type damper (Danper2) sets
        ' only its flag and radio button, never the multipliers.
        If TaiShindan = 1 Then
            If Val(Text制震仕口耐力.Text) = 0 Then
                DanperUMUchk = False
                DanperBairitu = 0
                DanperBairitu1 = 0
                RadioButton制震金具.Enabled = False
            Else
                DanperUMUchk = True
                DanperBairitu = Val(Text制震仕口耐力.Text)
                DanperBairitu1 = Val(Text制震仕口剛性.Text)
                ' Writing Val back as text normalizes the entry. For example, "2.50" becomes "2.5"
                ' and non-numeric text would become "0".
                Text制震仕口耐力.Text = Val(Text制震仕口耐力.Text)
                RadioButton制震金具.Enabled = True
            End If
            If Val(Text制震壁付耐力.Text) = 0 Then
                Danper2UMUchk = False
                RadioButton制震壁.Enabled = False
            Else
                Danper2UMUchk = True
                RadioButton制震壁.Enabled = True
            End If
        Else
            If Val(Text制震仕口耐力.Text) = 0 Or Val(Text制震仕口剛性.Text) = 0 Then
                DanperUMUchk = False
                DanperBairitu = 0
                DanperBairitu1 = 0
                RadioButton制震金具.Enabled = False
            Else
                DanperUMUchk = True
                DanperBairitu = Val(Text制震仕口耐力.Text)
                DanperBairitu1 = Val(Text制震仕口剛性.Text)
                Text制震仕口耐力.Text = Val(Text制震仕口耐力.Text)
                Text制震仕口剛性.Text = Val(Text制震仕口剛性.Text)
                RadioButton制震金具.Enabled = True
            End If
            If Val(Text制震壁付耐力.Text) = 0 Or Val(Text制震壁付剛性.Text) = 0 Then
                Danper2UMUchk = False
                RadioButton制震壁.Enabled = False
            Else
                Danper2UMUchk = True
                RadioButton制震壁.Enabled = True
            End If
        End If

        ' A wall type whose description in column 1 contains one of the five markers gets column
        ' 14 set to 2 if it also contains タスキ, or 1 if it does not. Rows without a marker get
        ' columns 13, 14 and 15 zeroed. The Else branch classifies rows the same way and differs
        ' only in how TokuYukaSiyo is filled.
        If TaiShindan = 1 Then
            For i = 0 To 39
                If InStr(KabeYoso(i, 1), "鉄筋9φ") <> 0 Then
                    If InStr(KabeYoso(i, 1), "タスキ") <> 0 Then
                        KabeYoso(i, 14) = 2
                    Else
                        KabeYoso(i, 14) = 1
                    End If
                ElseIf InStr(KabeYoso(i, 1), "15*90") <> 0 Then
                    If InStr(KabeYoso(i, 1), "タスキ") <> 0 Then
                        KabeYoso(i, 14) = 2
                    Else
                        KabeYoso(i, 14) = 1
                    End If
                ElseIf InStr(KabeYoso(i, 1), "30*90") <> 0 Then
                    If InStr(KabeYoso(i, 1), "タスキ") <> 0 Then
                        KabeYoso(i, 14) = 2
                    Else
                        KabeYoso(i, 14) = 1
                    End If
                ElseIf InStr(KabeYoso(i, 1), "45*90") <> 0 Then
                    If InStr(KabeYoso(i, 1), "タスキ") <> 0 Then
                        KabeYoso(i, 14) = 2
                    Else
                        KabeYoso(i, 14) = 1
                    End If
                ElseIf InStr(KabeYoso(i, 1), "90*90") <> 0 Then
                    If InStr(KabeYoso(i, 1), "タスキ") <> 0 Then
                        KabeYoso(i, 14) = 2
                    Else
                        KabeYoso(i, 14) = 1
                    End If
                Else
                    KabeYoso(i, 14) = 0
                    KabeYoso(i, 13) = 0
                    KabeYoso(i, 15) = 0
                End If
            Next i
            ' With TaiShindan 1, the five special floor entries are blanked, both the
            ' specification text and the multiplier.
            TokuYukaSiyo(0, 0) = ""
            TokuYukaSiyo(1, 0) = ""
            TokuYukaSiyo(2, 0) = ""
            TokuYukaSiyo(3, 0) = ""
            TokuYukaSiyo(4, 0) = ""
            TokuYukaSiyo(0, 1) = ""
            TokuYukaSiyo(1, 1) = ""
            TokuYukaSiyo(2, 1) = ""
            TokuYukaSiyo(3, 1) = ""
            TokuYukaSiyo(4, 1) = ""

        Else
            For i = 0 To 39
                If InStr(KabeYoso(i, 1), "鉄筋9φ") <> 0 Then
                    If InStr(KabeYoso(i, 1), "タスキ") <> 0 Then
                        KabeYoso(i, 14) = 2
                    Else
                        KabeYoso(i, 14) = 1
                    End If
                ElseIf InStr(KabeYoso(i, 1), "15*90") <> 0 Then
                    If InStr(KabeYoso(i, 1), "タスキ") <> 0 Then
                        KabeYoso(i, 14) = 2
                    Else
                        KabeYoso(i, 14) = 1
                    End If
                ElseIf InStr(KabeYoso(i, 1), "30*90") <> 0 Then
                    If InStr(KabeYoso(i, 1), "タスキ") <> 0 Then
                        KabeYoso(i, 14) = 2
                    Else
                        KabeYoso(i, 14) = 1
                    End If
                ElseIf InStr(KabeYoso(i, 1), "45*90") <> 0 Then
                    If InStr(KabeYoso(i, 1), "タスキ") <> 0 Then
                        KabeYoso(i, 14) = 2
                    Else
                        KabeYoso(i, 14) = 1
                    End If
                ElseIf InStr(KabeYoso(i, 1), "90*90") <> 0 Then
                    If InStr(KabeYoso(i, 1), "タスキ") <> 0 Then
                        KabeYoso(i, 14) = 2
                    Else
                        KabeYoso(i, 14) = 1
                    End If
                Else
                    KabeYoso(i, 14) = 0
                    KabeYoso(i, 13) = 0
                    KabeYoso(i, 15) = 0
                End If
            Next i

            TokuYukaSiyo(0, 0) = Text床倍率仕様1.Text
            TokuYukaSiyo(1, 0) = Text床倍率仕様2.Text
            TokuYukaSiyo(2, 0) = Text床倍率仕様3.Text
            TokuYukaSiyo(3, 0) = Text床倍率仕様4.Text
            TokuYukaSiyo(4, 0) = Text床倍率仕様5.Text
            TokuYukaSiyo(0, 1) = Text床倍率1.Text
            TokuYukaSiyo(1, 1) = Text床倍率2.Text
            TokuYukaSiyo(2, 1) = Text床倍率3.Text
            TokuYukaSiyo(3, 1) = Text床倍率4.Text
            TokuYukaSiyo(4, 1) = Text床倍率5.Text

            ' Positive multipliers are truncated to two decimals and stored back as strings, so
            ' "1.456" becomes "1.45". Only positive entries have their text box reformatted as
            ' "0.00", and blank or zero boxes are left as typed.
            For i = 0 To 4
                If Val(TokuYukaSiyo(i, 1)) > 0 Then
                    TokuYukaSiyo(i, 1) = Fix(Val(TokuYukaSiyo(i, 1)) * 100) / 100
                End If
            Next i
            If Val(TokuYukaSiyo(0, 1)) > 0 Then Text床倍率1.Text = Format(Val(TokuYukaSiyo(0, 1)), "0.00")
            If Val(TokuYukaSiyo(1, 1)) > 0 Then Text床倍率2.Text = Format(Val(TokuYukaSiyo(1, 1)), "0.00")
            If Val(TokuYukaSiyo(2, 1)) > 0 Then Text床倍率3.Text = Format(Val(TokuYukaSiyo(2, 1)), "0.00")
            If Val(TokuYukaSiyo(3, 1)) > 0 Then Text床倍率4.Text = Format(Val(TokuYukaSiyo(3, 1)), "0.00")
            If Val(TokuYukaSiyo(4, 1)) > 0 Then Text床倍率5.Text = Format(Val(TokuYukaSiyo(4, 1)), "0.00")

            ' Floor records have CadData column 0 equal to 13. Those whose column 10 is 18 or more
            ' point to special entry (column 10 − 18), so 18 maps to row 0 and 22 to row 4. If
            ' that entry has no specification or a zero multiplier, the record falls back to
            ' number 17 with multiplier 0. LCNT is used as a flag for the warning.
            LCNT = 0
            For i = 1 To LineCount
                If CadData(i, 0) = 13 And Val(CadData(i, 10)) - 1 >= 17 Then
                    If TokuYukaSiyo(Val(CadData(i, 10)) - 18, 0) = "" Or Val(TokuYukaSiyo(Val(CadData(i, 10)) - 18, 1)) = 0 Then
                        CadData(i, 6) = 0
                        CadData(i, 10) = 17
                        LCNT = 1
                    Else
                        ' A valid special entry copies its truncated multiplier into the record's
                        ' column 6.
                        CadData(i, 6) = TokuYukaSiyo(Val(CadData(i, 10)) - 18, 1)
                    End If
                End If
            Next i
            If LCNT = 1 Then
                MessageBox.Show("入力されている床剛性の、特殊床倍率が、" & vbCr & "削除されましたので、剛性番号が付いて" & vbCr & _
                                "いない領域が、発生しました。" & vbCr & vbCr & "属性編集が、必要です。", _
                                "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            End If
        End If

        ' Wall records have CadData column 0 equal to 4. Their column 9 holds a 1-based wall-type
        ' number matched to KabeYoso row LCNT, where column 9 = LCNT + 1. LCNT is reused here as
        ' the inner loop index.
        If LineCount <> 0 Then
            For i = 1 To LineCount
                If CadData(i, 0) = 4 Then
                    For LCNT = 0 To 39
                        If CadData(i, 9) = LCNT + 1 Then
                            CadData(i, 14) = KabeYoso(LCNT, 6)
                            CadData(i, 15) = KabeYoso(LCNT, 11)
                            WorkWarimasi(0, 0) = 0
                            WorkWarimasi(0, 1) = 0
                            WorkWarimasi(1, 0) = 0
                            WorkWarimasi(1, 1) = 0
                            ' When both column 35 and column 36 are zero, columns 14 and 15 keep
                            ' the unreduced KabeYoso values set just above. They are also kept
                            ' when column 32 is below 1.
                            If Val(CadData(i, 35)) = 0 And Val(CadData(i, 36)) = 0 Then
                            Else
                                If Val(CadData(i, 32)) >= 1 Then
                                    ' A side is reduced only when its ratio r = side ÷ column 32
                                    ' lies above 0.7 and below 1. r is scaled by 0.9 and truncated
                                    ' to three decimals. For example, 1.6 ÷ 2.0 = 0.8 gives 0.72,
                                    ' and with KabeYoso column 3 = 2.5 the reduction is Fix(2.5 ×
                                    ' 0.28 × 100 + 0.01) / 100 = 0.70. The added 0.01 keeps
                                    ' floating-point values such as 69.9999 from truncating one
                                    ' step low.
                                    If Val(CadData(i, 35)) > 0 AndAlso Val(CadData(i, 35)) < Val(CadData(i, 32)) AndAlso Val(CadData(i, 35)) / Val(CadData(i, 32)) > 0.7 Then
                                        WorkWarimasi2 = Fix((Val(CadData(i, 35)) / Val(CadData(i, 32)) * 0.9) * 1000) / 1000
                                        WorkWarimasi(0, 0) = Fix(Val(KabeYoso(LCNT, 3)) * (1 - WorkWarimasi2) * 100 + 0.01) / 100
                                        WorkWarimasi(0, 1) = Fix(Val(KabeYoso(LCNT, 8)) * (1 - WorkWarimasi2) + 0.01)
                                    End If
                                    If Val(CadData(i, 36)) > 0 AndAlso Val(CadData(i, 36)) < Val(CadData(i, 32)) AndAlso Val(CadData(i, 36)) / Val(CadData(i, 32)) > 0.7 Then
                                        WorkWarimasi2 = Fix((Val(CadData(i, 36)) / Val(CadData(i, 32)) * 0.9) * 1000) / 1000
                                        WorkWarimasi(1, 0) = Fix(Val(KabeYoso(LCNT, 5)) * (1 - WorkWarimasi2) * 100 + 0.01) / 100
                                        WorkWarimasi(1, 1) = Fix(Val(KabeYoso(LCNT, 10)) * (1 - WorkWarimasi2) + 0.01)
                                    End If
                                    ' Both side reductions are subtracted from the KabeYoso
                                    ' totals. A side whose ratio failed the test contributes zero.
                                    CadData(i, 14) = Val(KabeYoso(LCNT, 6)) - Val(WorkWarimasi(0, 0)) - Val(WorkWarimasi(1, 0))
                                    CadData(i, 15) = Val(KabeYoso(LCNT, 11)) - Val(WorkWarimasi(0, 1)) - Val(WorkWarimasi(1, 1))
                                End If
                            End If
                            CadData(i, 10) = KabeYoso(LCNT, 16)
                            ' Columns 30 and 31 carry KabeYoso columns 13 and 15 only for wall
                            ' types classified as 1 or 2 above. Every other wall type gets zero.
                            If KabeYoso(LCNT, 14) = 1 Or KabeYoso(LCNT, 14) = 2 Then
                                CadData(i, 30) = KabeYoso(LCNT, 13)
                                CadData(i, 31) = KabeYoso(LCNT, 15)
                            Else
                                CadData(i, 30) = 0
                                CadData(i, 31) = 0
                            End If
                            ' Column 13 values come in pairs: 1 with 2, 4 with 5, and 7 with 8. If
                            ' the record already holds the partner of the KabeYoso value, it is
                            ' kept. If it holds a partner from another pair, it is switched to
                            ' this pair's partner; for example, KabeYoso 4 with record 8 becomes
                            ' 5. Any other record value is overwritten with the KabeYoso value, so
                            ' record 3 with KabeYoso 4 becomes 4.
                            If KabeYoso(LCNT, 17) = 1 And CadData(i, 13) = 2 Then
                            ElseIf KabeYoso(LCNT, 17) = 4 And CadData(i, 13) = 5 Then
                            ElseIf KabeYoso(LCNT, 17) = 7 And CadData(i, 13) = 8 Then
                            ElseIf KabeYoso(LCNT, 17) = 1 And (CadData(i, 13) = 5 Or CadData(i, 13) = 8) Then
                                CadData(i, 13) = 2
                            ElseIf KabeYoso(LCNT, 17) = 4 And (CadData(i, 13) = 2 Or CadData(i, 13) = 8) Then
                                CadData(i, 13) = 5
                            ElseIf KabeYoso(LCNT, 17) = 7 And (CadData(i, 13) = 2 Or CadData(i, 13) = 5) Then
                                CadData(i, 13) = 8
                            Else
                                CadData(i, 13) = KabeYoso(LCNT, 17)
                            End If
                        End If
                    Next LCNT
                End If
            Next i
        End If
        If GoPrnChk = False Then
            ' The damper-count menu is enabled when either damper flag set above is True.
            If DanperUMUchk = True Or Danper2UMUchk = True Then
                制震金具箇所数ToolStripMenuItem.Enabled = True
            Else
                制震金具箇所数ToolStripMenuItem.Enabled = False
            End If
        End If

        ' Ratios read as zero, including from blank labels, are replaced by 0.1, so every stored
        ' ratio is nonzero.
        If SonotaTrykChk = False Then
            MukaikoKabeRitu(0, 0) = Val(Labelαwx1.Text)
            MukaikoKabeRitu(0, 1) = Val(Labelαwx2.Text)
            MukaikoKabeRitu(0, 2) = Val(Labelαwx3.Text)

            MukaikoKabeRitu(1, 0) = Val(Labelαwy1.Text)
            MukaikoKabeRitu(1, 1) = Val(Labelαwy2.Text)
            MukaikoKabeRitu(1, 2) = Val(Labelαwy3.Text)

            For i = 0 To 2
                If MukaikoKabeRitu(0, i) = 0 Then MukaikoKabeRitu(0, i) = 0.1
                If MukaikoKabeRitu(1, i) = 0 Then MukaikoKabeRitu(1, i) = 0.1
            Next i

            ' For each direction, even indexes 0, 2 and 4 take the 建長 boxes with suffixes 1 to 3,
            ' and odd indexes 1, 3 and 5 take the matching 壁長 boxes.
            MukaikoKabeYoNagasa(0, 0) = Val(Text無開建長X1.Text)
            MukaikoKabeYoNagasa(0, 1) = Val(Text無開壁長X1.Text)
            MukaikoKabeYoNagasa(0, 2) = Val(Text無開建長X2.Text)
            MukaikoKabeYoNagasa(0, 3) = Val(Text無開壁長X2.Text)
            MukaikoKabeYoNagasa(0, 4) = Val(Text無開建長X3.Text)
            MukaikoKabeYoNagasa(0, 5) = Val(Text無開壁長X3.Text)

            MukaikoKabeYoNagasa(1, 0) = Val(Text無開建長Y1.Text)
            MukaikoKabeYoNagasa(1, 1) = Val(Text無開壁長Y1.Text)
            MukaikoKabeYoNagasa(1, 2) = Val(Text無開建長Y2.Text)
            MukaikoKabeYoNagasa(1, 3) = Val(Text無開壁長Y2.Text)
            MukaikoKabeYoNagasa(1, 4) = Val(Text無開建長Y3.Text)
            MukaikoKabeYoNagasa(1, 5) = Val(Text無開壁長Y3.Text)
        End If

        ' All six fields receive the same HozonCHK value at the end of every call.
        stuvwxy = HozonCHK
        stuuwxy = HozonCHK
        stuvvxy = HozonCHK
        stuvxxy = HozonCHK
        sttvwxy = HozonCHK
        stuwwxy = HozonCHK

    End Sub

End Class
