' Fills the kankyo form when it loads, in one of two modes picked by the shared flag KankyoChk: a
' tabbed settings dialog whose controls mirror shared settings variables, or a compact
' hardware-quantity list built by KanamonoKAZU. Both modes first set KankyoFormChk, KanSaisyoChk
' and HyojiKaisu and place the form at a fixed offset from the maincad window. In settings mode,
' the wall-multiplier options come either from the loaded data or from the saved defaults, and the
' user is asked to choose when the two disagree. The file association for the program's data
' extension is also checked against the running executable. KanSaisyoChk stays True while the
' controls are filled and is cleared only at the end of settings mode.
Option Explicit On

Partial Public Class kankyo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles the form's Load event. Besides setting controls, it writes shared state:
    ''' KankyoFormChk, KanSaisyoChk, HyojiKaisu, KaberyoSaiKeisanChk, DfXJikumei, DfYJikumei,
    ''' DfSinGenten, JidoHozonHenChk, L1HasiraCHKDF and maincad.Timer2.Enabled.
    ''' </summary>
    Private Sub kankyo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cmdLine As String, cmdLine2 As String

        Dim TESUto As String = ""
        Dim I As Integer

        ' KanSaisyoChk is True for the whole filling pass. The settings branch sets it back to
        ' False as its last step, while the quantity-list branch leaves it True.
        KankyoFormChk = True
        KanSaisyoChk = True
        HyojiKaisu = 0
        ' Positions the form 130 pixels right of and 70 pixels below the main window's top-left
        ' corner, whatever mode follows.
        Me.Left = maincad.Left + 130
        Me.Top = maincad.Top + 70
        ' KankyoChk picks the mode. True builds the settings dialog (580 by 493); False shrinks
        ' the form to 580 by 292 and shows only the hardware list in GroupBox75.
        If KankyoChk = True Then
            Me.Width = 580
            Me.Height = 493
            Me.Text = "　環境設定"

            GroupBox75.Visible = False
            KaberyoSaiKeisanChk = False
            ' Stops the main window's Timer2 from ticking while the settings dialog is shown.
            ' Nothing in this method turns it back on.
            maincad.Timer2.Enabled = False

            Dim Page As Integer
            Me.TabControl1.Left = 0
            Me.TabControl1.Top = 0
            _tabPageManager = New TabPageManager(Me.TabControl1)
            ' The range 6 To 6 hides just the single tab page at index 6; widening the bounds
            ' would hide more pages through the same manager.
            For Page = 6 To 6 Step 1 'TabControl1も修正要
                _tabPageManager.ChangeTabPageVisible(Page, False)
            Next
            Check室名リスト行間.Checked = GyokanChk
            ' Each run of If lines like this maps a stored number to one radio button. A value
            ' outside the listed range checks none of them and leaves that group as it was.
            If SitumeiHyoHaba = 3 Then Radio文字3.Checked = True
            If SitumeiHyoHaba = 4 Then Radio文字4.Checked = True
            If SitumeiHyoHaba = 5 Then Radio文字5.Checked = True
            If SitumeiHyoHaba = 6 Then Radio文字6.Checked = True
            Textグリッド寸法.Text = KankyoSettei(20)
            If GridColor = 0 Then Radioグリッド淡.Checked = True
            If GridColor = 1 Then Radioグリッドやや淡.Checked = True
            If GridColor = 2 Then Radioグリッドやや濃.Checked = True
            If GridColor = 3 Then Radioグリッド濃.Checked = True

            ' With the grid turned off, the four shade radios are disabled and their background is
            ' reset to the system Control colour, so the shade choice appears inactive.
            If GRIDONCHK = True Then
                Checkグリッド表示.Checked = True
            Else
                Checkグリッド表示.Checked = False
                Radioグリッド淡.Enabled = False
                Radioグリッドやや淡.Enabled = False
                Radioグリッド濃.Enabled = False
                Radioグリッドやや濃.Enabled = False
                Radioグリッド淡.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                Radioグリッドやや淡.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                Radioグリッドやや濃.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                Radioグリッド濃.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
            End If

            Check部屋中グリッド印刷.Checked = GRIDinsatuCHK
            Check視認性向上.Checked = GRIDColorUpCHK

            ' Val turns the stored setting text into a number. Text that Val cannot read yields 0,
            ' which selects the first radio of each group below (Radio通り芯Ｘ1, Radio通り芯Ｙ1,
            ' Radio原点左下).
            DfXJikumei = Val(KankyoSettei(300))
            DfYJikumei = Val(KankyoSettei(301))
            DfSinGenten = Val(KankyoSettei(302))

            If DfXJikumei = 0 Then Radio通り芯Ｘ1.Checked = True
            If DfXJikumei = 1 Then Radio通り芯Ｘ2.Checked = True
            If DfXJikumei = 2 Then Radio通り芯Ｘ3.Checked = True
            If DfXJikumei = 3 Then Radio通り芯Ｘ4.Checked = True
            If DfXJikumei = 4 Then Radio通り芯Ｘ5.Checked = True
            If DfXJikumei = 5 Then Radio通り芯Ｘ6.Checked = True
            If DfXJikumei = 6 Then Radio通り芯Ｘ7.Checked = True

            If DfYJikumei = 0 Then Radio通り芯Ｙ1.Checked = True
            If DfYJikumei = 1 Then Radio通り芯Ｙ2.Checked = True
            If DfYJikumei = 2 Then Radio通り芯Ｙ3.Checked = True
            If DfYJikumei = 3 Then Radio通り芯Ｙ4.Checked = True
            If DfYJikumei = 4 Then Radio通り芯Ｙ5.Checked = True
            If DfYJikumei = 5 Then Radio通り芯Ｙ6.Checked = True
            If DfYJikumei = 6 Then Radio通り芯Ｙ7.Checked = True

            If DfSinGenten = 0 Then Radio原点左下.Checked = True
            If DfSinGenten = 1 Then Radio原点左上.Checked = True
            If DfSinGenten = 2 Then Radio原点右上.Checked = True
            If DfSinGenten = 3 Then Radio原点右下.Checked = True

            Check許容偏心距離表示.Checked = KyoyoHensinChk
            ' These numeric settings are put into the text boxes by implicit conversion to text,
            ' with no fixed format, unlike the SyokiGoseiTeigen values further down.
            Text吸着距離.Text = Gosa
            Text制震基点.Text = Ykiten
            Text制震高.Text = Ytaka
            Text制震幅.Text = Yhaba
            Text制震分割.Text = Ybunkatu
            Text作図誤差.Text = SakuzuGosa

            If ScaleHyoji = 0 Then Radioスケール０.Checked = True
            If ScaleHyoji = 1 Then Radioスケール１.Checked = True
            If ScaleHyoji = 2 Then Radioスケール２.Checked = True
            If ScaleHyoji = 3 Then Radioスケール３.Checked = True
            If ScaleHyoji = 4 Then Radioスケール４.Checked = True

            If NanameMojiHyojiChk = True Then
                Check斜め表示.Checked = True
            Else
                Check斜め表示.Checked = False
            End If
            If YkabeMojiHyojiChk = True Then
                CheckＹ方向表示.Checked = True
            Else
                CheckＹ方向表示.Checked = False
            End If
            If SubPaneiHyoji = True Then
                サブパネル表示Check.Checked = True
            Else
                サブパネル表示Check.Checked = False
            End If
            If HyojiKakudairitu = 1 Then Radio表示1.Checked = True
            If HyojiKakudairitu = 2 Then Radio表示2.Checked = True
            If HyojiKakudairitu = 3 Then Radio表示3.Checked = True
            If HyojiKakudairitu = 4 Then Radio表示4.Checked = True
            If HyojiKakudairitu = 5 Then Radio表示5.Checked = True

            If HyojunBairitu = 1 Then Radio画面標準１.Checked = True
            If HyojunBairitu = 2 Then Radio画面標準２.Checked = True
            If HyojunBairitu = 3 Then Radio画面標準３.Checked = True
            If HyojunBairitu = 4 Then Radio画面標準４.Checked = True
            If HyojunBairitu = 5 Then Radio画面標準５.Checked = True

            If ZoomBaiRitu = 2 Then Radio拡大倍率２.Checked = True
            If ZoomBaiRitu = 3 Then Radio拡大倍率３.Checked = True
            If ZoomBaiRitu = 4 Then Radio拡大倍率４.Checked = True
            If ZoomBaiRitu = 5 Then Radio拡大倍率５.Checked = True
            If ZoomBaiRitu = 6 Then Radio拡大倍率６.Checked = True

            Check矢印操作.Checked = IdoKakuninCHK

            Checkフォームタイトル.Checked = FormNameChk


            ' When auto-save is off, the interval box is emptied and disabled along with its two
            ' labels. Turning the checkbox back on is then what has to restore JidoHozonTime.
            Check自動保存.Checked = JidoHozonChk
            If JidoHozonChk = True Then
                Label16.Enabled = True
                Label17.Enabled = True
                Text自動保存時間.Text = JidoHozonTime
                Text自動保存時間.Enabled = True
            Else
                Label16.Enabled = False
                Label17.Enabled = False
                Text自動保存時間.Text = ""
                Text自動保存時間.Enabled = False
            End If
            ' Records the auto-save checkbox state as it was on opening, so a later comparison can
            ' tell whether the user changed it.
            JidoHozonHenChk = Check自動保存.Checked


            Text表示座標.Text = HyojiZahyo

            Check床重複.Checked = JuhukuUMUChk
            Checkプリンター設定.Checked = PrinetSetteiChk
            CheckＢａｌ印刷方法.Checked = BalPriChk
            Check壁厚太く.Checked = KabeHotomeChk
            Check壁色黒.Checked = KabeIroChk
            If DATEinsatu = 0 Then Radio日時印刷.Checked = True
            If DATEinsatu = 1 Then Radio日付印刷.Checked = True
            If DATEinsatuCHK = 1 Then
                Check日時印刷.Checked = True
            Else
                Check日時印刷.Checked = False
                Radio日時印刷.Enabled = False
                Radio日付印刷.Enabled = False
                Radio日時印刷.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
                Radio日付印刷.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
            End If


            ' FozonHenkoChk2 takes precedence over FozonHenkoChk. When it is True, Check保存方法変更 is
            ' forced unchecked and disabled, whatever FozonHenkoChk holds; otherwise that box
            ' mirrors FozonHenkoChk, and Label23 is disabled when it is False.
            If FozonHenkoChk2 = True Then
                Check保存方式変更.Checked = True
                Check保存方法変更.Enabled = False
                Check保存方法変更.Checked = False
                Label23.Enabled = False
            Else
                Check保存方式変更.Checked = False
                If FozonHenkoChk = True Then
                    Check保存方法変更.Checked = True
                Else
                    Check保存方法変更.Checked = False
                    Label23.Enabled = False
                End If
            End If
            If FileHozonChk = True Then
                CheckFile保存方法.Checked = True
            Else
                CheckFile保存方法.Checked = False
            End If
            ' Only an exact match with the full-width font name selects the ゴシック radio. Any other
            ' stored font name, including a different spelling, selects 明朝.
            If InsatuFont = "ＭＳ ゴシック" Then RadioＭＳゴシック.Checked = True Else RadioＭＳ明朝.Checked = True
            If DFGaisyuChk = True Then Check出力WEE.Checked = True Else Check出力WEE.Checked = False

            TextＤＸＦ文字制限.Text = DxfMojiSu
            TextＤＸＦ柱幅.Text = DxfHasiraHaba
            If DxfCADType = 1 Then RadioDXFＣＡＤ一般.Checked = True
            If DxfCADType = 0 Then RadioDXFＤＲＡＣＡＤ.Checked = True
            ' Rows 0 to 3 of SyokiGoseiTeigen fill the 基 X, 基 Y, 略 X and 略 Y boxes, and columns 2
            ' and 3 fill the ２ and ３ boxes. Each value shows two decimals, e.g. 0.6 is shown as
            ' "0.60".
            Text剛低基２Ｘ.Text = Format(SyokiGoseiTeigen(0, 2), "0.00")
            Text剛低基３Ｘ.Text = Format(SyokiGoseiTeigen(0, 3), "0.00")
            Text剛低基２Ｙ.Text = Format(SyokiGoseiTeigen(1, 2), "0.00")
            Text剛低基３Ｙ.Text = Format(SyokiGoseiTeigen(1, 3), "0.00")
            Text剛低略２Ｘ.Text = Format(SyokiGoseiTeigen(2, 2), "0.00")
            Text剛低略３Ｘ.Text = Format(SyokiGoseiTeigen(2, 3), "0.00")
            Text剛低略２Ｙ.Text = Format(SyokiGoseiTeigen(3, 2), "0.00")
            Text剛低略３Ｙ.Text = Format(SyokiGoseiTeigen(3, 3), "0.00")
            Text斜め壁誤差.Text = NanameGosa
            ' The setting is compared as text, so only the exact string "True" checks the box.
            If KankyoSettei(100) = "True" Then Check９００未満連続壁.Checked = True Else Check９００未満連続壁.Checked = False
            If DFJokaiChk = False Then Check壁位置階数.Checked = False Else Check壁位置階数.Checked = True
            ' KaisyuHyojiNO 0 through 19 selects Radio壁A through Radio壁T in order, e.g. 7 selects
            ' Radio壁H.
            If KaisyuHyojiNO = 0 Then Radio壁A.Checked = True
            If KaisyuHyojiNO = 1 Then Radio壁B.Checked = True
            If KaisyuHyojiNO = 2 Then Radio壁C.Checked = True
            If KaisyuHyojiNO = 3 Then Radio壁D.Checked = True
            If KaisyuHyojiNO = 4 Then Radio壁E.Checked = True
            If KaisyuHyojiNO = 5 Then Radio壁F.Checked = True
            If KaisyuHyojiNO = 6 Then Radio壁G.Checked = True
            If KaisyuHyojiNO = 7 Then Radio壁H.Checked = True
            If KaisyuHyojiNO = 8 Then Radio壁I.Checked = True
            If KaisyuHyojiNO = 9 Then Radio壁J.Checked = True
            If KaisyuHyojiNO = 10 Then Radio壁K.Checked = True
            If KaisyuHyojiNO = 11 Then Radio壁L.Checked = True
            If KaisyuHyojiNO = 12 Then Radio壁M.Checked = True
            If KaisyuHyojiNO = 13 Then Radio壁N.Checked = True
            If KaisyuHyojiNO = 14 Then Radio壁O.Checked = True
            If KaisyuHyojiNO = 15 Then Radio壁P.Checked = True
            If KaisyuHyojiNO = 16 Then Radio壁Q.Checked = True
            If KaisyuHyojiNO = 17 Then Radio壁R.Checked = True
            If KaisyuHyojiNO = 18 Then Radio壁S.Checked = True
            If KaisyuHyojiNO = 19 Then Radio壁T.Checked = True
            ' These three assignments are replaced further down by the same values formatted to
            ' three decimals, so the boxes end up showing, for example, 2.5 as "2.500".
            Text壁内法１階.Text = UtinoriKabeTaka(1)
            Text壁内法２階.Text = UtinoriKabeTaka(2)
            Text壁内法３階.Text = UtinoriKabeTaka(3)
            If KeijoWarimasiChk = 1 Then Check任意形状割増.Checked = True Else Check任意形状割増.Checked = False
            If KaikoKijunTairyokuChk = 1 Then Check精密有開口.Checked = True Else Check精密有開口.Checked = False
            If RekkaTeigenChk = True Then Check精密劣化低減.Checked = True Else Check精密劣化低減.Checked = False
            If KetaHyojiChk = True Then Check壁長桁数変更.Checked = True Else Check壁長桁数変更.Checked = False
            If Jusoku31Chk = False Then Check精算法表31.Checked = False Else Check精算法表31.Checked = True
            If KisoSiyoPrnChk = 1 Then Check基礎仕様表示.Checked = True Else Check基礎仕様表示.Checked = False

            Text壁内法１階.Text = Format(UtinoriKabeTaka(1), "0.000")
            Text壁内法２階.Text = Format(UtinoriKabeTaka(2), "0.000")
            Text壁内法３階.Text = Format(UtinoriKabeTaka(3), "0.000")

            ' Sets the shared L1HasiraCHKDF from the stored setting text, again by exact
            ' comparison with "True", and then shows it as one of the two N-value radios.
            If KankyoSettei(280) = "True" Then L1HasiraCHKDF = True Else L1HasiraCHKDF = False
            If L1HasiraCHKDF = True Then
                RadioＮ値計算１.Checked = True
            Else
                RadioＮ値計算２.Checked = True
            End If

            ' DF values are the saved defaults and TS values belong to the loaded data. Only the
            ' multiplier method flag is compared here. If it matches, the defaults are shown
            ' without asking, even when TSdataChk1 to 3 differ from their DF counterparts.
            If DFTSBairitudataChk <> TSBairitudataChk Then
                If TSBairitudataChk = True Then
                    ' Both messages ask whether the loaded data should take precedence, naming the
                    ' settings method and the loaded method the other way round in each branch.
                    ' Any answer but Yes jumps to KOMOTENN and shows the defaults.
                    If MessageBox.Show("壁倍率変換法で、異なっています。" + vbCr + vbCr + "環境設定内容　：壁強さ・基準耐力/１．９６kN" + vbCr _
                                     + "読込ＤＡＴＡ内容：壁仕様から壁倍率を算定する場合" + vbCr + vbCr + "読込ＤＡＴＡ内容を優先しますか？", "確認", MessageBoxButtons.YesNo _
                                     , MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.Yes Then GoTo KOMOTENN

                Else
                    If MessageBox.Show("壁倍率変換法で、異なっています。" + vbCr + vbCr + "環境設定内容　：壁仕様から壁倍率を算定する場合" + vbCr _
                                     + "読込ＤＡＴＡ内容：壁強さ・基準耐力/１．９６kN" + vbCr + vbCr + "読込ＤＡＴＡ内容を優先しますか？", "確認", MessageBoxButtons.YesNo _
                                     , MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.Yes Then GoTo KOMOTENN

                End If
                ' Reached only after a Yes. The loaded data's method and its three board and
                ' decimal options are shown instead of the defaults.
                If TSBairitudataChk = True Then
                    Radio壁倍率変換１.Checked = True
                Else
                    Radio壁倍率変換２.Checked = True
                End If
                If TSdataChk1 = 1 Then
                    Check石膏ボード考慮.Checked = True
                Else
                    Check石膏ボード考慮.Checked = False
                End If
                If TSdataChk2 = 1 Then
                    Checkその他ボード考慮.Checked = True
                Else
                    Checkその他ボード考慮.Checked = False
                End If
                If TSdataChk3 = 1 Then
                    Check壁倍率３位.Checked = True
                Else
                    Check壁倍率３位.Checked = False
                End If
                ' Skips the default-filling block so it does not overwrite the loaded values just
                ' shown.
                GoTo KOMOTENN2
            End If
' Reached when the method flags agree or when the user answered No. The radio and the three
' checkboxes are then filled from the DF defaults.
KOMOTENN:
            If DFTSBairitudataChk = True Then Radio壁倍率変換１.Checked = True Else Radio壁倍率変換２.Checked = True
            If DFTSdataChk1 = 1 Then
                Check石膏ボード考慮.Checked = True
            Else
                Check石膏ボード考慮.Checked = False
            End If
            If DFTSdataChk2 = 1 Then
                Checkその他ボード考慮.Checked = True
            Else
                Checkその他ボード考慮.Checked = False
            End If
            If DFTSdataChk3 = 1 Then
                Check壁倍率３位.Checked = True
            Else
                Check壁倍率３位.Checked = False
            End If
KOMOTENN2:

            ' The eleven Kanamono entries, indexes 0 to 10, fill the specification-1 hardware
            ' boxes in order.
            Text仕様１金物１.Text = Kanamono(0)
            Text仕様１金物２.Text = Kanamono(1)
            Text仕様１金物３.Text = Kanamono(2)
            Text仕様１金物４.Text = Kanamono(3)
            Text仕様１金物５.Text = Kanamono(4)
            Text仕様１金物６.Text = Kanamono(5)
            Text仕様１金物７.Text = Kanamono(6)
            Text仕様１金物８.Text = Kanamono(7)
            Text仕様１金物９.Text = Kanamono(8)
            Text仕様１金物１０.Text = Kanamono(9)
            Text仕様１金物１１.Text = Kanamono(10)
            ' Each of the six HDhyojiChk flags checks its box only when it equals 1; any other
            ' value leaves the box unchecked.
            If HDhyojiChk(0) = 1 Then Check仕様１有18.Checked = True Else Check仕様１有18.Checked = False
            If HDhyojiChk(1) = 1 Then Check仕様１有28.Checked = True Else Check仕様１有28.Checked = False
            If HDhyojiChk(2) = 1 Then Check仕様１有37.Checked = True Else Check仕様１有37.Checked = False
            If HDhyojiChk(3) = 1 Then Check仕様１有47.Checked = True Else Check仕様１有47.Checked = False
            If HDhyojiChk(4) = 1 Then Check仕様１有56.Checked = True Else Check仕様１有56.Checked = False
            If HDhyojiChk(5) = 1 Then Check仕様１有56超.Checked = True Else Check仕様１有56超.Checked = False

            If HaspChkHoho = 0 Then RadioＨＡＳＰ確認１.Checked = True
            If HaspChkHoho = 1 Then RadioＨＡＳＰ確認２.Checked = True
            If HaspChkHoho = 2 Then RadioＨＡＳＰ確認３.Checked = True

            CheckＨＡＳＰ起動同時終了.Checked = HaspDojiSyuryoChk

            ' With PTypeChk equal to 1, the whole association group and both its buttons are
            ' disabled and no association lookup is made.
            If PTypeChk = 1 Then
                GroupBox22.Enabled = False
                Button関連付設定.Enabled = False
                Button関連付解除.Enabled = False
            Else

                ' Looks up the command registered to open the program's data extension and
                ' lowercases it. The executable path is lowercased too, so the substring tests
                ' below ignore case.
                Dim Dat As String = FindAssociatedCommand("Test.ta5n", "open")
                TESUto = Dat.ToLower
                Dat = Application.ExecutablePath
                cmdLine = Dat.ToLower
                cmdLine2 = Dat.ToLower
                ' Strips leading folders to leave the executable's file name, e.g.
                ' "c:\apps\tc5\minelix.exe" becomes "minelix.exe" after three passes. A path with
                ' more than eleven backslashes keeps part of its folder.
                For I = 0 To 10
                    If InStr(cmdLine, "\") > 0 Then
                        cmdLine = Mid(cmdLine, InStr(cmdLine, "\") + 1)
                    Else
                        Exit For
                    End If
                Next
                ' No registered command means no association, so only the set button stays usable.
                ' Once a command exists, the set button is always disabled.
                If TESUto = "" Then
                    Button関連付解除.Enabled = False
                Else
                    Button関連付設定.Enabled = False
                    ' Matching the executable's file name marks the association as this program's.
                    ' It must also contain the full current path; otherwise the user is warned.
                    ' For example, a command for "c:\old\minelix.exe" contains "minelix.exe" but
                    ' not "d:\new\minelix.exe", so the warning appears.
                    If InStr(TESUto, cmdLine) > 0 Then '関連付けされている
                        If InStr(TESUto, cmdLine2) <= 0 Then
                            MessageBox.Show("関連付けした時の起動場所と違っていますので、" + vbCr + "エクスプローラ等でファイルをダブルクリックしても、" + vbCr + _
                                            "起動できません。" + vbCr + vbCr + "一度、関連付けを解除して、「耐震Check5」を" + vbCr + "一旦終了し、再度起動後、設定して下さい。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    Else
                        ' The registered command names another program, so the unlink button is
                        ' also disabled, leaving both association buttons off.
                        MessageBox.Show("既に他のソフトに関連付けされています。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

                        Button関連付解除.Enabled = False

                    End If
                End If
            End If

            ' Clears the filling flag now that every settings control holds its stored value.
            KanSaisyoChk = False
        Else '金物数量
            ' Quantity-list mode: the tabs and the OK and cancel buttons are hidden, and
            ' GroupBox75 moves to the top-left corner to fill the smaller form.
            Me.Width = 580
            Me.Height = 292
            Me.Text = "　金物数量一覧"

            GroupBox75.Left = 7
            GroupBox75.Top = 0
            GroupBox75.Visible = True
            TabControl1.Visible = False
            Button設定.Visible = False
            Buttonキャンセル.Visible = False
            ' KanamonoKAZU has to run first, because the labels below read KanaITIRAN, which this
            ' call is expected to fill.
            KanamonoKAZU()
            ' KanaITIRAN row 0 supplies the code labels, row 1 the first-floor counts and row 2
            ' the second-floor counts. Columns 0 to 10 line up with Kanamono indexes 0 to 10, so
            ' each label column shows one hardware item.
            Label符号1.Text = KanaITIRAN(0, 0)
            Label符号2.Text = KanaITIRAN(0, 1)
            Label符号3.Text = KanaITIRAN(0, 2)
            Label符号4.Text = KanaITIRAN(0, 3)
            Label符号5.Text = KanaITIRAN(0, 4)
            Label符号6.Text = KanaITIRAN(0, 5)
            Label符号7.Text = KanaITIRAN(0, 6)
            Label符号8.Text = KanaITIRAN(0, 7)
            Label符号9.Text = KanaITIRAN(0, 8)
            Label符号10.Text = KanaITIRAN(0, 9)
            Label符号11.Text = KanaITIRAN(0, 10)
            Label金物1.Text = Kanamono(0)
            Label金物2.Text = Kanamono(1)
            Label金物3.Text = Kanamono(2)
            Label金物4.Text = Kanamono(3)
            Label金物5.Text = Kanamono(4)
            Label金物6.Text = Kanamono(5)
            Label金物7.Text = Kanamono(6)
            Label金物8.Text = Kanamono(7)
            Label金物9.Text = Kanamono(8)
            Label金物10.Text = Kanamono(9)
            Label金物11.Text = Kanamono(10)
            Label１階1.Text = KanaITIRAN(1, 0)
            Label１階2.Text = KanaITIRAN(1, 1)
            Label１階3.Text = KanaITIRAN(1, 2)
            Label１階4.Text = KanaITIRAN(1, 3)
            Label１階5.Text = KanaITIRAN(1, 4)
            Label１階6.Text = KanaITIRAN(1, 5)
            Label１階7.Text = KanaITIRAN(1, 6)
            Label１階8.Text = KanaITIRAN(1, 7)
            Label１階9.Text = KanaITIRAN(1, 8)
            Label１階10.Text = KanaITIRAN(1, 9)
            Label１階11.Text = KanaITIRAN(1, 10)
            Label２階1.Text = KanaITIRAN(2, 0)
            Label２階2.Text = KanaITIRAN(2, 1)
            Label２階3.Text = KanaITIRAN(2, 2)
            Label２階4.Text = KanaITIRAN(2, 3)
            Label２階5.Text = KanaITIRAN(2, 4)
            Label２階6.Text = KanaITIRAN(2, 5)
            Label２階7.Text = KanaITIRAN(2, 6)
            Label２階8.Text = KanaITIRAN(2, 7)
            Label２階9.Text = KanaITIRAN(2, 8)
            Label２階10.Text = KanaITIRAN(2, 9)
            Label２階11.Text = KanaITIRAN(2, 10)

        End If

    End Sub

End Class
