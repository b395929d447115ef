' Handles part of the main form's settings screen. A shared radio-button handler turns the checked
' 原点 button into a code from 0 to 3 in SinGenten, highlights that button, and then calls
' ToriSinSeiri and GamenSaihyoji. A button handler disables ToolStrip1 and TabControl1, clears
' SekeiFormChk and shows sekeisya. 初期環境設定 writes default values into numbered slots of the
' class-level KankyoSettei array. Option Strict Off matters there, because some slots receive bare
' Integer literals instead of strings.
Option Strict Off
Option Explicit On
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region " 初期設定の表示 "
    ''' <summary>
    ''' One handler serves all four 原点 radio buttons. It checks the Checked state of every button
    ''' instead of using sender, so the result depends only on which button is checked when the body
    ''' runs. CheckedChanged fires both for the button that gains the check and for the one that
    ''' loses it, so the body can run twice per click. If no button is checked, SinGenten keeps its
    ''' earlier value and no button stays highlighted.
    ''' </summary>
    Private Sub Radio芯原点_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio原点右下.CheckedChanged, Radio原点左下.CheckedChanged, Radio原点右上.CheckedChanged, Radio原点左上.CheckedChanged
        ' The wait cursor covers both the SinGenten update and the two calls after it, and is set
        ' back to the default at the end of the handler.
        Cursor.Current = Cursors.WaitCursor                 ' カーソルを砂時計にする
        With Me
            ' All four backgrounds go back to the system Control colour first. This clears the
            ' highlight on the previously chosen button before the newly checked one is coloured.
            .Radio原点左下.BackColor = Color.FromKnownColor(KnownColor.Control)
            .Radio原点左上.BackColor = Color.FromKnownColor(KnownColor.Control)
            .Radio原点右下.BackColor = Color.FromKnownColor(KnownColor.Control)
            .Radio原点右上.BackColor = Color.FromKnownColor(KnownColor.Control)
            ' The codes follow the control names: 左下 gives 0, 左上 1, 右上 2 and 右下 3. For example,
            ' checking Radio原点右上 fails the first two tests and sets SinGenten to 2. Because this
            ' is an ElseIf chain, only the first checked button in this order counts.
            If .Radio原点左下.Checked Then
                SinGenten = 0
                ' The light cyan from FromArgb(192, 255, 255) marks the active choice. The same
                ' literal is repeated in each branch, so changing the highlight colour means
                ' editing all four.
                .Radio原点左下.BackColor = Color.FromArgb(192, 255, 255)
            ElseIf .Radio原点左上.Checked Then
                SinGenten = 1
                .Radio原点左上.BackColor = Color.FromArgb(192, 255, 255)
            ElseIf .Radio原点右上.Checked Then
                SinGenten = 2
                .Radio原点右上.BackColor = Color.FromArgb(192, 255, 255)
            ElseIf .Radio原点右下.Checked Then
                SinGenten = 3
                .Radio原点右下.BackColor = Color.FromArgb(192, 255, 255)
            End If
        End With

        ' ToriSinSeiri and GamenSaihyoji are called only after SinGenten and the colours have been
        ' set. They also run when no branch matched, in which case SinGenten still holds its
        ' previous value.
        ToriSinSeiri()
        GamenSaihyoji()

        Cursor.Current = Cursors.Default                    ' カーソルを元の形に戻す
    End Sub
#End Region

#Region "  設計者選択Form表示"
    ''' <summary>
    ''' Opens sekeisya with Show rather than ShowDialog, so the call returns at once and the main
    ''' form keeps running. This handler does not re-enable ToolStrip1 or TabControl1 afterwards.
    ''' </summary>
    Private Sub Button設計者選択_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button設計者選択.Click
        ' Disabling the two containers also disables every control inside them. The toolbar and
        ' the tabs therefore cannot take input while sekeisya is open.
        ToolStrip1.Enabled = False
        TabControl1.Enabled = False
        ' SekeiFormChk is set to False before the window opens, so a value left from an earlier
        ' opening does not carry into this one.
        SekeiFormChk = False
        sekeisya.Show()
    End Sub
#End Region


#Region "  初期環境設定"
    ''' <summary>
    ''' Writes default values into fixed indices of KankyoSettei. Each listed slot is overwritten,
    ''' so calling this again replaces any later changes to those slots. Indices not listed, such as
    ''' 5 to 9, 11 to 18, 21 or 444 to 472, are left untouched and keep whatever they held before.
    ''' Flags are stored as the text "True" or "False" and numbers mostly as digit strings.
    ''' </summary>
    Private Sub 初期環境設定()
        ' VB reads a literal with leading zeros as decimal. KankyoSettei(010) is element 10 and
        ' KankyoSettei(019) is element 19, not octal values. The trailing comments number slots as
        ' section.item, with the items of one section at consecutive indices. For example, 4.1 is
        ' index 30 and 4.13 is index 42.
        KankyoSettei(00) = "0"                            '1.1.
        KankyoSettei(01) = "0"                            '1.2.
        KankyoSettei(02) = "860"                          '1.3 UPDATE
        KankyoSettei(03) = "700"                          '1.4 UPDATE
        KankyoSettei(04) = "0"                            '1.5.
        KankyoSettei(010) = "False"                       '2.1.
        KankyoSettei(019) = "True"                        '3.1.
        KankyoSettei(020) = "1820"                        '3.2 UPDATE
        KankyoSettei(022) = "True"                        '3.4.
        KankyoSettei(023) = "False"                       '3.5.
        KankyoSettei(024) = "0"                           '3.6.
        KankyoSettei(025) = "True"                        '3.7.
        KankyoSettei(026) = "3"                           '3.8.
        KankyoSettei(027) = "1"                           '3.9.
        KankyoSettei(028) = "True"                        '3.10.
        KankyoSettei(030) = "100"                         '4.1 UPDATE
        KankyoSettei(031) = "200"                         '4.2.
        KankyoSettei(035) = "150"                         '4.6.
        KankyoSettei(036) = "200"                         '4.7.
        KankyoSettei(037) = "200"                         '4.8.
        KankyoSettei(038) = "15"                          '4.9.
        ' An empty string, as here and at 45 to 49, sets the slot to a blank default instead of
        ' leaving its earlier content in place.
        KankyoSettei(039) = ""                            '4.10.
        KankyoSettei(040) = "True"                        '4.11.
        KankyoSettei(041) = "20"                          '4.12.
        KankyoSettei(042) = "15000"                       '4.13.
        KankyoSettei(043) = "2"                           '4.14.
        KankyoSettei(044) = "True"                        '4.15.
        KankyoSettei(045) = ""                            '4.16.
        KankyoSettei(046) = ""                            '4.17.
        KankyoSettei(047) = ""                            '4.18.
        KankyoSettei(048) = ""                            '4.19.
        KankyoSettei(049) = ""                            '4.20.
        KankyoSettei(050) = "False"                       '4.21.
        KankyoSettei(051) = "10"                          '4.22.
        KankyoSettei(052) = "True"                        '4.23.
        KankyoSettei(053) = "4"                           '4.24.
        KankyoSettei(054) = "2"                           '4.25.
        KankyoSettei(059) = "1"                           '4.30.
        KankyoSettei(060) = ""                            '4.31.
        KankyoSettei(061) = "1"                           '4.32.
        KankyoSettei(062) = "0"                           '4.33.
        KankyoSettei(063) = "False"                       '4.34.
        KankyoSettei(064) = "False"                       '4.35.
        KankyoSettei(065) = "False"                       '4.36.
        KankyoSettei(066) = "False"                       '4.37.
        KankyoSettei(067) = "ＭＳ 明朝"                   '4.38.
        KankyoSettei(068) = "11"                          '4.39.
        KankyoSettei(069) = "1"                           '4.40.
        KankyoSettei(076) = "100"                         '4.47.
        KankyoSettei(077) = "300"                         '4.48.
        KankyoSettei(078) = "260"                         '4.49.
        KankyoSettei(079) = "1"                           '4.50.
        KankyoSettei(080) = "10"                          '4.51.
        KankyoSettei(081) = "False"                       '4.52.
        KankyoSettei(090) = "False"                       '5.1.
        KankyoSettei(091) = "True"                        '5.2.
        KankyoSettei(092) = "True"                        '5.3.
        KankyoSettei(098) = "False"                       '5.9.
        KankyoSettei(100) = "True"                        '6.1.
        KankyoSettei(110) = "0"                           '7.1.
        KankyoSettei(112) = "True"                        '7.3.
        ' Slots 131, 133, 134, 140 to 148 and 272 to 274 receive Integer literals rather than
        ' quoted strings. Option Strict Off allows this without an explicit conversion. If the
        ' array holds strings, these values end up as "0" and "1".
        KankyoSettei(131) = 0                             '8.2. UPDATE
        KankyoSettei(132) = "False"                       '8.3.
        KankyoSettei(133) = 1                             '8.4. UPDATE
        KankyoSettei(134) = 1                             '8.5. ADD
        ' Section 9 runs from 140 upward, but 144 is not assigned, so item 9.5 keeps its previous
        ' value. Items 9.1 to 9.4 and 9.6 to 9.9 are all set to 1.
        KankyoSettei(140) = 1                             '9.1. UPDATE
        KankyoSettei(141) = 1                             '9.2. UPDATE
        KankyoSettei(142) = 1                             '9.3. UPDATE
        KankyoSettei(143) = 1                             '9.4. UPDATE
        KankyoSettei(145) = 1                             '9.6. UPDATE
        KankyoSettei(146) = 1                             '9.7. UPDATE
        KankyoSettei(147) = 1                             '9.8. UPDATE
        KankyoSettei(148) = 1                             '9.9. UPDATE
        KankyoSettei(240) = "True"                        '14.1.
        ' Slots 252 to 261 hold default free text in Japanese, stored exactly as written. The
        ' full-width characters and symbols such as φ and × belong to the stored text, so the
        ' source file's encoding must preserve them.
        KankyoSettei(252) = "短ほぞ差し、かすがい打"     '14.13.
        KankyoSettei(253) = "長ほぞ差し込み栓打、Ｌ字形かど金物くぎCN65×5本"     '14.14.
        KankyoSettei(254) = "T字形かど金物くぎCN65×5本、山形プレート金物くぎCN90×8本"     '14.15.
        KankyoSettei(255) = "羽子板ボルトφ12mm、短冊金物"                         '14.16.
        KankyoSettei(256) = "羽子板ボルトφ12mmに長さ50mm径4.5mmのスクリュー釘"   '14.17.
        KankyoSettei(257) = "10kN用引き寄せ金物"                                   '14.18.
        KankyoSettei(258) = "15kN用引き寄せ金物"                                   '14.19.
        KankyoSettei(259) = "20kN用引き寄せ金物"                                   '14.20.
        KankyoSettei(260) = "25kN用引き寄せ金物"                                   '14.21.
        KankyoSettei(261) = "15kN用引き寄せ金物×2枚"                               '14.22.
        ' Slot 262 has no item number beside it. It follows the 14.22 entry at 261 and is cleared
        ' to an empty string.
        KankyoSettei(262) = ""
        KankyoSettei(270) = "True"                        '14.31.
        KankyoSettei(271) = "False"                       '14.32.
        KankyoSettei(272) = 0                             '14.33.
        KankyoSettei(273) = 0                             '14.34.
        KankyoSettei(274) = 0                             '14.35.
        ' Slots 281 and 282 lie between the 14.41 and 14.44 entries and are not assigned, so they
        ' keep their earlier values.
        KankyoSettei(280) = "True"                        '14.41.
        KankyoSettei(283) = "True"                        '14.44.
        KankyoSettei(284) = "True"                        '14.45.
        KankyoSettei(285) = "1"                           '14.46.
        KankyoSettei(290) = "False"                       '14.51.
        KankyoSettei(291) = "True"                        '14.52.
        KankyoSettei(300) = "0"                           '14.61.
        KankyoSettei(301) = "0"                           '14.62.
        KankyoSettei(302) = "0"                           '14.63.
        KankyoSettei(304) = "1"                           '14.65.
        KankyoSettei(305) = "1"                           '14.66.
        KankyoSettei(306) = "1"                           '14.67.
        KankyoSettei(307) = "1"                           '14.68.
        KankyoSettei(308) = "1"                           '14.69.
        KankyoSettei(309) = "1"                           '14.70.
        KankyoSettei(315) = "0"                           '14.76.
        KankyoSettei(320) = "3"                           '14.81.
        KankyoSettei(321) = "3"                           '14.82.
        KankyoSettei(322) = "3"                           '14.83.
        KankyoSettei(360) = ""                            '15.51.
        KankyoSettei(361) = ""                            '15.52.
        KankyoSettei(362) = ""                            '15.53.
        KankyoSettei(370) = ""                            '15.71.
        KankyoSettei(371) = ""                            '15.72.
        KankyoSettei(372) = ""                            '15.73.
        KankyoSettei(373) = ""                            '15.74.
        KankyoSettei(374) = ""                            '15.75.
        KankyoSettei(375) = ""                            '15.76.
        KankyoSettei(376) = ""                            '15.77.
        KankyoSettei(377) = ""                            '15.78.
        KankyoSettei(378) = ""                            '15.79.
        KankyoSettei(379) = ""                            '15.80.
        ' Section 16 starts at index 400. Index 408, which would be item 16.9 by the same pattern,
        ' is not assigned. Everything from 420 to 443 is reset to "0".
        KankyoSettei(400) = "0"                           '16.1.
        KankyoSettei(401) = ""                            '16.2.
        KankyoSettei(402) = "0"                           '16.3.
        KankyoSettei(403) = "0"                           '16.4.
        KankyoSettei(404) = "1"                           '16.5.
        KankyoSettei(405) = "0"                           '16.6.
        KankyoSettei(406) = "0"                           '16.7.
        KankyoSettei(407) = "0"                           '16.8.
        KankyoSettei(409) = "1"                           '16.10.
        KankyoSettei(410) = "1"                           '16.11.
        KankyoSettei(411) = "1"                           '16.12.
        KankyoSettei(412) = "1"                           '16.13.
        KankyoSettei(413) = "0"                           '16.14.
        KankyoSettei(414) = "0"                           '16.15.
        KankyoSettei(420) = "0"                           '16.21.
        KankyoSettei(421) = "0"                           '16.22.
        KankyoSettei(422) = "0"                           '16.23.
        KankyoSettei(423) = "0"                           '16.24.
        KankyoSettei(424) = "0"                           '16.25.
        KankyoSettei(425) = "0"                           '16.26.
        KankyoSettei(426) = "0"                           '16.27.
        KankyoSettei(427) = "0"                           '16.28.
        KankyoSettei(428) = "0"                           '16.29.
        KankyoSettei(429) = "0"                           '16.30.
        KankyoSettei(430) = "0"                           '16.31.
        KankyoSettei(431) = "0"                           '16.32.
        KankyoSettei(432) = "0"                           '16.33.
        KankyoSettei(433) = "0"                           '16.34.
        KankyoSettei(434) = "0"                           '16.35.
        KankyoSettei(435) = "0"                           '16.36.
        KankyoSettei(436) = "0"                           '16.37.
        KankyoSettei(437) = "0"                           '16.38.
        KankyoSettei(438) = "0"                           '16.39.
        KankyoSettei(439) = "0"                           '16.40.
        KankyoSettei(440) = "0"                           '16.41.
        KankyoSettei(441) = "0"                           '16.42.
        KankyoSettei(442) = "0"                           '16.43.
        KankyoSettei(443) = "0"                           '16.44.
        ' Section 17 starts at 473 rather than at a multiple of ten, so its item numbers do not
        ' give the index by the same arithmetic as section 16. Item 17.1 is 473 and 17.23 is 495.
        KankyoSettei(473) = "1"                           '17.1  ADD
        KankyoSettei(474) = "0"                           '17.2.
        KankyoSettei(475) = "0"                           '17.3.
        KankyoSettei(476) = "0"                           '17.4.
        KankyoSettei(477) = "0"                           '17.5.
        KankyoSettei(478) = "0"                           '17.6.
        KankyoSettei(479) = "0"                           '17.7.
        KankyoSettei(480) = ""                            '17.8.
        KankyoSettei(481) = ""                            '17.9.
        KankyoSettei(482) = ""                            '17.10.
        KankyoSettei(483) = ""                            '17.11.
        KankyoSettei(484) = ""                            '17.12.
        KankyoSettei(485) = ""                            '17.13.
        KankyoSettei(486) = ""                            '17.14.
        KankyoSettei(487) = ""                            '17.15.
        KankyoSettei(488) = ""                            '17.16.
        KankyoSettei(489) = ""                            '17.17.
        KankyoSettei(490) = ""                            '17.18.
        KankyoSettei(491) = ""                            '17.19.
        KankyoSettei(492) = ""                            '17.20.
        KankyoSettei(493) = ""                            '17.21.
        KankyoSettei(494) = ""                            '17.22.
        ' Slots 495 to 497 default to the text 令和, while the entries just above them, 480 to 494,
        ' default to empty strings.
        KankyoSettei(495) = "令和"                              '17.23.
        KankyoSettei(496) = "令和"                              '17.24.
        KankyoSettei(497) = "令和"                              '17.25.
    End Sub
#End Region

End Class
