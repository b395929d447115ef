' Captures the current state of this form's input controls into the shared EhimeSyosiki array so
' that every field sits at a fixed numeric position. SyosikiHozon_E is the single routine here; it
' runs straight through, with no branching beyond per-checkbox tests and no loops. Text boxes,
' labels and combo boxes contribute their displayed strings. Check boxes contribute the integers 1
' or 0. Radio buttons contribute their Checked Boolean directly. The index of each slot, not the
' control name, is what ties a value to its meaning, so any code that reads the array by position
' depends on this exact layout.
Partial Public Class SankozuSansyo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Overwrites only the indices named below; every other element of EhimeSyosiki keeps whatever
    ''' it held before the call, so stale data in unlisted slots survives a save. Nothing is
    ''' validated, trimmed or parsed: an empty box is stored as its empty text and malformed numbers
    ''' are stored as typed. The array must reach at least index 486. Otherwise the first
    ''' out-of-range write throws, and every assignment made before it has already taken effect.
    ''' </summary>
    Private Sub SyosikiHozon_E()
        ' Indices 0 through 38 form one unbroken run of raw text-box strings. The three date parts
        ' of the survey are kept as separate strings rather than combined into a date.
        EhimeSyosiki(0) = Text調査年.Text
        EhimeSyosiki(1) = Text調査月.Text
        EhimeSyosiki(2) = Text調査日.Text
        EhimeSyosiki(3) = Text調査申込氏名.Text
        EhimeSyosiki(4) = Text調査申込住所.Text
        EhimeSyosiki(5) = Text調査申込郵番.Text
        EhimeSyosiki(6) = Text調査申込電話.Text
        EhimeSyosiki(7) = Text調査申込名称.Text
        EhimeSyosiki(8) = Text調査申込所在地.Text
        EhimeSyosiki(9) = Text調査柱スパン.Text
        EhimeSyosiki(10) = Text調査柱径.Text
        EhimeSyosiki(11) = Text調査竣工年.Text
        EhimeSyosiki(12) = Text調査竣工築年.Text
        EhimeSyosiki(13) = Text調査階数地上.Text
        EhimeSyosiki(14) = Text調査階数地下.Text
        EhimeSyosiki(15) = Text調査構造特記.Text
        EhimeSyosiki(16) = Text調査２階床.Text
        EhimeSyosiki(17) = Text調査１階床.Text
        EhimeSyosiki(18) = Text調査地階床.Text
        EhimeSyosiki(19) = Text調査延べ床.Text
        EhimeSyosiki(20) = Text調査短辺スパン.Text
        EhimeSyosiki(21) = Text調査工事種別１.Text
        EhimeSyosiki(22) = Text調査工事施工１.Text
        EhimeSyosiki(23) = Text調査工事内容１.Text
        EhimeSyosiki(24) = Text調査工事種別２.Text
        EhimeSyosiki(25) = Text調査工事施工２.Text
        EhimeSyosiki(26) = Text調査工事内容２.Text
        EhimeSyosiki(27) = Text調査工事種別３.Text
        EhimeSyosiki(28) = Text調査工事施工３.Text
        EhimeSyosiki(29) = Text調査工事内容３.Text
        EhimeSyosiki(30) = Text調査工事種別４.Text
        EhimeSyosiki(31) = Text調査工事施工４.Text
        EhimeSyosiki(32) = Text調査工事内容４.Text
        EhimeSyosiki(33) = Text調査工事特記.Text
        ' The report date at 34 to 36 is stored the same way as the survey date: three independent
        ' strings, with no check that they form a valid day.
        EhimeSyosiki(34) = Text報告年.Text
        EhimeSyosiki(35) = Text報告月.Text
        EhimeSyosiki(36) = Text報告日.Text
        EhimeSyosiki(37) = Text調査２階小屋.Text
        EhimeSyosiki(38) = Text調査１階小屋.Text
        ' Index 39 is skipped here, so 38 is followed directly by 40. Any loop over this range
        ' must tolerate an element this method never writes.
        EhimeSyosiki(40) = Text調査吹抜縦.Text
        EhimeSyosiki(41) = Text調査吹抜横.Text
        EhimeSyosiki(42) = Text調査備考.Text
        ' The generically named ComboBox1 lands at 45. Its Text is the visible text, whether typed
        ' or picked, not a selected index.
        EhimeSyosiki(45) = ComboBox1.Text

        ' The next text block starts at 50 and leaves 43, 44 and 46 to 49 untouched.
        EhimeSyosiki(50) = Text聞取筋１.Text
        EhimeSyosiki(51) = Text聞取筋２.Text
        EhimeSyosiki(52) = Text聞取土塗厚.Text
        EhimeSyosiki(53) = Text伝統柱寸法.Text
        EhimeSyosiki(54) = Text聞取他.Text

        ' The three free-text notes at 60 to 62 pair with the large check-box blocks for the same
        ' three prefixes further down.
        EhimeSyosiki(60) = Text老朽外存事象.Text
        EhimeSyosiki(61) = Text老朽Ｂ存事象.Text
        EhimeSyosiki(62) = Text老朽内存事象.Text
        ' A second report date occupies 65 to 67, independent of the one at 34 to 36. Saving one
        ' does not copy it into the other.
        EhimeSyosiki(65) = Text報告年2.Text
        EhimeSyosiki(66) = Text報告月2.Text
        EhimeSyosiki(67) = Text報告日2.Text

        ' A Label's Text is captured as displayed. Whatever the form currently shows in it is
        ' frozen into the slot, even though the user cannot type into a label.
        EhimeSyosiki(70) = Label調査西暦年.Text
        EhimeSyosiki(71) = Label調査竣工西暦年.Text
        ' Combo box Text again means the visible string, so a year chosen from a list is saved as
        ' text, not as a list position.
        EhimeSyosiki(72) = Combo調査年.Text
        EhimeSyosiki(73) = Combo報告年1.Text
        EhimeSyosiki(74) = Combo報告年2.Text
        EhimeSyosiki(75) = Combo事務所登録.Text
        EhimeSyosiki(76) = Combo診断事務所登録.Text
        EhimeSyosiki(77) = Combo診断技術者登録.Text
        EhimeSyosiki(78) = Combo受付年月日.Text

        ' From here on, each check box becomes 1 when checked and 0 when not. Example: ticking
        ' Check調査構造１ stores 1 at index 80, and clearing it stores 0. Both branches always assign,
        ' so these slots never keep an older value.
        If Check調査構造１.Checked = True Then EhimeSyosiki(80) = 1 Else EhimeSyosiki(80) = 0
        If Check調査構造２.Checked = True Then EhimeSyosiki(81) = 1 Else EhimeSyosiki(81) = 0
        If Check調査構造３.Checked = True Then EhimeSyosiki(82) = 1 Else EhimeSyosiki(82) = 0
        If Check調査構造４.Checked = True Then EhimeSyosiki(83) = 1 Else EhimeSyosiki(83) = 0
        If Check調査屋根材１.Checked = True Then EhimeSyosiki(84) = 1 Else EhimeSyosiki(84) = 0
        If Check調査屋根材２.Checked = True Then EhimeSyosiki(85) = 1 Else EhimeSyosiki(85) = 0
        If Check調査屋根材３.Checked = True Then EhimeSyosiki(86) = 1 Else EhimeSyosiki(86) = 0
        If Check調査屋根材４.Checked = True Then EhimeSyosiki(87) = 1 Else EhimeSyosiki(87) = 0
        If Check調査外壁材１.Checked = True Then EhimeSyosiki(88) = 1 Else EhimeSyosiki(88) = 0
        If Check調査外壁材２.Checked = True Then EhimeSyosiki(89) = 1 Else EhimeSyosiki(89) = 0
        If Check調査外壁材３.Checked = True Then EhimeSyosiki(90) = 1 Else EhimeSyosiki(90) = 0
        If Check調査外壁材４.Checked = True Then EhimeSyosiki(91) = 1 Else EhimeSyosiki(91) = 0
        If Check調査外壁材５.Checked = True Then EhimeSyosiki(92) = 1 Else EhimeSyosiki(92) = 0
        If Check調査外壁材６.Checked = True Then EhimeSyosiki(93) = 1 Else EhimeSyosiki(93) = 0
        If Check調査樋材１.Checked = True Then EhimeSyosiki(94) = 1 Else EhimeSyosiki(94) = 0
        If Check調査樋材２.Checked = True Then EhimeSyosiki(95) = 1 Else EhimeSyosiki(95) = 0
        If Check調査露出躯１.Checked = True Then EhimeSyosiki(96) = 1 Else EhimeSyosiki(96) = 0
        If Check調査露出躯２.Checked = True Then EhimeSyosiki(97) = 1 Else EhimeSyosiki(97) = 0
        If Check調査露出躯３.Checked = True Then EhimeSyosiki(98) = 1 Else EhimeSyosiki(98) = 0
        If Check調査災害１.Checked = True Then EhimeSyosiki(99) = 1 Else EhimeSyosiki(99) = 0
        If Check調査災害２.Checked = True Then EhimeSyosiki(100) = 1 Else EhimeSyosiki(100) = 0
        If Check調査図面１.Checked = True Then EhimeSyosiki(101) = 1 Else EhimeSyosiki(101) = 0
        If Check調査図面２.Checked = True Then EhimeSyosiki(102) = 1 Else EhimeSyosiki(102) = 0
        If Check調査図面３.Checked = True Then EhimeSyosiki(103) = 1 Else EhimeSyosiki(103) = 0
        If Check調査図面４.Checked = True Then EhimeSyosiki(104) = 1 Else EhimeSyosiki(104) = 0
        If Check調査図面５.Checked = True Then EhimeSyosiki(105) = 1 Else EhimeSyosiki(105) = 0
        If Check調査図面６.Checked = True Then EhimeSyosiki(106) = 1 Else EhimeSyosiki(106) = 0
        ' The slot order does not follow the control groups. The fifth roof item at 107, the
        ' seventh wall item at 108 and the third gutter item at 109 come after the drawing items,
        ' not beside their siblings at 84 to 95.
        If Check調査屋根材５.Checked = True Then EhimeSyosiki(107) = 1 Else EhimeSyosiki(107) = 0
        If Check調査外壁材７.Checked = True Then EhimeSyosiki(108) = 1 Else EhimeSyosiki(108) = 0
        If Check調査樋材３.Checked = True Then EhimeSyosiki(109) = 1 Else EhimeSyosiki(109) = 0
        ' A text value sits inside the numeric run at 110, and slots 111 to 119 are left untouched
        ' before the next check-box group at 120.
        EhimeSyosiki(110) = Text調査樋材.Text
        If Check調査擁壁１.Checked = True Then EhimeSyosiki(120) = 1 Else EhimeSyosiki(120) = 0
        If Check調査擁壁２.Checked = True Then EhimeSyosiki(121) = 1 Else EhimeSyosiki(121) = 0
        If Check調査擁壁３.Checked = True Then EhimeSyosiki(122) = 1 Else EhimeSyosiki(122) = 0
        If Check調査擁壁４.Checked = True Then EhimeSyosiki(123) = 1 Else EhimeSyosiki(123) = 0
        If Check調査がけ１.Checked = True Then EhimeSyosiki(124) = 1 Else EhimeSyosiki(124) = 0
        If Check調査がけ２.Checked = True Then EhimeSyosiki(125) = 1 Else EhimeSyosiki(125) = 0
        If Check調査がけ３.Checked = True Then EhimeSyosiki(126) = 1 Else EhimeSyosiki(126) = 0
        If Check調査がけ４.Checked = True Then EhimeSyosiki(127) = 1 Else EhimeSyosiki(127) = 0
        ' The next two flags start at 130, leaving 128 and 129 untouched.
        If Check伝統構法１.Checked = True Then EhimeSyosiki(130) = 1 Else EhimeSyosiki(130) = 0
        If Check伝統構法２.Checked = True Then EhimeSyosiki(131) = 1 Else EhimeSyosiki(131) = 0
        ' Fifty-four consecutive flags, 140 through 193, are filled in the order listed. The
        ' number suffixes on the controls jump from 90 back to 11, so a slot cannot be derived
        ' from a control's suffix. For example, Check老朽外存１１ goes to 149, not 150.
        If Check老朽外存１０.Checked = True Then EhimeSyosiki(140) = 1 Else EhimeSyosiki(140) = 0
        If Check老朽外存２０.Checked = True Then EhimeSyosiki(141) = 1 Else EhimeSyosiki(141) = 0
        If Check老朽外存３０.Checked = True Then EhimeSyosiki(142) = 1 Else EhimeSyosiki(142) = 0
        If Check老朽外存４０.Checked = True Then EhimeSyosiki(143) = 1 Else EhimeSyosiki(143) = 0
        If Check老朽外存５０.Checked = True Then EhimeSyosiki(144) = 1 Else EhimeSyosiki(144) = 0
        If Check老朽外存６０.Checked = True Then EhimeSyosiki(145) = 1 Else EhimeSyosiki(145) = 0
        If Check老朽外存７０.Checked = True Then EhimeSyosiki(146) = 1 Else EhimeSyosiki(146) = 0
        If Check老朽外存８０.Checked = True Then EhimeSyosiki(147) = 1 Else EhimeSyosiki(147) = 0
        If Check老朽外存９０.Checked = True Then EhimeSyosiki(148) = 1 Else EhimeSyosiki(148) = 0
        If Check老朽外存１１.Checked = True Then EhimeSyosiki(149) = 1 Else EhimeSyosiki(149) = 0
        If Check老朽外存１２.Checked = True Then EhimeSyosiki(150) = 1 Else EhimeSyosiki(150) = 0
        If Check老朽外存１３.Checked = True Then EhimeSyosiki(151) = 1 Else EhimeSyosiki(151) = 0
        If Check老朽外存１４.Checked = True Then EhimeSyosiki(152) = 1 Else EhimeSyosiki(152) = 0
        If Check老朽外存１５.Checked = True Then EhimeSyosiki(153) = 1 Else EhimeSyosiki(153) = 0
        If Check老朽外存２１.Checked = True Then EhimeSyosiki(154) = 1 Else EhimeSyosiki(154) = 0
        If Check老朽外存２２.Checked = True Then EhimeSyosiki(155) = 1 Else EhimeSyosiki(155) = 0
        If Check老朽外存２３.Checked = True Then EhimeSyosiki(156) = 1 Else EhimeSyosiki(156) = 0
        If Check老朽外存２４.Checked = True Then EhimeSyosiki(157) = 1 Else EhimeSyosiki(157) = 0
        If Check老朽外存３１.Checked = True Then EhimeSyosiki(158) = 1 Else EhimeSyosiki(158) = 0
        If Check老朽外存３２.Checked = True Then EhimeSyosiki(159) = 1 Else EhimeSyosiki(159) = 0
        If Check老朽外存３３.Checked = True Then EhimeSyosiki(160) = 1 Else EhimeSyosiki(160) = 0
        If Check老朽外存３４.Checked = True Then EhimeSyosiki(161) = 1 Else EhimeSyosiki(161) = 0
        If Check老朽外存３５.Checked = True Then EhimeSyosiki(162) = 1 Else EhimeSyosiki(162) = 0
        If Check老朽外存４１.Checked = True Then EhimeSyosiki(163) = 1 Else EhimeSyosiki(163) = 0
        If Check老朽外存４２.Checked = True Then EhimeSyosiki(164) = 1 Else EhimeSyosiki(164) = 0
        If Check老朽外存４３.Checked = True Then EhimeSyosiki(165) = 1 Else EhimeSyosiki(165) = 0
        If Check老朽外存４４.Checked = True Then EhimeSyosiki(166) = 1 Else EhimeSyosiki(166) = 0
        If Check老朽外存４５.Checked = True Then EhimeSyosiki(167) = 1 Else EhimeSyosiki(167) = 0
        If Check老朽外存５１.Checked = True Then EhimeSyosiki(168) = 1 Else EhimeSyosiki(168) = 0
        If Check老朽外存５２.Checked = True Then EhimeSyosiki(169) = 1 Else EhimeSyosiki(169) = 0
        If Check老朽外存５３.Checked = True Then EhimeSyosiki(170) = 1 Else EhimeSyosiki(170) = 0
        If Check老朽外存５４.Checked = True Then EhimeSyosiki(171) = 1 Else EhimeSyosiki(171) = 0
        If Check老朽外存５５.Checked = True Then EhimeSyosiki(172) = 1 Else EhimeSyosiki(172) = 0
        If Check老朽外存５６.Checked = True Then EhimeSyosiki(173) = 1 Else EhimeSyosiki(173) = 0
        If Check老朽外存６１.Checked = True Then EhimeSyosiki(174) = 1 Else EhimeSyosiki(174) = 0
        If Check老朽外存６２.Checked = True Then EhimeSyosiki(175) = 1 Else EhimeSyosiki(175) = 0
        If Check老朽外存６３.Checked = True Then EhimeSyosiki(176) = 1 Else EhimeSyosiki(176) = 0
        If Check老朽外存６４.Checked = True Then EhimeSyosiki(177) = 1 Else EhimeSyosiki(177) = 0
        If Check老朽外存６５.Checked = True Then EhimeSyosiki(178) = 1 Else EhimeSyosiki(178) = 0
        If Check老朽外存７１.Checked = True Then EhimeSyosiki(179) = 1 Else EhimeSyosiki(179) = 0
        If Check老朽外存７２.Checked = True Then EhimeSyosiki(180) = 1 Else EhimeSyosiki(180) = 0
        If Check老朽外存７３.Checked = True Then EhimeSyosiki(181) = 1 Else EhimeSyosiki(181) = 0
        If Check老朽外存７４.Checked = True Then EhimeSyosiki(182) = 1 Else EhimeSyosiki(182) = 0
        If Check老朽外存７５.Checked = True Then EhimeSyosiki(183) = 1 Else EhimeSyosiki(183) = 0
        If Check老朽外存７６.Checked = True Then EhimeSyosiki(184) = 1 Else EhimeSyosiki(184) = 0
        If Check老朽外存７７.Checked = True Then EhimeSyosiki(185) = 1 Else EhimeSyosiki(185) = 0
        If Check老朽外存８１.Checked = True Then EhimeSyosiki(186) = 1 Else EhimeSyosiki(186) = 0
        If Check老朽外存８２.Checked = True Then EhimeSyosiki(187) = 1 Else EhimeSyosiki(187) = 0
        If Check老朽外存８３.Checked = True Then EhimeSyosiki(188) = 1 Else EhimeSyosiki(188) = 0
        If Check老朽外存９１.Checked = True Then EhimeSyosiki(189) = 1 Else EhimeSyosiki(189) = 0
        If Check老朽外存９２.Checked = True Then EhimeSyosiki(190) = 1 Else EhimeSyosiki(190) = 0
        If Check老朽外存９３.Checked = True Then EhimeSyosiki(191) = 1 Else EhimeSyosiki(191) = 0
        If Check老朽外存９４.Checked = True Then EhimeSyosiki(192) = 1 Else EhimeSyosiki(192) = 0
        If Check老朽外存９５.Checked = True Then EhimeSyosiki(193) = 1 Else EhimeSyosiki(193) = 0
        ' The next prefix group continues at 194 with no gap and runs to 222. Its offset depends
        ' on the exact size of the previous run, so inserting a control in that run would shift
        ' every later index unless the numbers are edited by hand.
        If Check老朽Ｂ存１０.Checked = True Then EhimeSyosiki(194) = 1 Else EhimeSyosiki(194) = 0
        If Check老朽Ｂ存２０.Checked = True Then EhimeSyosiki(195) = 1 Else EhimeSyosiki(195) = 0
        If Check老朽Ｂ存３０.Checked = True Then EhimeSyosiki(196) = 1 Else EhimeSyosiki(196) = 0
        If Check老朽Ｂ存４０.Checked = True Then EhimeSyosiki(197) = 1 Else EhimeSyosiki(197) = 0
        If Check老朽Ｂ存５０.Checked = True Then EhimeSyosiki(198) = 1 Else EhimeSyosiki(198) = 0
        If Check老朽Ｂ存１１.Checked = True Then EhimeSyosiki(199) = 1 Else EhimeSyosiki(199) = 0
        If Check老朽Ｂ存１２.Checked = True Then EhimeSyosiki(200) = 1 Else EhimeSyosiki(200) = 0
        If Check老朽Ｂ存１３.Checked = True Then EhimeSyosiki(201) = 1 Else EhimeSyosiki(201) = 0
        If Check老朽Ｂ存１４.Checked = True Then EhimeSyosiki(202) = 1 Else EhimeSyosiki(202) = 0
        If Check老朽Ｂ存１５.Checked = True Then EhimeSyosiki(203) = 1 Else EhimeSyosiki(203) = 0
        If Check老朽Ｂ存１６.Checked = True Then EhimeSyosiki(204) = 1 Else EhimeSyosiki(204) = 0
        If Check老朽Ｂ存２１.Checked = True Then EhimeSyosiki(205) = 1 Else EhimeSyosiki(205) = 0
        If Check老朽Ｂ存２２.Checked = True Then EhimeSyosiki(206) = 1 Else EhimeSyosiki(206) = 0
        If Check老朽Ｂ存２３.Checked = True Then EhimeSyosiki(207) = 1 Else EhimeSyosiki(207) = 0
        If Check老朽Ｂ存２４.Checked = True Then EhimeSyosiki(208) = 1 Else EhimeSyosiki(208) = 0
        If Check老朽Ｂ存２５.Checked = True Then EhimeSyosiki(209) = 1 Else EhimeSyosiki(209) = 0
        If Check老朽Ｂ存３１.Checked = True Then EhimeSyosiki(210) = 1 Else EhimeSyosiki(210) = 0
        If Check老朽Ｂ存３２.Checked = True Then EhimeSyosiki(211) = 1 Else EhimeSyosiki(211) = 0
        If Check老朽Ｂ存３３.Checked = True Then EhimeSyosiki(212) = 1 Else EhimeSyosiki(212) = 0
        If Check老朽Ｂ存３４.Checked = True Then EhimeSyosiki(213) = 1 Else EhimeSyosiki(213) = 0
        If Check老朽Ｂ存３５.Checked = True Then EhimeSyosiki(214) = 1 Else EhimeSyosiki(214) = 0
        If Check老朽Ｂ存３６.Checked = True Then EhimeSyosiki(215) = 1 Else EhimeSyosiki(215) = 0
        If Check老朽Ｂ存３７.Checked = True Then EhimeSyosiki(216) = 1 Else EhimeSyosiki(216) = 0
        If Check老朽Ｂ存４１.Checked = True Then EhimeSyosiki(217) = 1 Else EhimeSyosiki(217) = 0
        If Check老朽Ｂ存４２.Checked = True Then EhimeSyosiki(218) = 1 Else EhimeSyosiki(218) = 0
        If Check老朽Ｂ存４３.Checked = True Then EhimeSyosiki(219) = 1 Else EhimeSyosiki(219) = 0
        If Check老朽Ｂ存４４.Checked = True Then EhimeSyosiki(220) = 1 Else EhimeSyosiki(220) = 0
        If Check老朽Ｂ存５１.Checked = True Then EhimeSyosiki(221) = 1 Else EhimeSyosiki(221) = 0
        If Check老朽Ｂ存５２.Checked = True Then EhimeSyosiki(222) = 1 Else EhimeSyosiki(222) = 0
        ' The third aging group runs contiguously from 223 to 251. Slots 252 to 259 are not
        ' written.
        If Check老朽内存１０.Checked = True Then EhimeSyosiki(223) = 1 Else EhimeSyosiki(223) = 0
        If Check老朽内存２０.Checked = True Then EhimeSyosiki(224) = 1 Else EhimeSyosiki(224) = 0
        If Check老朽内存３０.Checked = True Then EhimeSyosiki(225) = 1 Else EhimeSyosiki(225) = 0
        If Check老朽内存４０.Checked = True Then EhimeSyosiki(226) = 1 Else EhimeSyosiki(226) = 0
        If Check老朽内存５０.Checked = True Then EhimeSyosiki(227) = 1 Else EhimeSyosiki(227) = 0
        If Check老朽内存６０.Checked = True Then EhimeSyosiki(228) = 1 Else EhimeSyosiki(228) = 0
        If Check老朽内存７０.Checked = True Then EhimeSyosiki(229) = 1 Else EhimeSyosiki(229) = 0
        If Check老朽内存１１.Checked = True Then EhimeSyosiki(230) = 1 Else EhimeSyosiki(230) = 0
        If Check老朽内存１２.Checked = True Then EhimeSyosiki(231) = 1 Else EhimeSyosiki(231) = 0
        If Check老朽内存１３.Checked = True Then EhimeSyosiki(232) = 1 Else EhimeSyosiki(232) = 0
        If Check老朽内存１４.Checked = True Then EhimeSyosiki(233) = 1 Else EhimeSyosiki(233) = 0
        If Check老朽内存２１.Checked = True Then EhimeSyosiki(234) = 1 Else EhimeSyosiki(234) = 0
        If Check老朽内存２２.Checked = True Then EhimeSyosiki(235) = 1 Else EhimeSyosiki(235) = 0
        If Check老朽内存３１.Checked = True Then EhimeSyosiki(236) = 1 Else EhimeSyosiki(236) = 0
        If Check老朽内存３２.Checked = True Then EhimeSyosiki(237) = 1 Else EhimeSyosiki(237) = 0
        If Check老朽内存３３.Checked = True Then EhimeSyosiki(238) = 1 Else EhimeSyosiki(238) = 0
        If Check老朽内存３４.Checked = True Then EhimeSyosiki(239) = 1 Else EhimeSyosiki(239) = 0
        If Check老朽内存３５.Checked = True Then EhimeSyosiki(240) = 1 Else EhimeSyosiki(240) = 0
        If Check老朽内存３６.Checked = True Then EhimeSyosiki(241) = 1 Else EhimeSyosiki(241) = 0
        If Check老朽内存４１.Checked = True Then EhimeSyosiki(242) = 1 Else EhimeSyosiki(242) = 0
        If Check老朽内存４２.Checked = True Then EhimeSyosiki(243) = 1 Else EhimeSyosiki(243) = 0
        If Check老朽内存４３.Checked = True Then EhimeSyosiki(244) = 1 Else EhimeSyosiki(244) = 0
        If Check老朽内存５１.Checked = True Then EhimeSyosiki(245) = 1 Else EhimeSyosiki(245) = 0
        If Check老朽内存５２.Checked = True Then EhimeSyosiki(246) = 1 Else EhimeSyosiki(246) = 0
        If Check老朽内存５３.Checked = True Then EhimeSyosiki(247) = 1 Else EhimeSyosiki(247) = 0
        If Check老朽内存６１.Checked = True Then EhimeSyosiki(248) = 1 Else EhimeSyosiki(248) = 0
        If Check老朽内存７１.Checked = True Then EhimeSyosiki(249) = 1 Else EhimeSyosiki(249) = 0
        If Check老朽内存７２.Checked = True Then EhimeSyosiki(250) = 1 Else EhimeSyosiki(250) = 0
        If Check老朽内存７３.Checked = True Then EhimeSyosiki(251) = 1 Else EhimeSyosiki(251) = 0

        ' Seven flags fill 260 to 266, and the run stops there, leaving 267 to 279 unwritten
        ' before the radio-button section.
        If Check聞取他１.Checked = True Then EhimeSyosiki(260) = 1 Else EhimeSyosiki(260) = 0
        If Check聞取他２.Checked = True Then EhimeSyosiki(261) = 1 Else EhimeSyosiki(261) = 0
        If Check聞取他３.Checked = True Then EhimeSyosiki(262) = 1 Else EhimeSyosiki(262) = 0
        If Check聞取他４.Checked = True Then EhimeSyosiki(263) = 1 Else EhimeSyosiki(263) = 0
        If Check聞取他５.Checked = True Then EhimeSyosiki(264) = 1 Else EhimeSyosiki(264) = 0
        If Check聞取他６.Checked = True Then EhimeSyosiki(265) = 1 Else EhimeSyosiki(265) = 0
        If Check聞取他７.Checked = True Then EhimeSyosiki(266) = 1 Else EhimeSyosiki(266) = 0

        ' Radio buttons store their Checked Boolean rather than 1 or 0, so slots from 280 onward
        ' hold True or False while the check-box slots hold numbers. A reader must handle the two
        ' forms differently. Each button gets its own slot, so the chosen option of a set is found
        ' by looking for the True entry.
        EhimeSyosiki(280) = Radio調査申込持家.Checked
        EhimeSyosiki(281) = Radio調査申込借家.Checked
        EhimeSyosiki(282) = Radio調査申込専住.Checked
        EhimeSyosiki(283) = Radio調査申込併住.Checked
        EhimeSyosiki(284) = Radio調査申込他.Checked
        ' Era choices for the completion year go to 285 to 288.
        EhimeSyosiki(285) = Radio調査竣工明治.Checked
        EhimeSyosiki(286) = Radio調査竣工大正.Checked
        EhimeSyosiki(287) = Radio調査竣工昭和.Checked
        EhimeSyosiki(288) = Radio調査竣工平成.Checked
        ' The fifth era option is written to 310, not 289. The next line resumes at 289, so that
        ' era is detached from its siblings, and 309 stays unwritten between 308 and 310.
        EhimeSyosiki(310) = Radio調査竣工令和.Checked
        EhimeSyosiki(289) = Radio調査小屋裏１.Checked
        EhimeSyosiki(290) = Radio調査小屋裏２.Checked
        EhimeSyosiki(291) = Radio調査短辺１.Checked
        EhimeSyosiki(292) = Radio調査短辺２.Checked
        EhimeSyosiki(293) = Radio調査短辺３.Checked
        EhimeSyosiki(294) = Radio調査工事１１.Checked
        EhimeSyosiki(295) = Radio調査工事１２.Checked
        EhimeSyosiki(296) = Radio調査工事２１.Checked
        EhimeSyosiki(297) = Radio調査工事２２.Checked
        EhimeSyosiki(298) = Radio調査工事３１.Checked
        EhimeSyosiki(299) = Radio調査工事３２.Checked
        EhimeSyosiki(300) = Radio調査工事４１.Checked
        EhimeSyosiki(301) = Radio調査工事４２.Checked
        EhimeSyosiki(302) = Radio調査公庫１.Checked
        EhimeSyosiki(303) = Radio調査公庫２.Checked
        EhimeSyosiki(304) = Radio調査図有無１.Checked
        EhimeSyosiki(305) = Radio調査図有無２.Checked
        EhimeSyosiki(306) = Radio調査図有無３.Checked
        EhimeSyosiki(307) = Radio調査図有無４.Checked
        EhimeSyosiki(308) = Radio調査図有無５.Checked

        ' The next radio block starts at 320 and runs without gaps to 354. The two-digit suffixes
        ' on the control names, such as 11, 12 and 13, group options per question, while the slot
        ' numbers simply count upward.
        EhimeSyosiki(320) = Radio調査軸欠割１１.Checked
        EhimeSyosiki(321) = Radio調査軸欠割１２.Checked
        EhimeSyosiki(322) = Radio調査軸欠割１３.Checked
        EhimeSyosiki(323) = Radio調査軸欠割２１.Checked
        EhimeSyosiki(324) = Radio調査軸欠割２２.Checked
        EhimeSyosiki(325) = Radio調査軸欠割２３.Checked
        EhimeSyosiki(326) = Radio調査軸接合１１.Checked
        EhimeSyosiki(327) = Radio調査軸接合１２.Checked
        EhimeSyosiki(328) = Radio調査軸接合１３.Checked
        EhimeSyosiki(329) = Radio調査軸接合２１.Checked
        EhimeSyosiki(330) = Radio調査軸接合２２.Checked
        EhimeSyosiki(331) = Radio調査軸接合２３.Checked
        EhimeSyosiki(332) = Radio調査軸接合２４.Checked
        EhimeSyosiki(333) = Radio調査足固１.Checked
        EhimeSyosiki(334) = Radio調査足固２.Checked
        EhimeSyosiki(335) = Radio調査足固３.Checked
        EhimeSyosiki(336) = Radio調査筋金１.Checked
        EhimeSyosiki(337) = Radio調査筋金２.Checked
        EhimeSyosiki(338) = Radio調査筋金３.Checked
        EhimeSyosiki(339) = Radio調査火打１１.Checked
        EhimeSyosiki(340) = Radio調査火打１２.Checked
        EhimeSyosiki(341) = Radio調査火打１３.Checked
        EhimeSyosiki(342) = Radio調査火打２１.Checked
        EhimeSyosiki(343) = Radio調査火打２２.Checked
        EhimeSyosiki(344) = Radio調査火合板１.Checked
        EhimeSyosiki(345) = Radio調査火合板２.Checked
        EhimeSyosiki(346) = Radio調査火合板３.Checked
        EhimeSyosiki(347) = Radio調査吹抜１.Checked
        EhimeSyosiki(348) = Radio調査吹抜２.Checked
        EhimeSyosiki(349) = Radio調査下屋金１.Checked
        EhimeSyosiki(350) = Radio調査下屋金２.Checked
        EhimeSyosiki(351) = Radio調査下屋金３.Checked
        EhimeSyosiki(352) = Radio調査ＣＢ塀１.Checked
        EhimeSyosiki(353) = Radio調査ＣＢ塀２.Checked
        EhimeSyosiki(354) = Radio調査ＣＢ塀３.Checked

        ' A radio block runs from 370 to 392. Slots 393 to 409 are not written by this method.
        EhimeSyosiki(370) = Radio聞取筋１.Checked
        EhimeSyosiki(371) = Radio聞取筋２.Checked
        EhimeSyosiki(372) = Radio聞取筋３.Checked
        EhimeSyosiki(373) = Radio聞取土塗１.Checked
        EhimeSyosiki(374) = Radio聞取土塗２.Checked
        EhimeSyosiki(375) = Radio聞取土塗３.Checked
        EhimeSyosiki(376) = Radio聞取基礎１.Checked
        EhimeSyosiki(377) = Radio聞取基礎２.Checked
        EhimeSyosiki(378) = Radio聞取基礎３.Checked
        EhimeSyosiki(379) = Radio聞取基礎４.Checked
        EhimeSyosiki(380) = Radio聞取白蟻１.Checked
        EhimeSyosiki(381) = Radio聞取白蟻２.Checked
        EhimeSyosiki(382) = Radio聞取白蟻３.Checked
        EhimeSyosiki(383) = Radio聞取白蟻４.Checked
        EhimeSyosiki(384) = Radio聞取白蟻５.Checked
        EhimeSyosiki(385) = Radio聞取地盤１.Checked
        EhimeSyosiki(386) = Radio聞取地盤２.Checked
        EhimeSyosiki(387) = Radio聞取地盤３.Checked
        EhimeSyosiki(388) = Radio聞取地盤４.Checked
        EhimeSyosiki(389) = Radio聞取地形１.Checked
        EhimeSyosiki(390) = Radio聞取地形２.Checked
        EhimeSyosiki(391) = Radio聞取地形３.Checked
        EhimeSyosiki(392) = Radio聞取地形４.Checked


        ' The final radio set fills 410 to 423 contiguously.
        EhimeSyosiki(410) = Radio地盤状況１.Checked
        EhimeSyosiki(411) = Radio地盤状況２.Checked
        EhimeSyosiki(412) = Radio地盤状況３.Checked
        EhimeSyosiki(413) = Radio地盤状況４.Checked
        EhimeSyosiki(414) = Radio地盤状況５.Checked
        EhimeSyosiki(415) = Radio地盤状況６.Checked
        EhimeSyosiki(416) = Radio地盤状況７.Checked
        EhimeSyosiki(417) = Radio地盤状況８.Checked
        EhimeSyosiki(418) = Radio地形状況１.Checked
        EhimeSyosiki(419) = Radio地形状況２.Checked
        EhimeSyosiki(420) = Radio地形状況３.Checked
        EhimeSyosiki(421) = Radio地形状況４.Checked
        ' Radio地盤状況10 and 11 use half-width digits in their names, unlike the full-width digits on
        ' the neighbouring controls. They take 422 and 423, after the four 地形状況 options rather
        ' than beside 地盤状況８.
        EhimeSyosiki(422) = Radio地盤状況10.Checked
        EhimeSyosiki(423) = Radio地盤状況11.Checked

        ' Fourteen text boxes for the diagnostic engineer fill 440 to 453 in suffix order, each
        ' stored as a verbatim string.
        EhimeSyosiki(440) = Text診断技術者１.Text
        EhimeSyosiki(441) = Text診断技術者２.Text
        EhimeSyosiki(442) = Text診断技術者３.Text
        EhimeSyosiki(443) = Text診断技術者４.Text
        EhimeSyosiki(444) = Text診断技術者５.Text
        EhimeSyosiki(445) = Text診断技術者６.Text
        EhimeSyosiki(446) = Text診断技術者７.Text
        EhimeSyosiki(447) = Text診断技術者８.Text
        EhimeSyosiki(448) = Text診断技術者９.Text
        EhimeSyosiki(449) = Text診断技術者１０.Text
        EhimeSyosiki(450) = Text診断技術者１１.Text
        EhimeSyosiki(451) = Text診断技術者１２.Text
        EhimeSyosiki(452) = Text診断技術者１３.Text
        EhimeSyosiki(453) = Text診断技術者１４.Text
        ' The 市町村受付 boxes do not map in suffix order. Box 1 goes to 454, boxes 3 to 6 go to 455 to
        ' 458, and box 2 is written last to 459. A maintainer mapping by name must follow these
        ' lines, not the digits.
        EhimeSyosiki(454) = Text市町村受付１.Text
        EhimeSyosiki(455) = Text市町村受付３.Text
        EhimeSyosiki(456) = Text市町村受付４.Text
        EhimeSyosiki(457) = Text市町村受付５.Text
        EhimeSyosiki(458) = Text市町村受付６.Text
        EhimeSyosiki(459) = Text市町村受付２.Text

        ' Three radio Booleans sit at 470 to 472, after a gap from 460 to 469.
        EhimeSyosiki(470) = Radio建築士１.Checked
        EhimeSyosiki(471) = Radio建築士２.Checked
        EhimeSyosiki(472) = Radio建築士３.Checked

        ' Text for the roof and wall materials is stored at 480 and 481, well away from their
        ' check-box flags at 84 to 93 and 107 to 108. The completion month at 482 is likewise
        ' separate from the completion year at 11.
        EhimeSyosiki(480) = Text調査屋根材.Text
        EhimeSyosiki(481) = Text調査外壁材.Text
        EhimeSyosiki(482) = Text調査竣工月.Text
        ' 483 and 484 are skipped. The third-floor values at 485 and 486 are the highest slots
        ' written, so they set the minimum size the array must have.
        EhimeSyosiki(485) = Text調査３階床.Text
        EhimeSyosiki(486) = Text調査３階小屋.Text

    End Sub

End Class
