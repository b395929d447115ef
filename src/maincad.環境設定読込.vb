' Copies the saved environment settings, held as strings in the shared KankyoSettei array, into
' the form's position, size and window state and into the many flags, numbers and paths the rest
' of the form reads. Flags are parsed by exact text match: most become True only for "True", while
' a few default to True and become False only for "False". Numbers go through Val, so empty or
' non-numeric text yields 0 unless a minimum or default is applied. A few entries are written back
' into KankyoSettei when corrected, and any runtime error stops loading and shows a warning.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub 環境設定読込()
        ' Any error, such as an index beyond the array's bounds or a Val result too large for an
        ' Integer property, jumps to Err_; values assigned before the failing line stay in effect.
        On Error GoTo Err_

        Me.Left = Val(KankyoSettei(0))
        Me.Top = Val(KankyoSettei(1))
        Me.Width = Val(KankyoSettei(2))
        Me.Height = Val(KankyoSettei(3))

        ' "0" and "1" both give a normal window; any other text leaves WindowState as it already
        ' was.
        If KankyoSettei(4) = "0" Then
            Me.WindowState = FormWindowState.Normal
        ElseIf KankyoSettei(4) = "1" Then
            Me.WindowState = FormWindowState.Normal
        ElseIf KankyoSettei(4) = "2" Then
            Me.WindowState = FormWindowState.Maximized
        End If

        ' Only a normal window is checked against the screen size. For example, Left 1500 plus
        ' Width 600 is 2100, which exceeds a HyojiGamenW of 1920, so the window moves to the
        ' top-left corner.
        If Me.WindowState = FormWindowState.Normal Then
            If HyojiGamenW < Me.Width + Me.Left Or HyojiGamenH < Me.Height + Me.Top Then
                Me.Left = 0
                Me.Top = 0
            End If
        End If

        ' A negative coordinate on either axis resets both, so a window saved partly off-screen
        ' reopens at the origin.
        If Me.Left < 0 Or Me.Top < 0 Then
            Me.Left = 0
            Me.Top = 0
        End If

        If KankyoSettei(10) = "True" Then
            FormNameChk = True
        Else
            FormNameChk = False
        End If

        ' Default-on flag: anything other than exactly "False", including an empty entry, sets it
        ' to True.
        If KankyoSettei(19) = "False" Then
            GRIDColorUpCHK = False
        Else
            GRIDColorUpCHK = True
        End If

        DfGRIDReg = Val(KankyoSettei(20))

        If KankyoSettei(22) = "True" Then
            GRIDONCHK = True
        Else
            GRIDONCHK = False
        End If

        If KankyoSettei(23) = "True" Then
            GRIDinsatuCHK = True
        Else
            GRIDinsatuCHK = False
        End If

        GridColor = Val(KankyoSettei(24))

        If KankyoSettei(25) = "False" Then
            GyokanChk = False
        Else
            GyokanChk = True
        End If

        ' Sets a minimum of 3: "2" or an empty entry gives 3, while "5" gives 5.
        If Val(KankyoSettei(26)) <= 3 Then
            SitumeiHyoHaba = 3
        Else
            SitumeiHyoHaba = Val(KankyoSettei(26))
        End If

        ' Sets a minimum of 1, so an empty or zero entry gives 1.
        If Val(KankyoSettei(27)) <= 1 Then
            HyojiKakudairitu = 1
        Else
            HyojiKakudairitu = Val(KankyoSettei(27))
        End If

        ' An empty entry counts as True; any other text except "True" gives False.
        If KankyoSettei(28) <> "" Then
            If KankyoSettei(28) = "True" Then
                SubPaneiHyoji = True
            Else
                SubPaneiHyoji = False
            End If
        Else
            SubPaneiHyoji = True
        End If

        NanameGosa = Val(KankyoSettei(30))
        Gosa = Val(KankyoSettei(31))

        Ykiten = Val(KankyoSettei(35))
        Ytaka = Val(KankyoSettei(36))
        Yhaba = Val(KankyoSettei(37))
        Ybunkatu = Val(KankyoSettei(38))

        ' An empty entry keeps whatever WallstatDRIVE already held instead of clearing it.
        If Not KankyoSettei(39) = "" Then
            WallstatDRIVE = KankyoSettei(39)
        End If

        If KankyoSettei(40) = "True" Then
            KyoyoHensinChk = True
        Else
            KyoyoHensinChk = False
        End If

        SakuzuGosa = Val(KankyoSettei(41))
        HyojiZahyo = Val(KankyoSettei(42))
        HyojunBairitu = Val(KankyoSettei(43))

        If KankyoSettei(44) = "True" Then
            IdoKakuninCHK = True
        Else
            IdoKakuninCHK = False
        End If

        ' These four paths are taken as stored, so an empty entry does clear them, unlike
        ' WallstatDRIVE and TaihiDRIVE.
        DATADRIVE = KankyoSettei(45)
        DXFDRIVE = KankyoSettei(46)
        WEEDRIVE = KankyoSettei(47)
        T3DATADRIVE = KankyoSettei(48)

        If Not KankyoSettei(49) = "" Then
            TaihiDRIVE = KankyoSettei(49)
        End If

        If KankyoSettei(50) = "True" Then
            JidoHozonChk = True
        Else
            JidoHozonChk = False
        End If

        ' A zero or non-numeric interval is replaced by "10" in the array itself, so later readers
        ' of KankyoSettei(51) see the corrected value too.
        If Val(KankyoSettei(51)) = 0 Then KankyoSettei(51) = "10"

        JidoHozonTime = Val(KankyoSettei(51))

        If KankyoSettei(52) = "True" Then
            JuhukuUMUChk = True
        Else
            JuhukuUMUChk = False
        End If

        ZoomBaiRitu = Val(KankyoSettei(53))
        ScaleHyoji = Val(KankyoSettei(54))

        ' Both are set to True on every load, whatever the settings hold.
        NanameMojiHyojiChk = True
        YkabeMojiHyojiChk = True

        Pinsatu = KankyoSettei(60)

        ' Both are read through Val, so a stored "True" or "False" would become 0.
        DATEinsatuCHK = Val(KankyoSettei(61))
        DATEinsatu = Val(KankyoSettei(62))

        If KankyoSettei(63) = "True" Then
            PrinetSetteiChk = True
        Else
            PrinetSetteiChk = False
        End If

        If KankyoSettei(64) = "True" Then
            BalPriChk = True
        Else
            BalPriChk = False
        End If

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

        InsatuFont = KankyoSettei(67)

        KabeNyoryokuNO = Val(KankyoSettei(68))

        DxfHasiraHaba = Val(KankyoSettei(76))
        DxfSankakuTeihen = Val(KankyoSettei(77))
        DxfSankakuTakasa = Val(KankyoSettei(78))
        DxfCADType = Val(KankyoSettei(79))
        DxfMojiSu = Val(KankyoSettei(80))

        If KankyoSettei(81) = "True" Then
            KetaHyojiChk = True
        Else
            KetaHyojiChk = False
        End If


        If KankyoSettei(90) = "True" Then
            FozonHenkoChk = True
        Else
            FozonHenkoChk = False
        End If

        If KankyoSettei(91) = "False" Then
            FozonHenkoChk2 = False
        Else
            FozonHenkoChk2 = True
        End If

        ' The second flag overrides the first: with entry 90 "True" and entry 91 empty,
        ' FozonHenkoChk2 is True, so FozonHenkoChk is forced to False and entry 90 is rewritten as
        ' "False".
        If FozonHenkoChk2 Then
            FozonHenkoChk = False
            KankyoSettei(90) = "False"
        End If

        If KankyoSettei(92) = "False" Then
            FileHozonChk = False
        Else
            FileHozonChk = True
        End If

        If KankyoSettei(98) = "True" Then
            TextSentakuChk = True
        Else
            TextSentakuChk = False
        End If

        ' Makes the menu item's check mark match the loaded flag.
        If TextSentakuChk Then
            テキスト全選択ToolStripMenuItem.Checked = True
        Else
            テキスト全選択ToolStripMenuItem.Checked = False
        End If

        If KankyoSettei(100) = "True" Then
            DFRenkabeMoto = True
        Else
            DFRenkabeMoto = False
        End If

        HaspChkHoho = Val(KankyoSettei(110))
        If KankyoSettei(112) = "True" Then
            HaspDojiSyuryoChk = True
        Else
            HaspDojiSyuryoChk = False
        End If

        KisoSiyoPrnChk = Val(KankyoSettei(131))

        If KankyoSettei(132) = "True" Then
            DFGaisyuChk = True
        Else
            DFGaisyuChk = False
        End If

        KeijoWarimasiChk = Val(KankyoSettei(133))
        KaikoKijunTairyokuChk = Val(KankyoSettei(134))

        ' Only columns 2 and 3 of rows 0 to 3 are filled here; other cells keep their previous
        ' values.
        SyokiGoseiTeigen(0, 2) = Val(KankyoSettei(140))
        SyokiGoseiTeigen(0, 3) = Val(KankyoSettei(141))
        SyokiGoseiTeigen(1, 2) = Val(KankyoSettei(142))
        SyokiGoseiTeigen(1, 3) = Val(KankyoSettei(143))
        SyokiGoseiTeigen(2, 2) = Val(KankyoSettei(145))
        SyokiGoseiTeigen(2, 3) = Val(KankyoSettei(146))
        SyokiGoseiTeigen(3, 2) = Val(KankyoSettei(147))
        SyokiGoseiTeigen(3, 3) = Val(KankyoSettei(148))

        KanaKanriCHK = True

        ' Entries 252 to 262 are copied in order into slots 0 to 10 as raw strings.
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

        If KankyoSettei(270) = "True" Then
            DFJokaiChk = True
        Else
            DFJokaiChk = False
        End If

        If KankyoSettei(270) = "True" Then
            JokaiChk1 = True
        Else
            JokaiChk1 = False
        End If

        If KankyoSettei(271) = "True" Then
            TSBairitudataChk = True
        Else
            TSBairitudataChk = False
        End If

        TSdataChk1 = Val(KankyoSettei(272))
        TSdataChk2 = Val(KankyoSettei(273))
        TSdataChk3 = Val(KankyoSettei(274))
        ' The DF variables receive copies of the values just loaded, so the working values and
        ' their DF copies begin equal.
        DFTSBairitudataChk = TSBairitudataChk
        DFTSdataChk1 = TSdataChk1
        DFTSdataChk2 = TSdataChk2
        DFTSdataChk3 = TSdataChk3

        If KankyoSettei(280) = "True" Then
            L1HasiraCHK = True
        Else
            L1HasiraCHK = False
        End If

        If KankyoSettei(283) = "True" Then
            NSUJIKAICHK = True
        Else
            NSUJIKAICHK = False
        End If

        If KankyoSettei(284) = "True" Then
            TantyuKeisanCHK = True
        Else
            TantyuKeisanCHK = False
        End If

        JisinTiikiKeisu = Val(KankyoSettei(285))

        If KankyoSettei(290) = "True" Then
            RekkaTeigenChk = True
        Else
            RekkaTeigenChk = False
        End If

        If KankyoSettei(291) = "False" Then
            Jusoku31Chk = False
        Else
            Jusoku31Chk = True
        End If

        XJikumei = Val(KankyoSettei(300))
        YJikumei = Val(KankyoSettei(301))
        SinGenten = Val(KankyoSettei(302))

        ' Copied as raw strings, without the True/False parsing used for the other flags.
        HDhyojiChk(0) = KankyoSettei(304)
        HDhyojiChk(1) = KankyoSettei(305)
        HDhyojiChk(2) = KankyoSettei(306)
        HDhyojiChk(3) = KankyoSettei(307)
        HDhyojiChk(4) = KankyoSettei(308)
        HDhyojiChk(5) = KankyoSettei(309)

        KaisyuHyojiNO = Val(KankyoSettei(315))

        ' Slots 1 to 3 are filled, and slot 0 is left as it was.
        UtinoriKabeTaka(1) = Val(KankyoSettei(320))
        UtinoriKabeTaka(2) = Val(KankyoSettei(321))
        UtinoriKabeTaka(3) = Val(KankyoSettei(322))

        DanperName = KankyoSettei(360)
        DanperBairitu = Val(KankyoSettei(361))
        DanperBairitu1 = Val(KankyoSettei(362))

        ' Each row takes a pair of consecutive entries, column 0 from the even index and column 1
        ' from the odd one.
        KoFormSettei(0, 0) = Val(KankyoSettei(420))
        KoFormSettei(0, 1) = Val(KankyoSettei(421))
        KoFormSettei(1, 0) = Val(KankyoSettei(422))
        KoFormSettei(1, 1) = Val(KankyoSettei(423))
        KoFormSettei(2, 0) = Val(KankyoSettei(424))
        KoFormSettei(2, 1) = Val(KankyoSettei(425))
        KoFormSettei(3, 0) = Val(KankyoSettei(426))
        KoFormSettei(3, 1) = Val(KankyoSettei(427))
        KoFormSettei(4, 0) = Val(KankyoSettei(428))
        KoFormSettei(4, 1) = Val(KankyoSettei(429))
        KoFormSettei(5, 0) = Val(KankyoSettei(430))
        KoFormSettei(5, 1) = Val(KankyoSettei(431))
        KoFormSettei(6, 0) = Val(KankyoSettei(432))
        KoFormSettei(6, 1) = Val(KankyoSettei(433))
        KoFormSettei(8, 0) = Val(KankyoSettei(434))
        KoFormSettei(8, 1) = Val(KankyoSettei(435))
        KoFormSettei(9, 0) = Val(KankyoSettei(436))
        KoFormSettei(9, 1) = Val(KankyoSettei(437))
        KoFormSettei(10, 0) = Val(KankyoSettei(438))
        KoFormSettei(10, 1) = Val(KankyoSettei(439))
        KoFormSettei(11, 0) = Val(KankyoSettei(440))
        KoFormSettei(11, 1) = Val(KankyoSettei(441))
        KoFormSettei(12, 0) = Val(KankyoSettei(442))
        KoFormSettei(12, 1) = Val(KankyoSettei(443))

        ' Stops the normal path here so it does not run into the error handler below.
        Exit Sub
        'エラーの場合
Err_:
        ' Tells the user that loading failed and suggests deleting the settings from the File menu
        ' so the program starts with its defaults; the procedure then ends with only part of the
        ' settings applied.
        MessageBox.Show("環境設定の読込に不具合が生じました。" & vbCr & vbCr _
                & "環境設定の内容を削除し、デフォルトの状態で起動するように" & vbCr _
                & "しましょう。" & vbCr & vbCr _
                & "「ファイル」の「環境設定削除」より操作可能", "環境設定読込", _
                MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub
End Class
