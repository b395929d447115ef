' Copies the main form's summary inputs into shared fields and arrays, clamping or defaulting
' numeric entries and writing the cleaned values back into their controls. It first builds the
' window title from SindanNaiyoChk, FormNameChk, EhimeSyosiki(3) and FileName. It then sets the
' soil, shape, snow and damper factors. Much of the work branches on TaiShindan: when it is 1, the
' special floor specifications are cleared, and otherwise they are copied, truncated and applied
' to CAD area rows, with a warning if any row loses its specification. Results are stored in
' fields and control states rather than returned.
Option Strict Off
Option Explicit On
Partial Public Class maincad
    Inherits System.Windows.Forms.Form
#Region "概要設定"
    Private Sub 概要設定()
        Dim J As Integer
        Dim GA As Integer
        J = 0
        GA = 0
        ' SindanNaiyoChk values 1 to 5 each add a stage label to the title, and any other value
        ' adds none. When FormNameChk is False, the title uses EhimeSyosiki(3) followed by 様, or
        ' nothing if that entry is empty. When FormNameChk is True, it uses FileName instead.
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

        ' Komoku indices 8, 9, 12 and 13 are not assigned here, so they keep whatever values they
        ' already held.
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

        ' The factor rises above 1 only when JibanSyurui is 2 and the checkbox is ticked. A blank
        ' entry, or a value outside 1 to 1.5, falls back to the maximum of 1.5, not to 1. Valid
        ' entries are truncated to two decimals, so 1.237 gives 123.7, then 123, then 1.23, and
        ' the box is rewritten as "1.23".
        If JibanSyurui = 2 And Check軟弱地盤.Checked = True Then
            If Text軟弱地盤割増.Text = "" Or Val(Text軟弱地盤割増.Text) < 1 Or Val(Text軟弱地盤割増.Text) > 1.5 Then
                JibanBairitu = 1.5
            Else
                JibanBairitu = Fix(Val(Text軟弱地盤割増.Text) * 100) / 100
            End If
            Text軟弱地盤割増.Text = Format(JibanBairitu, "0.00")
        Else
            JibanBairitu = 1
        End If
        ' Both labels show the same factor, and show 1.00 whenever the soil condition above is not
        ' met.
        Label必耐軟弱地.Text = Format(JibanBairitu, "0.00")
        Label精必耐軟弱地.Text = Format(JibanBairitu, "0.00")

        ' Val reads only the leading numeric part of the label, so a label without a number gives
        ' 0.
        WWWRekaTeigen = Val(Label劣化計算値.Text)

        ' If none of the three radio buttons is checked, TairyokuKeisan keeps its previous value.
        If Radio必耐基準施行.Checked = True Then
            TairyokuKeisan = 1
        ElseIf Radio必耐略算偏心.Checked = True Then
            TairyokuKeisan = 2
        ElseIf Radio必耐略算充足.Checked = True Then
            TairyokuKeisan = 3
        End If

        ' A floor's factor is updated only while its box is enabled, so disabled floors keep their
        ' earlier DfTanpenWarimasi value. Values below 1 are raised to 1 and the box is reset:
        ' "0.8" becomes 1 and "1.00". There is no upper bound, and values of 1 or more are stored
        ' as typed without being reformatted.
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

        ' Sekoreikaju(21) is used only when it exceeds 1. Anything else, including exactly 1,
        ' resets it to "1.00" with C0sendanryoku at 1. The menu caption is set before Kabeirekae
        ' runs, and both are skipped while GoPrnChk is True.
        If TaiShindan = 2 Then
            If Val(Sekoreikaju(21)) > 1 Then
                C0sendanryoku = Val(Sekoreikaju(21))
            Else
                Sekoreikaju(21) = "1.00"
                C0sendanryoku = 1
            End If
            If GoPrnChk = False Then
                壁入替ToolStripMenuItem.Text = "耐力壁①-⑩に入替"
                Kabeirekae()
            End If
        End If

        ' The snow depth is clamped to the range 1 to 2.5: 3 becomes 2.5 and 0.5 becomes 1, with
        ' the box rewritten to match. Any TasetuTiku other than 2 is forced to 1 and
        ' SekisetuTairyoku is zeroed, while SekisetuHukasa keeps its old value.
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
            TasetuTiku = 1
            SekisetuTairyoku = 0
        End If

        ' With Kaidate 0, the floor radio buttons are left as they are. Otherwise the lower option
        ' is disabled and the current floor is selected.
        If Kaidate = 0 Then
        Else
            RadioButton下階.Enabled = False
            RadioButton当階.Enabled = True
            RadioButton上階.Enabled = True
            RadioButton当階.Checked = True
        End If


        ' These checks only ever clear a damper checkbox, and only when both its name and strength
        ' boxes are empty. They never tick one.
        If Text制震壁付.Text = "" And Text制震壁付耐力.Text = "" Then
            Check制震壁付.Checked = False
        End If

        If Text制震仕口.Text = "" And Text制震仕口耐力.Text = "" Then
            Check制震仕口.Checked = False
        End If

        ' DanperName is taken from the box whether or not a damper ends up active.
        DanperName = Text制震仕口.Text

        ' When TaiShindan is 1, a nonzero strength alone enables the joint damper, and
        ' DanperBairitu1 copies the stiffness even if it is zero. Writing CStr(Val(...)) back
        ' normalizes the text, so "2.50" becomes "2.5". The wall-mounted damper only sets
        ' Danper2UMUchk and its radio button, and stores no factor.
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
                Text制震仕口耐力.Text = CStr(Val(Text制震仕口耐力.Text))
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
            ' In every other mode, each damper needs both a nonzero strength and a nonzero
            ' stiffness. If either is missing, that damper is disabled and, for the joint damper,
            ' both factors are zeroed.
            If Val(Text制震仕口耐力.Text) = 0 Or Val(Text制震仕口剛性.Text) = 0 Then
                DanperUMUchk = False
                DanperBairitu = 0
                DanperBairitu1 = 0
                RadioButton制震金具.Enabled = False
            Else
                DanperUMUchk = True
                DanperBairitu = Val(Text制震仕口耐力.Text)
                DanperBairitu1 = Val(Text制震仕口剛性.Text)
                Text制震仕口耐力.Text = CStr(Val(Text制震仕口耐力.Text))
                Text制震仕口剛性.Text = CStr(Val(Text制震仕口剛性.Text))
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

        ' For each of wall rows 0 to 39, a description in KabeYoso(J, 1) containing one of the
        ' five brace sizes sets column 14 to 2 if it also contains "タスキ", and to 1 otherwise. Any
        ' other row has columns 13, 14 and 15 cleared. The same loop runs in both branches; only
        ' the TokuYukaSiyo handling differs.
        If TaiShindan = 1 Then
            For J = 0 To 39
                If InStr(KabeYoso(J, 1), "鉄筋9φ") <> 0 Then
                    If InStr(KabeYoso(J, 1), "タスキ") <> 0 Then
                        KabeYoso(J, 14) = 2
                    Else
                        KabeYoso(J, 14) = 1
                    End If
                ElseIf InStr(KabeYoso(J, 1), "15*90") <> 0 Then
                    If InStr(KabeYoso(J, 1), "タスキ") <> 0 Then
                        KabeYoso(J, 14) = 2
                    Else
                        KabeYoso(J, 14) = 1
                    End If
                ElseIf InStr(KabeYoso(J, 1), "30*90") <> 0 Then
                    If InStr(KabeYoso(J, 1), "タスキ") <> 0 Then
                        KabeYoso(J, 14) = 2
                    Else
                        KabeYoso(J, 14) = 1
                    End If
                ElseIf InStr(KabeYoso(J, 1), "45*90") <> 0 Then
                    If InStr(KabeYoso(J, 1), "タスキ") <> 0 Then
                        KabeYoso(J, 14) = 2
                    Else
                        KabeYoso(J, 14) = 1
                    End If
                ElseIf InStr(KabeYoso(J, 1), "90*90") <> 0 Then
                    If InStr(KabeYoso(J, 1), "タスキ") <> 0 Then
                        KabeYoso(J, 14) = 2
                    Else
                        KabeYoso(J, 14) = 1
                    End If
                Else
                    KabeYoso(J, 14) = 0
                    KabeYoso(J, 13) = 0
                    KabeYoso(J, 15) = 0
                End If
            Next
            ' In this mode, all five special floor entries have their names (column 0) and factors
            ' (column 1) blanked.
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
            For J = 0 To 39
                If InStr(KabeYoso(J, 1), "鉄筋9φ") <> 0 Then
                    If InStr(KabeYoso(J, 1), "タスキ") <> 0 Then
                        KabeYoso(J, 14) = 2
                    Else
                        KabeYoso(J, 14) = 1
                    End If
                ElseIf InStr(KabeYoso(J, 1), "15*90") <> 0 Then
                    If InStr(KabeYoso(J, 1), "タスキ") <> 0 Then
                        KabeYoso(J, 14) = 2
                    Else
                        KabeYoso(J, 14) = 1
                    End If
                ElseIf InStr(KabeYoso(J, 1), "30*90") <> 0 Then
                    If InStr(KabeYoso(J, 1), "タスキ") <> 0 Then
                        KabeYoso(J, 14) = 2
                    Else
                        KabeYoso(J, 14) = 1
                    End If
                ElseIf InStr(KabeYoso(J, 1), "45*90") <> 0 Then
                    If InStr(KabeYoso(J, 1), "タスキ") <> 0 Then
                        KabeYoso(J, 14) = 2
                    Else
                        KabeYoso(J, 14) = 1
                    End If
                ElseIf InStr(KabeYoso(J, 1), "90*90") <> 0 Then
                    If InStr(KabeYoso(J, 1), "タスキ") <> 0 Then
                        KabeYoso(J, 14) = 2
                    Else
                        KabeYoso(J, 14) = 1
                    End If
                Else
                    KabeYoso(J, 14) = 0
                    KabeYoso(J, 13) = 0
                    KabeYoso(J, 15) = 0
                End If
            Next
            ' Column 0 holds the five specification names and column 1 their factor text, both
            ' copied straight from the boxes.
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

            ' Positive factors are truncated to two decimals and stored back into the string array
            ' through implicit conversion, so 0.987 becomes 0.98. Zero, negative or non-numeric
            ' entries are left as typed.
            For J = 0 To 4
                If Val(TokuYukaSiyo(J, 1)) > 0 Then
                    TokuYukaSiyo(J, 1) = Fix(Val(TokuYukaSiyo(J, 1)) * 100) / 100
                End If
            Next

            ' Only positive factors are redisplayed with two decimals, such as "1.5" becoming
            ' "1.50". Other boxes keep their text.
            If Val(TokuYukaSiyo(0, 1)) > 0 Then
                Text床倍率1.Text = Format(Val(TokuYukaSiyo(0, 1)), "0.00")
            End If
            If Val(TokuYukaSiyo(1, 1)) > 0 Then
                Text床倍率2.Text = Format(Val(TokuYukaSiyo(1, 1)), "0.00")
            End If
            If Val(TokuYukaSiyo(2, 1)) > 0 Then
                Text床倍率3.Text = Format(Val(TokuYukaSiyo(2, 1)), "0.00")
            End If
            If Val(TokuYukaSiyo(3, 1)) > 0 Then
                Text床倍率4.Text = Format(Val(TokuYukaSiyo(3, 1)), "0.00")
            End If
            If Val(TokuYukaSiyo(4, 1)) > 0 Then
                Text床倍率5.Text = Format(Val(TokuYukaSiyo(4, 1)), "0.00")
            End If

            ' Rows of type 13 whose column 10 is 18 or more point to special floor entry (column
            ' 10 minus 18), so 18 maps to entry 0 and 22 to entry 4. If that entry has no name or
            ' a zero factor, the row's factor in column 6 is zeroed, its number is reset to 17,
            ' and GA records the loss. Otherwise column 6 takes the entry's factor.
            GA = 0
            For J = 1 To LineCount
                If CadData(J, 0) = 13 And Val(CadData(J, 10)) - 1 >= 17 Then
                    If TokuYukaSiyo(Val(CadData(J, 10)) - 18, 0) = "" Or Val(TokuYukaSiyo(Val(CadData(J, 10)) - 18, 1)) = 0 Then
                        CadData(J, 6) = 0
                        CadData(J, 10) = 17
                        GA = 1
                    Else
                        CadData(J, 6) = TokuYukaSiyo(Val(CadData(J, 10)) - 18, 1)
                    End If
                End If
            Next

            ' The warning appears once, however many rows were reset.
            If GA = 1 Then
                MessageBox.Show("入力されている床剛性の、特殊床倍率が、" & vbCr &
                                "削除されましたので、剛性番号が付いて" & vbCr &
                    "いない領域が、発生しました。" & vbCr & vbCr &
                    "属性編集が、必要です。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If

#Region "CADの制振壁、金具の有無"

        ' The menu is enabled when either damper flag is set, and is left untouched while GoPrnChk
        ' is True.
        If GoPrnChk = False Then
            If DanperUMUchk = True Or Danper2UMUchk = True Then
                制震金具箇所数ToolStripMenuItem.Enabled = True
            Else
                制震金具箇所数ToolStripMenuItem.Enabled = False
            End If
        End If

#End Region

#Region "その他特事"

        ' Three ratios are read for each of the X and Y directions. A ratio of zero, such as one
        ' from a blank label, is replaced with 0.1.
        If SonotaTrykChk = False Then
            MukaikoKabeRitu(0, 0) = Val(Labelαwx1.Text)
            MukaikoKabeRitu(0, 1) = Val(Labelαwx2.Text)
            MukaikoKabeRitu(0, 2) = Val(Labelαwx3.Text)
            MukaikoKabeRitu(1, 0) = Val(Labelαwy1.Text)
            MukaikoKabeRitu(1, 1) = Val(Labelαwy2.Text)
            MukaikoKabeRitu(1, 2) = Val(Labelαwy3.Text)


            For J = 0 To 2
                If MukaikoKabeRitu(0, J) = 0 Then
                    MukaikoKabeRitu(0, J) = 0.1
                End If
                If MukaikoKabeRitu(1, J) = 0 Then
                    MukaikoKabeRitu(1, J) = 0.1
                End If
            Next

            ' Even positions hold building lengths and odd positions hold wall lengths, for
            ' entries 1 to 3 in X (row 0) and Y (row 1). Zero values are not defaulted here.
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

#End Region
    End Sub

#End Region
End Class
