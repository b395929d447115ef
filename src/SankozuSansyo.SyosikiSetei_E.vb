Partial Public Class SankozuSansyo
    Inherits System.Windows.Forms.Form

    '愛媛県
    Private Sub SyosikiSetei_E()
        ' Copies the saved answers in EhimeSyosiki onto the Ehime layout by fixed index, filling
        ' defaults where answers are blank. The array must reach index 486, the highest one read
        ' here, or the read throws. Text fields take the stored string unchanged, and nothing here
        ' validates them.
        Text調査年.Text = EhimeSyosiki(0)
        ' Slots 0 to 2 hold the 調査 year, month and day as three separate strings. Nothing here
        ' joins them into a date or checks their range, so a stored month of "13" shows as "13".
        ' Combo調査年, filled from slot 72 further down, is loaded separately from these boxes.
        Text調査月.Text = EhimeSyosiki(1)
        Text調査日.Text = EhimeSyosiki(2)
        ' Slots 3 to 8 fill the six 調査申込 boxes in the order written. The pairing of slot and box
        ' exists only in these assignments, so swapping two right-hand indices swaps what the user
        ' sees and raises no error.
        Text調査申込氏名.Text = EhimeSyosiki(3)
        Text調査申込住所.Text = EhimeSyosiki(4)
        Text調査申込郵番.Text = EhimeSyosiki(5)
        Text調査申込電話.Text = EhimeSyosiki(6)
        Text調査申込名称.Text = EhimeSyosiki(7)
        Text調査申込所在地.Text = EhimeSyosiki(8)
        ' 柱スパン and 柱径 at 9 and 10 are copied as text. Unlike the floor areas they never pass
        ' through Val, so "0" stays "0" and "12.5m" keeps its suffix.
        Text調査柱スパン.Text = EhimeSyosiki(9)
        Text調査柱径.Text = EhimeSyosiki(10)
        ' The year at 11 and the 竣工 era buttons loaded later from 285–288 and 310 are filled
        ' independently, and the month comes from slot 482 near the end. Nothing here checks that
        ' the three agree.
        Text調査竣工年.Text = EhimeSyosiki(11)
        ' The building age is shown as stored. Nothing here derives it from the completion year.
        Text調査竣工築年.Text = EhimeSyosiki(12)
        ' The storey counts at 13 and 14 are shown as stored. A blank slot leaves the box empty
        ' and "0" shows as "0", unlike the floor areas, which blank out a zero.
        Text調査階数地上.Text = EhimeSyosiki(13)
        Text調査階数地下.Text = EhimeSyosiki(14)
        ' 構造特記 at 15 is plain text, and the 構造 check boxes are loaded on their own from 80–83
        ' further down.
        Text調査構造特記.Text = EhimeSyosiki(15)
        ' Zero, negative, blank or non-numeric values show as an empty box rather than "0.00". Val
        ' reads only the leading number and always takes "." as the decimal point, so "12.5" and
        ' "12.5m" both show as "12.50". Format then writes the current culture's separator.
        If Val(EhimeSyosiki(16)) > 0 Then
            ' Val runs twice on the same string, once for the test and once for the value shown,
            ' so the two results always agree. The test lets two odd cases through: "0.004" is
            ' above zero yet formats to "0.00", and "1,234.5" is read only up to the comma, giving
            ' 1 and then "1.00".
            Text調査２階床.Text = Format(Val(EhimeSyosiki(16)), "0.00")
        Else
            Text調査２階床.Text = ""
        End If
        If Val(EhimeSyosiki(17)) > 0 Then
            ' Slot 17 follows the same rule as slot 16. For example "  45" gives Val 45 because
            ' the leading blanks are skipped, and the box then shows "45.00".
            Text調査１階床.Text = Format(Val(EhimeSyosiki(17)), "0.00")
        Else
            Text調査１階床.Text = ""
        End If
        If Val(EhimeSyosiki(18)) > 0 Then
            ' Slot 18 uses the same positive-only test, so a "-1" stored for this floor shows as
            ' an empty box, exactly like a blank slot.
            Text調査地階床.Text = Format(Val(EhimeSyosiki(18)), "0.00")
        Else
            Text調査地階床.Text = ""
        End If
        ' The total floor area is shown exactly as stored. It is neither formatted like the
        ' per-floor areas nor summed from them, so a stored "0" shows as "0".
        Text調査延べ床.Text = EhimeSyosiki(19)
        ' The 短辺スパン text at 20 is separate from the 短辺 radio group loaded from 291–293. Neither
        ' one is adjusted here to match the other.
        Text調査短辺スパン.Text = EhimeSyosiki(20)
        ' Each of the four 工事 rows takes three consecutive slots for 種別, 施工 and 内容, starting at 21
        ' + 3 × (row − 1). Row 1 uses 21–23 and row 4 uses 30–32. 工事特記 takes the next slot, 33, so
        ' there is no free slot for a fifth row in this run.
        Text調査工事種別１.Text = EhimeSyosiki(21)
        Text調査工事施工１.Text = EhimeSyosiki(22)
        Text調査工事内容１.Text = EhimeSyosiki(23)
        Text調査工事種別２.Text = EhimeSyosiki(24)
        Text調査工事施工２.Text = EhimeSyosiki(25)
        Text調査工事内容２.Text = EhimeSyosiki(26)
        Text調査工事種別３.Text = EhimeSyosiki(27)
        Text調査工事施工３.Text = EhimeSyosiki(28)
        Text調査工事内容３.Text = EhimeSyosiki(29)
        Text調査工事種別４.Text = EhimeSyosiki(30)
        Text調査工事施工４.Text = EhimeSyosiki(31)
        Text調査工事内容４.Text = EhimeSyosiki(32)
        ' 工事特記 at 33 closes the text part of the works block. The 工事 radio pairs are read much
        ' later, from 294–301.
        Text調査工事特記.Text = EhimeSyosiki(33)
        ' Two 報告 dates are kept: this one at 34–36 and the 報告年2/月2/日2 set at 65–67. Their era
        ' combos, Combo報告年1 and Combo報告年2, are filled from 73 and 74 once the 令和 defaults have
        ' been applied.
        Text報告年.Text = EhimeSyosiki(34)
        Text報告月.Text = EhimeSyosiki(35)
        Text報告日.Text = EhimeSyosiki(36)
        If Val(EhimeSyosiki(37)) > 0 Then
            ' Slots 37 and 38 hold the 小屋 areas for the second and first floors. They come after
            ' the 報告 date rather than beside the floor areas at 16–18, and the third-floor pair
            ' sits far away at 485 and 486.
            Text調査２階小屋.Text = Format(Val(EhimeSyosiki(37)), "0.00")
        Else
            Text調査２階小屋.Text = ""
        End If
        If Val(EhimeSyosiki(38)) > 0 Then
            Text調査１階小屋.Text = Format(Val(EhimeSyosiki(38)), "0.00")
        Else
            Text調査１階小屋.Text = ""
        End If
        ' The 吹抜縦 and 吹抜横 texts at 40 and 41 are copied without the Val formatting used for the
        ' areas. This method does not tie their Enabled state to the 吹抜 radio pair at 347–348.
        Text調査吹抜縦.Text = EhimeSyosiki(40)
        Text調査吹抜横.Text = EhimeSyosiki(41)
        ' 備考 at 42 is the last text in this stretch. The next slot read is 45, for ComboBox1.
        Text調査備考.Text = EhimeSyosiki(42)
        ' A blank value puts "1" in the combo. Any other stored text, including "0", is shown as
        ' is.
        If EhimeSyosiki(45) = "" Then
            ' Only the exact empty string triggers the default, and the default is written as text
            ' rather than chosen by list position. A slot that holds a single space is not empty,
            ' so it goes to the combo unchanged.
            ComboBox1.Text = "1"
        Else
            ComboBox1.Text = EhimeSyosiki(45)
        End If
        ' Slots 50 to 53 are plain texts. They are loaded whatever the 聞取筋 and 聞取土塗 radio groups,
        ' read later from 370–375, end up showing.
        Text聞取筋１.Text = EhimeSyosiki(50)
        Text聞取筋２.Text = EhimeSyosiki(51)
        Text聞取土塗厚.Text = EhimeSyosiki(52)
        Text伝統柱寸法.Text = EhimeSyosiki(53)
        Text聞取他.Text = EhimeSyosiki(54)
        ' Each 老朽 check group has one text: 60 for 外存, 61 for Ｂ存 and 62 for 内存. Unlike the gutter,
        ' roof and wall texts, these are never blanked or disabled here, even when every box in
        ' their group ends up unticked.
        Text老朽外存事象.Text = EhimeSyosiki(60)
        Text老朽Ｂ存事象.Text = EhimeSyosiki(61)
        Text老朽内存事象.Text = EhimeSyosiki(62)
        ' The second 報告 date reads 65–67. This method does not read slots 63 and 64.
        Text報告年2.Text = EhimeSyosiki(65)
        Text報告月2.Text = EhimeSyosiki(66)
        Text報告日2.Text = EhimeSyosiki(67)
        ' Both Western-year labels show stored text. They are not recalculated from the era combos
        ' set below.
        Label調査西暦年.Text = EhimeSyosiki(70)
        Label調査竣工西暦年.Text = EhimeSyosiki(71)
        ' These defaults are written back into EhimeSyosiki itself, not only into the combos.
        ' After this method the entries 72–78 hold "令和" even for records saved without an era.
        ' This is the only place here that changes the array.
        If EhimeSyosiki(72) = "" Then
            ' Each of the seven era slots is tested on its own, so a record with some eras filled
            ' keeps those eras and only the blank ones change. A slot that holds only spaces is
            ' not "", so it keeps its spaces, and they go straight into its combo.
            EhimeSyosiki(72) = "令和"
        End If
        If EhimeSyosiki(73) = "" Then
            EhimeSyosiki(73) = "令和"
        End If
        If EhimeSyosiki(74) = "" Then
            EhimeSyosiki(74) = "令和"
        End If
        If EhimeSyosiki(75) = "" Then
            EhimeSyosiki(75) = "令和"
        End If
        If EhimeSyosiki(76) = "" Then
            EhimeSyosiki(76) = "令和"
        End If
        If EhimeSyosiki(77) = "" Then
            EhimeSyosiki(77) = "令和"
        End If
        If EhimeSyosiki(78) = "" Then
            EhimeSyosiki(78) = "令和"
        End If
        ' Runs after the defaults above, so a blank era appears as 令和 in each combo.
        Combo調査年.Text = EhimeSyosiki(72)
        ' Slots 73 to 78 go in order to the two 報告 combos and then to the 事務所登録, 診断事務所登録, 診断技術者登録
        ' and 受付年月日 combos.
        Combo報告年1.Text = EhimeSyosiki(73)
        Combo報告年2.Text = EhimeSyosiki(74)
        Combo事務所登録.Text = EhimeSyosiki(75)
        Combo診断事務所登録.Text = EhimeSyosiki(76)
        Combo診断技術者登録.Text = EhimeSyosiki(77)
        Combo受付年月日.Text = EhimeSyosiki(78)
        ' A box is ticked only when the value reads as the number 1, so "1" and "1.0" both tick
        ' it. Blank, "0" or a word such as "True" all give 0 from Val and leave the box unticked.
        ' These check boxes are stored as numbers, unlike the radio groups further down, which are
        ' stored as "True"/"False" text.
        If Val(EhimeSyosiki(80)) = 1 Then
            ' Every check box is written on both branches, so a tick left over from whatever the
            ' form showed before is always overwritten. Val skips blanks and stops at the first
            ' character that is not part of a number, so " 1", "01" and "1x" all tick the box. "2"
            ' gives 2 and leaves it unticked.
            Check調査構造１.Checked = True
        Else
            Check調査構造１.Checked = False
        End If
        If Val(EhimeSyosiki(81)) = 1 Then
            Check調査構造２.Checked = True
        Else
            Check調査構造２.Checked = False
        End If
        If Val(EhimeSyosiki(82)) = 1 Then
            Check調査構造３.Checked = True
        Else
            Check調査構造３.Checked = False
        End If
        If Val(EhimeSyosiki(83)) = 1 Then
            Check調査構造４.Checked = True
        Else
            Check調査構造４.Checked = False
        End If
        If Val(EhimeSyosiki(84)) = 1 Then
            ' Roof boxes １–４ sit at 84–87. The fifth roof box is stored apart at 107, after the 図面
            ' boxes.
            Check調査屋根材１.Checked = True
        Else
            Check調査屋根材１.Checked = False
        End If
        If Val(EhimeSyosiki(85)) = 1 Then
            Check調査屋根材２.Checked = True
        Else
            Check調査屋根材２.Checked = False
        End If
        If Val(EhimeSyosiki(86)) = 1 Then
            Check調査屋根材３.Checked = True
        Else
            Check調査屋根材３.Checked = False
        End If
        If Val(EhimeSyosiki(87)) = 1 Then
            Check調査屋根材４.Checked = True
        Else
            Check調査屋根材４.Checked = False
        End If
        If Val(EhimeSyosiki(88)) = 1 Then
            ' Wall boxes １–６ take 88–93, one slot each, and the seventh is at 108.
            Check調査外壁材１.Checked = True
        Else
            Check調査外壁材１.Checked = False
        End If
        If Val(EhimeSyosiki(89)) = 1 Then
            Check調査外壁材２.Checked = True
        Else
            Check調査外壁材２.Checked = False
        End If
        If Val(EhimeSyosiki(90)) = 1 Then
            Check調査外壁材３.Checked = True
        Else
            Check調査外壁材３.Checked = False
        End If
        If Val(EhimeSyosiki(91)) = 1 Then
            Check調査外壁材４.Checked = True
        Else
            Check調査外壁材４.Checked = False
        End If
        If Val(EhimeSyosiki(92)) = 1 Then
            Check調査外壁材５.Checked = True
        Else
            Check調査外壁材５.Checked = False
        End If
        If Val(EhimeSyosiki(93)) = 1 Then
            Check調査外壁材６.Checked = True
        Else
            Check調査外壁材６.Checked = False
        End If
        If Val(EhimeSyosiki(94)) = 1 Then
            ' Gutter boxes １ and ２ use 94 and 95. The third gutter box, which controls the gutter
            ' text, is at 109.
            Check調査樋材１.Checked = True
        Else
            Check調査樋材１.Checked = False
        End If
        If Val(EhimeSyosiki(95)) = 1 Then
            Check調査樋材２.Checked = True
        Else
            Check調査樋材２.Checked = False
        End If
        If Val(EhimeSyosiki(96)) = 1 Then
            ' 露出躯１–３ use 96–98, 災害１–２ use 99–100 and 図面１–６ use 101–106, one slot per box in name
            ' order.
            Check調査露出躯１.Checked = True
        Else
            Check調査露出躯１.Checked = False
        End If
        If Val(EhimeSyosiki(97)) = 1 Then
            Check調査露出躯２.Checked = True
        Else
            Check調査露出躯２.Checked = False
        End If
        If Val(EhimeSyosiki(98)) = 1 Then
            Check調査露出躯３.Checked = True
        Else
            Check調査露出躯３.Checked = False
        End If
        If Val(EhimeSyosiki(99)) = 1 Then
            Check調査災害１.Checked = True
        Else
            Check調査災害１.Checked = False
        End If
        If Val(EhimeSyosiki(100)) = 1 Then
            Check調査災害２.Checked = True
        Else
            Check調査災害２.Checked = False
        End If
        If Val(EhimeSyosiki(101)) = 1 Then
            Check調査図面１.Checked = True
        Else
            Check調査図面１.Checked = False
        End If
        If Val(EhimeSyosiki(102)) = 1 Then
            Check調査図面２.Checked = True
        Else
            Check調査図面２.Checked = False
        End If
        If Val(EhimeSyosiki(103)) = 1 Then
            Check調査図面３.Checked = True
        Else
            Check調査図面３.Checked = False
        End If
        If Val(EhimeSyosiki(104)) = 1 Then
            Check調査図面４.Checked = True
        Else
            Check調査図面４.Checked = False
        End If
        If Val(EhimeSyosiki(105)) = 1 Then
            Check調査図面５.Checked = True
        Else
            Check調査図面５.Checked = False
        End If
        If Val(EhimeSyosiki(106)) = 1 Then
            Check調査図面６.Checked = True
        Else
            Check調査図面６.Checked = False
        End If
        If Val(EhimeSyosiki(107)) = 1 Then
            ' 屋根材５ is loaded here, but its free text at 480 is not settled until the block near
            ' the end. Until then Text調査屋根材 still holds whatever the form had before, so code
            ' added between here and there would see that old text.
            Check調査屋根材５.Checked = True
        Else
            Check調査屋根材５.Checked = False
        End If
        If Val(EhimeSyosiki(108)) = 1 Then
            Check調査外壁材７.Checked = True
        Else
            Check調査外壁材７.Checked = False
        End If
        If Val(EhimeSyosiki(109)) = 1 Then
            ' 樋材３ at 109 is the only one of the three boxes with a free text whose text is settled
            ' right after it is loaded. The roof and wall texts wait until the end.
            Check調査樋材３.Checked = True
        Else
            Check調査樋材３.Checked = False
        End If
        ' 樋材３ must already be loaded from 109 before this test. The free text at 110 is read only
        ' when that box is ticked. Otherwise the text is blanked and the box disabled, so no
        ' stored text shows beside an unticked option.
        If Check調査樋材３.Checked = True Then
            ' The ticked branch sets Enabled back to True because the other branch disables the
            ' box. Without this line, a box disabled by an earlier run of this method would stay
            ' disabled even for a record with the box ticked.
            Text調査樋材.Text = EhimeSyosiki(110)
            Text調査樋材.Enabled = True
        Else
            Text調査樋材.Text = ""
            Text調査樋材.Enabled = False
        End If
        If Val(EhimeSyosiki(120)) = 1 Then
            ' 擁壁１–４ use 120–123 and がけ１–４ use 124–127. This method does not read slots 111–119.
            Check調査擁壁１.Checked = True
        Else
            Check調査擁壁１.Checked = False
        End If
        If Val(EhimeSyosiki(121)) = 1 Then
            Check調査擁壁２.Checked = True
        Else
            Check調査擁壁２.Checked = False
        End If
        If Val(EhimeSyosiki(122)) = 1 Then
            Check調査擁壁３.Checked = True
        Else
            Check調査擁壁３.Checked = False
        End If
        If Val(EhimeSyosiki(123)) = 1 Then
            Check調査擁壁４.Checked = True
        Else
            Check調査擁壁４.Checked = False
        End If
        If Val(EhimeSyosiki(124)) = 1 Then
            Check調査がけ１.Checked = True
        Else
            Check調査がけ１.Checked = False
        End If
        If Val(EhimeSyosiki(125)) = 1 Then
            Check調査がけ２.Checked = True
        Else
            Check調査がけ２.Checked = False
        End If
        If Val(EhimeSyosiki(126)) = 1 Then
            Check調査がけ３.Checked = True
        Else
            Check調査がけ３.Checked = False
        End If
        If Val(EhimeSyosiki(127)) = 1 Then
            Check調査がけ４.Checked = True
        Else
            Check調査がけ４.Checked = False
        End If
        If Val(EhimeSyosiki(130)) = 1 Then
            ' 伝統構法１ and ２ at 130 and 131 are independent check boxes. No text or child boxes
            ' depend on them here.
            Check伝統構法１.Checked = True
        Else
            Check伝統構法１.Checked = False
        End If
        If Val(EhimeSyosiki(131)) = 1 Then
            Check伝統構法２.Checked = True
        Else
            Check伝統構法２.Checked = False
        End If
        If Val(EhimeSyosiki(140)) = 1 Then
            ' The 老朽外存 parents １０ to ９０ sit at 140–148. Their children follow from 149, grouped by
            ' parent, with group sizes 5, 4, 5, 5, 6, 5, 7, 3 and 5. So child ５３ is at 168 + 2 =
            ' 170, and the last child, ９５, is at 193.
            Check老朽外存１０.Checked = True
        Else
            Check老朽外存１０.Checked = False
        End If
        If Val(EhimeSyosiki(141)) = 1 Then
            Check老朽外存２０.Checked = True
        Else
            Check老朽外存２０.Checked = False
        End If
        If Val(EhimeSyosiki(142)) = 1 Then
            Check老朽外存３０.Checked = True
        Else
            Check老朽外存３０.Checked = False
        End If
        If Val(EhimeSyosiki(143)) = 1 Then
            Check老朽外存４０.Checked = True
        Else
            Check老朽外存４０.Checked = False
        End If
        If Val(EhimeSyosiki(144)) = 1 Then
            Check老朽外存５０.Checked = True
        Else
            Check老朽外存５０.Checked = False
        End If
        If Val(EhimeSyosiki(145)) = 1 Then
            Check老朽外存６０.Checked = True
        Else
            Check老朽外存６０.Checked = False
        End If
        If Val(EhimeSyosiki(146)) = 1 Then
            Check老朽外存７０.Checked = True
        Else
            Check老朽外存７０.Checked = False
        End If
        If Val(EhimeSyosiki(147)) = 1 Then
            Check老朽外存８０.Checked = True
        Else
            Check老朽外存８０.Checked = False
        End If
        If Val(EhimeSyosiki(148)) = 1 Then
            Check老朽外存９０.Checked = True
        Else
            Check老朽外存９０.Checked = False
        End If
        If Val(EhimeSyosiki(149)) = 1 Then
            ' From 149 on, each slot belongs to a child box. The tick loaded here holds only until
            ' the parent checks further down, which may clear it.
            Check老朽外存１１.Checked = True
        Else
            Check老朽外存１１.Checked = False
        End If
        If Val(EhimeSyosiki(150)) = 1 Then
            Check老朽外存１２.Checked = True
        Else
            Check老朽外存１２.Checked = False
        End If
        If Val(EhimeSyosiki(151)) = 1 Then
            Check老朽外存１３.Checked = True
        Else
            Check老朽外存１３.Checked = False
        End If
        If Val(EhimeSyosiki(152)) = 1 Then
            Check老朽外存１４.Checked = True
        Else
            Check老朽外存１４.Checked = False
        End If
        If Val(EhimeSyosiki(153)) = 1 Then
            Check老朽外存１５.Checked = True
        Else
            Check老朽外存１５.Checked = False
        End If
        If Val(EhimeSyosiki(154)) = 1 Then
            Check老朽外存２１.Checked = True
        Else
            Check老朽外存２１.Checked = False
        End If
        If Val(EhimeSyosiki(155)) = 1 Then
            Check老朽外存２２.Checked = True
        Else
            Check老朽外存２２.Checked = False
        End If
        If Val(EhimeSyosiki(156)) = 1 Then
            Check老朽外存２３.Checked = True
        Else
            Check老朽外存２３.Checked = False
        End If
        If Val(EhimeSyosiki(157)) = 1 Then
            Check老朽外存２４.Checked = True
        Else
            Check老朽外存２４.Checked = False
        End If
        If Val(EhimeSyosiki(158)) = 1 Then
            Check老朽外存３１.Checked = True
        Else
            Check老朽外存３１.Checked = False
        End If
        If Val(EhimeSyosiki(159)) = 1 Then
            Check老朽外存３２.Checked = True
        Else
            Check老朽外存３２.Checked = False
        End If
        If Val(EhimeSyosiki(160)) = 1 Then
            Check老朽外存３３.Checked = True
        Else
            Check老朽外存３３.Checked = False
        End If
        If Val(EhimeSyosiki(161)) = 1 Then
            Check老朽外存３４.Checked = True
        Else
            Check老朽外存３４.Checked = False
        End If
        If Val(EhimeSyosiki(162)) = 1 Then
            Check老朽外存３５.Checked = True
        Else
            Check老朽外存３５.Checked = False
        End If
        If Val(EhimeSyosiki(163)) = 1 Then
            Check老朽外存４１.Checked = True
        Else
            Check老朽外存４１.Checked = False
        End If
        If Val(EhimeSyosiki(164)) = 1 Then
            Check老朽外存４２.Checked = True
        Else
            Check老朽外存４２.Checked = False
        End If
        If Val(EhimeSyosiki(165)) = 1 Then
            Check老朽外存４３.Checked = True
        Else
            Check老朽外存４３.Checked = False
        End If
        If Val(EhimeSyosiki(166)) = 1 Then
            Check老朽外存４４.Checked = True
        Else
            Check老朽外存４４.Checked = False
        End If
        If Val(EhimeSyosiki(167)) = 1 Then
            Check老朽外存４５.Checked = True
        Else
            Check老朽外存４５.Checked = False
        End If
        If Val(EhimeSyosiki(168)) = 1 Then
            Check老朽外存５１.Checked = True
        Else
            Check老朽外存５１.Checked = False
        End If
        If Val(EhimeSyosiki(169)) = 1 Then
            Check老朽外存５２.Checked = True
        Else
            Check老朽外存５２.Checked = False
        End If
        If Val(EhimeSyosiki(170)) = 1 Then
            Check老朽外存５３.Checked = True
        Else
            Check老朽外存５３.Checked = False
        End If
        If Val(EhimeSyosiki(171)) = 1 Then
            Check老朽外存５４.Checked = True
        Else
            Check老朽外存５４.Checked = False
        End If
        If Val(EhimeSyosiki(172)) = 1 Then
            Check老朽外存５５.Checked = True
        Else
            Check老朽外存５５.Checked = False
        End If
        If Val(EhimeSyosiki(173)) = 1 Then
            Check老朽外存５６.Checked = True
        Else
            Check老朽外存５６.Checked = False
        End If
        If Val(EhimeSyosiki(174)) = 1 Then
            Check老朽外存６１.Checked = True
        Else
            Check老朽外存６１.Checked = False
        End If
        If Val(EhimeSyosiki(175)) = 1 Then
            Check老朽外存６２.Checked = True
        Else
            Check老朽外存６２.Checked = False
        End If
        If Val(EhimeSyosiki(176)) = 1 Then
            Check老朽外存６３.Checked = True
        Else
            Check老朽外存６３.Checked = False
        End If
        If Val(EhimeSyosiki(177)) = 1 Then
            Check老朽外存６４.Checked = True
        Else
            Check老朽外存６４.Checked = False
        End If
        If Val(EhimeSyosiki(178)) = 1 Then
            Check老朽外存６５.Checked = True
        Else
            Check老朽外存６５.Checked = False
        End If
        If Val(EhimeSyosiki(179)) = 1 Then
            Check老朽外存７１.Checked = True
        Else
            Check老朽外存７１.Checked = False
        End If
        If Val(EhimeSyosiki(180)) = 1 Then
            Check老朽外存７２.Checked = True
        Else
            Check老朽外存７２.Checked = False
        End If
        If Val(EhimeSyosiki(181)) = 1 Then
            Check老朽外存７３.Checked = True
        Else
            Check老朽外存７３.Checked = False
        End If
        If Val(EhimeSyosiki(182)) = 1 Then
            Check老朽外存７４.Checked = True
        Else
            Check老朽外存７４.Checked = False
        End If
        If Val(EhimeSyosiki(183)) = 1 Then
            Check老朽外存７５.Checked = True
        Else
            Check老朽外存７５.Checked = False
        End If
        If Val(EhimeSyosiki(184)) = 1 Then
            Check老朽外存７６.Checked = True
        Else
            Check老朽外存７６.Checked = False
        End If
        If Val(EhimeSyosiki(185)) = 1 Then
            Check老朽外存７７.Checked = True
        Else
            Check老朽外存７７.Checked = False
        End If
        If Val(EhimeSyosiki(186)) = 1 Then
            Check老朽外存８１.Checked = True
        Else
            Check老朽外存８１.Checked = False
        End If
        If Val(EhimeSyosiki(187)) = 1 Then
            Check老朽外存８２.Checked = True
        Else
            Check老朽外存８２.Checked = False
        End If
        If Val(EhimeSyosiki(188)) = 1 Then
            Check老朽外存８３.Checked = True
        Else
            Check老朽外存８３.Checked = False
        End If
        If Val(EhimeSyosiki(189)) = 1 Then
            Check老朽外存９１.Checked = True
        Else
            Check老朽外存９１.Checked = False
        End If
        If Val(EhimeSyosiki(190)) = 1 Then
            Check老朽外存９２.Checked = True
        Else
            Check老朽外存９２.Checked = False
        End If
        If Val(EhimeSyosiki(191)) = 1 Then
            Check老朽外存９３.Checked = True
        Else
            Check老朽外存９３.Checked = False
        End If
        If Val(EhimeSyosiki(192)) = 1 Then
            Check老朽外存９４.Checked = True
        Else
            Check老朽外存９４.Checked = False
        End If
        If Val(EhimeSyosiki(193)) = 1 Then
            Check老朽外存９５.Checked = True
        Else
            Check老朽外存９５.Checked = False
        End If
        ' The children are cleared only after all of them were loaded from 149 to 193. If this
        ' block ran before those loads, stored ticks would reappear under an unticked parent.
        ' Enabled is only ever set to False here, never back to True. A group under a ticked
        ' parent keeps whatever Enabled state it already had.
        If Check老朽外存１０.Checked = False Then
            ' Example: 140 is "0" and 149 is "1". 老朽外存１１ is ticked by the load above, then
            ' unticked and disabled here, so the saved tick at 149 does not show.
            Check老朽外存１１.Checked = False
            Check老朽外存１２.Checked = False
            Check老朽外存１３.Checked = False
            Check老朽外存１４.Checked = False
            Check老朽外存１５.Checked = False

            Check老朽外存１１.Enabled = False
            Check老朽外存１２.Enabled = False
            Check老朽外存１３.Enabled = False
            Check老朽外存１４.Enabled = False
            Check老朽外存１５.Enabled = False
        End If
        ' Each parent block must list exactly the children loaded for it, and ２０ has four. A child
        ' added to the layout but left out of this list would keep its stored tick under an
        ' unticked parent.
        If Check老朽外存２０.Checked = False Then
            Check老朽外存２１.Checked = False
            Check老朽外存２２.Checked = False
            Check老朽外存２３.Checked = False
            Check老朽外存２４.Checked = False

            Check老朽外存２１.Enabled = False
            Check老朽外存２２.Enabled = False
            Check老朽外存２３.Enabled = False
            Check老朽外存２４.Enabled = False
        End If
        If Check老朽外存３０.Checked = False Then
            Check老朽外存３１.Checked = False
            Check老朽外存３２.Checked = False
            Check老朽外存３３.Checked = False
            Check老朽外存３４.Checked = False
            Check老朽外存３５.Checked = False

            Check老朽外存３１.Enabled = False
            Check老朽外存３２.Enabled = False
            Check老朽外存３３.Enabled = False
            Check老朽外存３４.Enabled = False
            Check老朽外存３５.Enabled = False
        End If
        If Check老朽外存４０.Checked = False Then
            Check老朽外存４１.Checked = False
            Check老朽外存４２.Checked = False
            Check老朽外存４３.Checked = False
            Check老朽外存４４.Checked = False
            Check老朽外存４５.Checked = False

            Check老朽外存４１.Enabled = False
            Check老朽外存４２.Enabled = False
            Check老朽外存４３.Enabled = False
            Check老朽外存４４.Enabled = False
            Check老朽外存４５.Enabled = False
        End If
        ' The child lists differ in length from parent to parent: ５０ clears six boxes, ７０ seven
        ' and ８０ three, matching the slots loaded above.
        If Check老朽外存５０.Checked = False Then
            Check老朽外存５１.Checked = False
            Check老朽外存５２.Checked = False
            Check老朽外存５３.Checked = False
            Check老朽外存５４.Checked = False
            Check老朽外存５５.Checked = False
            Check老朽外存５６.Checked = False

            Check老朽外存５１.Enabled = False
            Check老朽外存５２.Enabled = False
            Check老朽外存５３.Enabled = False
            Check老朽外存５４.Enabled = False
            Check老朽外存５５.Enabled = False
            Check老朽外存５６.Enabled = False
        End If
        If Check老朽外存６０.Checked = False Then
            Check老朽外存６１.Checked = False
            Check老朽外存６２.Checked = False
            Check老朽外存６３.Checked = False
            Check老朽外存６４.Checked = False
            Check老朽外存６５.Checked = False

            Check老朽外存６１.Enabled = False
            Check老朽外存６２.Enabled = False
            Check老朽外存６３.Enabled = False
            Check老朽外存６４.Enabled = False
            Check老朽外存６５.Enabled = False
        End If
        If Check老朽外存７０.Checked = False Then
            Check老朽外存７１.Checked = False
            Check老朽外存７２.Checked = False
            Check老朽外存７３.Checked = False
            Check老朽外存７４.Checked = False
            Check老朽外存７５.Checked = False
            Check老朽外存７６.Checked = False
            Check老朽外存７７.Checked = False

            Check老朽外存７１.Enabled = False
            Check老朽外存７２.Enabled = False
            Check老朽外存７３.Enabled = False
            Check老朽外存７４.Enabled = False
            Check老朽外存７５.Enabled = False
            Check老朽外存７６.Enabled = False
            Check老朽外存７７.Enabled = False
        End If
        If Check老朽外存８０.Checked = False Then
            Check老朽外存８１.Checked = False
            Check老朽外存８２.Checked = False
            Check老朽外存８３.Checked = False

            Check老朽外存８１.Enabled = False
            Check老朽外存８２.Enabled = False
            Check老朽外存８３.Enabled = False
        End If
        If Check老朽外存９０.Checked = False Then
            Check老朽外存９１.Checked = False
            Check老朽外存９２.Checked = False
            Check老朽外存９３.Checked = False
            Check老朽外存９４.Checked = False
            Check老朽外存９５.Checked = False

            Check老朽外存９１.Enabled = False
            Check老朽外存９２.Enabled = False
            Check老朽外存９３.Enabled = False
            Check老朽外存９４.Enabled = False
            Check老朽外存９５.Enabled = False
        End If
        If Val(EhimeSyosiki(194)) = 1 Then
            ' The Ｂ存 children come in groups of 6, 5, 7, 4 and 2 for parents １０ to ５０. So ３４ is at
            ' 210 + 3 = 213, and ５２ closes the group at 222.
            Check老朽Ｂ存１０.Checked = True
        Else
            Check老朽Ｂ存１０.Checked = False
        End If
        If Val(EhimeSyosiki(195)) = 1 Then
            Check老朽Ｂ存２０.Checked = True
        Else
            Check老朽Ｂ存２０.Checked = False
        End If
        If Val(EhimeSyosiki(196)) = 1 Then
            Check老朽Ｂ存３０.Checked = True
        Else
            Check老朽Ｂ存３０.Checked = False
        End If
        If Val(EhimeSyosiki(197)) = 1 Then
            Check老朽Ｂ存４０.Checked = True
        Else
            Check老朽Ｂ存４０.Checked = False
        End If
        If Val(EhimeSyosiki(198)) = 1 Then
            Check老朽Ｂ存５０.Checked = True
        Else
            Check老朽Ｂ存５０.Checked = False
        End If
        If Val(EhimeSyosiki(199)) = 1 Then
            Check老朽Ｂ存１１.Checked = True
        Else
            Check老朽Ｂ存１１.Checked = False
        End If
        If Val(EhimeSyosiki(200)) = 1 Then
            Check老朽Ｂ存１２.Checked = True
        Else
            Check老朽Ｂ存１２.Checked = False
        End If
        If Val(EhimeSyosiki(201)) = 1 Then
            Check老朽Ｂ存１３.Checked = True
        Else
            Check老朽Ｂ存１３.Checked = False
        End If
        If Val(EhimeSyosiki(202)) = 1 Then
            Check老朽Ｂ存１４.Checked = True
        Else
            Check老朽Ｂ存１４.Checked = False
        End If
        If Val(EhimeSyosiki(203)) = 1 Then
            Check老朽Ｂ存１５.Checked = True
        Else
            Check老朽Ｂ存１５.Checked = False
        End If
        If Val(EhimeSyosiki(204)) = 1 Then
            Check老朽Ｂ存１６.Checked = True
        Else
            Check老朽Ｂ存１６.Checked = False
        End If
        If Val(EhimeSyosiki(205)) = 1 Then
            Check老朽Ｂ存２１.Checked = True
        Else
            Check老朽Ｂ存２１.Checked = False
        End If
        If Val(EhimeSyosiki(206)) = 1 Then
            Check老朽Ｂ存２２.Checked = True
        Else
            Check老朽Ｂ存２２.Checked = False
        End If
        If Val(EhimeSyosiki(207)) = 1 Then
            Check老朽Ｂ存２３.Checked = True
        Else
            Check老朽Ｂ存２３.Checked = False
        End If
        If Val(EhimeSyosiki(208)) = 1 Then
            Check老朽Ｂ存２４.Checked = True
        Else
            Check老朽Ｂ存２４.Checked = False
        End If
        If Val(EhimeSyosiki(209)) = 1 Then
            Check老朽Ｂ存２５.Checked = True
        Else
            Check老朽Ｂ存２５.Checked = False
        End If
        If Val(EhimeSyosiki(210)) = 1 Then
            Check老朽Ｂ存３１.Checked = True
        Else
            Check老朽Ｂ存３１.Checked = False
        End If
        If Val(EhimeSyosiki(211)) = 1 Then
            Check老朽Ｂ存３２.Checked = True
        Else
            Check老朽Ｂ存３２.Checked = False
        End If
        If Val(EhimeSyosiki(212)) = 1 Then
            Check老朽Ｂ存３３.Checked = True
        Else
            Check老朽Ｂ存３３.Checked = False
        End If
        If Val(EhimeSyosiki(213)) = 1 Then
            Check老朽Ｂ存３４.Checked = True
        Else
            Check老朽Ｂ存３４.Checked = False
        End If
        If Val(EhimeSyosiki(214)) = 1 Then
            Check老朽Ｂ存３５.Checked = True
        Else
            Check老朽Ｂ存３５.Checked = False
        End If
        If Val(EhimeSyosiki(215)) = 1 Then
            Check老朽Ｂ存３６.Checked = True
        Else
            Check老朽Ｂ存３６.Checked = False
        End If
        If Val(EhimeSyosiki(216)) = 1 Then
            Check老朽Ｂ存３７.Checked = True
        Else
            Check老朽Ｂ存３７.Checked = False
        End If
        If Val(EhimeSyosiki(217)) = 1 Then
            Check老朽Ｂ存４１.Checked = True
        Else
            Check老朽Ｂ存４１.Checked = False
        End If
        If Val(EhimeSyosiki(218)) = 1 Then
            Check老朽Ｂ存４２.Checked = True
        Else
            Check老朽Ｂ存４２.Checked = False
        End If
        If Val(EhimeSyosiki(219)) = 1 Then
            Check老朽Ｂ存４３.Checked = True
        Else
            Check老朽Ｂ存４３.Checked = False
        End If
        If Val(EhimeSyosiki(220)) = 1 Then
            Check老朽Ｂ存４４.Checked = True
        Else
            Check老朽Ｂ存４４.Checked = False
        End If
        If Val(EhimeSyosiki(221)) = 1 Then
            Check老朽Ｂ存５１.Checked = True
        Else
            Check老朽Ｂ存５１.Checked = False
        End If
        If Val(EhimeSyosiki(222)) = 1 Then
            Check老朽Ｂ存５２.Checked = True
        Else
            Check老朽Ｂ存５２.Checked = False
        End If
        ' Same parent/child rule for the Ｂ group. Indices 194–198 are the parents (１０ to ５０) and
        ' 199–222 the children. The clearing runs after every child has been loaded.
        If Check老朽Ｂ存１０.Checked = False Then
            Check老朽Ｂ存１１.Checked = False
            Check老朽Ｂ存１２.Checked = False
            Check老朽Ｂ存１３.Checked = False
            Check老朽Ｂ存１４.Checked = False
            Check老朽Ｂ存１５.Checked = False
            Check老朽Ｂ存１６.Checked = False

            Check老朽Ｂ存１１.Enabled = False
            Check老朽Ｂ存１２.Enabled = False
            Check老朽Ｂ存１３.Enabled = False
            Check老朽Ｂ存１４.Enabled = False
            Check老朽Ｂ存１５.Enabled = False
            Check老朽Ｂ存１６.Enabled = False
        End If
        If Check老朽Ｂ存２０.Checked = False Then
            Check老朽Ｂ存２１.Checked = False
            Check老朽Ｂ存２２.Checked = False
            Check老朽Ｂ存２３.Checked = False
            Check老朽Ｂ存２４.Checked = False
            Check老朽Ｂ存２５.Checked = False

            Check老朽Ｂ存２１.Enabled = False
            Check老朽Ｂ存２２.Enabled = False
            Check老朽Ｂ存２３.Enabled = False
            Check老朽Ｂ存２４.Enabled = False
            Check老朽Ｂ存２５.Enabled = False
        End If
        If Check老朽Ｂ存３０.Checked = False Then
            Check老朽Ｂ存３１.Checked = False
            Check老朽Ｂ存３２.Checked = False
            Check老朽Ｂ存３３.Checked = False
            Check老朽Ｂ存３４.Checked = False
            Check老朽Ｂ存３５.Checked = False
            Check老朽Ｂ存３６.Checked = False
            Check老朽Ｂ存３７.Checked = False

            Check老朽Ｂ存３１.Enabled = False
            Check老朽Ｂ存３２.Enabled = False
            Check老朽Ｂ存３３.Enabled = False
            Check老朽Ｂ存３４.Enabled = False
            Check老朽Ｂ存３５.Enabled = False
            Check老朽Ｂ存３６.Enabled = False
            Check老朽Ｂ存３７.Enabled = False
        End If
        If Check老朽Ｂ存４０.Checked = False Then
            Check老朽Ｂ存４１.Checked = False
            Check老朽Ｂ存４２.Checked = False
            Check老朽Ｂ存４３.Checked = False
            Check老朽Ｂ存４４.Checked = False

            Check老朽Ｂ存４１.Enabled = False
            Check老朽Ｂ存４２.Enabled = False
            Check老朽Ｂ存４３.Enabled = False
            Check老朽Ｂ存４４.Enabled = False
        End If
        ' ５０ has only two children, loaded from 221 and 222.
        If Check老朽Ｂ存５０.Checked = False Then
            Check老朽Ｂ存５１.Checked = False
            Check老朽Ｂ存５２.Checked = False

            Check老朽Ｂ存５１.Enabled = False
            Check老朽Ｂ存５２.Enabled = False
        End If
        If Val(EhimeSyosiki(223)) = 1 Then
            ' The 内存 parents １０ to ７０ use 223–229. Their children come in groups of 4, 2, 6, 3, 3,
            ' 1 and 3 from 230, so ４２ is at 242 + 1 = 243.
            Check老朽内存１０.Checked = True
        Else
            Check老朽内存１０.Checked = False
        End If
        If Val(EhimeSyosiki(224)) = 1 Then
            Check老朽内存２０.Checked = True
        Else
            Check老朽内存２０.Checked = False
        End If
        If Val(EhimeSyosiki(225)) = 1 Then
            Check老朽内存３０.Checked = True
        Else
            Check老朽内存３０.Checked = False
        End If
        If Val(EhimeSyosiki(226)) = 1 Then
            Check老朽内存４０.Checked = True
        Else
            Check老朽内存４０.Checked = False
        End If
        If Val(EhimeSyosiki(227)) = 1 Then
            Check老朽内存５０.Checked = True
        Else
            Check老朽内存５０.Checked = False
        End If
        If Val(EhimeSyosiki(228)) = 1 Then
            Check老朽内存６０.Checked = True
        Else
            Check老朽内存６０.Checked = False
        End If
        If Val(EhimeSyosiki(229)) = 1 Then
            Check老朽内存７０.Checked = True
        Else
            Check老朽内存７０.Checked = False
        End If
        If Val(EhimeSyosiki(230)) = 1 Then
            Check老朽内存１１.Checked = True
        Else
            Check老朽内存１１.Checked = False
        End If
        If Val(EhimeSyosiki(231)) = 1 Then
            Check老朽内存１２.Checked = True
        Else
            Check老朽内存１２.Checked = False
        End If
        If Val(EhimeSyosiki(232)) = 1 Then
            Check老朽内存１３.Checked = True
        Else
            Check老朽内存１３.Checked = False
        End If
        If Val(EhimeSyosiki(233)) = 1 Then
            Check老朽内存１４.Checked = True
        Else
            Check老朽内存１４.Checked = False
        End If
        If Val(EhimeSyosiki(234)) = 1 Then
            Check老朽内存２１.Checked = True
        Else
            Check老朽内存２１.Checked = False
        End If
        If Val(EhimeSyosiki(235)) = 1 Then
            Check老朽内存２２.Checked = True
        Else
            Check老朽内存２２.Checked = False
        End If
        If Val(EhimeSyosiki(236)) = 1 Then
            Check老朽内存３１.Checked = True
        Else
            Check老朽内存３１.Checked = False
        End If
        If Val(EhimeSyosiki(237)) = 1 Then
            Check老朽内存３２.Checked = True
        Else
            Check老朽内存３２.Checked = False
        End If
        If Val(EhimeSyosiki(238)) = 1 Then
            Check老朽内存３３.Checked = True
        Else
            Check老朽内存３３.Checked = False
        End If
        If Val(EhimeSyosiki(239)) = 1 Then
            Check老朽内存３４.Checked = True
        Else
            Check老朽内存３４.Checked = False
        End If
        If Val(EhimeSyosiki(240)) = 1 Then
            Check老朽内存３５.Checked = True
        Else
            Check老朽内存３５.Checked = False
        End If
        If Val(EhimeSyosiki(241)) = 1 Then
            Check老朽内存３６.Checked = True
        Else
            Check老朽内存３６.Checked = False
        End If
        If Val(EhimeSyosiki(242)) = 1 Then
            Check老朽内存４１.Checked = True
        Else
            Check老朽内存４１.Checked = False
        End If
        If Val(EhimeSyosiki(243)) = 1 Then
            Check老朽内存４２.Checked = True
        Else
            Check老朽内存４２.Checked = False
        End If
        If Val(EhimeSyosiki(244)) = 1 Then
            Check老朽内存４３.Checked = True
        Else
            Check老朽内存４３.Checked = False
        End If
        If Val(EhimeSyosiki(245)) = 1 Then
            Check老朽内存５１.Checked = True
        Else
            Check老朽内存５１.Checked = False
        End If
        If Val(EhimeSyosiki(246)) = 1 Then
            Check老朽内存５２.Checked = True
        Else
            Check老朽内存５２.Checked = False
        End If
        If Val(EhimeSyosiki(247)) = 1 Then
            Check老朽内存５３.Checked = True
        Else
            Check老朽内存５３.Checked = False
        End If
        If Val(EhimeSyosiki(248)) = 1 Then
            Check老朽内存６１.Checked = True
        Else
            Check老朽内存６１.Checked = False
        End If
        If Val(EhimeSyosiki(249)) = 1 Then
            Check老朽内存７１.Checked = True
        Else
            Check老朽内存７１.Checked = False
        End If
        If Val(EhimeSyosiki(250)) = 1 Then
            Check老朽内存７２.Checked = True
        Else
            Check老朽内存７２.Checked = False
        End If
        If Val(EhimeSyosiki(251)) = 1 Then
            Check老朽内存７３.Checked = True
        Else
            Check老朽内存７３.Checked = False
        End If
        ' Same parent/child rule for the 内 group. Parents are 223–229 and children 230–251, and
        ' the clearing comes after all of them are loaded.
        If Check老朽内存１０.Checked = False Then
            Check老朽内存１１.Checked = False
            Check老朽内存１２.Checked = False
            Check老朽内存１３.Checked = False
            Check老朽内存１４.Checked = False

            Check老朽内存１１.Enabled = False
            Check老朽内存１２.Enabled = False
            Check老朽内存１３.Enabled = False
            Check老朽内存１４.Enabled = False
        End If
        If Check老朽内存２０.Checked = False Then
            Check老朽内存２１.Checked = False
            Check老朽内存２２.Checked = False

            Check老朽内存２１.Enabled = False
            Check老朽内存２２.Enabled = False
        End If
        If Check老朽内存３０.Checked = False Then
            Check老朽内存３１.Checked = False
            Check老朽内存３２.Checked = False
            Check老朽内存３３.Checked = False
            Check老朽内存３４.Checked = False
            Check老朽内存３５.Checked = False
            Check老朽内存３６.Checked = False

            Check老朽内存３１.Enabled = False
            Check老朽内存３２.Enabled = False
            Check老朽内存３３.Enabled = False
            Check老朽内存３４.Enabled = False
            Check老朽内存３５.Enabled = False
            Check老朽内存３６.Enabled = False
        End If
        If Check老朽内存４０.Checked = False Then
            Check老朽内存４１.Checked = False
            Check老朽内存４２.Checked = False
            Check老朽内存４３.Checked = False

            Check老朽内存４１.Enabled = False
            Check老朽内存４２.Enabled = False
            Check老朽内存４３.Enabled = False
        End If
        If Check老朽内存５０.Checked = False Then
            Check老朽内存５１.Checked = False
            Check老朽内存５２.Checked = False
            Check老朽内存５３.Checked = False

            Check老朽内存５１.Enabled = False
            Check老朽内存５２.Enabled = False
            Check老朽内存５３.Enabled = False
        End If
        ' ６０ has a single child, ６１, loaded from 248.
        If Check老朽内存６０.Checked = False Then
            Check老朽内存６１.Checked = False

            Check老朽内存６１.Enabled = False
        End If
        If Check老朽内存７０.Checked = False Then
            Check老朽内存７１.Checked = False
            Check老朽内存７２.Checked = False
            Check老朽内存７３.Checked = False

            Check老朽内存７１.Enabled = False
            Check老朽内存７２.Enabled = False
            Check老朽内存７３.Enabled = False
        End If
        If Val(EhimeSyosiki(260)) = 1 Then
            ' 聞取他１ to ７ use 260–266. Only the seventh controls the 聞取他 text and labels, and the
            ' other six have no dependent controls here.
            Check聞取他１.Checked = True
        Else
            Check聞取他１.Checked = False
        End If
        If Val(EhimeSyosiki(261)) = 1 Then
            Check聞取他２.Checked = True
        Else
            Check聞取他２.Checked = False
        End If
        If Val(EhimeSyosiki(262)) = 1 Then
            Check聞取他３.Checked = True
        Else
            Check聞取他３.Checked = False
        End If
        If Val(EhimeSyosiki(263)) = 1 Then
            Check聞取他４.Checked = True
        Else
            Check聞取他４.Checked = False
        End If
        If Val(EhimeSyosiki(264)) = 1 Then
            Check聞取他５.Checked = True
        Else
            Check聞取他５.Checked = False
        End If
        If Val(EhimeSyosiki(265)) = 1 Then
            Check聞取他６.Checked = True
        Else
            Check聞取他６.Checked = False
        End If
        If Val(EhimeSyosiki(266)) = 1 Then
            Check聞取他７.Checked = True
        Else
            Check聞取他７.Checked = False
        End If
        ' Text聞取他 was already filled from 54. This block must stay after that assignment so an
        ' unticked 聞取他７ blanks it again. Label103 and Label105 follow the same enabled state.
        If Check聞取他７.Checked = True Then
            ' The ticked branch re-enables the text and both labels because the else branch
            ' disables them and nothing else here turns them back on. The text loaded from 54 is
            ' kept as it is.
            Text聞取他.Enabled = True
            Label103.Enabled = True
            Label105.Enabled = True
        Else
            Text聞取他.Text = ""
            Text聞取他.Enabled = False
            Label103.Enabled = False
            Label105.Enabled = False
        End If
        ' If neither flag is "True", 持家 is ticked. Each group below picks its own default, and it
        ' is not always the first button. Changing a default changes what every record saved
        ' without that answer shows.
        If EhimeSyosiki(280) <> "True" And EhimeSyosiki(281) <> "True" Then
            ' Only the default button is written on this branch. A 借家 tick from an earlier load is
            ' cleared only by the usual RadioButton behaviour of unchecking the other buttons in
            ' the same container when one becomes checked.
            Radio調査申込持家.Checked = True
        Else
            ' Reached only when at least one of 280 and 281 is "True". Each stored value is then
            ' converted to Boolean, so both slots must read "True" or "False". A blank or any
            ' other text in the partner slot cannot be converted, throws, and stops the rest of
            ' the fill. Every radio group below that follows this if/else pattern has the same
            ' rule.
            Radio調査申込持家.Checked = EhimeSyosiki(280)
            ' Example: 280 "False" and 281 "True" checks 借家. When both are "True", 持家 is set first
            ' and 借家 second, so where the buttons share a container the later assignment is the
            ' one left checked.
            Radio調査申込借家.Checked = EhimeSyosiki(281)
        End If
        If EhimeSyosiki(282) <> "True" And EhimeSyosiki(283) <> "True" And EhimeSyosiki(284) <> "True" Then
            ' VB's And does not short-circuit, so all three slots, 282–284, are read for the test
            ' even when the first already reads "True". Each index in the test must therefore
            ' exist in the array.
            Radio調査申込専住.Checked = True
        Else
            Radio調査申込専住.Checked = EhimeSyosiki(282)
            Radio調査申込併住.Checked = EhimeSyosiki(283)
            Radio調査申込他.Checked = EhimeSyosiki(284)
        End If
        ' A record with no era flag defaults to 令和. The 令和 flag sits at 310, apart from 285–288.
        ' Any era added to this group must appear both in this test and in the assignments, or a
        ' record carrying only that flag would be forced to 令和.
        If EhimeSyosiki(285) <> "True" And EhimeSyosiki(286) <> "True" And EhimeSyosiki(287) <> "True" And EhimeSyosiki(288) <> "True" And EhimeSyosiki(310) <> "True" Then
            ' Example: 287 "True" with 285, 286, 288 and 310 all "False" takes the else branch and
            ' checks 昭和. With every slot blank, the default branch checks 令和, which matches the 令和
            ' default given to the era combos earlier.
            Radio調査竣工令和.Checked = True
        Else
            Radio調査竣工明治.Checked = EhimeSyosiki(285)
            Radio調査竣工大正.Checked = EhimeSyosiki(286)
            Radio調査竣工昭和.Checked = EhimeSyosiki(287)
            Radio調査竣工平成.Checked = EhimeSyosiki(288)
            Radio調査竣工令和.Checked = EhimeSyosiki(310)
        End If
        If EhimeSyosiki(289) <> "True" And EhimeSyosiki(290) <> "True" Then
            ' The 小屋裏 pair at 289–290 defaults to its second button, ２, not the first.
            Radio調査小屋裏２.Checked = True
        Else
            Radio調査小屋裏１.Checked = EhimeSyosiki(289)
            Radio調査小屋裏２.Checked = EhimeSyosiki(290)
        End If
        ' Blank defaults to 短辺１, the first of three.
        If EhimeSyosiki(291) <> "True" And EhimeSyosiki(292) <> "True" And EhimeSyosiki(293) <> "True" Then
            Radio調査短辺１.Checked = True
        Else
            Radio調査短辺１.Checked = EhimeSyosiki(291)
            Radio調査短辺２.Checked = EhimeSyosiki(292)
            Radio調査短辺３.Checked = EhimeSyosiki(293)
        End If
        ' Each of the four works groups defaults to its second button when neither flag is set.
        If EhimeSyosiki(294) <> "True" And EhimeSyosiki(295) <> "True" Then
            Radio調査工事１２.Checked = True
        Else
            ' The works pairs use 294 + 2 × (row − 1) and the slot after it, so row 3 reads 298
            ' and 299. In every row the second slot's button is the default.
            Radio調査工事１１.Checked = EhimeSyosiki(294)
            Radio調査工事１２.Checked = EhimeSyosiki(295)
        End If
        If EhimeSyosiki(296) <> "True" And EhimeSyosiki(297) <> "True" Then
            Radio調査工事２２.Checked = True
        Else
            Radio調査工事２１.Checked = EhimeSyosiki(296)
            Radio調査工事２２.Checked = EhimeSyosiki(297)
        End If
        If EhimeSyosiki(298) <> "True" And EhimeSyosiki(299) <> "True" Then
            Radio調査工事３２.Checked = True
        Else
            Radio調査工事３１.Checked = EhimeSyosiki(298)
            Radio調査工事３２.Checked = EhimeSyosiki(299)
        End If
        If EhimeSyosiki(300) <> "True" And EhimeSyosiki(301) <> "True" Then
            Radio調査工事４２.Checked = True
        Else
            Radio調査工事４１.Checked = EhimeSyosiki(300)
            Radio調査工事４２.Checked = EhimeSyosiki(301)
        End If
        If EhimeSyosiki(302) <> "True" And EhimeSyosiki(303) <> "True" Then
            ' 公庫 at 302–303 also defaults to its second button.
            Radio調査公庫２.Checked = True
        Else
            Radio調査公庫１.Checked = EhimeSyosiki(302)
            Radio調査公庫２.Checked = EhimeSyosiki(303)
        End If
        ' Five flags, 304–308. A blank record defaults to 図有無３, the middle one, not the first.
        If EhimeSyosiki(304) <> "True" And EhimeSyosiki(305) <> "True" And EhimeSyosiki(306) <> "True" And EhimeSyosiki(307) <> "True" And EhimeSyosiki(308) <> "True" Then
            Radio調査図有無３.Checked = True
        Else
            ' On this branch all five buttons are written in order from 304 to 308, so a 図有無３
            ' default set by an earlier load is replaced by what the stored flags say.
            Radio調査図有無１.Checked = EhimeSyosiki(304)
            Radio調査図有無２.Checked = EhimeSyosiki(305)
            Radio調査図有無３.Checked = EhimeSyosiki(306)
            Radio調査図有無４.Checked = EhimeSyosiki(307)
            Radio調査図有無５.Checked = EhimeSyosiki(308)
        End If
        ' From here the structural groups (軸欠割, 軸接合, 足固, 筋金, 火打, 火合板, 吹抜, 下屋金) default to the last
        ' button of their group.
        If EhimeSyosiki(320) <> "True" And EhimeSyosiki(321) <> "True" And EhimeSyosiki(322) <> "True" Then
            ' 軸欠割 has two rows of three, 320–322 and 323–325, and each row defaults to its third
            ' button.
            Radio調査軸欠割１３.Checked = True
        Else
            Radio調査軸欠割１１.Checked = EhimeSyosiki(320)
            Radio調査軸欠割１２.Checked = EhimeSyosiki(321)
            Radio調査軸欠割１３.Checked = EhimeSyosiki(322)
        End If
        If EhimeSyosiki(323) <> "True" And EhimeSyosiki(324) <> "True" And EhimeSyosiki(325) <> "True" Then
            Radio調査軸欠割２３.Checked = True
        Else
            Radio調査軸欠割２１.Checked = EhimeSyosiki(323)
            Radio調査軸欠割２２.Checked = EhimeSyosiki(324)
            Radio調査軸欠割２３.Checked = EhimeSyosiki(325)
        End If
        If EhimeSyosiki(326) <> "True" And EhimeSyosiki(327) <> "True" And EhimeSyosiki(328) <> "True" Then
            ' Only the first 軸接合 row, 326–328, uses the default pattern. The second row, at
            ' 329–332, is handled button by button below.
            Radio調査軸接合１３.Checked = True
        Else
            Radio調査軸接合１１.Checked = EhimeSyosiki(326)
            Radio調査軸接合１２.Checked = EhimeSyosiki(327)
            Radio調査軸接合１３.Checked = EhimeSyosiki(328)
        End If
        ' These four, and 火打２１/２２ further down, are tested by comparing with "True" instead of
        ' converting to Boolean. A blank value therefore just leaves the button unchecked and
        ' cannot throw. They have no default, so all of them can stay unchecked.
        If EhimeSyosiki(329) = "True" Then
            Radio調査軸接合２１.Checked = True
        Else
            Radio調査軸接合２１.Checked = False
        End If
        ' Each of these buttons is written on both branches, so one checked for an earlier record
        ' is cleared when its slot is not "True".
        If EhimeSyosiki(330) = "True" Then
            Radio調査軸接合２２.Checked = True
        Else
            Radio調査軸接合２２.Checked = False
        End If
        If EhimeSyosiki(331) = "True" Then
            Radio調査軸接合２３.Checked = True
        Else
            Radio調査軸接合２３.Checked = False
        End If
        ' If more than one of 329–332 reads "True", each is checked in turn. Where the four share
        ' a container, only the last one assigned stays checked.
        If EhimeSyosiki(332) = "True" Then
            Radio調査軸接合２４.Checked = True
        Else
            Radio調査軸接合２４.Checked = False
        End If
        If EhimeSyosiki(333) <> "True" And EhimeSyosiki(334) <> "True" And EhimeSyosiki(335) <> "True" Then
            ' 足固 at 333–335 and 筋金 at 336–338 each default to their third button.
            Radio調査足固３.Checked = True
        Else
            Radio調査足固１.Checked = EhimeSyosiki(333)
            Radio調査足固２.Checked = EhimeSyosiki(334)
            Radio調査足固３.Checked = EhimeSyosiki(335)
        End If
        If EhimeSyosiki(336) <> "True" And EhimeSyosiki(337) <> "True" And EhimeSyosiki(338) <> "True" Then
            Radio調査筋金３.Checked = True
        Else
            Radio調査筋金１.Checked = EhimeSyosiki(336)
            Radio調査筋金２.Checked = EhimeSyosiki(337)
            Radio調査筋金３.Checked = EhimeSyosiki(338)
        End If
        If EhimeSyosiki(339) <> "True" And EhimeSyosiki(340) <> "True" And EhimeSyosiki(341) <> "True" Then
            ' The first 火打 row, 339–341, uses the default pattern. The second row, 342–343, uses
            ' the exact "True" test below.
            Radio調査火打１３.Checked = True
        Else
            Radio調査火打１１.Checked = EhimeSyosiki(339)
            Radio調査火打１２.Checked = EhimeSyosiki(340)
            Radio調査火打１３.Checked = EhimeSyosiki(341)
        End If
        If EhimeSyosiki(342) = "True" Then
            Radio調査火打２１.Checked = True
        Else
            Radio調査火打２１.Checked = False
        End If
        If EhimeSyosiki(343) = "True" Then
            Radio調査火打２２.Checked = True
        Else
            Radio調査火打２２.Checked = False
        End If
        If EhimeSyosiki(344) <> "True" And EhimeSyosiki(345) <> "True" And EhimeSyosiki(346) <> "True" Then
            ' 火合板 at 344–346 defaults to ３. 吹抜 at 347–348 and 下屋金 at 349–351 follow with the same
            ' last-button default.
            Radio調査火合板３.Checked = True
        Else
            Radio調査火合板１.Checked = EhimeSyosiki(344)
            Radio調査火合板２.Checked = EhimeSyosiki(345)
            Radio調査火合板３.Checked = EhimeSyosiki(346)
        End If
        If EhimeSyosiki(347) <> "True" And EhimeSyosiki(348) <> "True" Then
            Radio調査吹抜２.Checked = True
        Else
            Radio調査吹抜１.Checked = EhimeSyosiki(347)
            Radio調査吹抜２.Checked = EhimeSyosiki(348)
        End If
        If EhimeSyosiki(349) <> "True" And EhimeSyosiki(350) <> "True" And EhimeSyosiki(351) <> "True" Then
            Radio調査下屋金３.Checked = True
        Else
            Radio調査下屋金１.Checked = EhimeSyosiki(349)
            Radio調査下屋金２.Checked = EhimeSyosiki(350)
            Radio調査下屋金３.Checked = EhimeSyosiki(351)
        End If
        ' Unlike the groups just above, ＣＢ塀 defaults to its first button.
        If EhimeSyosiki(352) <> "True" And EhimeSyosiki(353) <> "True" And EhimeSyosiki(354) <> "True" Then
            Radio調査ＣＢ塀１.Checked = True
        Else
            Radio調査ＣＢ塀１.Checked = EhimeSyosiki(352)
            Radio調査ＣＢ塀２.Checked = EhimeSyosiki(353)
            Radio調査ＣＢ塀３.Checked = EhimeSyosiki(354)
        End If
        ' The hearing groups (筋, 土塗, 基礎, 白蟻, 地盤, 地形) each default to their last button.
        If EhimeSyosiki(370) <> "True" And EhimeSyosiki(371) <> "True" And EhimeSyosiki(372) <> "True" Then
            ' 聞取筋 reads 370–372. This method does not read slots 355–369.
            Radio聞取筋３.Checked = True
        Else
            Radio聞取筋１.Checked = EhimeSyosiki(370)
            Radio聞取筋２.Checked = EhimeSyosiki(371)
            Radio聞取筋３.Checked = EhimeSyosiki(372)
        End If
        If EhimeSyosiki(373) <> "True" And EhimeSyosiki(374) <> "True" And EhimeSyosiki(375) <> "True" Then
            Radio聞取土塗３.Checked = True
        Else
            Radio聞取土塗１.Checked = EhimeSyosiki(373)
            Radio聞取土塗２.Checked = EhimeSyosiki(374)
            Radio聞取土塗３.Checked = EhimeSyosiki(375)
        End If
        If EhimeSyosiki(376) <> "True" And EhimeSyosiki(377) <> "True" And EhimeSyosiki(378) <> "True" And EhimeSyosiki(379) <> "True" Then
            ' 基礎 has four buttons at 376–379 and defaults to ４. 白蟻 below has five at 380–384 and
            ' defaults to ５.
            Radio聞取基礎４.Checked = True
        Else
            Radio聞取基礎１.Checked = EhimeSyosiki(376)
            Radio聞取基礎２.Checked = EhimeSyosiki(377)
            Radio聞取基礎３.Checked = EhimeSyosiki(378)
            Radio聞取基礎４.Checked = EhimeSyosiki(379)
        End If
        If EhimeSyosiki(380) <> "True" And EhimeSyosiki(381) <> "True" And EhimeSyosiki(382) <> "True" And EhimeSyosiki(383) <> "True" And EhimeSyosiki(384) <> "True" Then
            Radio聞取白蟻５.Checked = True
        Else
            Radio聞取白蟻１.Checked = EhimeSyosiki(380)
            Radio聞取白蟻２.Checked = EhimeSyosiki(381)
            Radio聞取白蟻３.Checked = EhimeSyosiki(382)
            Radio聞取白蟻４.Checked = EhimeSyosiki(383)
            Radio聞取白蟻５.Checked = EhimeSyosiki(384)
        End If
        If EhimeSyosiki(385) <> "True" And EhimeSyosiki(386) <> "True" And EhimeSyosiki(387) <> "True" And EhimeSyosiki(388) <> "True" Then
            ' 地盤 at 385–388 and 地形 at 389–392 each have four buttons and default to ４.
            Radio聞取地盤４.Checked = True
        Else
            Radio聞取地盤１.Checked = EhimeSyosiki(385)
            Radio聞取地盤２.Checked = EhimeSyosiki(386)
            Radio聞取地盤３.Checked = EhimeSyosiki(387)
            Radio聞取地盤４.Checked = EhimeSyosiki(388)
        End If
        If EhimeSyosiki(389) <> "True" And EhimeSyosiki(390) <> "True" And EhimeSyosiki(391) <> "True" And EhimeSyosiki(392) <> "True" Then
            Radio聞取地形４.Checked = True
        Else
            Radio聞取地形１.Checked = EhimeSyosiki(389)
            Radio聞取地形２.Checked = EhimeSyosiki(390)
            Radio聞取地形３.Checked = EhimeSyosiki(391)
            Radio聞取地形４.Checked = EhimeSyosiki(392)
        End If
        ' Ten flags form this group: 410–417 for 状況１–８, then 422–423 for 10 and 11. The indices
        ' 418–421 belong to the terrain group that follows. If 422 or 423 were left out of the
        ' test, a record with only 10 or 11 set would show 状況４ instead.
        If EhimeSyosiki(410) <> "True" And EhimeSyosiki(411) <> "True" And EhimeSyosiki(412) <> "True" And EhimeSyosiki(413) <> "True" And EhimeSyosiki(414) <> "True" And EhimeSyosiki(415) <> "True" And EhimeSyosiki(416) <> "True" And EhimeSyosiki(417) <> "True" And EhimeSyosiki(422) <> "True" And EhimeSyosiki(423) <> "True" Then
            Radio地盤状況４.Checked = True
        Else
            ' Example: 422 "True" with the other nine slots "False" reaches this branch and checks
            ' 地盤状況10. 状況４ gets False from 413 along the way.
            Radio地盤状況１.Checked = EhimeSyosiki(410)
            Radio地盤状況２.Checked = EhimeSyosiki(411)
            Radio地盤状況３.Checked = EhimeSyosiki(412)
            Radio地盤状況４.Checked = EhimeSyosiki(413)
            Radio地盤状況５.Checked = EhimeSyosiki(414)
            Radio地盤状況６.Checked = EhimeSyosiki(415)
            Radio地盤状況７.Checked = EhimeSyosiki(416)
            Radio地盤状況８.Checked = EhimeSyosiki(417)
            Radio地盤状況10.Checked = EhimeSyosiki(422)
            Radio地盤状況11.Checked = EhimeSyosiki(423)
        End If
        ' The terrain group defaults to 地形状況１, the first button.
        If EhimeSyosiki(418) <> "True" And EhimeSyosiki(419) <> "True" And EhimeSyosiki(420) <> "True" And EhimeSyosiki(421) <> "True" Then
            Radio地形状況１.Checked = True
        Else
            ' The terrain flags 418–421 sit inside the 地盤状況 range, between 417 and 422. Any change
            ' to either group's slots must keep the two index lists apart.
            Radio地形状況１.Checked = EhimeSyosiki(418)
            Radio地形状況２.Checked = EhimeSyosiki(419)
            Radio地形状況３.Checked = EhimeSyosiki(420)
            Radio地形状況４.Checked = EhimeSyosiki(421)
        End If
        ' 診断技術者 n reads slot 439 + n, so １ is 440 and １４ is 453. All fourteen are plain text with
        ' no defaults.
        Text診断技術者１.Text = EhimeSyosiki(440)
        Text診断技術者２.Text = EhimeSyosiki(441)
        Text診断技術者３.Text = EhimeSyosiki(442)
        Text診断技術者４.Text = EhimeSyosiki(443)
        Text診断技術者５.Text = EhimeSyosiki(444)
        Text診断技術者６.Text = EhimeSyosiki(445)
        Text診断技術者７.Text = EhimeSyosiki(446)
        Text診断技術者８.Text = EhimeSyosiki(447)
        Text診断技術者９.Text = EhimeSyosiki(448)
        Text診断技術者１０.Text = EhimeSyosiki(449)
        Text診断技術者１１.Text = EhimeSyosiki(450)
        Text診断技術者１２.Text = EhimeSyosiki(451)
        Text診断技術者１３.Text = EhimeSyosiki(452)
        Text診断技術者１４.Text = EhimeSyosiki(453)
        ' 受付１ at 454 and 受付３–６ at 455–458 are read in order, and 受付２ is filled last.
        Text市町村受付１.Text = EhimeSyosiki(454)
        Text市町村受付３.Text = EhimeSyosiki(455)
        Text市町村受付４.Text = EhimeSyosiki(456)
        Text市町村受付５.Text = EhimeSyosiki(457)
        Text市町村受付６.Text = EhimeSyosiki(458)
        ' Controls are matched by array index, not by the number in their name. 受付２ reads 459,
        ' which comes after 受付３–６ at 455–458. In the same way 屋根材５, 外壁材７ and 樋材３ (107–109) sit
        ' after the 図面 boxes rather than beside their own groups.
        Text市町村受付２.Text = EhimeSyosiki(459)
        ' The architect class defaults to 建築士１ when none of 470–472 is "True".
        If EhimeSyosiki(470) <> "True" And EhimeSyosiki(471) <> "True" And EhimeSyosiki(472) <> "True" Then
            Radio建築士１.Checked = True
        Else
            ' The three 建築士 flags are 470–472, assigned in order on this branch.
            Radio建築士１.Checked = EhimeSyosiki(470)
            Radio建築士２.Checked = EhimeSyosiki(471)
            Radio建築士３.Checked = EhimeSyosiki(472)
        End If
        ' Same rule as the gutter text. The roof text (480) and wall text (481) are read only
        ' after 屋根材５ (107) and 外壁材７ (108) have been set above.
        If Check調査屋根材５.Checked = True Then
            ' The ticked branch re-enables the box because the else branch disables it and an
            ' earlier run may have left it that way. The wall text below works the same way.
            Text調査屋根材.Text = EhimeSyosiki(480)
            Text調査屋根材.Enabled = True
        Else
            Text調査屋根材.Text = ""
            Text調査屋根材.Enabled = False
        End If
        If Check調査外壁材７.Checked = True Then
            Text調査外壁材.Text = EhimeSyosiki(481)
            Text調査外壁材.Enabled = True
        Else
            Text調査外壁材.Text = ""
            Text調査外壁材.Enabled = False
        End If
        ' 竣工月 at 482 is plain text, stored far from 竣工年 at 11. A leading zero such as "04" is kept
        ' as typed.
        Text調査竣工月.Text = EhimeSyosiki(482)
        ' The third-floor areas at 485 and 486 follow the same rule as the other floors. Zero or
        ' blank shows empty, and other values show with two decimals.
        If Val(EhimeSyosiki(485)) > 0 Then
            Text調査３階床.Text = Format(Val(EhimeSyosiki(485)), "0.00")
        Else
            Text調査３階床.Text = ""
        End If
        If Val(EhimeSyosiki(486)) > 0 Then
            ' The third-floor 小屋 area at 486 is the last slot this method reads. Nothing more is
            ' loaded after it.
            Text調査３階小屋.Text = Format(Val(EhimeSyosiki(486)), "0.00")
        Else
            Text調査３階小屋.Text = ""
        End If
    End Sub

End Class
