Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.VisualBasic.ApplicationServices

Partial Public Class maincad
    Inherits System.Windows.Forms.Form


    '***********************************
    '   劣化状況シート
    '***********************************
    '劣化１０年未満ラジオボタンクリック
    '劣化１０年以上ラジオボタンクリック
    Private Sub Radio劣化１０年未満_CheckedChanged( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles Radio劣化１０年以上.CheckedChanged, Radio劣化１０年未満.CheckedChanged

        'データ表示中フラグＯＦＦ
        SaisyoChk = False

        '１０年未満チェック時
        If Radio劣化１０年未満.Checked = True Then
            ' This handler runs for both radio buttons, so one switch can raise it twice: once for
            ' the button losing its check and once for the one gaining it. Each run reads the
            ' current Checked state, so both runs rebuild the same layout. If neither button is
            ' checked, nothing here is reset, but the save flag and the recalculation at the end
            ' still run.
            Radio劣化１０年未満.BackColor = Color.FromArgb(192, 255, 255)
            ' The colour pair is swapped in the over-ten branch, so the highlighted button matches
            ' the layout that each branch builds, whichever of the two buttons raised the event.
            Radio劣化１０年以上.BackColor = Color.FromKnownColor(KnownColor.Control)

            ' This total is the divisor in the displayed formula. It is 20 for under ten years and
            ' 24 for ten years and over, and only one of the two labels holds a value at a time.
            Label劣化１０未満計.Text = "20"
            Label劣化１０以上計.Text = ""
            ' The score is reset before the next line builds the formula from it. With 0 points
            ' the text reads "1 - ( 0 / 20 )", which gives the 1.00 shown below.
            Label劣化点数.Text = "0"
            Label劣化計算.Text = "1 - ( " & Label劣化点数.Text & " / " & Label劣化１０未満計.Text & " )"
            ' This value is a literal, not read back from the formula text above. It matches only
            ' because the score was just set to 0, so a different reset score would need a
            ' different value here.
            Label劣化計算値.Text = "1.00"

            ' 0 marks the under-ten layout and 1 the over-ten layout.
            Tiku10NenChk = 0                        '築年月フラグ

            '１０年未満項目のイネーブルＯＮ
            Check劣化１０未満１.Enabled = True
            ' Only items 1 to 9 are enabled. Items 10 to 13 are hidden below, yet code still
            ' writes their Checked state even though the user cannot reach them.
            Check劣化１０未満２.Enabled = True
            Check劣化１０未満３.Enabled = True
            Check劣化１０未満４.Enabled = True
            Check劣化１０未満５.Enabled = True
            Check劣化１０未満６.Enabled = True
            Check劣化１０未満７.Enabled = True
            Check劣化１０未満８.Enabled = True
            Check劣化１０未満９.Enabled = True

            '１０年未満項目のチェックＯＦＦ
            Check劣化１０未満１.Checked = False
            ' Items 1 to 9 are set again from the survey further down, in both the true and the
            ' false case of each test. Their final state therefore depends only on the survey
            ' answers, not on this clear.
            Check劣化１０未満２.Checked = False
            Check劣化１０未満３.Checked = False
            Check劣化１０未満４.Checked = False
            Check劣化１０未満５.Checked = False
            Check劣化１０未満６.Checked = False
            Check劣化１０未満７.Checked = False
            Check劣化１０未満８.Checked = False
            Check劣化１０未満９.Checked = False
            ' Every under-ten item is cleared, including the hidden 10 to 13, so an item whose
            ' survey answer is absent is never left ticked from before.
            Check劣化１０未満１０.Checked = False
            ' Unlike items 1 to 9, these four are written again only inside the conditional block
            ' further down, so this clear decides their state whenever that block is skipped.
            Check劣化１０未満１１.Checked = False
            Check劣化１０未満１２.Checked = False
            Check劣化１０未満１３.Checked = False

            '１０年未満の１０年以降の項目を無効にする
            Check劣化１０未満１０.Visible = False
            ' Hiding leaves their Checked state readable. The block near the end reads it to
            ' decide which of point boxes 6, 7, 8 and 12 to enable.
            Check劣化１０未満１１.Visible = False
            Check劣化１０未満１２.Visible = False
            Check劣化１０未満１３.Visible = False

            '１０年以上項目のイネーブルＯＦＦ
            Check劣化１０以上１.Enabled = False
            ' The over-ten list has 13 items against 9 visible under-ten ones, and this branch
            ' fills none of them from the survey.
            Check劣化１０以上２.Enabled = False
            Check劣化１０以上３.Enabled = False
            Check劣化１０以上４.Enabled = False
            Check劣化１０以上５.Enabled = False
            Check劣化１０以上６.Enabled = False
            Check劣化１０以上７.Enabled = False
            Check劣化１０以上８.Enabled = False
            Check劣化１０以上９.Enabled = False
            Check劣化１０以上１０.Enabled = False
            Check劣化１０以上１１.Enabled = False
            Check劣化１０以上１２.Enabled = False
            Check劣化１０以上１３.Enabled = False

            '１０年以上項目のチェックＯＦＦ
            Check劣化１０以上１.Checked = False
            ' The over-ten list is cleared even though it is disabled, so switching to under ten
            ' leaves no over-ten tick behind.
            Check劣化１０以上２.Checked = False
            Check劣化１０以上３.Checked = False
            Check劣化１０以上４.Checked = False
            Check劣化１０以上５.Checked = False
            Check劣化１０以上６.Checked = False
            Check劣化１０以上７.Checked = False
            Check劣化１０以上８.Checked = False
            Check劣化１０以上９.Checked = False
            Check劣化１０以上１０.Checked = False
            Check劣化１０以上１１.Checked = False
            Check劣化１０以上１２.Checked = False
            Check劣化１０以上１３.Checked = False

            'チェック項目表示
            Check劣化点数１.Enabled = False
            ' All 13 point boxes start disabled. The survey tests below enable a box only when its
            ' matching under-ten item is ticked, so in this layout a point box is usable only for
            ' a surveyed part.
            Check劣化点数２.Enabled = False
            Check劣化点数３.Enabled = False
            Check劣化点数４.Enabled = False
            Check劣化点数５.Enabled = False
            Check劣化点数６.Enabled = False
            Check劣化点数７.Enabled = False
            Check劣化点数８.Enabled = False
            Check劣化点数９.Enabled = False
            Check劣化点数１０.Enabled = False
            Check劣化点数１１.Enabled = False
            Check劣化点数１２.Enabled = False
            Check劣化点数１３.Enabled = False

            '１０年以降の項目を無効にする
            Check劣化点数６.Visible = False
            ' These four are the point boxes tied to hidden under-ten items 10 to 13, so they are
            ' hidden along with those items.
            Check劣化点数７.Visible = False
            Check劣化点数８.Visible = False
            Check劣化点数１２.Visible = False

            'チェックＯＦＦ
            Check劣化点数１.Checked = False
            ' Points 1 to 5, 9, 10, 11 and 13 are overwritten from the survey below in both the
            ' true and the false case, so their final state never depends on this clear.
            Check劣化点数２.Checked = False
            Check劣化点数３.Checked = False
            Check劣化点数４.Checked = False
            Check劣化点数５.Checked = False
            Check劣化点数６.Checked = False
            Check劣化点数７.Checked = False
            Check劣化点数８.Checked = False
            Check劣化点数９.Checked = False
            Check劣化点数１０.Checked = False
            Check劣化点数１１.Checked = False
            Check劣化点数１２.Checked = False
            Check劣化点数１３.Checked = False

            '線を表示する
            LineShape133.Visible = True
            ' The same four line shapes are made visible, with the same values, in both layouts.
            LineShape134.Visible = True
            LineShape135.Visible = True
            LineShape136.Visible = True

            ' Only the total that matches the selected age is shown.
            Label劣化１０未満計.Visible = True
            Label劣化１０以上計.Visible = False

            '外壁各部品の劣化状況（１０年未満）
            '同位置１
            If EhimeSyosiki(140) = "1" Or EhimeSyosiki(141) = "1" Then
                ' VB's Or evaluates every operand, and each test compares with the exact string
                ' "1", so any other value counts as not answered. For example, 140 = "0" and 141 =
                ' "1" gives True: item 1 is ticked and point box 1 enabled.
                Check劣化１０未満１.Checked = True
                Check劣化点数１.Enabled = True
            Else
                ' The Else sets both controls explicitly, so the ticked item and the enabled point
                ' box stay in step with answers 140 and 141.
                Check劣化１０未満１.Checked = False
                Check劣化点数１.Enabled = False
            End If
            '同位置２
            If EhimeSyosiki(142) = "1" Then
                ' Item 2 and point box 2 follow answer 142 alone.
                Check劣化１０未満２.Checked = True
                Check劣化点数２.Enabled = True
            Else
                Check劣化１０未満２.Checked = False
                Check劣化点数２.Enabled = False
            End If
            '同位置３
            If EhimeSyosiki(143) = "1" Then
                Check劣化１０未満３.Checked = True
                Check劣化点数３.Enabled = True
            Else
                Check劣化１０未満３.Checked = False
                Check劣化点数３.Enabled = False
            End If
            '同位置４
            If EhimeSyosiki(144) = "1" Or EhimeSyosiki(145) = "1" Or EhimeSyosiki(146) = "1" Or EhimeSyosiki(147) = "1" Then
                ' A "1" in any one of answers 144 to 147 ticks item 4 and enables point box 4. All
                ' four must hold something else to reach the Else case.
                Check劣化１０未満４.Checked = True
                Check劣化点数４.Enabled = True
            Else
                Check劣化１０未満４.Checked = False
                Check劣化点数４.Enabled = False
            End If
            '同位置６
            If EhimeSyosiki(148) = "1" Then
                ' Item 5 and point box 5 follow answer 148 alone. It is the last item answer
                ' before the point answers start at 149.
                Check劣化１０未満５.Checked = True
                Check劣化点数５.Enabled = True
            Else
                Check劣化１０未満５.Checked = False
                Check劣化点数５.Enabled = False
            End If

            '外壁各部品の劣化状況（１０年未満付加退避）（１０年以降）
            '乾式工法以外目地シーリング
            If EhimeSyosiki(223) = "1" Then
                Check劣化１０未満６.Checked = True
                ' Under-ten items do not map to point boxes by number. Items 1 to 5 go to points 1
                ' to 5, item 6 to point 9, 7 to 10, 8 to 11 and 9 to 13. Hidden items 10 to 13 go
                ' to points 6, 7, 8 and 12.
                Check劣化点数９.Enabled = True
            Else
                ' Both controls are reset together, so point box 9 stays disabled when answer 223
                ' is not "1".
                Check劣化１０未満６.Checked = False
                Check劣化点数９.Enabled = False
            End If
            '可とう目地シーリング
            If EhimeSyosiki(224) = "1" Or EhimeSyosiki(225) = "1" Then
                ' Either answer 224 or answer 225 ticks item 7 and enables point box 10.
                Check劣化１０未満７.Checked = True
                Check劣化点数１０.Enabled = True
            Else
                Check劣化１０未満７.Checked = False
                Check劣化点数１０.Enabled = False
            End If
            '充填部被覆
            If EhimeSyosiki(226) = "1" Then
                ' Answer 227, which sits between this test and the next, is not read here. It
                ' feeds hidden item 13 inside the block near the end.
                Check劣化１０未満８.Checked = True
                Check劣化点数１１.Enabled = True
            Else
                Check劣化１０未満８.Checked = False
                Check劣化点数１１.Enabled = False
            End If
            '塗膜剥離・脱落　
            If EhimeSyosiki(228) = "1" Or EhimeSyosiki(229) = "1" Then
                ' Answer 228 or 229 ticks item 9 and enables point box 13, the last visible point
                ' box in this layout.
                Check劣化１０未満９.Checked = True
                Check劣化点数１３.Enabled = True
            Else
                Check劣化１０未満９.Checked = False
                Check劣化点数１３.Enabled = False
            End If

            '外壁各部品の劣化状況（１０年未満）
            '［ひび割れ・クラック］　　　　　
            If EhimeSyosiki(149) = "1" Or EhimeSyosiki(150) = "1" Or EhimeSyosiki(151) = "1" _
              Or EhimeSyosiki(152) = "1" Or EhimeSyosiki(153) = "1" Or EhimeSyosiki(154) = "1" _
                Or EhimeSyosiki(155) = "1" Or EhimeSyosiki(156) = "1" Or EhimeSyosiki(157) = "1" Then
                ' Point boxes are set from the survey whether or not they were enabled above, so a
                ' disabled box can end up checked.
                Check劣化点数１.Checked = True
            Else
                ' Point boxes are checked from answer ranges separate from the item answers above.
                ' For example, answer 149 = "1" with 140 and 141 both not "1" leaves point box 1
                ' checked but disabled.
                Check劣化点数１.Checked = False
            End If
            '［チョーキング（白亜化）］
            If EhimeSyosiki(158) = "1" Or EhimeSyosiki(159) = "1" Or EhimeSyosiki(160) = "1" _
             Or EhimeSyosiki(161) = "1" Or EhimeSyosiki(162) = "1" Then
                ' Point box 2 reads answers 158 to 162, while item 2 and the box's enabled state
                ' came from answer 142 alone.
                Check劣化点数２.Checked = True
            Else
                Check劣化点数２.Checked = False
            End If
            '［塗膜剥離・脱落］                            
            If EhimeSyosiki(163) = "1" Or EhimeSyosiki(164) = "1" Or EhimeSyosiki(165) = "1" _
             Or EhimeSyosiki(166) = "1" Or EhimeSyosiki(167) = "1" Then
                ' Answers 163 to 167 decide point box 3, while item 3 was set from answer 143.
                Check劣化点数３.Checked = True
            Else
                Check劣化点数３.Checked = False
            End If
            '［錆］
            If EhimeSyosiki(168) = "1" Or EhimeSyosiki(169) = "1" Or EhimeSyosiki(170) = "1" _
              Or EhimeSyosiki(171) = "1" Or EhimeSyosiki(172) = "1" Or EhimeSyosiki(173) = "1" _
              Or EhimeSyosiki(174) = "1" Or EhimeSyosiki(175) = "1" Or EhimeSyosiki(176) = "1" _
              Or EhimeSyosiki(177) = "1" Or EhimeSyosiki(178) = "1" Or EhimeSyosiki(179) = "1" _
              Or EhimeSyosiki(180) = "1" Or EhimeSyosiki(181) = "1" Or EhimeSyosiki(182) = "1" _
              Or EhimeSyosiki(183) = "1" Or EhimeSyosiki(184) = "1" Or EhimeSyosiki(185) = "1" _
              Or EhimeSyosiki(186) = "1" Or EhimeSyosiki(187) = "1" Or EhimeSyosiki(188) = "1" Then
                ' Twenty-one answers, 168 to 188, feed this one box, and a "1" in any of them
                ' checks it.
                Check劣化点数４.Checked = True
            Else
                Check劣化点数４.Checked = False
            End If
            '［コーキング］　　　　　　　　　   　
            If EhimeSyosiki(189) = "1" Or EhimeSyosiki(190) = "1" Or EhimeSyosiki(191) = "1" _
              Or EhimeSyosiki(192) = "1" Or EhimeSyosiki(193) = "1" Then
                ' Answers 189 to 193 end the unbroken run from 149 that feeds visible point boxes
                ' 1 to 5 in turn.
                Check劣化点数５.Checked = True
            Else
                Check劣化点数５.Checked = False
            End If

            '外壁各部品の劣化状況（１０年未満付加退避）（１０年以降）
            '［乾式工法以外目地シーリング］　
            If EhimeSyosiki(230) = "1" Or EhimeSyosiki(231) = "1" Or EhimeSyosiki(232) = "1" _
                Or EhimeSyosiki(233) = "1" Then
                ' Answers 230 to 233 decide whether point box 9 is checked. Its enabled state came
                ' from answer 223 through item 6.
                Check劣化点数９.Checked = True
            Else
                Check劣化点数９.Checked = False
            End If
            '［可とう目地シーリング］　　　　
            If EhimeSyosiki(234) = "1" Or EhimeSyosiki(235) = "1" Or EhimeSyosiki(236) = "1" _
                Or EhimeSyosiki(237) = "1" Or EhimeSyosiki(238) = "1" Or EhimeSyosiki(239) = "1" _
                Or EhimeSyosiki(240) = "1" Or EhimeSyosiki(241) = "1" Then
                ' Eight answers, 234 to 241, decide point box 10.
                Check劣化点数１０.Checked = True
            Else
                Check劣化点数１０.Checked = False
            End If
            '［充填部被覆］　　　　　　　　　　
            If EhimeSyosiki(242) = "1" Or EhimeSyosiki(243) = "1" Or EhimeSyosiki(244) = "1" Then
                ' Answers 245 to 247 lie between this range and the next, but they belong to point
                ' box 12, which is set only inside the block below.
                Check劣化点数１１.Checked = True
            Else
                Check劣化点数１１.Checked = False
            End If
            '［塗膜剥離・脱落］　　　　　　　　
            If EhimeSyosiki(248) = "1" Or EhimeSyosiki(249) = "1" Or EhimeSyosiki(250) = "1" _
                Or EhimeSyosiki(251) = "1" Then
                ' After this test every visible point box has its final Checked value. The
                ' condition below reads those values to decide whether the hidden items are
                ' filled.
                Check劣化点数１３.Checked = True
            Else
                Check劣化点数１３.Checked = False
            End If

            'チェックが入っていれば、影響度を表示
            If Check劣化点数１.Checked = True Or Check劣化点数２.Checked = True _
               Or Check劣化点数３.Checked = True Or Check劣化点数４.Checked = True _
               Or Check劣化点数５.Checked = True Or Check劣化点数９.Checked = True _
            Or Check劣化点数１０.Checked = True Or Check劣化点数１１.Checked = True _
                Or Check劣化点数１３.Checked = True Then

                ' This block runs only when at least one visible point box was ticked from the
                ' survey. Otherwise the hidden items 10 to 13 keep the False set above, and point
                ' boxes 6, 7, 8 and 12 stay unchecked and disabled.
                If EhimeSyosiki(194) = "1" Or EhimeSyosiki(195) = "1" Or EhimeSyosiki(196) = "1" Then
                    ' For example, answer 195 = "1" together with a checked point box 3 ticks item
                    ' 10 here. The enable step below then turns on point box 6.
                    Check劣化１０未満１０.Checked = True
                Else
                    Check劣化１０未満１０.Checked = False
                End If

                ' Item 11 follows answer 197 alone, and it later enables point box 7.
                If EhimeSyosiki(197) = "1" Then
                    Check劣化１０未満１１.Checked = True
                Else
                    Check劣化１０未満１１.Checked = False
                End If

                ' Item 12 follows answer 198 alone, and it later enables point box 8.
                If EhimeSyosiki(198) = "1" Then
                    Check劣化１０未満１２.Checked = True
                Else
                    Check劣化１０未満１２.Checked = False
                End If

                ' Answer 227 enables point box 12 through item 13, while the box's own check comes
                ' from answers 245 to 247 below. The box's enabled and checked states therefore
                ' come from different answers.
                If EhimeSyosiki(227) = "1" Then
                    Check劣化１０未満１３.Checked = True
                Else
                    Check劣化１０未満１３.Checked = False
                End If

                ' Eighteen answers, 199 to 216, feed point box 6. In this layout the box stays
                ' hidden even when it is checked here.
                If EhimeSyosiki(199) = "1" Or EhimeSyosiki(200) = "1" Or EhimeSyosiki(201) = "1" _
                    Or EhimeSyosiki(202) = "1" Or EhimeSyosiki(203) = "1" Or EhimeSyosiki(204) = "1" _
                    Or EhimeSyosiki(205) = "1" Or EhimeSyosiki(206) = "1" Or EhimeSyosiki(207) = "1" _
                    Or EhimeSyosiki(208) = "1" Or EhimeSyosiki(209) = "1" Or EhimeSyosiki(210) = "1" _
                    Or EhimeSyosiki(211) = "1" Or EhimeSyosiki(212) = "1" Or EhimeSyosiki(213) = "1" _
                    Or EhimeSyosiki(214) = "1" Or EhimeSyosiki(215) = "1" Or EhimeSyosiki(216) = "1" Then
                    Check劣化点数６.Checked = True
                Else
                    Check劣化点数６.Checked = False
                End If

                ' Answers 217 to 220 set point box 7.
                If EhimeSyosiki(217) = "1" Or EhimeSyosiki(218) = "1" Or EhimeSyosiki(219) = "1" _
                    Or EhimeSyosiki(220) = "1" Then
                    Check劣化点数７.Checked = True
                Else
                    Check劣化点数７.Checked = False
                End If

                ' Answers 221 and 222 set point box 8.
                If EhimeSyosiki(221) = "1" Or EhimeSyosiki(222) = "1" Then
                    Check劣化点数８.Checked = True
                Else
                    Check劣化点数８.Checked = False
                End If

                ' Answers 245 to 247 set point box 12.
                If EhimeSyosiki(245) = "1" Or EhimeSyosiki(246) = "1" Or EhimeSyosiki(247) = "1" Then
                    Check劣化点数１２.Checked = True
                Else
                    Check劣化点数１２.Checked = False
                End If

                '劣化状況チェック時（１０年以降)
                If Check劣化１０未満１０.Checked = True Then
                    ' Point boxes 6, 7, 8 and 12 are enabled from hidden under-ten items 10 to 13.
                    ' Those items were filled just above from survey answers 194 to 198 and 227.
                    Check劣化点数６.Enabled = True
                Else
                    Check劣化点数６.Enabled = False
                End If
                ' These enable steps read items 10 to 13 after the tests above have set them.
                ' Placed earlier, they would see the False left by the clear at the top of this
                ' branch and keep every box disabled.
                If Check劣化１０未満１１.Checked = True Then
                    Check劣化点数７.Enabled = True
                Else
                    Check劣化点数７.Enabled = False
                End If
                If Check劣化１０未満１２.Checked = True Then
                    Check劣化点数８.Enabled = True
                Else
                    Check劣化点数８.Enabled = False
                End If
                ' Point box 12 is enabled from item 13, which means from answer 227.
                If Check劣化１０未満１３.Checked = True Then
                    Check劣化点数１２.Enabled = True
                Else
                    Check劣化点数１２.Enabled = False
                End If
            End If

            '１０年以上チェックが入っている場合（１０年未満項目をクリアしない）
        ElseIf Radio劣化１０年以上.Checked = True Then
            ' The selected age is highlighted, and the other button returns to the standard
            ' control colour.
            Radio劣化１０年未満.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio劣化１０年以上.BackColor = Color.FromArgb(192, 255, 255)

            ' This mirrors the under-ten branch. Only the 24 total holds a value, and it becomes
            ' the divisor in the formula below.
            Label劣化１０未満計.Text = ""
            Label劣化１０以上計.Text = "24"
            ' The score is reset before the formula is built from it. With 0 points the text reads
            ' "1 - ( 0 / 24 )", giving 1.00.
            Label劣化点数.Text = "0"
            Label劣化計算.Text = "1 - ( " & Label劣化点数.Text & " / " & Label劣化１０以上計.Text & " )"
            ' This is again a literal that matches the zero score set above, not a value read back
            ' from the formula.
            Label劣化計算値.Text = "1.00"

            Tiku10NenChk = 1                        '築年月フラグ

            '１０年未満項目のイネーブルＯＦＦ
            Check劣化１０未満１.Enabled = False
            ' Under-ten items 1 to 9 are disabled and cleared here, and nothing later in this
            ' branch sets them again. They stay unchecked while the over-ten layout is shown.
            Check劣化１０未満２.Enabled = False
            Check劣化１０未満３.Enabled = False
            Check劣化１０未満４.Enabled = False
            Check劣化１０未満５.Enabled = False
            Check劣化１０未満６.Enabled = False
            Check劣化１０未満７.Enabled = False
            Check劣化１０未満８.Enabled = False
            Check劣化１０未満９.Enabled = False

            '１０年未満項目のチェックＯＦＦ
            Check劣化１０未満１.Checked = False
            Check劣化１０未満２.Checked = False
            Check劣化１０未満３.Checked = False
            Check劣化１０未満４.Checked = False
            Check劣化１０未満５.Checked = False
            Check劣化１０未満６.Checked = False
            Check劣化１０未満７.Checked = False
            Check劣化１０未満８.Checked = False
            Check劣化１０未満９.Checked = False

            '１０年未満の１０年以降の項目を無効にする
            Check劣化１０未満１０.Visible = False
            ' These four are hidden in both layouts, and neither branch ever shows them.
            Check劣化１０未満１１.Visible = False
            Check劣化１０未満１２.Visible = False
            Check劣化１０未満１３.Visible = False
            ' The hidden items 10 to 13 are cleared here too, so nothing from the under-ten layout
            ' stays checked in the over-ten layout.
            Check劣化１０未満１０.Checked = False
            Check劣化１０未満１１.Checked = False
            Check劣化１０未満１２.Checked = False
            Check劣化１０未満１３.Checked = False

            '１０年以上項目のイネーブルＯＮ
            Check劣化１０以上１.Enabled = True
            ' All 13 over-ten items are enabled unconditionally. The survey below fills their
            ' Checked state but never changes whether they can be used.
            Check劣化１０以上２.Enabled = True
            Check劣化１０以上３.Enabled = True
            Check劣化１０以上４.Enabled = True
            Check劣化１０以上５.Enabled = True
            Check劣化１０以上６.Enabled = True
            Check劣化１０以上７.Enabled = True
            Check劣化１０以上８.Enabled = True
            Check劣化１０以上９.Enabled = True
            Check劣化１０以上１０.Enabled = True
            Check劣化１０以上１１.Enabled = True
            Check劣化１０以上１２.Enabled = True
            Check劣化１０以上１３.Enabled = True

            '１０年以上項目のチェックＯＦＦ
            Check劣化１０以上１.Checked = False
            ' Each of these is set again below in both the true and the false case, so after the
            ' branch their state reflects only the survey.
            Check劣化１０以上２.Checked = False
            Check劣化１０以上３.Checked = False
            Check劣化１０以上４.Checked = False
            Check劣化１０以上５.Checked = False
            Check劣化１０以上６.Checked = False
            Check劣化１０以上７.Checked = False
            Check劣化１０以上８.Checked = False
            Check劣化１０以上９.Checked = False
            Check劣化１０以上１０.Checked = False
            Check劣化１０以上１１.Checked = False
            Check劣化１０以上１２.Checked = False
            Check劣化１０以上１３.Checked = False

            'チェック項目表示
            Check劣化点数１.Enabled = True
            ' Every point box is enabled regardless of the survey. In the under-ten layout, by
            ' contrast, each box is enabled only when its matching item is ticked.
            Check劣化点数２.Enabled = True
            Check劣化点数３.Enabled = True
            Check劣化点数４.Enabled = True
            Check劣化点数５.Enabled = True
            Check劣化点数６.Enabled = True
            Check劣化点数７.Enabled = True
            Check劣化点数８.Enabled = True
            Check劣化点数９.Enabled = True
            Check劣化点数１０.Enabled = True
            Check劣化点数１１.Enabled = True
            Check劣化点数１２.Enabled = True
            Check劣化点数１３.Enabled = True

            '１０年以降の項目を表示する
            Check劣化点数６.Visible = True
            ' These four are the boxes hidden in the under-ten layout. Here they are shown and
            ' enabled like the rest.
            Check劣化点数７.Visible = True
            Check劣化点数８.Visible = True
            Check劣化点数１２.Visible = True

            'チェックＯＦＦ
            Check劣化点数１.Checked = False
            ' All 13 are rewritten below without any gating condition, so in this layout points 6,
            ' 7, 8 and 12 depend only on their own answers.
            Check劣化点数２.Checked = False
            Check劣化点数３.Checked = False
            Check劣化点数４.Checked = False
            Check劣化点数５.Checked = False
            Check劣化点数６.Checked = False
            Check劣化点数７.Checked = False
            Check劣化点数８.Checked = False
            Check劣化点数９.Checked = False
            Check劣化点数１０.Checked = False
            Check劣化点数１１.Checked = False
            Check劣化点数１２.Checked = False
            Check劣化点数１３.Checked = False

            '線を表示する
            LineShape133.Visible = True
            LineShape134.Visible = True
            LineShape135.Visible = True
            LineShape136.Visible = True

            ' This shows the 24 total and hides the 20 total, the reverse of the under-ten branch.
            Label劣化１０未満計.Visible = False
            Label劣化１０以上計.Visible = True

            '外壁各部品の劣化状況（１０年以降）
            '同位置１
            If EhimeSyosiki(140) = "1" Or EhimeSyosiki(141) = "1" Then
                ' Over-ten items are only ticked from the survey and do not change the enabled
                ' state of any point box.
                Check劣化１０以上１.Checked = True
            Else
                Check劣化１０以上１.Checked = False
            End If
            '同位置２
            If EhimeSyosiki(142) = "1" Then
                ' Over-ten items 1 to 5 read the same answers, 140 to 148, as under-ten items 1 to
                ' 5, with the same groupings.
                Check劣化１０以上２.Checked = True
            Else
                Check劣化１０以上２.Checked = False
            End If
            '同位置３
            If EhimeSyosiki(143) = "1" Then
                Check劣化１０以上３.Checked = True
            Else
                Check劣化１０以上３.Checked = False
            End If
            '同位置４
            If EhimeSyosiki(144) = "1" Or EhimeSyosiki(145) = "1" Or EhimeSyosiki(146) = "1" Or EhimeSyosiki(147) = "1" Then
                ' A "1" in any of answers 144 to 147 ticks item 4, as in the under-ten branch.
                Check劣化１０以上４.Checked = True
            Else
                Check劣化１０以上４.Checked = False
            End If
            '同位置６
            If EhimeSyosiki(148) = "1" Then
                Check劣化１０以上５.Checked = True
            Else
                Check劣化１０以上５.Checked = False
            End If
            '表３－乾式目地シーリング
            If EhimeSyosiki(194) = "1" Or EhimeSyosiki(195) = "1" Or EhimeSyosiki(196) = "1" Then
                ' Both lists read the same survey answers. 194 to 196, 197, 198 and 227 feed
                ' hidden under-ten items 10 to 13 and over-ten items 6, 7, 8 and 12. 223 to 229
                ' feed under-ten items 6 to 9 and over-ten items 9, 10, 11 and 13. A change to an
                ' index here needs the same change in the under-ten branch.
                Check劣化１０以上６.Checked = True
            Else
                ' Unlike under-ten item 10, this item is filled whether or not any point box is
                ' checked.
                Check劣化１０以上６.Checked = False
            End If

            '外壁各部品の劣化状況（１０年以降付加退避）
            '表１－塗膜の一部細かなひび割れ（ヘアークラック）がある
            If EhimeSyosiki(197) = "1" Then
                ' Answer 197 is read here unconditionally. In the under-ten branch it counts only
                ' when a visible point box is already checked.
                Check劣化１０以上７.Checked = True
            Else
                Check劣化１０以上７.Checked = False
            End If
            '表２－タイル浮き
            If EhimeSyosiki(198) = "1" Then
                Check劣化１０以上８.Checked = True
            Else
                Check劣化１０以上８.Checked = False
            End If
            '表４－硬化・痩せ・亀裂
            If EhimeSyosiki(223) = "1" Then
                ' Answer 223 fills over-ten item 9 here and under-ten item 6 in the other branch.
                Check劣化１０以上９.Checked = True
            Else
                Check劣化１０以上９.Checked = False
            End If
            '表４－付着性
            If EhimeSyosiki(224) = "1" Or EhimeSyosiki(225) = "1" Then
                Check劣化１０以上１０.Checked = True
            Else
                Check劣化１０以上１０.Checked = False
            End If
            '表５－充填部の損傷
            If EhimeSyosiki(226) = "1" Then
                Check劣化１０以上１１.Checked = True
            Else
                Check劣化１０以上１１.Checked = False
            End If
            '表５－塗装の状態等
            If EhimeSyosiki(227) = "1" Then
                ' Answer 227 fills item 12 directly. In the under-ten layout the same answer goes
                ' to hidden item 13, and from there to point box 12's enabled state.
                Check劣化１０以上１２.Checked = True
            Else
                Check劣化１０以上１２.Checked = False
            End If
            '表６－塗膜剥離・脱落
            If EhimeSyosiki(228) = "1" Or EhimeSyosiki(229) = "1" Then
                ' With this test all 13 over-ten items have been set. The point box tests below
                ' read the same answer ranges as the under-ten branch.
                Check劣化１０以上１３.Checked = True
            Else
                Check劣化１０以上１３.Checked = False
            End If

            '外壁各部品の劣化状況（１０年以降）
            'ひび割れ・クラック　　　　　　　
            If EhimeSyosiki(149) = "1" Or EhimeSyosiki(150) = "1" Or EhimeSyosiki(151) = "1" _
              Or EhimeSyosiki(152) = "1" Or EhimeSyosiki(153) = "1" Or EhimeSyosiki(154) = "1" _
                Or EhimeSyosiki(155) = "1" Or EhimeSyosiki(156) = "1" Or EhimeSyosiki(157) = "1" Then
                ' The point answers form one run from 149 to 251, broken by the item answers 194
                ' to 198 and 223 to 229. Each point box reads its own slice of that run.
                Check劣化点数１.Checked = True
            Else
                Check劣化点数１.Checked = False
            End If
            'チョーキング（白亜化）         
            If EhimeSyosiki(158) = "1" Or EhimeSyosiki(159) = "1" Or EhimeSyosiki(160) = "1" _
             Or EhimeSyosiki(161) = "1" Or EhimeSyosiki(162) = "1" Then
                Check劣化点数２.Checked = True
            Else
                Check劣化点数２.Checked = False
            End If
            '塗膜剥離・脱落                           
            If EhimeSyosiki(163) = "1" Or EhimeSyosiki(164) = "1" Or EhimeSyosiki(165) = "1" _
             Or EhimeSyosiki(166) = "1" Or EhimeSyosiki(167) = "1" Then
                Check劣化点数３.Checked = True
            Else
                Check劣化点数３.Checked = False
            End If
            '錆　　　　　　　　　　　　　
            If EhimeSyosiki(168) = "1" Or EhimeSyosiki(169) = "1" Or EhimeSyosiki(170) = "1" _
              Or EhimeSyosiki(171) = "1" Or EhimeSyosiki(172) = "1" Or EhimeSyosiki(173) = "1" _
              Or EhimeSyosiki(174) = "1" Or EhimeSyosiki(175) = "1" Or EhimeSyosiki(176) = "1" _
              Or EhimeSyosiki(177) = "1" Or EhimeSyosiki(178) = "1" Or EhimeSyosiki(179) = "1" _
              Or EhimeSyosiki(180) = "1" Or EhimeSyosiki(181) = "1" Or EhimeSyosiki(182) = "1" _
              Or EhimeSyosiki(183) = "1" Or EhimeSyosiki(184) = "1" Or EhimeSyosiki(185) = "1" _
              Or EhimeSyosiki(186) = "1" Or EhimeSyosiki(187) = "1" Or EhimeSyosiki(188) = "1" Then
                Check劣化点数４.Checked = True
            Else
                Check劣化点数４.Checked = False
            End If
            'コーキング　　　　　　　　　   　
            If EhimeSyosiki(189) = "1" Or EhimeSyosiki(190) = "1" Or EhimeSyosiki(191) = "1" _
              Or EhimeSyosiki(192) = "1" Or EhimeSyosiki(193) = "1" Then
                Check劣化点数５.Checked = True
            Else
                Check劣化点数５.Checked = False
            End If

            '外壁各部品の劣化状況（１０年以降）付加退避
            If EhimeSyosiki(199) = "1" Or EhimeSyosiki(200) = "1" Or EhimeSyosiki(201) = "1" _
                Or EhimeSyosiki(202) = "1" Or EhimeSyosiki(203) = "1" Or EhimeSyosiki(204) = "1" _
                Or EhimeSyosiki(205) = "1" Or EhimeSyosiki(206) = "1" Or EhimeSyosiki(207) = "1" _
                Or EhimeSyosiki(208) = "1" Or EhimeSyosiki(209) = "1" Or EhimeSyosiki(210) = "1" _
                Or EhimeSyosiki(211) = "1" Or EhimeSyosiki(212) = "1" Or EhimeSyosiki(213) = "1" _
                Or EhimeSyosiki(214) = "1" Or EhimeSyosiki(215) = "1" Or EhimeSyosiki(216) = "1" Then
                ' For example, answer 200 = "1" with every other point answer not "1" checks point
                ' box 6 here. The under-ten branch would skip its gated block and leave point box
                ' 6 unchecked.
                Check劣化点数６.Checked = True
            Else
                Check劣化点数６.Checked = False
            End If

            If EhimeSyosiki(217) = "1" Or EhimeSyosiki(218) = "1" Or EhimeSyosiki(219) = "1" _
                Or EhimeSyosiki(220) = "1" Then
                ' Answers 217 to 220 set point box 7, as in the under-ten branch.
                Check劣化点数７.Checked = True
            Else
                Check劣化点数７.Checked = False
            End If

            If EhimeSyosiki(221) = "1" Or EhimeSyosiki(222) = "1" Then
                ' Answers 221 and 222 set point box 8, again without the gate used in the
                ' under-ten branch.
                Check劣化点数８.Checked = True
            Else
                Check劣化点数８.Checked = False
            End If

            '乾式工法以外目地シーリング　　
            If EhimeSyosiki(230) = "1" Or EhimeSyosiki(231) = "1" Or EhimeSyosiki(232) = "1" _
                Or EhimeSyosiki(233) = "1" Then
                ' Answers 230 to 233 set point box 9.
                Check劣化点数９.Checked = True
            Else
                Check劣化点数９.Checked = False
            End If
            '可とう目地シーリング　　　　　
            If EhimeSyosiki(234) = "1" Or EhimeSyosiki(235) = "1" Or EhimeSyosiki(236) = "1" _
                Or EhimeSyosiki(237) = "1" Or EhimeSyosiki(238) = "1" Or EhimeSyosiki(239) = "1" _
                Or EhimeSyosiki(240) = "1" Or EhimeSyosiki(241) = "1" Then
                Check劣化点数１０.Checked = True
            Else
                Check劣化点数１０.Checked = False
            End If
            '充填部被覆　　　　　　　　　　
            If EhimeSyosiki(242) = "1" Or EhimeSyosiki(243) = "1" Or EhimeSyosiki(244) = "1" Then
                Check劣化点数１１.Checked = True
            Else
                Check劣化点数１１.Checked = False
            End If

            If EhimeSyosiki(245) = "1" Or EhimeSyosiki(246) = "1" Or EhimeSyosiki(247) = "1" Then
                ' Point box 12 reads answers 245 to 247. Unlike in the under-ten branch, it is not
                ' tied to answer 227 in any way.
                Check劣化点数１２.Checked = True
            Else
                Check劣化点数１２.Checked = False
            End If

            '塗膜剥離・脱落　　　　　　　　
            If EhimeSyosiki(248) = "1" Or EhimeSyosiki(249) = "1" Or EhimeSyosiki(250) = "1" _
                Or EhimeSyosiki(251) = "1" Then
                ' Answers 248 to 251 are the last survey answers read by either branch.
                Check劣化点数１３.Checked = True
            Else
                ' After either branch, the handler sets SaisyoChk back to True and sets HozonCHK
                ' before it calls RekkaKeisan. The calculation therefore runs on controls already
                ' rebuilt from the survey, and RekkaKensyoKeisanChk is cleared only after that
                ' call returns.
                Check劣化点数１３.Checked = False
            End If

        End If

        'データ表示中フラグＯＮ
        SaisyoChk = True

        '保存チェックフラグをＯＮにする
        HozonCHK = True

        '劣化影響度計算
        Call RekkaKeisan()

        '劣化影響度再計算不要
        RekkaKensyoKeisanChk = False


    End Sub

End Class
