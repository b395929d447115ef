' Cross-checks the deterioration-survey checkboxes on the maincad form against the "1"/"0" flags
' held in EhimeSyosiki, item by item, and warns wherever the two disagree. Tiku10NenChk decides
' which set of age-group checkboxes is compared, while the score checkboxes and the EhimeSyosiki
' index ranges are the same in both branches. Each of the thirteen items can raise one shared
' local flag. RekkaKensyoChk then chooses between two modes: a warning per mismatching item plus a
' confirmation when all agree, or a single summary warning at the end. The routine only reads form
' controls and fields and shows message boxes; it assigns nothing outside its own local.
Imports System.Math
Imports System.Convert
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing, so the message boxes are its only outcome. Each item
    ''' test ORs four clauses. The first two compare the age-group checkbox with its EhimeSyosiki
    ''' entries: the box is unchecked while any entry is "1", or the box is checked while every
    ''' entry is "0". The last two make the same comparison between the item's score checkbox and
    ''' its own range. Entries are compared with the exact strings "1" and "0". A value that is
    ''' neither one satisfies no clause, so it can never trigger a mismatch by itself.
    ''' </summary>
    Private Sub 劣化検証()
        ' Any mismatching item sets this to 1, and nothing resets it. After all checks it is 1 if
        ' at least one item disagreed and 0 if none did. It is used only to choose the closing
        ' message.
        Dim TyousaHanteiReturnvalue10N As Integer = 0


        ' A value of 0 compares the Check劣化１０未満 boxes. Any other value goes to the Else branch and
        ' compares the Check劣化１０以上 boxes. Both branches read the same EhimeSyosiki indices, so a
        ' change to an item's index range must be made in both places. The indices read run from
        ' 140 to 251.
        If Tiku10NenChk = 0 Then


            ' 屋根葺き材 has age flags 140–141 and score flags 149–157. Example: Check劣化１０未満１ unchecked
            ' with EhimeSyosiki(140) = "0" and (141) = "1" makes the first clause true, so the
            ' item is flagged. The same box checked with both flags "0" makes the second clause
            ' true. With the box checked and (140) = "1", the age test passes, and the outcome
            ' then depends on Check劣化点数１ against 149–157 in the same way.
            If (Check劣化１０未満１.Checked = False And (EhimeSyosiki(140) = "1" Or EhimeSyosiki(141) = "1")) OrElse
                (Check劣化１０未満１.Checked = True And EhimeSyosiki(140) = "0" And EhimeSyosiki(141) = "0") OrElse
                (Check劣化点数１.Checked = False And (EhimeSyosiki(149) = "1" Or EhimeSyosiki(150) = "1" Or EhimeSyosiki(151) = "1" Or EhimeSyosiki(152) = "1" Or EhimeSyosiki(153) = "1" Or EhimeSyosiki(154) = "1" Or EhimeSyosiki(155) = "1" Or EhimeSyosiki(156) = "1" Or EhimeSyosiki(157) = "1")) OrElse
                (Check劣化点数１.Checked = True And EhimeSyosiki(149) = "0" And EhimeSyosiki(150) = "0" And EhimeSyosiki(151) = "0" And EhimeSyosiki(152) = "0" And EhimeSyosiki(153) = "0" And EhimeSyosiki(154) = "0" And EhimeSyosiki(155) = "0" And EhimeSyosiki(156) = "0" And EhimeSyosiki(157) = "0") Then
                ' This only raises the shared flag and does not stop the routine. The later items
                ' are still tested, so one run can show several warnings.
                TyousaHanteiReturnvalue10N = 1
                ' A per-item warning appears only when RekkaKensyoChk is False. When it is True,
                ' the mismatch is recorded silently and reported once by the summary at the end.
                If RekkaKensyoChk = False Then MsgBox("屋根葺き材" & vbNewLine & "報告書「伝統構法・老朽度」内「老朽度」と" & vbNewLine & "選択に違いがあります。", vbExclamation, "注意")
            End If

            ' 軒・呼び樋 has a single age flag (142), so each age clause is a single comparison. Its
            ' score flags are 158–162.
            If (Check劣化１０未満２.Checked = False And EhimeSyosiki(142) = "1") OrElse
                (Check劣化１０未満２.Checked = True And EhimeSyosiki(142) = "0") OrElse
                (Check劣化点数２.Checked = False And (EhimeSyosiki(158) = "1" Or EhimeSyosiki(159) = "1" Or EhimeSyosiki(160) = "1" Or EhimeSyosiki(161) = "1" Or EhimeSyosiki(162) = "1")) OrElse
                (Check劣化点数２.Checked = True And EhimeSyosiki(158) = "0" And EhimeSyosiki(159) = "0" And EhimeSyosiki(160) = "0" And EhimeSyosiki(161) = "0" And EhimeSyosiki(162) = "0") Then
                TyousaHanteiReturnvalue10N = 1
                ' Every item's message follows this same pattern and differs only in the leading
                ' item name.
                If RekkaKensyoChk = False Then MsgBox("軒・呼び樋" & vbNewLine & "報告書「伝統構法・老朽度」内「老朽度」と" & vbNewLine & "選択に違いがあります。", vbExclamation, "注意")
            End If

            ' 縦樋 pairs age flag 143 with Check劣化１０未満３ and score flags 163–167 with Check劣化点数３.
            If (Check劣化１０未満３.Checked = False And EhimeSyosiki(143) = "1") OrElse
                (Check劣化１０未満３.Checked = True And EhimeSyosiki(143) = "0") OrElse
                (Check劣化点数３.Checked = False And (EhimeSyosiki(163) = "1" Or EhimeSyosiki(164) = "1" Or EhimeSyosiki(165) = "1" Or EhimeSyosiki(166) = "1" Or EhimeSyosiki(167) = "1")) OrElse
                (Check劣化点数３.Checked = True And EhimeSyosiki(163) = "0" And EhimeSyosiki(164) = "0" And EhimeSyosiki(165) = "0" And EhimeSyosiki(166) = "0" And EhimeSyosiki(167) = "0") Then
                TyousaHanteiReturnvalue10N = 1
                If RekkaKensyoChk = False Then MsgBox("縦樋" & vbNewLine & "報告書「伝統構法・老朽度」内「老朽度」と" & vbNewLine & "選択に違いがあります。", vbExclamation, "注意")
            End If

            ' 外壁仕上 has four age flags (144–147) and the widest score range, 168–188, which is 21
            ' entries. A single "1" anywhere in that range while Check劣化点数４ is unchecked is enough
            ' to flag the item. Flagging under the checked case needs all 21 entries to be "0".
            If (Check劣化１０未満４.Checked = False And (EhimeSyosiki(144) = "1" Or EhimeSyosiki(145) = "1" Or EhimeSyosiki(146) = "1" Or EhimeSyosiki(147) = "1")) OrElse
                (Check劣化１０未満４.Checked = True And EhimeSyosiki(144) = "0" And EhimeSyosiki(145) = "0" And EhimeSyosiki(146) = "0" And EhimeSyosiki(147) = "0") OrElse
                (Check劣化点数４.Checked = False And (EhimeSyosiki(168) = "1" Or EhimeSyosiki(169) = "1" Or EhimeSyosiki(170) = "1" Or EhimeSyosiki(171) = "1" Or EhimeSyosiki(172) = "1" Or EhimeSyosiki(173) = "1" Or EhimeSyosiki(174) = "1" Or EhimeSyosiki(175) = "1" Or EhimeSyosiki(176) = "1" Or EhimeSyosiki(177) = "1" Or EhimeSyosiki(178) = "1" Or EhimeSyosiki(179) = "1" Or EhimeSyosiki(180) = "1" Or EhimeSyosiki(181) = "1" Or EhimeSyosiki(182) = "1" Or EhimeSyosiki(183) = "1" Or EhimeSyosiki(184) = "1" Or EhimeSyosiki(185) = "1" Or EhimeSyosiki(186) = "1" Or EhimeSyosiki(187) = "1" Or EhimeSyosiki(188) = "1")) OrElse
                (Check劣化点数４.Checked = True And EhimeSyosiki(168) = "0" And EhimeSyosiki(169) = "0" And EhimeSyosiki(170) = "0" And EhimeSyosiki(171) = "0" And EhimeSyosiki(172) = "0" And EhimeSyosiki(173) = "0" And EhimeSyosiki(174) = "0" And EhimeSyosiki(175) = "0" And EhimeSyosiki(176) = "0" And EhimeSyosiki(177) = "0" And EhimeSyosiki(178) = "0" And EhimeSyosiki(179) = "0" And EhimeSyosiki(180) = "0" And EhimeSyosiki(181) = "0" And EhimeSyosiki(182) = "0" And EhimeSyosiki(183) = "0" And EhimeSyosiki(184) = "0" And EhimeSyosiki(185) = "0" And EhimeSyosiki(186) = "0" And EhimeSyosiki(187) = "0" And EhimeSyosiki(188) = "0") Then
                TyousaHanteiReturnvalue10N = 1
                If RekkaKensyoChk = False Then MsgBox("外壁仕上" & vbNewLine & "報告書「伝統構法・老朽度」内「老朽度」と" & vbNewLine & "選択に違いがあります。", vbExclamation, "注意")
            End If

            ' 露出した躯体 uses age flag 148 and score flags 189–193. It is the last item whose age
            ' flags fall in the contiguous block 140–148.
            If (Check劣化１０未満５.Checked = False And EhimeSyosiki(148) = "1") OrElse
                (Check劣化１０未満５.Checked = True And EhimeSyosiki(148) = "0") OrElse
                (Check劣化点数５.Checked = False And (EhimeSyosiki(189) = "1" Or EhimeSyosiki(190) = "1" Or EhimeSyosiki(191) = "1" Or EhimeSyosiki(192) = "1" Or EhimeSyosiki(193) = "1")) OrElse
                (Check劣化点数５.Checked = True And EhimeSyosiki(189) = "0" And EhimeSyosiki(190) = "0" And EhimeSyosiki(191) = "0" And EhimeSyosiki(192) = "0" And EhimeSyosiki(193) = "0") Then
                TyousaHanteiReturnvalue10N = 1
                If RekkaKensyoChk = False Then MsgBox("露出した躯体" & vbNewLine & "報告書「伝統構法・老朽度」内「老朽度」と" & vbNewLine & "選択に違いがあります。", vbExclamation, "注意")
            End If

            If Check劣化点数１.Checked = False And Check劣化点数２.Checked = False And Check劣化点数３.Checked = False And Check劣化点数４.Checked = False And Check劣化点数５.Checked = False And Check劣化点数９.Checked = False And Check劣化点数１０.Checked = False And Check劣化点数１１.Checked = False And Check劣化点数１３.Checked = False Then
            ElseIf (Check劣化１０未満１０.Checked = False And (EhimeSyosiki(194) = "1" Or EhimeSyosiki(195) = "1" Or EhimeSyosiki(196) = "1")) OrElse
                (Check劣化１０未満１０.Checked = True And EhimeSyosiki(194) = "0" And EhimeSyosiki(195) = "0" And EhimeSyosiki(196) = "0") OrElse
                (Check劣化点数６.Checked = False And (EhimeSyosiki(199) = "1" Or EhimeSyosiki(200) = "1" Or EhimeSyosiki(201) = "1" Or EhimeSyosiki(202) = "1" Or EhimeSyosiki(203) = "1" Or EhimeSyosiki(204) = "1" Or EhimeSyosiki(205) = "1" Or EhimeSyosiki(206) = "1" Or EhimeSyosiki(207) = "1" Or EhimeSyosiki(208) = "1" Or EhimeSyosiki(209) = "1" Or EhimeSyosiki(210) = "1" Or EhimeSyosiki(211) = "1" Or EhimeSyosiki(212) = "1" Or EhimeSyosiki(213) = "1" Or EhimeSyosiki(214) = "1" Or EhimeSyosiki(215) = "1" Or EhimeSyosiki(216) = "1")) OrElse
                (Check劣化点数６.Checked = True And EhimeSyosiki(199) = "0" And EhimeSyosiki(200) = "0" And EhimeSyosiki(201) = "0" And EhimeSyosiki(202) = "0" And EhimeSyosiki(203) = "0" And EhimeSyosiki(204) = "0" And EhimeSyosiki(205) = "0" And EhimeSyosiki(206) = "0" And EhimeSyosiki(207) = "0" And EhimeSyosiki(208) = "0" And EhimeSyosiki(209) = "0" And EhimeSyosiki(210) = "0" And EhimeSyosiki(211) = "0" And EhimeSyosiki(212) = "0" And EhimeSyosiki(213) = "0" And EhimeSyosiki(214) = "0" And EhimeSyosiki(215) = "0" And EhimeSyosiki(216) = "0") Then
                TyousaHanteiReturnvalue10N = 1
                If RekkaKensyoChk = False Then MsgBox("手すり壁　仕上" & vbNewLine & "報告書「伝統構法・老朽度」内「老朽度」と" & vbNewLine & "選択に違いがあります。", vbExclamation, "注意")
            End If

            If Check劣化点数１.Checked = False And Check劣化点数２.Checked = False And Check劣化点数３.Checked = False And Check劣化点数４.Checked = False And Check劣化点数５.Checked = False And Check劣化点数９.Checked = False And Check劣化点数１０.Checked = False And Check劣化点数１１.Checked = False And Check劣化点数１３.Checked = False Then
            ElseIf (Check劣化１０未満１１.Checked = False And EhimeSyosiki(197) = "1") OrElse
                (Check劣化１０未満１１.Checked = True And EhimeSyosiki(197) = "0") OrElse
                (Check劣化点数７.Checked = False And (EhimeSyosiki(217) = "1" Or EhimeSyosiki(218) = "1" Or EhimeSyosiki(219) = "1" Or EhimeSyosiki(220) = "1")) OrElse
                (Check劣化点数７.Checked = True And EhimeSyosiki(217) = "0" And EhimeSyosiki(218) = "0" And EhimeSyosiki(219) = "0" And EhimeSyosiki(220) = "0") Then
                TyousaHanteiReturnvalue10N = 1
                If RekkaKensyoChk = False Then MsgBox("手すり壁　外壁との接合部" & vbNewLine & "報告書「伝統構法・老朽度」内「老朽度」と" & vbNewLine & "選択に違いがあります。", vbExclamation, "注意")
            End If

            ' Same guard again. 床排水 pairs Check劣化１０未満１２ with age flag 198 and Check劣化点数８ with
            ' 221–222. With only Check劣化点数８ checked, this item is not compared at all.
            If Check劣化点数１.Checked = False And Check劣化点数２.Checked = False And Check劣化点数３.Checked = False And Check劣化点数４.Checked = False And Check劣化点数５.Checked = False And Check劣化点数９.Checked = False And Check劣化点数１０.Checked = False And Check劣化点数１１.Checked = False And Check劣化点数１３.Checked = False Then
            ElseIf (Check劣化１０未満１２.Checked = False And EhimeSyosiki(198) = "1") OrElse
                (Check劣化１０未満１２.Checked = True And EhimeSyosiki(198) = "0") OrElse
                (Check劣化点数８.Checked = False And (EhimeSyosiki(221) = "1" Or EhimeSyosiki(222) = "1")) OrElse
                (Check劣化点数８.Checked = True And EhimeSyosiki(221) = "0" And EhimeSyosiki(222) = "0") Then
                TyousaHanteiReturnvalue10N = 1
                If RekkaKensyoChk = False Then MsgBox("床排水" & vbNewLine & "報告書「伝統構法・老朽度」内「老朽度」と" & vbNewLine & "選択に違いがあります。", vbExclamation, "注意")
            End If

            If (Check劣化１０未満６.Checked = False And EhimeSyosiki(223) = "1") OrElse
                (Check劣化１０未満６.Checked = True And EhimeSyosiki(223) = "0") OrElse
                (Check劣化点数９.Checked = False And (EhimeSyosiki(230) = "1" Or EhimeSyosiki(231) = "1" Or EhimeSyosiki(232) = "1" Or EhimeSyosiki(233) = "1")) OrElse
                (Check劣化点数９.Checked = True And EhimeSyosiki(230) = "0" And EhimeSyosiki(231) = "0" And EhimeSyosiki(232) = "0" And EhimeSyosiki(233) = "0") Then
                TyousaHanteiReturnvalue10N = 1
                If RekkaKensyoChk = False Then MsgBox("内壁　一般室" & vbNewLine & "報告書「伝統構法・老朽度」内「老朽度」と" & vbNewLine & "選択に違いがあります。", vbExclamation, "注意")
            End If

            If (Check劣化１０未満７.Checked = False And (EhimeSyosiki(224) = "1" Or EhimeSyosiki(225) = "1")) OrElse
                (Check劣化１０未満７.Checked = True And EhimeSyosiki(224) = "0" And EhimeSyosiki(225) = "0") OrElse
                (Check劣化点数１０.Checked = False And (EhimeSyosiki(234) = "1" Or EhimeSyosiki(235) = "1" Or EhimeSyosiki(236) = "1" Or EhimeSyosiki(237) = "1" Or EhimeSyosiki(238) = "1" Or EhimeSyosiki(239) = "1" Or EhimeSyosiki(240) = "1" Or EhimeSyosiki(241) = "1")) OrElse
                (Check劣化点数１０.Checked = True And EhimeSyosiki(234) = "0" And EhimeSyosiki(235) = "0" And EhimeSyosiki(236) = "0" And EhimeSyosiki(237) = "0" And EhimeSyosiki(238) = "0" And EhimeSyosiki(239) = "0" And EhimeSyosiki(240) = "0" And EhimeSyosiki(241) = "0") Then
                TyousaHanteiReturnvalue10N = 1
                If RekkaKensyoChk = False Then MsgBox("内壁　浴室" & vbNewLine & "報告書「伝統構法・老朽度」内「老朽度」と" & vbNewLine & "選択に違いがあります。", vbExclamation, "注意")
            End If

            If (Check劣化１０未満８.Checked = False And EhimeSyosiki(226) = "1") OrElse
                (Check劣化１０未満８.Checked = True And EhimeSyosiki(226) = "0") OrElse
                (Check劣化点数１１.Checked = False And (EhimeSyosiki(242) = "1" Or EhimeSyosiki(243) = "1" Or EhimeSyosiki(244) = "1")) OrElse
                (Check劣化点数１１.Checked = True And EhimeSyosiki(242) = "0" And EhimeSyosiki(243) = "0" And EhimeSyosiki(244) = "0") Then
                TyousaHanteiReturnvalue10N = 1
                If RekkaKensyoChk = False Then MsgBox("床面　一般室" & vbNewLine & "報告書「伝統構法・老朽度」内「老朽度」と" & vbNewLine & "選択に違いがあります。", vbExclamation, "注意")
            End If

            If Check劣化点数１.Checked = False And Check劣化点数２.Checked = False And Check劣化点数３.Checked = False And Check劣化点数４.Checked = False And Check劣化点数５.Checked = False And Check劣化点数９.Checked = False And Check劣化点数１０.Checked = False And Check劣化点数１１.Checked = False And Check劣化点数１３.Checked = False Then
            ElseIf (Check劣化１０未満１３.Checked = False And EhimeSyosiki(227) = "1") OrElse
                (Check劣化１０未満１３.Checked = True And EhimeSyosiki(227) = "0") OrElse
                (Check劣化点数１２.Checked = False And (EhimeSyosiki(245) = "1" Or EhimeSyosiki(246) = "1" Or EhimeSyosiki(247) = "1")) OrElse
                (Check劣化点数１２.Checked = True And EhimeSyosiki(245) = "0" And EhimeSyosiki(246) = "0" And EhimeSyosiki(247) = "0") Then
                TyousaHanteiReturnvalue10N = 1
                If RekkaKensyoChk = False Then MsgBox("床面　廊下" & vbNewLine & "報告書「伝統構法・老朽度」内「老朽度」と" & vbNewLine & "選択に違いがあります。", vbExclamation, "注意")
            End If

            ' 床下 is the last item. It compares Check劣化１０未満９ with age flags 228–229 and Check劣化点数１３
            ' with 248–251, which includes the highest index this routine reads.
            If (Check劣化１０未満９.Checked = False And (EhimeSyosiki(228) = "1" Or EhimeSyosiki(229) = "1")) OrElse
                (Check劣化１０未満９.Checked = True And EhimeSyosiki(228) = "0" And EhimeSyosiki(229) = "0") OrElse
                (Check劣化点数１３.Checked = False And (EhimeSyosiki(248) = "1" Or EhimeSyosiki(249) = "1" Or EhimeSyosiki(250) = "1" Or EhimeSyosiki(251) = "1")) OrElse
                (Check劣化点数１３.Checked = True And EhimeSyosiki(248) = "0" And EhimeSyosiki(249) = "0" And EhimeSyosiki(250) = "0" And EhimeSyosiki(251) = "0") Then
                TyousaHanteiReturnvalue10N = 1
                If RekkaKensyoChk = False Then MsgBox("床下" & vbNewLine & "報告書「伝統構法・老朽度」内「老朽度」と" & vbNewLine & "選択に違いがあります。", vbExclamation, "注意")
            End If
        Else

            ' This is the ten-years-or-more branch. It has the same thirteen items, index ranges
            ' and messages, but each age test uses Check劣化１０以上n, numbered in item order, and no
            ' item is skipped by a guard. Example: Check劣化１０以上１ checked while EhimeSyosiki(140)
            ' and (141) are both "0" flags 屋根葺き材.
            If (Check劣化１０以上１.Checked = False And (EhimeSyosiki(140) = "1" Or EhimeSyosiki(141) = "1")) OrElse
                (Check劣化１０以上１.Checked = True And EhimeSyosiki(140) = "0" And EhimeSyosiki(141) = "0") OrElse
                (Check劣化点数１.Checked = False And (EhimeSyosiki(149) = "1" Or EhimeSyosiki(150) = "1" Or EhimeSyosiki(151) = "1" Or EhimeSyosiki(152) = "1" Or EhimeSyosiki(153) = "1" Or EhimeSyosiki(154) = "1" Or EhimeSyosiki(155) = "1" Or EhimeSyosiki(156) = "1" Or EhimeSyosiki(157) = "1")) OrElse
                (Check劣化点数１.Checked = True And EhimeSyosiki(149) = "0" And EhimeSyosiki(150) = "0" And EhimeSyosiki(151) = "0" And EhimeSyosiki(152) = "0" And EhimeSyosiki(153) = "0" And EhimeSyosiki(154) = "0" And EhimeSyosiki(155) = "0" And EhimeSyosiki(156) = "0" And EhimeSyosiki(157) = "0") Then
                TyousaHanteiReturnvalue10N = 1
                If RekkaKensyoChk = False Then MsgBox("屋根葺き材" & vbNewLine & "報告書「伝統構法・老朽度」内「老朽度」と" & vbNewLine & "選択に違いがあります。", vbExclamation, "注意")
            End If


            ' 軒・呼び樋 compares Check劣化１０以上２ with flag 142. Its score test on 158–162 is identical to
            ' the under-10 branch.
            If (Check劣化１０以上２.Checked = False And EhimeSyosiki(142) = "1") OrElse
                (Check劣化１０以上２.Checked = True And EhimeSyosiki(142) = "0") OrElse
                (Check劣化点数２.Checked = False And (EhimeSyosiki(158) = "1" Or EhimeSyosiki(159) = "1" Or EhimeSyosiki(160) = "1" Or EhimeSyosiki(161) = "1" Or EhimeSyosiki(162) = "1")) OrElse
                (Check劣化点数２.Checked = True And EhimeSyosiki(158) = "0" And EhimeSyosiki(159) = "0" And EhimeSyosiki(160) = "0" And EhimeSyosiki(161) = "0" And EhimeSyosiki(162) = "0") Then
                TyousaHanteiReturnvalue10N = 1
                If RekkaKensyoChk = False Then MsgBox("軒・呼び樋" & vbNewLine & "報告書「伝統構法・老朽度」内「老朽度」と" & vbNewLine & "選択に違いがあります。", vbExclamation, "注意")
            End If

            ' 縦樋 compares Check劣化１０以上３ with flag 143, with score flags 163–167 as before.
            If (Check劣化１０以上３.Checked = False And EhimeSyosiki(143) = "1") OrElse
                (Check劣化１０以上３.Checked = True And EhimeSyosiki(143) = "0") OrElse
                (Check劣化点数３.Checked = False And (EhimeSyosiki(163) = "1" Or EhimeSyosiki(164) = "1" Or EhimeSyosiki(165) = "1" Or EhimeSyosiki(166) = "1" Or EhimeSyosiki(167) = "1")) OrElse
                (Check劣化点数３.Checked = True And EhimeSyosiki(163) = "0" And EhimeSyosiki(164) = "0" And EhimeSyosiki(165) = "0" And EhimeSyosiki(166) = "0" And EhimeSyosiki(167) = "0") Then
                TyousaHanteiReturnvalue10N = 1
                If RekkaKensyoChk = False Then MsgBox("縦樋" & vbNewLine & "報告書「伝統構法・老朽度」内「老朽度」と" & vbNewLine & "選択に違いがあります。", vbExclamation, "注意")
            End If

            ' 外壁仕上 compares Check劣化１０以上４ with age flags 144–147. Its score test over 168–188
            ' matches the under-10 branch term for term.
            If (Check劣化１０以上４.Checked = False And (EhimeSyosiki(144) = "1" Or EhimeSyosiki(145) = "1" Or EhimeSyosiki(146) = "1" Or EhimeSyosiki(147) = "1")) OrElse
                (Check劣化１０以上４.Checked = True And EhimeSyosiki(144) = "0" And EhimeSyosiki(145) = "0" And EhimeSyosiki(146) = "0" And EhimeSyosiki(147) = "0") OrElse
                (Check劣化点数４.Checked = False And (EhimeSyosiki(168) = "1" Or EhimeSyosiki(169) = "1" Or EhimeSyosiki(170) = "1" Or EhimeSyosiki(171) = "1" Or EhimeSyosiki(172) = "1" Or EhimeSyosiki(173) = "1" Or EhimeSyosiki(174) = "1" Or EhimeSyosiki(175) = "1" Or EhimeSyosiki(176) = "1" Or EhimeSyosiki(177) = "1" Or EhimeSyosiki(178) = "1" Or EhimeSyosiki(179) = "1" Or EhimeSyosiki(180) = "1" Or EhimeSyosiki(181) = "1" Or EhimeSyosiki(182) = "1" Or EhimeSyosiki(183) = "1" Or EhimeSyosiki(184) = "1" Or EhimeSyosiki(185) = "1" Or EhimeSyosiki(186) = "1" Or EhimeSyosiki(187) = "1" Or EhimeSyosiki(188) = "1")) OrElse
                (Check劣化点数４.Checked = True And EhimeSyosiki(168) = "0" And EhimeSyosiki(169) = "0" And EhimeSyosiki(170) = "0" And EhimeSyosiki(171) = "0" And EhimeSyosiki(172) = "0" And EhimeSyosiki(173) = "0" And EhimeSyosiki(174) = "0" And EhimeSyosiki(175) = "0" And EhimeSyosiki(176) = "0" And EhimeSyosiki(177) = "0" And EhimeSyosiki(178) = "0" And EhimeSyosiki(179) = "0" And EhimeSyosiki(180) = "0" And EhimeSyosiki(181) = "0" And EhimeSyosiki(182) = "0" And EhimeSyosiki(183) = "0" And EhimeSyosiki(184) = "0" And EhimeSyosiki(185) = "0" And EhimeSyosiki(186) = "0" And EhimeSyosiki(187) = "0" And EhimeSyosiki(188) = "0") Then
                TyousaHanteiReturnvalue10N = 1
                If RekkaKensyoChk = False Then MsgBox("外壁仕上" & vbNewLine & "報告書「伝統構法・老朽度」内「老朽度」と" & vbNewLine & "選択に違いがあります。", vbExclamation, "注意")
            End If

            ' 露出した躯体 compares Check劣化１０以上５ with flag 148 and Check劣化点数５ with 189–193.
            If (Check劣化１０以上５.Checked = False And EhimeSyosiki(148) = "1") OrElse
                (Check劣化１０以上５.Checked = True And EhimeSyosiki(148) = "0") OrElse
                (Check劣化点数５.Checked = False And (EhimeSyosiki(189) = "1" Or EhimeSyosiki(190) = "1" Or EhimeSyosiki(191) = "1" Or EhimeSyosiki(192) = "1" Or EhimeSyosiki(193) = "1")) OrElse
                (Check劣化点数５.Checked = True And EhimeSyosiki(189) = "0" And EhimeSyosiki(190) = "0" And EhimeSyosiki(191) = "0" And EhimeSyosiki(192) = "0" And EhimeSyosiki(193) = "0") Then
                TyousaHanteiReturnvalue10N = 1
                If RekkaKensyoChk = False Then MsgBox("露出した躯体" & vbNewLine & "報告書「伝統構法・老朽度」内「老朽度」と" & vbNewLine & "選択に違いがあります。", vbExclamation, "注意")
            End If

            If (Check劣化１０以上６.Checked = False And (EhimeSyosiki(194) = "1" Or EhimeSyosiki(195) = "1" Or EhimeSyosiki(196) = "1")) OrElse
                (Check劣化１０以上６.Checked = True And EhimeSyosiki(194) = "0" And EhimeSyosiki(195) = "0" And EhimeSyosiki(196) = "0") OrElse
                (Check劣化点数６.Checked = False And (EhimeSyosiki(199) = "1" Or EhimeSyosiki(200) = "1" Or EhimeSyosiki(201) = "1" Or EhimeSyosiki(202) = "1" Or EhimeSyosiki(203) = "1" Or EhimeSyosiki(204) = "1" Or EhimeSyosiki(205) = "1" Or EhimeSyosiki(206) = "1" Or EhimeSyosiki(207) = "1" Or EhimeSyosiki(208) = "1" Or EhimeSyosiki(209) = "1" Or EhimeSyosiki(210) = "1" Or EhimeSyosiki(211) = "1" Or EhimeSyosiki(212) = "1" Or EhimeSyosiki(213) = "1" Or EhimeSyosiki(214) = "1" Or EhimeSyosiki(215) = "1" Or EhimeSyosiki(216) = "1")) OrElse
                (Check劣化点数６.Checked = True And EhimeSyosiki(199) = "0" And EhimeSyosiki(200) = "0" And EhimeSyosiki(201) = "0" And EhimeSyosiki(202) = "0" And EhimeSyosiki(203) = "0" And EhimeSyosiki(204) = "0" And EhimeSyosiki(205) = "0" And EhimeSyosiki(206) = "0" And EhimeSyosiki(207) = "0" And EhimeSyosiki(208) = "0" And EhimeSyosiki(209) = "0" And EhimeSyosiki(210) = "0" And EhimeSyosiki(211) = "0" And EhimeSyosiki(212) = "0" And EhimeSyosiki(213) = "0" And EhimeSyosiki(214) = "0" And EhimeSyosiki(215) = "0" And EhimeSyosiki(216) = "0") Then
                TyousaHanteiReturnvalue10N = 1
                If RekkaKensyoChk = False Then MsgBox("手すり壁　仕上" & vbNewLine & "報告書「伝統構法・老朽度」内「老朽度」と" & vbNewLine & "選択に違いがあります。", vbExclamation, "注意")
            End If

            If (Check劣化１０以上７.Checked = False And EhimeSyosiki(197) = "1") OrElse
                (Check劣化１０以上７.Checked = True And EhimeSyosiki(197) = "0") OrElse
                (Check劣化点数７.Checked = False And (EhimeSyosiki(217) = "1" Or EhimeSyosiki(218) = "1" Or EhimeSyosiki(219) = "1" Or EhimeSyosiki(220) = "1")) OrElse
                (Check劣化点数７.Checked = True And EhimeSyosiki(217) = "0" And EhimeSyosiki(218) = "0" And EhimeSyosiki(219) = "0" And EhimeSyosiki(220) = "0") Then
                TyousaHanteiReturnvalue10N = 1
                If RekkaKensyoChk = False Then MsgBox("手すり壁　外壁との接合部" & vbNewLine & "報告書「伝統構法・老朽度」内「老朽度」と" & vbNewLine & "選択に違いがあります。", vbExclamation, "注意")
            End If

            ' 床排水 compares Check劣化１０以上８ with flag 198 and Check劣化点数８ with 221–222. It also has no
            ' guard.
            If (Check劣化１０以上８.Checked = False And EhimeSyosiki(198) = "1") OrElse
                (Check劣化１０以上８.Checked = True And EhimeSyosiki(198) = "0") OrElse
                (Check劣化点数８.Checked = False And (EhimeSyosiki(221) = "1" Or EhimeSyosiki(222) = "1")) OrElse
                (Check劣化点数８.Checked = True And EhimeSyosiki(221) = "0" And EhimeSyosiki(222) = "0") Then
                TyousaHanteiReturnvalue10N = 1
                If RekkaKensyoChk = False Then MsgBox("床排水" & vbNewLine & "報告書「伝統構法・老朽度」内「老朽度」と" & vbNewLine & "選択に違いがあります。", vbExclamation, "注意")
            End If

            ' Check劣化１０以上９ reads the same flag, 223, that the under-10 branch compares with
            ' Check劣化１０未満６. The score range 230–233 is unchanged.
            If (Check劣化１０以上９.Checked = False And EhimeSyosiki(223) = "1") OrElse
                (Check劣化１０以上９.Checked = True And EhimeSyosiki(223) = "0") OrElse
                (Check劣化点数９.Checked = False And (EhimeSyosiki(230) = "1" Or EhimeSyosiki(231) = "1" Or EhimeSyosiki(232) = "1" Or EhimeSyosiki(233) = "1")) OrElse
                (Check劣化点数９.Checked = True And EhimeSyosiki(230) = "0" And EhimeSyosiki(231) = "0" And EhimeSyosiki(232) = "0" And EhimeSyosiki(233) = "0") Then
                TyousaHanteiReturnvalue10N = 1
                If RekkaKensyoChk = False Then MsgBox("内壁　一般室" & vbNewLine & "報告書「伝統構法・老朽度」内「老朽度」と" & vbNewLine & "選択に違いがあります。", vbExclamation, "注意")
            End If

            If (Check劣化１０以上１０.Checked = False And (EhimeSyosiki(224) = "1" Or EhimeSyosiki(225) = "1")) OrElse
                (Check劣化１０以上１０.Checked = True And EhimeSyosiki(224) = "0" And EhimeSyosiki(225) = "0") OrElse
                (Check劣化点数１０.Checked = False And (EhimeSyosiki(234) = "1" Or EhimeSyosiki(235) = "1" Or EhimeSyosiki(236) = "1" Or EhimeSyosiki(237) = "1" Or EhimeSyosiki(238) = "1" Or EhimeSyosiki(239) = "1" Or EhimeSyosiki(240) = "1" Or EhimeSyosiki(241) = "1")) OrElse
                (Check劣化点数１０.Checked = True And EhimeSyosiki(234) = "0" And EhimeSyosiki(235) = "0" And EhimeSyosiki(236) = "0" And EhimeSyosiki(237) = "0" And EhimeSyosiki(238) = "0" And EhimeSyosiki(239) = "0" And EhimeSyosiki(240) = "0" And EhimeSyosiki(241) = "0") Then
                TyousaHanteiReturnvalue10N = 1
                If RekkaKensyoChk = False Then MsgBox("内壁　浴室" & vbNewLine & "報告書「伝統構法・老朽度」内「老朽度」と" & vbNewLine & "選択に違いがあります。", vbExclamation, "注意")
            End If

            If (Check劣化１０以上１１.Checked = False And EhimeSyosiki(226) = "1") OrElse
                (Check劣化１０以上１１.Checked = True And EhimeSyosiki(226) = "0") OrElse
                (Check劣化点数１１.Checked = False And (EhimeSyosiki(242) = "1" Or EhimeSyosiki(243) = "1" Or EhimeSyosiki(244) = "1")) OrElse
                (Check劣化点数１１.Checked = True And EhimeSyosiki(242) = "0" And EhimeSyosiki(243) = "0" And EhimeSyosiki(244) = "0") Then
                TyousaHanteiReturnvalue10N = 1
                If RekkaKensyoChk = False Then MsgBox("床面　一般室" & vbNewLine & "報告書「伝統構法・老朽度」内「老朽度」と" & vbNewLine & "選択に違いがあります。", vbExclamation, "注意")
            End If

            If (Check劣化１０以上１２.Checked = False And EhimeSyosiki(227) = "1") OrElse
                (Check劣化１０以上１２.Checked = True And EhimeSyosiki(227) = "0") OrElse
                (Check劣化点数１２.Checked = False And (EhimeSyosiki(245) = "1" Or EhimeSyosiki(246) = "1" Or EhimeSyosiki(247) = "1")) OrElse
                (Check劣化点数１２.Checked = True And EhimeSyosiki(245) = "0" And EhimeSyosiki(246) = "0" And EhimeSyosiki(247) = "0") Then
                TyousaHanteiReturnvalue10N = 1
                If RekkaKensyoChk = False Then MsgBox("床面　廊下" & vbNewLine & "報告書「伝統構法・老朽度」内「老朽度」と" & vbNewLine & "選択に違いがあります。", vbExclamation, "注意")
            End If

            ' 床下 compares Check劣化１０以上１３ with 228–229 and Check劣化点数１３ with 248–251, closing the
            ' same index range the under-10 branch ends on.
            If (Check劣化１０以上１３.Checked = False And (EhimeSyosiki(228) = "1" Or EhimeSyosiki(229) = "1")) OrElse
                (Check劣化１０以上１３.Checked = True And EhimeSyosiki(228) = "0" And EhimeSyosiki(229) = "0") OrElse
                (Check劣化点数１３.Checked = False And (EhimeSyosiki(248) = "1" Or EhimeSyosiki(249) = "1" Or EhimeSyosiki(250) = "1" Or EhimeSyosiki(251) = "1")) OrElse
                (Check劣化点数１３.Checked = True And EhimeSyosiki(248) = "0" And EhimeSyosiki(249) = "0" And EhimeSyosiki(250) = "0" And EhimeSyosiki(251) = "0") Then
                TyousaHanteiReturnvalue10N = 1
                If RekkaKensyoChk = False Then MsgBox("床下" & vbNewLine & "報告書「伝統構法・老朽度」内「老朽度」と" & vbNewLine & "選択に違いがあります。", vbExclamation, "注意")
            End If
        End If

        '食い違いがなかった場合。
        If RekkaKensyoChk = False And TyousaHanteiReturnvalue10N = 0 Then
            ' The confirmation appears only in per-item mode and only when no item disagreed. In
            ' per-item mode with mismatches, no summary follows, because each mismatch already
            ' produced its own warning.
            MsgBox("「劣化度の調査」と" & vbNewLine & "報告書「伝統構法・老朽度」内「老朽度」で、" & vbNewLine & "食い違いは、ありません。", vbInformation, "注意")
            '食い違いがあった場合
        ElseIf RekkaKensyoChk = True And TyousaHanteiReturnvalue10N = 1 Then
            ' This single summary warning belongs to the quiet mode and replaces the per-item
            ' messages suppressed above. The remaining combination, RekkaKensyoChk True with no
            ' mismatch, shows nothing at all, so the caller gets no visible confirmation in that
            ' case.
            MsgBox("「劣化度の調査」と" & vbNewLine & "報告書「伝統構法・老朽度」内「老朽度」で、" & vbNewLine & "食い違いがありますので、確認が必要です。", vbExclamation, "注意")
        End If



    End Sub
End Class
