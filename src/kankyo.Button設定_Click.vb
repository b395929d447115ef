' Applies the settings form's choices when its button is clicked. After a Yes/No confirmation,
' control states are copied into the shared KankyoSettei array at fixed indexes and into
' module-level variables, several numeric entries are clamped to ranges, and controls on maincad
' are updated to match. Where a new choice disagrees with the current state, some steps ask the
' user whether to adopt it, and a No keeps the old value. The whole KankyoSettei array is then
' written to 耐震環境設定.dat under KihonFolder, the autosave menu item is shown or hidden, and the form
' closes.
Partial Public Class kankyo
    Inherits Form

    Private Sub Button設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button設定.Click
        Dim openCHK As Integer
        Dim OpenCHK1 As String

        ' Button2 makes No the default, so pressing Enter cancels. Choosing No leaves the settings
        ' and the file untouched and keeps the form open.
        If MessageBox.Show("設定した内容で、環境設定に登録します。" & vbCr & vbCr &
                           "よろしいですか？", "確認",
                           MessageBoxButtons.YesNo,
                           MessageBoxIcon.Question,
                           MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If
        '------------- ＯＳ1.X.X 環境　----------------------------------------------------
        KankyoSettei(19) = Check視認性向上.Checked
        ' Checked is a Boolean, but the stored element is tested against the text "True". This
        ' pattern, used again below, relies on the element holding "True" or "False" after the
        ' assignment.
        If KankyoSettei(19) = "True" Then
            GRIDColorUpCHK = True
        Else
            GRIDColorUpCHK = False
        End If


        ' Truncates the grid size toward zero to one decimal place. For example, "910.37" becomes
        ' 9103.7, Fix gives 9103, and the result is 910.3. Empty or non-numeric text gives 0
        ' through Val.
        DfGRIDReg = Fix(Val(Textグリッド寸法.Text) * 10) / 10
        KankyoSettei(20) = DfGRIDReg
        DfGRID = DfGRIDReg
        ' GRID is a quarter of the grid size, so 910.3 gives 227.575.
        GRID = DfGRID / 4

        maincad.Text１間寸法.Text = DfGRID '90616

        ' If no radio in this group is checked, KankyoSettei(24) keeps its earlier value and
        ' GridColor is read back from it. The same holds for the other If-chains of radios below.
        If Radioグリッド淡.Checked Then KankyoSettei(24) = 0
        If Radioグリッドやや淡.Checked Then KankyoSettei(24) = 1
        If Radioグリッドやや濃.Checked Then KankyoSettei(24) = 2
        If Radioグリッド濃.Checked Then KankyoSettei(24) = 3
        GridColor = Val(KankyoSettei(24))

        KankyoSettei(22) = Checkグリッド表示.Checked
        If KankyoSettei(22) = "True" Then
            GRIDONCHK = True
        Else
            GRIDONCHK = False
        End If

        KankyoSettei(23) = Check部屋中グリッド印刷.Checked
        If KankyoSettei(23) = "True" Then
            GRIDinsatuCHK = True
        Else
            GRIDinsatuCHK = False
        End If
        ' Seven radios map to 0 through 6 for KankyoSettei(300). The Y group below does the same
        ' for 301, and the origin group maps four corners to 0 through 3 for 302.
        If Radio通り芯Ｘ1.Checked Then KankyoSettei(300) = 0
        If Radio通り芯Ｘ2.Checked Then KankyoSettei(300) = 1
        If Radio通り芯Ｘ3.Checked Then KankyoSettei(300) = 2
        If Radio通り芯Ｘ4.Checked Then KankyoSettei(300) = 3
        If Radio通り芯Ｘ5.Checked Then KankyoSettei(300) = 4
        If Radio通り芯Ｘ6.Checked Then KankyoSettei(300) = 5
        If Radio通り芯Ｘ7.Checked Then KankyoSettei(300) = 6
        XJikumei = Val(KankyoSettei(300))

        If Radio通り芯Ｙ1.Checked Then KankyoSettei(301) = 0
        If Radio通り芯Ｙ2.Checked Then KankyoSettei(301) = 1
        If Radio通り芯Ｙ3.Checked Then KankyoSettei(301) = 2
        If Radio通り芯Ｙ4.Checked Then KankyoSettei(301) = 3
        If Radio通り芯Ｙ5.Checked Then KankyoSettei(301) = 4
        If Radio通り芯Ｙ6.Checked Then KankyoSettei(301) = 5
        If Radio通り芯Ｙ7.Checked Then KankyoSettei(301) = 6
        YJikumei = Val(KankyoSettei(301))

        If Radio原点左下.Checked Then KankyoSettei(302) = 0
        If Radio原点左上.Checked Then KankyoSettei(302) = 1
        If Radio原点右上.Checked Then KankyoSettei(302) = 2
        If Radio原点右下.Checked Then KankyoSettei(302) = 3
        SinGenten = Val(KankyoSettei(302))

        KankyoSettei(40) = Check許容偏心距離表示.Checked
        If KankyoSettei(40) = "True" Then
            KyoyoHensinChk = True
        Else
            KyoyoHensinChk = False
        End If
        ' Values below 50 are raised to 50, so "30", an empty box and non-numeric text all store
        ' 50, while "120" stores 120. Gosa is then read back from the stored element.
        If Val(Text吸着距離.Text) < 50 Then '20090716吸着距離の桁数が小さいと誤動作'
            KankyoSettei(31) = 50
        Else
            KankyoSettei(31) = Val(Text吸着距離.Text)
        End If
        Gosa = Val(KankyoSettei(31))

        KankyoSettei(35) = Text制震基点.Text
        KankyoSettei(36) = Text制震高.Text
        KankyoSettei(37) = Text制震幅.Text
        KankyoSettei(38) = Text制震分割.Text
        Ykiten = Val(KankyoSettei(35))
        Ytaka = Val(KankyoSettei(36))
        Yhaba = Val(KankyoSettei(37))
        Ybunkatu = Val(KankyoSettei(38))

        ' Clamps the value. Empty text, or anything Val reads as zero or less, gives 20, and 50 or
        ' more gives 50. Values in between pass through, so "35.5" stays 35.5.
        If Text作図誤差.Text = "" Then
            KankyoSettei(41) = 20
        ElseIf Val(Text作図誤差.Text) >= 50 Then '200911026'
            KankyoSettei(41) = 50
        ElseIf Val(Text作図誤差.Text) <= 0 Then
            KankyoSettei(41) = 20
        Else
            KankyoSettei(41) = Val(Text作図誤差.Text)
        End If

        SakuzuGosa = Val(KankyoSettei(41))

        If Radio画面標準１.Checked Then KankyoSettei(43) = 1
        If Radio画面標準２.Checked Then KankyoSettei(43) = 2
        If Radio画面標準３.Checked Then KankyoSettei(43) = 3
        If Radio画面標準４.Checked Then KankyoSettei(43) = 4
        If Radio画面標準５.Checked Then KankyoSettei(43) = 5
        HyojunBairitu = Val(KankyoSettei(43))

        KankyoSettei(44) = Check矢印操作.Checked
        If KankyoSettei(44) = "True" Then
            IdoKakuninCHK = True
        Else
            IdoKakuninCHK = False
        End If

        If Radio拡大倍率２.Checked Then KankyoSettei(53) = 2
        If Radio拡大倍率３.Checked Then KankyoSettei(53) = 3
        If Radio拡大倍率４.Checked Then KankyoSettei(53) = 4
        If Radio拡大倍率５.Checked Then KankyoSettei(53) = 5
        If Radio拡大倍率６.Checked Then KankyoSettei(53) = 6
        ZoomBaiRitu = Val(KankyoSettei(53))


        If Radioスケール０.Checked Then KankyoSettei(54) = 0
        If Radioスケール１.Checked Then KankyoSettei(54) = 1
        If Radioスケール２.Checked Then KankyoSettei(54) = 2
        If Radioスケール３.Checked Then KankyoSettei(54) = 3
        If Radioスケール４.Checked Then KankyoSettei(54) = 4
        ScaleHyoji = Val(KankyoSettei(54))

        ' Unlike most flags, KankyoSettei(59) and KankyoSettei(69) use "1" for checked and "2" for
        ' unchecked. Code reading them must test these codes rather than "True".
        If Check斜め表示.Checked Then
            NanameMojiHyojiChk = True
            KankyoSettei(59) = "1"
        Else
            NanameMojiHyojiChk = False
            KankyoSettei(59) = "2"
        End If
        If CheckＹ方向表示.Checked Then
            YkabeMojiHyojiChk = True
            KankyoSettei(69) = "1"
        Else
            YkabeMojiHyojiChk = False
            KankyoSettei(69) = "2"
        End If
        ' If no radio here is checked, HyojiKakudairitu keeps its previous value, and that value
        ' goes into KankyoSettei(27).
        If Radio表示1.Checked Then
            HyojiKakudairitu = 1
        ElseIf Radio表示2.Checked Then
            HyojiKakudairitu = 2
        ElseIf Radio表示3.Checked Then
            HyojiKakudairitu = 3
        ElseIf Radio表示4.Checked Then
            HyojiKakudairitu = 4
        ElseIf Radio表示5.Checked Then
            HyojiKakudairitu = 5
        End If
        KankyoSettei(27) = HyojiKakudairitu

        '90616
        If サブパネル表示Check.Checked Then
            SubPaneiHyoji = True
            maincad.サブパネルToolStripMenuItem.Checked = True
            ' Panel筋かい表 is shown only when WorkSentakuSyile is 1, but unchecking hides it whatever
            ' WorkSentakuSyile holds.
            If WorkSentakuSyile = 1 Then
                maincad.Panel筋かい表.Visible = True
            End If
            KankyoSettei(28) = "True"
        Else
            SubPaneiHyoji = False
            maincad.サブパネルToolStripMenuItem.Checked = False
            maincad.Panel筋かい表.Visible = False
            KankyoSettei(28) = "False"
        End If

        KankyoSettei(10) = Checkフォームタイトル.Checked
        If KankyoSettei(10) = "True" Then
            FormNameChk = True
        Else
            FormNameChk = False
        End If

        KankyoSettei(50) = Check自動保存.Checked
        If KankyoSettei(50) = "True" Then
            JidoHozonChk = True
        Else
            JidoHozonChk = False
        End If
        KankyoSettei(51) = Text自動保存時間.Text
        ' The raw text is stored first, and anything outside 1 to 10 is replaced with 10, so "0",
        ' "0.5" and "15" all become 10. JidoHozonTime then drops the fraction, so "3.7" gives 3.
        If Val(KankyoSettei(51)) < 1 Then KankyoSettei(51) = 10 '自動保存時間１分以下
        If Val(KankyoSettei(51)) > 10 Then KankyoSettei(51) = 10 '自動保存時間１０分以上
        JidoHozonTime = Fix(Val(KankyoSettei(51)))
        If Check自動保存.Checked Then
            ' Timer2 gets a 1000 ms interval and HozonTime is reset to 0 whenever these settings
            ' are applied with autosave on. Unchecking stops Timer2.
            maincad.Timer2.Enabled = True
            maincad.Timer2.Interval = 1000
            HozonTime = 0
        Else

            maincad.Timer2.Enabled = False
        End If
        KankyoSettei(52) = Check床重複.Checked
        If KankyoSettei(52) = "True" Then
            JuhukuUMUChk = True
        Else
            JuhukuUMUChk = False
        End If

        KankyoSettei(42) = Text表示座標.Text
        ' KankyoSettei(42) keeps the text exactly as entered; only HyojiZahyo receives its numeric
        ' Val.
        HyojiZahyo = Val(KankyoSettei(42))
        '----------------------------------------------------------  20120214 プリンター関係 ----------------------------------
        'グリッド表示は先頭の操作環境にて変数処理している。
        KankyoSettei(63) = Checkプリンター設定.Checked
        If KankyoSettei(63) = "True" Then
            PrinetSetteiChk = True
        Else
            PrinetSetteiChk = False
        End If

        KankyoSettei(64) = CheckＢａｌ印刷方法.Checked
        If KankyoSettei(64) = "True" Then
            BalPriChk = True
        Else
            BalPriChk = False
        End If

        KankyoSettei(65) = Check壁厚太く.Checked

        KankyoSettei(66) = Check壁色黒.Checked

        If KankyoSettei(65) = "True" Then
            KabeHotomeChk = True
        Else
            KabeHotomeChk = False
        End If

        If KankyoSettei(66) = "True" Then
            KabeIroChk = True
        Else
            KabeIroChk = False
        End If
        ' KankyoSettei(62) chooses between the two print forms as 0 or 1. KankyoSettei(61) below
        ' records with 1 or 0 whether date printing is on at all.
        If Radio日時印刷.Checked Then KankyoSettei(62) = 0
        If Radio日付印刷.Checked Then KankyoSettei(62) = 1
        DATEinsatu = Val(KankyoSettei(62))

        If Check日時印刷.Checked Then
            KankyoSettei(61) = 1
        Else
            KankyoSettei(61) = 0
        End If
        DATEinsatuCHK = Val(KankyoSettei(61))
        '--------------------------------------------------------------------------------------------------------------------------------------------------------
        If Check保存方法変更.Checked Then
            FozonHenkoChk = True
        Else
            FozonHenkoChk = False
        End If
        ' KankyoSettei(90) and KankyoSettei(91) receive the Boolean flags directly. FozonHenkoChk2
        ' also decides which delete call is used before the file is rewritten.
        KankyoSettei(90) = FozonHenkoChk '20120214


        ''------------------------------------------------------------------------------

        If Check保存方式変更.Checked Then
            FozonHenkoChk2 = True
        Else
            FozonHenkoChk2 = False
        End If
        KankyoSettei(91) = FozonHenkoChk2 '20120709

        If CheckFile保存方法.Checked Then
            FileHozonChk = True
            KankyoSettei(92) = "True" '20120214
        Else
            FileHozonChk = False
            KankyoSettei(92) = "False" '20120214
        End If


        '-------------------------------------- プリンター関係 終わり ------------------------------
        If RadioＭＳゴシック.Checked Then KankyoSettei(67) = "ＭＳ ゴシック"
        ' If neither font radio is checked, KankyoSettei(67) and InsatuFont keep the earlier font
        ' name.
        If RadioＭＳ明朝.Checked Then KankyoSettei(67) = "ＭＳ 明朝"
        InsatuFont = KankyoSettei(67)

        KankyoSettei(76) = TextＤＸＦ柱幅.Text
        DxfHasiraHaba = Val(KankyoSettei(76))
        If RadioDXFＣＡＤ一般.Checked Then KankyoSettei(79) = 1
        If RadioDXFＤＲＡＣＡＤ.Checked Then KankyoSettei(79) = 0
        DxfCADType = Val(KankyoSettei(79))
        KankyoSettei(80) = TextＤＸＦ文字制限.Text
        DxfMojiSu = Val(KankyoSettei(80))

        '-------------- 耐震共通フォルダ保存   Start -------------------------------------------------------------------------       Start20120201変数に保存方法4筋かい等、5金物仕様
        SyokiGoseiTeigen(0, 2) = Val(Text剛低基２Ｘ.Text)
        ' SyokiGoseiTeigen, rows 0 to 3 in columns 2 and 3, is filled straight from the text
        ' boxes. It is not copied into KankyoSettei here, so it is not part of the file written
        ' below.
        SyokiGoseiTeigen(0, 3) = Val(Text剛低基３Ｘ.Text)
        SyokiGoseiTeigen(1, 2) = Val(Text剛低基２Ｙ.Text)
        SyokiGoseiTeigen(1, 3) = Val(Text剛低基３Ｙ.Text)
        SyokiGoseiTeigen(2, 2) = Val(Text剛低略２Ｘ.Text)
        SyokiGoseiTeigen(2, 3) = Val(Text剛低略３Ｘ.Text)
        SyokiGoseiTeigen(3, 2) = Val(Text剛低略２Ｙ.Text)
        SyokiGoseiTeigen(3, 3) = Val(Text剛低略３Ｙ.Text)

        KankyoSettei(30) = Text斜め壁誤差.Text
        NanameGosa = Val(KankyoSettei(30))

        KankyoSettei(100) = Check９００未満連続壁.Checked
        If KankyoSettei(100) = "True" Then
            DFRenkabe = True
        Else
            DFRenkabe = False
        End If

        DFJokaiChk = False
        ' DFJokaiChk starts False and is set only by the checkbox. Its value is then stored in
        ' KankyoSettei(270).
        If Check壁位置階数.Checked Then DFJokaiChk = True ' ５％増し基準階数
        KankyoSettei(270) = DFJokaiChk
        '異なる場合 100714
        If DFJokaiChk = True And JokaiChk1 = False _
            And Kaidate > 0 Then
            ' This prompt appears only when Kaidate > 0 and the checkbox is on while JokaiChk1 is
            ' False. Yes aligns JokaiChk1 and selects the matching radio on maincad; No leaves the
            ' two different.
            If MessageBox.Show("壁耐力低減係数の取り扱い方法" & vbCr &
                              "環境設定：「壁位置の係数」" & vbCr &
                              "概要設定：「建物の階数」" & vbCr & vbCr &
                              "環境設定に統一しますか？", "確認",
                              MessageBoxButtons.YesNo,
                              MessageBoxIcon.Question,
                              MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                JokaiChk1 = True
                maincad.Radio壁位置階数.Checked = True '20130801 ここで選択されているか、調べ処理
            End If
        End If
        If DFJokaiChk = False And JokaiChk1 = True _
           And Kaidate > 0 Then
            ' This handles the opposite mismatch: the checkbox is off while JokaiChk1 is True. Yes
            ' clears JokaiChk1 and selects Radio建物階数 on maincad.
            If MessageBox.Show("壁耐力低減係数の取り扱い方法" & vbCr &
                             "環境設定：「建物の階数」" & vbCr &
                             "概要設定：「壁位置の係数」" & vbCr & vbCr &
                             "環境設定に統一しますか？", "確認",
                                MessageBoxButtons.YesNo,
                                MessageBoxIcon.Question,
                                MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                JokaiChk1 = False
                maincad.Radio建物階数.Checked = True '20130801
            End If
        End If


        '-------------------------------------------------------------------------------------------------------      20120507軸組図    
        If Radio壁A.Checked Then KaisyuHyojiNO = 0
        ' Together with Radio壁A, twenty radios map to KaisyuHyojiNO 0 through 19. This value is
        ' set in memory only, and no KankyoSettei element receives it here.
        If Radio壁B.Checked Then KaisyuHyojiNO = 1
        If Radio壁C.Checked Then KaisyuHyojiNO = 2
        If Radio壁D.Checked Then KaisyuHyojiNO = 3
        If Radio壁E.Checked Then KaisyuHyojiNO = 4
        If Radio壁F.Checked Then KaisyuHyojiNO = 5
        If Radio壁G.Checked Then KaisyuHyojiNO = 6
        If Radio壁H.Checked Then KaisyuHyojiNO = 7
        If Radio壁I.Checked Then KaisyuHyojiNO = 8
        If Radio壁J.Checked Then KaisyuHyojiNO = 9
        If Radio壁K.Checked Then KaisyuHyojiNO = 10
        If Radio壁L.Checked Then KaisyuHyojiNO = 11
        If Radio壁M.Checked Then KaisyuHyojiNO = 12
        If Radio壁N.Checked Then KaisyuHyojiNO = 13
        If Radio壁O.Checked Then KaisyuHyojiNO = 14
        If Radio壁P.Checked Then KaisyuHyojiNO = 15
        If Radio壁Q.Checked Then KaisyuHyojiNO = 16
        If Radio壁R.Checked Then KaisyuHyojiNO = 17
        If Radio壁S.Checked Then KaisyuHyojiNO = 18
        If Radio壁T.Checked Then KaisyuHyojiNO = 19

        ' Both flags are stored as the numbers 1 or 0, not as "True" or "False".
        If Check任意形状割増.Checked Then KeijoWarimasiChk = 1 Else KeijoWarimasiChk = 0
        KankyoSettei(133) = KeijoWarimasiChk
        If Check精密有開口.Checked Then KaikoKijunTairyokuChk = 1 Else KaikoKijunTairyokuChk = 0
        KankyoSettei(134) = KaikoKijunTairyokuChk

        ' 劣化度　精密診断　90805
        If KankyoSettei(290) = "True" Then
            ' OpenCHK1 mirrors the saved KankyoSettei(290). Anything other than "True" counts as
            ' "False".
            OpenCHK1 = "True"
        Else
            OpenCHK1 = "False"
        End If
        ' And binds tighter than Or, so the empty branch runs only when the saved value, the
        ' checkbox and RekkaTeigenChk are all True or all False. Any other mix prompts; for
        ' example, a saved "True" with the checkbox off and RekkaTeigenChk True asks.
        If OpenCHK1 = "True" And Check精密劣化低減.Checked = True And RekkaTeigenChk = True Or
           OpenCHK1 = "False" And Check精密劣化低減.Checked = False And RekkaTeigenChk = False Then
        Else
            If MessageBox.Show("精密診断で、劣化低減係数の採用方法が変わりました。" & vbCr & vbCr &
                              "よろしいですか？", "精密診断劣化低減係数",
                              MessageBoxButtons.YesNo,
                              MessageBoxIcon.Question,
                               MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                ' On Yes the checkbox wins and is saved to KankyoSettei(290). On No,
                ' RekkaTeigenChk and the stored element stay as they were even though the checkbox
                ' differs.
                If Check精密劣化低減.Checked = True Then
                    RekkaTeigenChk = True
                Else
                    RekkaTeigenChk = False
                End If
                KankyoSettei(290) = RekkaTeigenChk '90805 
            End If

        End If

        If Check壁長桁数変更.Checked Then
            KetaHyojiChk = True
        Else
            KetaHyojiChk = False
        End If
        KankyoSettei(81) = KetaHyojiChk

        If KankyoSettei(291) = "True" Then
            OpenCHK1 = "True"
        Else
            OpenCHK1 = "False"
        End If
        ' Uses the same three-way agreement test, with KankyoSettei(291), Check精算法表31 and
        ' Jusoku31Chk. On Yes the checkbox value is adopted and stored; on No both stay unchanged.
        If OpenCHK1 = "True" And Check精算法表31.Checked = True And Jusoku31Chk = True Or
           OpenCHK1 = "False" And Check精算法表31.Checked = False And Jusoku31Chk = False Then
        Else
            If MessageBox.Show("配置低減に使用する必要耐力係数の" & vbCr &
                               "採用方法が変わりました。" & vbCr & vbCr &
                               "よろしいですか？", "充足率で精算法を使用する場合",
                               MessageBoxButtons.YesNo,
                               MessageBoxIcon.Question,
                               MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                If Check精算法表31.Checked = True Then
                    Jusoku31Chk = True
                Else
                    Jusoku31Chk = False
                End If
                KankyoSettei(291) = Jusoku31Chk '90805 20130809
            End If
        End If

        UtinoriKabeTaka(1) = Val(Text壁内法１階.Text)
        UtinoriKabeTaka(2) = Val(Text壁内法２階.Text)
        UtinoriKabeTaka(3) = Val(Text壁内法３階.Text)
        ' Inner wall heights for floors 1 to 3 are raised to at least 1, so an empty box, "0" or a
        ' negative entry becomes 1. These values are not written to KankyoSettei here.
        If UtinoriKabeTaka(1) < 1 Then
            UtinoriKabeTaka(1) = 1
        End If
        If UtinoriKabeTaka(2) < 1 Then
            UtinoriKabeTaka(2) = 1
        End If
        If UtinoriKabeTaka(3) < 1 Then
            UtinoriKabeTaka(3) = 1
        End If

        If Check基礎仕様表示.Checked Then KisoSiyoPrnChk = 1 Else KisoSiyoPrnChk = 0
        KankyoSettei(131) = KisoSiyoPrnChk

        '------------- Y版用変数 -----------------------------------------------------------
        If RadioＮ値計算１.Checked Then KankyoSettei(280) = "True" Else KankyoSettei(280) = "False"
        ' KankyoSettei(280) is written as text by the radio just above, so L1HasiraCHK follows
        ' RadioＮ値計算１ directly.
        If KankyoSettei(280) = "True" Then '90119
            L1HasiraCHK = True
        Else
            L1HasiraCHK = False
        End If
        If Radio壁倍率変換１.Checked Then TSBairitudataChk = True Else TSBairitudataChk = False  '10122317
        KankyoSettei(271) = TSBairitudataChk
        If Check石膏ボード考慮.Checked Then TSdataChk1 = 1 Else TSdataChk1 = 0  '10122317  石こうボード
        If Checkその他ボード考慮.Checked Then TSdataChk2 = 1 Else TSdataChk2 = 0  '10122317  
        If Check壁倍率３位.Checked Then TSdataChk3 = 1 Else TSdataChk3 = 0  '10122317  
        KankyoSettei(272) = TSdataChk1
        KankyoSettei(273) = TSdataChk2
        KankyoSettei(274) = TSdataChk3
        ' The DF-prefixed copies take the same values as the working flags just set.
        DFTSBairitudataChk = TSBairitudataChk
        DFTSdataChk1 = TSdataChk1
        DFTSdataChk2 = TSdataChk2
        DFTSdataChk3 = TSdataChk3

        KankyoSettei(252) = Text仕様１金物１.Text
        KankyoSettei(253) = Text仕様１金物２.Text
        KankyoSettei(254) = Text仕様１金物３.Text
        KankyoSettei(255) = Text仕様１金物４.Text
        KankyoSettei(256) = Text仕様１金物５.Text
        KankyoSettei(257) = Text仕様１金物６.Text
        KankyoSettei(258) = Text仕様１金物７.Text
        KankyoSettei(259) = Text仕様１金物８.Text
        KankyoSettei(260) = Text仕様１金物９.Text
        KankyoSettei(261) = Text仕様１金物１０.Text
        KankyoSettei(262) = Text仕様１金物１１.Text

        ' Kanamono(0) to Kanamono(10) copy the eleven texts just stored in KankyoSettei(252) to
        ' KankyoSettei(262), keeping both in step.
        Kanamono(0) = KankyoSettei(252)
        Kanamono(1) = KankyoSettei(253)
        Kanamono(2) = KankyoSettei(254)
        Kanamono(3) = KankyoSettei(255)
        Kanamono(4) = KankyoSettei(256)
        Kanamono(5) = KankyoSettei(257)
        Kanamono(6) = KankyoSettei(258)
        Kanamono(7) = KankyoSettei(259)
        Kanamono(8) = KankyoSettei(260)
        Kanamono(9) = KankyoSettei(261)
        Kanamono(10) = KankyoSettei(262)



        If Check仕様１有18.Checked Then HDhyojiChk(0) = 1 Else HDhyojiChk(0) = 0
        If Check仕様１有28.Checked Then HDhyojiChk(1) = 1 Else HDhyojiChk(1) = 0
        If Check仕様１有37.Checked Then HDhyojiChk(2) = 1 Else HDhyojiChk(2) = 0
        If Check仕様１有47.Checked Then HDhyojiChk(3) = 1 Else HDhyojiChk(3) = 0
        If Check仕様１有56.Checked Then HDhyojiChk(4) = 1 Else HDhyojiChk(4) = 0
        If Check仕様１有56超.Checked Then HDhyojiChk(5) = 1 Else HDhyojiChk(5) = 0
        ' The six checkbox flags go to KankyoSettei(304) through KankyoSettei(309) as 1 or 0.
        KankyoSettei(304) = HDhyojiChk(0)
        KankyoSettei(305) = HDhyojiChk(1)
        KankyoSettei(306) = HDhyojiChk(2)
        KankyoSettei(307) = HDhyojiChk(3)
        KankyoSettei(308) = HDhyojiChk(4)
        KankyoSettei(309) = HDhyojiChk(5)

        '---------------- Y版用変数 終わり -------------------------------------------------------------------        End 20120201変数に保存

        '--------------  終わり 耐震共通フォルダ保存  -------------------------------------------------------------------

        '------------------------------ 120301 Start --------------------------------------------------------------------------
        If Radio文字3.Checked Then
            ' The room list width follows the chosen character count: 3 gives 68, 4 gives 78, 5
            ' gives 89 and 6 gives 100. With no radio checked, the width and KankyoSettei(26) are
            ' left unchanged.
            SitumeiHyoHaba = 3
            KankyoSettei(26) = "3"
            maincad.List室名一覧.Width = 68 ' 3なら  68
        ElseIf Radio文字4.Checked Then
            SitumeiHyoHaba = 4
            KankyoSettei(26) = "4"
            maincad.List室名一覧.Width = 78 ' 4なら  78
        ElseIf Radio文字5.Checked Then
            SitumeiHyoHaba = 5
            KankyoSettei(26) = "5"
            maincad.List室名一覧.Width = 89
        ElseIf Radio文字6.Checked Then
            SitumeiHyoHaba = 6
            KankyoSettei(26) = "6"
            maincad.List室名一覧.Width = 100
        End If
        If Check室名リスト行間.Checked Then
            GyokanChk = True
            KankyoSettei(25) = "True"
            ' ItemHeight 17 is set only in owner-drawn fixed mode. Switching back to Normal leaves
            ' ItemHeight as it was.
            maincad.List室名一覧.DrawMode = DrawMode.OwnerDrawFixed
            maincad.List室名一覧.ItemHeight = 17
        Else
            GyokanChk = False
            KankyoSettei(25) = "False"
            maincad.List室名一覧.DrawMode = DrawMode.Normal
        End If
        '-------------------------------------------------------------------------------------------- 120301 end

        If RadioＨＡＳＰ確認１.Checked Then
            KankyoSettei(110) = 0
        ElseIf RadioＨＡＳＰ確認２.Checked Then
            KankyoSettei(110) = 1
        ElseIf RadioＨＡＳＰ確認３.Checked Then
            KankyoSettei(110) = 2 '130801
        End If
        ' If none of the three radios is checked, KankyoSettei(110) keeps its earlier code and
        ' HaspChkHoho is read back from it.
        HaspChkHoho = Val(KankyoSettei(110))

        KankyoSettei(112) = CheckＨＡＳＰ起動同時終了.Checked
        If KankyoSettei(112) = "True" Then
            HaspDojiSyuryoChk = True
        Else
            HaspDojiSyuryoChk = False
        End If

        Dim FILENAMECHECK1 As String
        Dim FILENAMECHECK2 As String


        FILENAMECHECK1 = KihonFolder & "\耐震環境設定.dat"
        ' Dir returns an empty string when the file is absent, so deletion happens only for an
        ' existing file.
        FILENAMECHECK2 = Dir(FILENAMECHECK1)
        If FILENAMECHECK2 <> "" Then
            If FozonHenkoChk2 = True Then
                ' Both branches delete the same file. FozonHenkoChk2 only picks between
                ' System.IO.File.Delete and the Kill statement.
                System.IO.File.Delete(FILENAMECHECK1)
            Else
                Kill(FILENAMECHECK1)
            End If
        End If

        ' Deleting first matters because FileOpen in Binary mode does not truncate an existing
        ' file, and a shorter write could leave old bytes at the end. FreeFile supplies an unused
        ' file number, and FileClose releases it after the whole array is written.
        openCHK = FreeFile()
        FileOpen(openCHK, FILENAMECHECK1, OpenMode.Binary, OpenAccess.Write)
        FilePut(openCHK, KankyoSettei)
        FileClose(openCHK)
        ' When PTypeChk is 1, the menu item is hidden and control jumps straight to closing. This
        ' skips the autosave notice and the AUTOSAVE file check.
        If PTypeChk = 1 Then
            maincad.AUTO開くToolStripMenuItem.Visible = False
            GoTo SAV
        End If
        ' The notice appears only when autosave is checked and JidoHozonHenChk is False. It
        ' reports JidoHozonTime, already clamped to 1 through 10.
        If JidoHozonHenChk = False And Check自動保存.Checked = True Then
            MessageBox.Show(JidoHozonTime & " 分毎に、" &
                            "ＤＡＴＡを自動保存します。" & vbCr &
                            "" & vbCr &
                            "場所：デフォルトフォルダ：ライブラリ＞ドキュメント＞耐震Check5" & vbCr &
                            "名前：AUTOSAVE.ta5n",
             "自動保存", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        If Check自動保存.Checked = True Then
            FILENAMECHECK1 = KihonFolder & "\AUTOSAVE.ta5n"
            FILENAMECHECK2 = Dir(FILENAMECHECK1)
            ' The AUTO menu item becomes visible only if autosave is on and AUTOSAVE.ta5n already
            ' exists in KihonFolder.
            If FILENAMECHECK2 = "" Then
                maincad.AUTO開くToolStripMenuItem.Visible = False
            Else
                maincad.AUTO開くToolStripMenuItem.Visible = True
            End If

        Else
            maincad.AUTO開くToolStripMenuItem.Visible = False
        End If

SAV:
        ' Every path past the confirmation reaches this point, closing the form after the settings
        ' file has been written.
        Me.Close()
    End Sub
End Class
