Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles all three storey radios. Selecting one also unchecks the previous one in the same
    ''' group, so one click usually runs this twice. Each run rebuilds the whole screen from
    ''' whichever radio is checked, so the second run ends in the same state and only repeats the
    ''' recalculation. If none of the three is checked, no branch runs: only the flag, the tooltip
    ''' reset and the recalculation happen.
    ''' </summary>
    Private Sub Radio建物階数_CheckedChanged(sender As Object, e As EventArgs) Handles Radio３階建.CheckedChanged, Radio２階建.CheckedChanged, Radio平家建.CheckedChanged
        ' Set before the branch, so no combination of TaiShindan, KakuMensekiKeisan or
        ' KeijoWarimasiChk can skip it. A click that changes two radios sets it twice, with the
        ' same result both times.
        HozonCHK = True
        ' The single-storey tooltips set further down are cleared here first. Otherwise switching
        ' to two or three storeys would leave the "cannot change" notes behind.
        ToolTip1.SetToolTip(GroupBox12, "")
        ' Restores the base tooltip on every run. The single-storey branch then replaces it with
        ' this same sentence plus a second line, so a change to the wording here must also be made
        ' there, or the two tooltips will disagree.
        ToolTip1.SetToolTip(Radio建物階数, "建物の階数による耐力低減係数を採用する")

        '建物の階数
        If Radio平家建.Checked = True Then
            '平家建
            Radio平家建.BackColor = Color.FromArgb(192, 255, 255)
            ' Each branch sets the colour of all three storey radios: RGB 192,255,255 for the
            ' chosen one and the system Control colour for the other two. Because of this, a
            ' highlight from an earlier choice never survives a switch, whichever order the two
            ' runs of a click come in.
            Radio２階建.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio３階建.BackColor = Color.FromKnownColor(KnownColor.Control)
            ' Set after the blank tooltip at the top of the method, so this note shows only while
            ' single storey is chosen. Picking two or three storeys clears it again on the next
            ' run.
            ToolTip1.SetToolTip(GroupBox12, "平家建では、選択できません。")
            ' vbCr splits the tooltip into two lines.
            ToolTip1.SetToolTip(Radio建物階数, "建物の階数による耐力低減係数を採用する" & vbCr & "平家建の場合、変更不可")
            ' Kaidate holds the storey count minus one: single storey 0, two storeys 1, three
            ' storeys 2.
            Kaidate = 0
            ' Toolbar enabling follows the storey count across the three branches. 1階 is enabled
            ' in every branch, 2階 for two and three storeys, and 3階 only for three. For example, a
            ' switch from three storeys to one leaves only ToolStrip１階 usable.
            ToolStrip１階.Enabled = True
            ToolStrip２階.Enabled = False
            ToolStrip３階.Enabled = False
            ' Only Enabled is restored here; Checked is left as it is. If an earlier three-storey
            ' run forced Radio接合金物計算無 on, it stays checked after a switch to one storey until the
            ' user changes it.
            Radio接合金物計算有.Enabled = True
            ' With one storey the wall-position option is locked and the building-storey reduction
            ' is forced on, matching the tooltip above. Setting Checked raises that radio's own
            ' CheckedChanged when the value changes.
            Radio壁位置階数.Enabled = False
            Radio建物階数.Checked = True

            ' Every second- and third-floor result, required-strength and Rf/K label is hidden
            ' below. For one storey these labels therefore stay hidden whatever TairyokuKeisan is.
            Label評2階.Visible = False
            Label評2階X.Visible = False
            Label評2階XP.Visible = False
            Label評2階XE.Visible = False
            Label評2階XD.Visible = False
            Label評2階XPd.Visible = False
            Label評2階XQr.Visible = False
            Label評2階X点.Visible = False
            Label評2階X判定.Visible = False

            ' The Y-direction row mirrors the X row label for label. Each of these label lists
            ' appears in all three branches with a different Visible value. A label added to one
            ' branch must be added to the other two, or it keeps whatever state the last branch
            ' left.
            Label評2階Y.Visible = False
            Label評2階YP.Visible = False
            Label評2階YE.Visible = False
            Label評2階YD.Visible = False
            Label評2階YPd.Visible = False
            Label評2階YQr.Visible = False
            Label評2階Y点.Visible = False
            Label評2階Y判定.Visible = False

            ' Third-floor simplified results are hidden for both one and two storeys. Only the
            ' three-storey branch shows them.
            Label評3階.Visible = False
            Label評3階X.Visible = False
            Label評3階XP.Visible = False
            Label評3階XE.Visible = False
            Label評3階XD.Visible = False
            Label評3階XPd.Visible = False
            Label評3階XQr.Visible = False
            Label評3階X点.Visible = False
            Label評3階X判定.Visible = False

            Label評3階Y.Visible = False
            Label評3階YP.Visible = False
            Label評3階YE.Visible = False
            Label評3階YD.Visible = False
            Label評3階YPd.Visible = False
            Label評3階YQr.Visible = False
            Label評3階Y点.Visible = False
            Label評3階Y判定.Visible = False

            ' The detailed-result labels (Qw, Fs, Fep, Fef, Qd, score and verdict for each
            ' direction) are hidden here whatever TaiShindan is, even though the detailed inputs
            ' further down are handled only when TaiShindan is 2.
            Label精評2階.Visible = False
            Label精評2階X.Visible = False
            Label精評2階XQw.Visible = False
            Label精評2階XFs.Visible = False
            Label精評2階XFep.Visible = False
            Label精評2階XFef.Visible = False
            Label精評2階XQd.Visible = False
            Label精評2階X点.Visible = False
            Label精評2階X判定.Visible = False

            Label精評2階Y.Visible = False
            Label精評2階YQw.Visible = False
            Label精評2階YFs.Visible = False
            Label精評2階YFep.Visible = False
            Label精評2階YFef.Visible = False
            Label精評2階YQd.Visible = False
            Label精評2階Y点.Visible = False
            Label精評2階Y判定.Visible = False

            Label精評3階.Visible = False
            Label精評3階X.Visible = False
            Label精評3階XQw.Visible = False
            Label精評3階XFs.Visible = False
            Label精評3階XFep.Visible = False
            Label精評3階XFef.Visible = False
            Label精評3階XQd.Visible = False
            Label精評3階X点.Visible = False
            Label精評3階X判定.Visible = False

            Label精評3階Y.Visible = False
            Label精評3階YQw.Visible = False
            Label精評3階YFs.Visible = False
            Label精評3階YFep.Visible = False
            Label精評3階YFef.Visible = False
            Label精評3階YQd.Visible = False
            Label精評3階Y点.Visible = False
            Label精評3階Y判定.Visible = False

            ' Required-strength rows for floors 2 and 3. No branch of this method touches anything
            ' for floor 1, so those controls keep their own visibility whatever the storey count.
            Label必２階.Visible = False
            Label必２階床面.Visible = False
            Label必２階必耐係.Visible = False
            Label必２階積耐係.Visible = False
            Label必２階形割.Visible = False
            Label必２階Qr.Visible = False

            Label必３階.Visible = False
            Label必３階床面.Visible = False
            Label必３階必耐係.Visible = False
            Label必３階積耐係.Visible = False
            Label必３階形割.Visible = False
            Label必３階Qr.Visible = False

            ' With one storey every Rf and K value and caption is hidden outright, so this branch
            ' has no TairyokuKeisan and RyakuHituyoTairyoku check like the two- and three-storey
            ' branches.
            Label必Rf1数値.Visible = False
            Label必Rf2数値.Visible = False

            Label必K1数値.Visible = False
            Label必K2数値.Visible = False
            Label必K3数値.Visible = False
            Label必K4数値.Visible = False
            Label必K5数値.Visible = False
            Label必K6数値.Visible = False

            Label必Rf1.Visible = False
            Label必Rf2.Visible = False

            Label必K1.Visible = False
            Label必K2.Visible = False
            Label必K3.Visible = False
            Label必K4.Visible = False
            Label必K5.Visible = False
            Label必K6.Visible = False

            Label精必２階.Visible = False
            Label精必２階床面.Visible = False
            Label精必２階支重.Visible = False
            Label精必２階α.Visible = False
            Label精必２階Ａ.Visible = False
            Label精必２階Ｃ.Visible = False
            Label精必２階形割.Visible = False
            Label精必２階Qr.Visible = False

            Label精必３階.Visible = False
            Label精必３階床面.Visible = False
            Label精必３階支重.Visible = False
            Label精必３階α.Visible = False
            Label精必３階Ａ.Visible = False
            Label精必３階Ｃ.Visible = False
            Label精必３階形割.Visible = False
            Label精必３階Qr.Visible = False

            ' The captions of the upper shape-factor boxes are greyed out together with the boxes
            ' below, so in this branch each caption and its input share the same Enabled state.
            Label形状割2.Enabled = False
            Label形状割3.Enabled = False

            ' Upper-floor shape factors are blanked and locked, and their stored values are reset
            ' to 1, so values left from a taller building are not kept.
            Text形状割増２階.Text = ""
            Text形状割増３階.Text = ""
            Text形状割増２階.Enabled = False
            Text形状割増３階.Enabled = False
            ' Indices 2 and 3 follow the floor numbers. Index 1 is never written in this method,
            ' so the first-floor factor survives every storey switch while the upper ones return
            ' to 1.
            DfTanpenWarimasi(2) = 1
            DfTanpenWarimasi(3) = 1

            ' When KeijoWarimasiChk is 1, a single storey gets no shape-factor input at all: the
            ' first-floor box and the checkbox are locked and the checkbox is cleared. Otherwise
            ' both stay editable.
            If KeijoWarimasiChk = 1 Then
                Text形状割増１階.Enabled = False
                Check形状割増.Enabled = False
                ' Setting Checked to False raises the checkbox's own CheckedChanged only if it was
                ' checked before. The Else branch leaves Checked alone, so the user's earlier
                ' choice is kept when KeijoWarimasiChk is not 1.
                Check形状割増.Checked = False
            Else
                Text形状割増１階.Enabled = True
                Check形状割増.Enabled = True
            End If

            ' Detailed-method inputs are handled only when TaiShindan is 2. For any other value
            ' the Else branch just hides Panel精密接合部仕様.
            If TaiShindan = 2 Then
                ' Of the height inputs, only the first floor's is left untouched. The second- and
                ' third-floor heights lose their text and become read-only, so a later switch back
                ' to two or three storeys starts them empty.
                Text精密２階高.Text = ""
                Text精密３階高.Text = ""
                Text精密２階高.Enabled = False
                Text精密３階高.Enabled = False

                ' Upper-floor load inputs are cleared before being disabled, so no typed values
                ' remain in locked boxes.
                Text精荷設２階１.Text = ""
                Text精荷設２階２.Text = ""
                Text精荷設２階３.Text = ""
                Text精荷設２階４.Text = ""
                Text精荷設２階５.Text = ""
                Text精荷設２階６.Text = ""
                Text精荷設２階７.Text = ""

                Text精荷設３階１.Text = ""
                Text精荷設３階２.Text = ""
                Text精荷設３階３.Text = ""
                Text精荷設３階４.Text = ""
                Text精荷設３階５.Text = ""
                Text精荷設３階６.Text = ""
                Text精荷設３階７.Text = ""

                Text精荷設２階１.Enabled = False
                Text精荷設２階２.Enabled = False
                Text精荷設２階３.Enabled = False
                Text精荷設２階４.Enabled = False
                Text精荷設２階５.Enabled = False
                Text精荷設２階６.Enabled = False
                Text精荷設２階７.Enabled = False

                Text精荷設３階１.Enabled = False
                Text精荷設３階２.Enabled = False
                Text精荷設３階３.Enabled = False
                Text精荷設３階４.Enabled = False
                Text精荷設３階５.Enabled = False
                Text精荷設３階６.Enabled = False
                Text精荷設３階７.Enabled = False

                ' KakuMensekiKeisan chooses between two layouts of the 面直 inputs. When it is True,
                ' the 1層 boxes and Text精１階面直１ are enabled. Text精１階面直２ to ４ are not written and
                ' keep whatever Enabled state an earlier run gave them.
                If KakuMensekiKeisan = True Then
                    Text精１階面直１.Enabled = True
                    Text精１層面直２.Enabled = True
                    Text精１層面直３.Enabled = True
                    Text精１層面直１.Enabled = True
                    Text精１層面直４.Enabled = True

                    ' With one storey no 2層 or 3層 value is kept. All eight are blanked and then
                    ' locked, in the same way as the upper-floor load boxes.
                    Text精２層面直１.Text = ""
                    Text精２層面直２.Text = ""
                    Text精２層面直３.Text = ""
                    Text精２層面直４.Text = ""

                    Text精３層面直１.Text = ""
                    Text精３層面直２.Text = ""
                    Text精３層面直３.Text = ""
                    Text精３層面直４.Text = ""

                    Text精２層面直１.Enabled = False
                    Text精２層面直２.Enabled = False
                    Text精２層面直３.Enabled = False
                    Text精２層面直４.Enabled = False

                    Text精３層面直１.Enabled = False
                    Text精３層面直２.Enabled = False
                    Text精３層面直３.Enabled = False
                    Text精３層面直４.Enabled = False

                Else
                    ' When KakuMensekiKeisan is False, the first-floor boxes are cleared and
                    ' locked as well. This path, repeated for every storey count, leaves all 面直
                    ' fields empty and disabled.
                    Text精１階面直１.Text = ""
                    Text精１階面直２.Text = ""
                    Text精１階面直３.Text = ""
                    Text精１階面直４.Text = ""

                    Text精１層面直１.Text = ""
                    Text精１層面直２.Text = ""
                    Text精１層面直３.Text = ""
                    Text精１層面直４.Text = ""

                    Text精１階面直１.Enabled = False
                    Text精１階面直２.Enabled = False
                    Text精１階面直３.Enabled = False
                    Text精１階面直４.Enabled = False

                    Text精１層面直１.Enabled = False
                    Text精１層面直２.Enabled = False
                    Text精１層面直３.Enabled = False
                    Text精１層面直４.Enabled = False


                    ' This 2層 and 3層 part matches the True branch above, so for one storey the
                    ' upper layers end blank and locked whichever way KakuMensekiKeisan is set.
                    Text精２層面直１.Text = ""
                    Text精２層面直２.Text = ""
                    Text精２層面直３.Text = ""
                    Text精２層面直４.Text = ""

                    Text精３層面直１.Text = ""
                    Text精３層面直２.Text = ""
                    Text精３層面直３.Text = ""
                    Text精３層面直４.Text = ""

                    Text精２層面直１.Enabled = False
                    Text精２層面直２.Enabled = False
                    Text精２層面直３.Enabled = False
                    Text精２層面直４.Enabled = False

                    Text精３層面直１.Enabled = False
                    Text精３層面直２.Enabled = False
                    Text精３層面直３.Enabled = False
                    Text精３層面直４.Enabled = False
                End If


                ' There are only five result labels per upper floor, against seven input boxes.
                ' They are emptied as well as hidden, so showing them again after a switch to more
                ' storeys does not bring back figures from the earlier building.
                Label精荷設２階１.Text = ""
                Label精荷設２階２.Text = ""
                Label精荷設２階３.Text = ""
                Label精荷設２階４.Text = ""
                Label精荷設２階５.Text = ""

                Label精荷設３階１.Text = ""
                Label精荷設３階２.Text = ""
                Label精荷設３階３.Text = ""
                Label精荷設３階４.Text = ""
                Label精荷設３階５.Text = ""

                Label精荷設２階１.Visible = False
                Label精荷設２階２.Visible = False
                Label精荷設２階３.Visible = False
                Label精荷設２階４.Visible = False
                Label精荷設２階５.Visible = False

                Label精荷設３階１.Visible = False
                Label精荷設３階２.Visible = False
                Label精荷設３階３.Visible = False
                Label精荷設３階４.Visible = False
                Label精荷設３階５.Visible = False


                ' The joint panel stays visible but only its first-floor part is usable. All
                ' upper-floor joint radios are unchecked and returned to the default colour, so no
                ' upper-floor choice stays selected.
                Panel精密接合部仕様.Visible = True
                ' A disabled Panel disables everything it contains, yet each radio's own Enabled
                ' flag is also written below. Those flags stay as set once a panel is re-enabled,
                ' so the two- and three-storey branches must set both the panel and each radio.
                Panel接合１階.Enabled = True
                Panel接合２階.Enabled = False
                Panel接合３階.Enabled = False

                Radio接合精密２階１.Enabled = False
                Radio接合精密２階２.Enabled = False
                Radio接合精密２階３.Enabled = False
                Radio接合精密２階４.Enabled = False

                Radio接合精密３階１.Enabled = False
                Radio接合精密３階２.Enabled = False
                Radio接合精密３階３.Enabled = False
                Radio接合精密３階４.Enabled = False

                ' Each assignment raises that radio's CheckedChanged if the radio was checked
                ' before. Afterwards neither upper-floor group has any selection.
                Radio接合精密２階１.Checked = False
                Radio接合精密２階２.Checked = False
                Radio接合精密２階３.Checked = False
                Radio接合精密２階４.Checked = False

                Radio接合精密３階１.Checked = False
                Radio接合精密３階２.Checked = False
                Radio接合精密３階３.Checked = False
                Radio接合精密３階４.Checked = False

                Radio接合精密２階１.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio接合精密２階２.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio接合精密２階３.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio接合精密２階４.BackColor = Color.FromKnownColor(KnownColor.Control)

                Radio接合精密３階１.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio接合精密３階２.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio接合精密３階３.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio接合精密３階４.BackColor = Color.FromKnownColor(KnownColor.Control)
            Else
                ' When TaiShindan is not 2, only the panel is hidden. No detailed input is cleared
                ' or locked on this path, so each keeps the text and Enabled state from the last
                ' run made with TaiShindan equal to 2.
                Panel精密接合部仕様.Visible = False

            End If
        ElseIf Radio２階建.Checked = True Then
            '２階建
            Radio平家建.BackColor = Color.FromKnownColor(KnownColor.Control)
            ' Same highlighting rule as the other branches: only Radio２階建 gets RGB 192,255,255.
            Radio２階建.BackColor = Color.FromArgb(192, 255, 255)
            Radio３階建.BackColor = Color.FromKnownColor(KnownColor.Control)
            Kaidate = 1

            ' The setting is compared as text, so only the exact string "True" turns DFJokaiChk
            ' on. Any other stored value, empty included, leaves it off. DFJokaiChk then decides
            ' which of the two reduction radios is checked.
            If KankyoSettei(270) = "True" Then
                DFJokaiChk = True
            Else
                DFJokaiChk = False
            End If

            ' As in the single-storey branch, this only re-enables 有. It does not change which
            ' joint-hardware radio is checked.
            Radio接合金物計算有.Enabled = True
            ' With more than one storey, both reduction options become selectable.
            Radio壁位置階数.Enabled = True

            ' The choice between the two reduction radios depends only on KankyoSettei(270). Any
            ' choice the user made between them is therefore overwritten on every two-storey run,
            ' including the second run of the same click. For example, with the setting "True",
            ' Radio壁位置階数 ends checked.
            If DFJokaiChk = True Then
                Radio壁位置階数.Checked = True
            Else
                Radio建物階数.Checked = True
            End If

            ' ToolStrip３階 is disabled, so the third-floor toolbar cannot be used with two storeys.
            ToolStrip１階.Enabled = True
            ToolStrip２階.Enabled = True
            ToolStrip３階.Enabled = False

            ' Second-floor simplified results are shown and third-floor ones hidden, so the
            ' visible rows match Kaidate 1.
            Label評2階.Visible = True
            Label評2階X.Visible = True
            Label評2階XP.Visible = True
            Label評2階XE.Visible = True
            Label評2階XD.Visible = True
            Label評2階XPd.Visible = True
            Label評2階XQr.Visible = True
            Label評2階X点.Visible = True
            Label評2階X判定.Visible = True

            Label評2階Y.Visible = True
            Label評2階YP.Visible = True
            Label評2階YE.Visible = True
            Label評2階YD.Visible = True
            Label評2階YPd.Visible = True
            Label評2階YQr.Visible = True
            Label評2階Y点.Visible = True
            Label評2階Y判定.Visible = True

            Label評3階.Visible = False
            Label評3階X.Visible = False
            Label評3階XP.Visible = False
            Label評3階XE.Visible = False
            Label評3階XD.Visible = False
            Label評3階XPd.Visible = False
            Label評3階XQr.Visible = False
            Label評3階X点.Visible = False
            Label評3階X判定.Visible = False

            Label評3階Y.Visible = False
            Label評3階YP.Visible = False
            Label評3階YE.Visible = False
            Label評3階YD.Visible = False
            Label評3階YPd.Visible = False
            Label評3階YQr.Visible = False
            Label評3階Y点.Visible = False
            Label評3階Y判定.Visible = False

            ' As with the simplified rows, the detailed-result rows are shown for floor 2 and
            ' hidden for floor 3 without looking at TaiShindan.
            Label精評2階.Visible = True
            Label精評2階X.Visible = True
            Label精評2階XQw.Visible = True
            Label精評2階XFs.Visible = True
            Label精評2階XFep.Visible = True
            Label精評2階XFef.Visible = True
            Label精評2階XQd.Visible = True
            Label精評2階X点.Visible = True
            Label精評2階X判定.Visible = True

            Label精評2階Y.Visible = True
            Label精評2階YQw.Visible = True
            Label精評2階YFs.Visible = True
            Label精評2階YFep.Visible = True
            Label精評2階YFef.Visible = True
            Label精評2階YQd.Visible = True
            Label精評2階Y点.Visible = True
            Label精評2階Y判定.Visible = True

            Label精評3階.Visible = False
            Label精評3階X.Visible = False
            Label精評3階XQw.Visible = False
            Label精評3階XFs.Visible = False
            Label精評3階XFep.Visible = False
            Label精評3階XFef.Visible = False
            Label精評3階XQd.Visible = False
            Label精評3階X点.Visible = False
            Label精評3階X判定.Visible = False

            Label精評3階Y.Visible = False
            Label精評3階YQw.Visible = False
            Label精評3階YFs.Visible = False
            Label精評3階YFep.Visible = False
            Label精評3階YFef.Visible = False
            Label精評3階YQd.Visible = False
            Label精評3階Y点.Visible = False
            Label精評3階Y判定.Visible = False

            ' Required-strength rows follow the same split: floor 2 shown, floor 3 hidden.
            Label必２階.Visible = True
            Label必２階床面.Visible = True
            Label必２階必耐係.Visible = True
            Label必２階積耐係.Visible = True
            Label必２階形割.Visible = True
            Label必２階Qr.Visible = True

            Label必３階.Visible = False
            Label必３階床面.Visible = False
            Label必３階必耐係.Visible = False
            Label必３階積耐係.Visible = False
            Label必３階形割.Visible = False
            Label必３階Qr.Visible = False

            ' Two storeys use Rf1 and K1 to K2. Rf2 and K3 to K6 stay hidden until three storeys
            ' are chosen.
            Label必Rf1数値.Visible = True
            Label必Rf2数値.Visible = False

            Label必K1数値.Visible = True
            Label必K2数値.Visible = True
            Label必K3数値.Visible = False
            Label必K4数値.Visible = False
            Label必K5数値.Visible = False
            Label必K6数値.Visible = False

            Label必Rf1.Visible = True
            Label必Rf2.Visible = False

            Label必K1.Visible = True
            Label必K2.Visible = True
            Label必K3.Visible = False
            Label必K4.Visible = False
            Label必K5.Visible = False
            Label必K6.Visible = False

            ' The detailed required-strength rows for floor 2 become visible here, before the
            ' TairyokuKeisan block. That block hides only the Rf and K labels, so these rows stay
            ' shown.
            Label精必２階.Visible = True
            Label精必２階床面.Visible = True
            Label精必２階支重.Visible = True
            Label精必２階α.Visible = True
            Label精必２階Ａ.Visible = True
            Label精必２階Ｃ.Visible = True
            Label精必２階形割.Visible = True
            Label精必２階Qr.Visible = True

            Label精必３階.Visible = False
            Label精必３階床面.Visible = False
            Label精必３階支重.Visible = False
            Label精必３階α.Visible = False
            Label精必３階Ａ.Visible = False
            Label精必３階Ｃ.Visible = False
            Label精必３階形割.Visible = False
            Label精必３階Qr.Visible = False

            ' This block must stay after the show/hide lists above. When TairyokuKeisan is 3 and
            ' RyakuHituyoTairyoku is True, it hides again every Rf and K label those lists just
            ' made visible.
            If TairyokuKeisan = 3 AndAlso RyakuHituyoTairyoku = True Then
                Label必Rf1数値.Visible = False
                Label必Rf2数値.Visible = False

                Label必K1数値.Visible = False
                Label必K2数値.Visible = False
                Label必K3数値.Visible = False
                Label必K4数値.Visible = False
                Label必K5数値.Visible = False
                Label必K6数値.Visible = False

                Label必Rf1.Visible = False
                Label必Rf2.Visible = False

                Label必K1.Visible = False
                Label必K2.Visible = False
                Label必K3.Visible = False
                Label必K4.Visible = False
                Label必K5.Visible = False
                Label必K6.Visible = False
            End If

            ' Only the second-floor shape-factor caption is enabled, matching the one upper box
            ' that is enabled below.
            Label形状割2.Enabled = True
            Label形状割3.Enabled = False

            ' "1.00" matches the factor reset to 1 below. Both DfTanpenWarimasi entries are reset
            ' on every switch to two storeys, so an earlier second-floor factor is dropped.
            Text形状割増２階.Text = "1.00"
            Text形状割増３階.Text = ""
            Text形状割増２階.Enabled = True
            Text形状割増３階.Enabled = False
            DfTanpenWarimasi(2) = 1
            DfTanpenWarimasi(3) = 1

            ' The later assignments win. When KeijoWarimasiChk is 1, the second-floor box enabled
            ' above is locked again. The pattern is that the top floor's box is the one locked:
            ' floor 2 here, floor 3 for three storeys, and floor 1 together with the checkbox for
            ' a single storey.
            If KeijoWarimasiChk = 1 Then
                Text形状割増１階.Enabled = True
                Text形状割増２階.Enabled = False
                Check形状割増.Enabled = True
            Else
                Text形状割増１階.Enabled = True
                Text形状割増２階.Enabled = True
                Check形状割増.Enabled = True
            End If

            ' Only the third-floor detailed inputs are cleared. Second-floor values already
            ' entered are kept and made editable again.
            If TaiShindan = 2 Then
                Text精密３階高.Text = ""
                Text精密２階高.Enabled = True
                Text精密３階高.Enabled = False

                Text精荷設３階１.Text = ""
                Text精荷設３階２.Text = ""
                Text精荷設３階３.Text = ""
                Text精荷設３階４.Text = ""
                Text精荷設３階５.Text = ""
                Text精荷設３階６.Text = ""
                Text精荷設３階７.Text = ""

                ' Enabling the second-floor load boxes undoes the lock set by a single-storey run.
                ' That run also cleared their text, so a switch from one to two storeys shows them
                ' empty, while a switch from three to two keeps what was typed.
                Text精荷設２階１.Enabled = True
                Text精荷設２階２.Enabled = True
                Text精荷設２階３.Enabled = True
                Text精荷設２階４.Enabled = True
                Text精荷設２階５.Enabled = True
                Text精荷設２階６.Enabled = True
                Text精荷設２階７.Enabled = True

                Text精荷設３階１.Enabled = False
                Text精荷設３階２.Enabled = False
                Text精荷設３階３.Enabled = False
                Text精荷設３階４.Enabled = False
                Text精荷設３階５.Enabled = False
                Text精荷設３階６.Enabled = False
                Text精荷設３階７.Enabled = False

                ' For two storeys, fields 2 and 4 of 2層 become editable while 1 and 3 are cleared
                ' and locked. Every 3層 field is cleared and locked.
                If KakuMensekiKeisan = True Then
                    ' The same set of first-floor boxes is enabled as in the single-storey branch.
                    ' Text精１階面直２ to ４ are again not written.
                    Text精１階面直１.Enabled = True
                    Text精１層面直１.Enabled = True
                    Text精１層面直２.Enabled = True
                    Text精１層面直３.Enabled = True
                    Text精１層面直４.Enabled = True

                    Text精２層面直１.Text = ""
                    Text精２層面直３.Text = ""

                    Text精３層面直１.Text = ""
                    Text精３層面直２.Text = ""
                    Text精３層面直３.Text = ""
                    Text精３層面直４.Text = ""

                    Text精２層面直１.Enabled = False
                    Text精２層面直２.Enabled = True
                    Text精２層面直３.Enabled = False
                    Text精２層面直４.Enabled = True

                    Text精３層面直１.Enabled = False
                    Text精３層面直２.Enabled = False
                    Text精３層面直３.Enabled = False
                    Text精３層面直４.Enabled = False

                Else
                    ' This Else matches the one in the single-storey branch: every 面直 field on all
                    ' three layers ends blank and disabled.
                    Text精１階面直１.Text = ""
                    Text精１階面直２.Text = ""
                    Text精１階面直３.Text = ""
                    Text精１階面直４.Text = ""

                    Text精１層面直１.Text = ""
                    Text精１層面直２.Text = ""
                    Text精１層面直３.Text = ""
                    Text精１層面直４.Text = ""

                    Text精１階面直１.Enabled = False
                    Text精１階面直２.Enabled = False
                    Text精１階面直３.Enabled = False
                    Text精１階面直４.Enabled = False

                    Text精１層面直１.Enabled = False
                    Text精１層面直２.Enabled = False
                    Text精１層面直３.Enabled = False
                    Text精１層面直４.Enabled = False


                    Text精２層面直１.Text = ""
                    Text精２層面直２.Text = ""
                    Text精２層面直３.Text = ""
                    Text精２層面直４.Text = ""

                    Text精３層面直１.Text = ""
                    Text精３層面直２.Text = ""
                    Text精３層面直３.Text = ""
                    Text精３層面直４.Text = ""

                    Text精２層面直１.Enabled = False
                    Text精２層面直２.Enabled = False
                    Text精２層面直３.Enabled = False
                    Text精２層面直４.Enabled = False

                    Text精３層面直１.Enabled = False
                    Text精３層面直２.Enabled = False
                    Text精３層面直３.Enabled = False
                    Text精３層面直４.Enabled = False
                End If


                ' Third-floor load labels are emptied and hidden. The second-floor ones are shown
                ' with whatever text they already hold.
                Label精荷設３階１.Text = ""
                Label精荷設３階２.Text = ""
                Label精荷設３階３.Text = ""
                Label精荷設３階４.Text = ""
                Label精荷設３階５.Text = ""

                ' The second-floor labels become visible without being refilled. After a switch
                ' from one storey they are empty, because that run blanked them.
                Label精荷設２階１.Visible = True
                Label精荷設２階２.Visible = True
                Label精荷設２階３.Visible = True
                Label精荷設２階４.Visible = True
                Label精荷設２階５.Visible = True

                Label精荷設３階１.Visible = False
                Label精荷設３階２.Visible = False
                Label精荷設３階３.Visible = False
                Label精荷設３階４.Visible = False
                Label精荷設３階５.Visible = False

                ' The panel and its 2階 part are enabled. The 3階 part stays disabled, both at panel
                ' level and on each of its radios below.
                Panel精密接合部仕様.Visible = True
                Panel接合１階.Enabled = True
                Panel接合２階.Enabled = True
                Panel接合３階.Enabled = False

                ' Each 2階 radio is also re-enabled on its own. The single-storey branch disabled
                ' them one by one, and enabling the panel alone would not undo that.
                Radio接合精密２階１.Enabled = True
                Radio接合精密２階２.Enabled = True
                Radio接合精密２階３.Enabled = True
                Radio接合精密２階４.Enabled = True

                Radio接合精密３階１.Enabled = False
                Radio接合精密３階２.Enabled = False
                Radio接合精密３階３.Enabled = False
                Radio接合精密３階４.Enabled = False

                ' Gives the second-floor joint group a default choice when two storeys are
                ' selected.
                Radio接合精密２階１.Checked = True

                ' This branch does not write the 2階 radios' colours. Only the four 3階 radios are
                ' unchecked and set back to the Control colour.
                Radio接合精密３階１.Checked = False
                Radio接合精密３階２.Checked = False
                Radio接合精密３階３.Checked = False
                Radio接合精密３階４.Checked = False

                Radio接合精密３階１.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio接合精密３階２.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio接合精密３階３.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio接合精密３階４.BackColor = Color.FromKnownColor(KnownColor.Control)
            Else
                ' As in the single-storey branch, any TaiShindan other than 2 only hides the panel
                ' and leaves the detailed inputs as they are.
                Panel精密接合部仕様.Visible = False

            End If
        ElseIf Radio３階建.Checked = True Then
            '３階建
            Radio平家建.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio２階建.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio３階建.BackColor = Color.FromArgb(192, 255, 255)
            Kaidate = 2

            ' The same text comparison as in the two-storey branch. DFJokaiChk is recomputed from
            ' KankyoSettei(270) on every multi-storey run rather than kept from before.
            If KankyoSettei(270) = "True" Then
                DFJokaiChk = True
            Else
                DFJokaiChk = False
            End If

            ' Three storeys always force 接合金物計算無 and lock 有. One and two storeys re-enable 有 but
            ' leave the current choice as it is.
            Radio接合金物計算有.Enabled = False
            Radio接合金物計算無.Checked = True
            ' Enabling Radio壁位置階数 here undoes the lock set by a single-storey run.
            Radio壁位置階数.Enabled = True

            ' As in the two-storey branch, this overwrites the user's reduction choice on every
            ' three-storey run.
            If DFJokaiChk = True Then
                Radio壁位置階数.Checked = True
            Else
                Radio建物階数.Checked = True
            End If

            ' KanaKeisanCHK is reset to 0 only on the three-storey path.
            KanaKeisanCHK = 0

            ' All three floor toolbars are usable only on this path.
            ToolStrip１階.Enabled = True
            ToolStrip２階.Enabled = True
            ToolStrip３階.Enabled = True

            ' Every result row for floors 2 and 3 is made visible. This is the only branch that
            ' shows the third-floor rows.
            Label評2階.Visible = True
            Label評2階X.Visible = True
            Label評2階XP.Visible = True
            Label評2階XE.Visible = True
            Label評2階XD.Visible = True
            Label評2階XPd.Visible = True
            Label評2階XQr.Visible = True
            Label評2階X点.Visible = True
            Label評2階X判定.Visible = True

            Label評2階Y.Visible = True
            Label評2階YP.Visible = True
            Label評2階YE.Visible = True
            Label評2階YD.Visible = True
            Label評2階YPd.Visible = True
            Label評2階YQr.Visible = True
            Label評2階Y点.Visible = True
            Label評2階Y判定.Visible = True

            Label評3階.Visible = True
            Label評3階X.Visible = True
            Label評3階XP.Visible = True
            Label評3階XE.Visible = True
            Label評3階XD.Visible = True
            Label評3階XPd.Visible = True
            Label評3階XQr.Visible = True
            Label評3階X点.Visible = True
            Label評3階X判定.Visible = True

            Label評3階Y.Visible = True
            Label評3階YP.Visible = True
            Label評3階YE.Visible = True
            Label評3階YD.Visible = True
            Label評3階YPd.Visible = True
            Label評3階YQr.Visible = True
            Label評3階Y点.Visible = True
            Label評3階Y判定.Visible = True

            Label精評2階.Visible = True
            Label精評2階X.Visible = True
            Label精評2階XQw.Visible = True
            Label精評2階XFs.Visible = True
            Label精評2階XFep.Visible = True
            Label精評2階XFef.Visible = True
            Label精評2階XQd.Visible = True
            Label精評2階X点.Visible = True
            Label精評2階X判定.Visible = True

            Label精評2階Y.Visible = True
            Label精評2階YQw.Visible = True
            Label精評2階YFs.Visible = True
            Label精評2階YFep.Visible = True
            Label精評2階YFef.Visible = True
            Label精評2階YQd.Visible = True
            Label精評2階Y点.Visible = True
            Label精評2階Y判定.Visible = True

            Label精評3階.Visible = True
            Label精評3階X.Visible = True
            Label精評3階XQw.Visible = True
            Label精評3階XFs.Visible = True
            Label精評3階XFep.Visible = True
            Label精評3階XFef.Visible = True
            Label精評3階XQd.Visible = True
            Label精評3階X点.Visible = True
            Label精評3階X判定.Visible = True

            Label精評3階Y.Visible = True
            Label精評3階YQw.Visible = True
            Label精評3階YFs.Visible = True
            Label精評3階YFep.Visible = True
            Label精評3階YFef.Visible = True
            Label精評3階YQd.Visible = True
            Label精評3階Y点.Visible = True
            Label精評3階Y判定.Visible = True

            Label必２階.Visible = True
            Label必２階床面.Visible = True
            Label必２階必耐係.Visible = True
            Label必２階積耐係.Visible = True
            Label必２階形割.Visible = True
            Label必２階Qr.Visible = True

            Label必３階.Visible = True
            Label必３階床面.Visible = True
            Label必３階必耐係.Visible = True
            Label必３階積耐係.Visible = True
            Label必３階形割.Visible = True
            Label必３階Qr.Visible = True

            ' Every Rf and K label (Rf1 to Rf2, K1 to K6) is shown here, and the block below may
            ' then hide them all again, so these lines must stay above that block.
            Label必Rf1数値.Visible = True
            Label必Rf2数値.Visible = True

            Label必K1数値.Visible = True
            Label必K2数値.Visible = True
            Label必K3数値.Visible = True
            Label必K4数値.Visible = True
            Label必K5数値.Visible = True
            Label必K6数値.Visible = True

            Label必Rf1.Visible = True
            Label必Rf2.Visible = True

            Label必K1.Visible = True
            Label必K2.Visible = True
            Label必K3.Visible = True
            Label必K4.Visible = True
            Label必K5.Visible = True
            Label必K6.Visible = True

            Label精必２階.Visible = True
            Label精必２階床面.Visible = True
            Label精必２階支重.Visible = True
            Label精必２階α.Visible = True
            Label精必２階Ａ.Visible = True
            Label精必２階Ｃ.Visible = True
            Label精必２階形割.Visible = True
            Label精必２階Qr.Visible = True

            Label精必３階.Visible = True
            Label精必３階床面.Visible = True
            Label精必３階支重.Visible = True
            Label精必３階α.Visible = True
            Label精必３階Ａ.Visible = True
            Label精必３階Ｃ.Visible = True
            Label精必３階形割.Visible = True
            Label精必３階Qr.Visible = True

            ' The same override as in the two-storey branch. With TairyokuKeisan 3 and
            ' RyakuHituyoTairyoku True, the Rf and K labels end hidden for both two and three
            ' storeys; for one storey they are hidden in any case.
            If TairyokuKeisan = 3 AndAlso RyakuHituyoTairyoku = True Then
                Label必Rf1数値.Visible = False
                Label必Rf2数値.Visible = False

                Label必K1数値.Visible = False
                Label必K2数値.Visible = False
                Label必K3数値.Visible = False
                Label必K4数値.Visible = False
                Label必K5数値.Visible = False
                Label必K6数値.Visible = False

                Label必Rf1.Visible = False
                Label必Rf2.Visible = False

                Label必K1.Visible = False
                Label必K2.Visible = False
                Label必K3.Visible = False
                Label必K4.Visible = False
                Label必K5.Visible = False
                Label必K6.Visible = False
            End If

            ' Both upper captions are enabled, matching the two upper factor boxes.
            Label形状割2.Enabled = True
            Label形状割3.Enabled = True

            ' Both upper-floor factor boxes show "1.00", and both DfTanpenWarimasi entries are
            ' reset to 1 on this path to match.
            Text形状割増２階.Text = "1.00"
            Text形状割増３階.Text = "1.00"
            Text形状割増２階.Enabled = True
            Text形状割増３階.Enabled = True
            DfTanpenWarimasi(2) = 1
            DfTanpenWarimasi(3) = 1

            If KeijoWarimasiChk = 1 Then
                Text形状割増１階.Enabled = True
                Text形状割増２階.Enabled = True
                Text形状割増３階.Enabled = False
                Check形状割増.Enabled = True
            Else
                Text形状割増１階.Enabled = True
                Text形状割増２階.Enabled = True
                Text形状割増３階.Enabled = True
                Check形状割増.Enabled = True
            End If

            ' Three storeys clear nothing: every detailed input is enabled and existing entries
            ' are kept. The exception is when KakuMensekiKeisan is False, in which case all 面直
            ' fields are cleared and locked.
            If TaiShindan = 2 Then
                ' The heights are only enabled here, not written. The third-floor height is
                ' blanked by a one- or two-storey run and so starts empty after either. The
                ' second-floor height starts empty only after a one-storey run, and a repeated
                ' three-storey run keeps both.
                Text精密２階高.Enabled = True
                Text精密３階高.Enabled = True

                ' The same holds for all fourteen load boxes: enabling them keeps any text already
                ' in them.
                Text精荷設２階１.Enabled = True
                Text精荷設２階２.Enabled = True
                Text精荷設２階３.Enabled = True
                Text精荷設２階４.Enabled = True
                Text精荷設２階５.Enabled = True
                Text精荷設２階６.Enabled = True
                Text精荷設２階７.Enabled = True

                Text精荷設３階１.Enabled = True
                Text精荷設３階２.Enabled = True
                Text精荷設３階３.Enabled = True
                Text精荷設３階４.Enabled = True
                Text精荷設３階５.Enabled = True
                Text精荷設３階６.Enabled = True
                Text精荷設３階７.Enabled = True

                ' With KakuMensekiKeisan True, the 面直 inputs of every layer are enabled and none
                ' is cleared. For example, after a two-storey run, fields 1 and 3 of 2層 and all of
                ' 3層 were blanked, so they come back empty here.
                If KakuMensekiKeisan = True Then
                    Text精１階面直１.Enabled = True
                    Text精１層面直１.Enabled = True
                    Text精１層面直２.Enabled = True
                    Text精１層面直３.Enabled = True
                    Text精１層面直４.Enabled = True

                    Text精２層面直１.Enabled = True
                    Text精２層面直２.Enabled = True
                    Text精２層面直３.Enabled = True
                    Text精２層面直４.Enabled = True

                    Text精３層面直１.Enabled = True
                    Text精３層面直２.Enabled = True
                    Text精３層面直３.Enabled = True
                    Text精３層面直４.Enabled = True
                Else
                    ' The False case does not depend on the storey count. This is the same
                    ' clear-and-lock sequence as in the other two branches.
                    Text精１階面直１.Text = ""
                    Text精１階面直２.Text = ""
                    Text精１階面直３.Text = ""
                    Text精１階面直４.Text = ""

                    Text精１層面直１.Text = ""
                    Text精１層面直２.Text = ""
                    Text精１層面直３.Text = ""
                    Text精１層面直４.Text = ""

                    Text精１階面直１.Enabled = False
                    Text精１階面直２.Enabled = False
                    Text精１階面直３.Enabled = False
                    Text精１階面直４.Enabled = False

                    Text精１層面直１.Enabled = False
                    Text精１層面直２.Enabled = False
                    Text精１層面直３.Enabled = False
                    Text精１層面直４.Enabled = False


                    Text精２層面直１.Text = ""
                    Text精２層面直２.Text = ""
                    Text精２層面直３.Text = ""
                    Text精２層面直４.Text = ""

                    Text精３層面直１.Text = ""
                    Text精３層面直２.Text = ""
                    Text精３層面直３.Text = ""
                    Text精３層面直４.Text = ""

                    Text精２層面直１.Enabled = False
                    Text精２層面直２.Enabled = False
                    Text精２層面直３.Enabled = False
                    Text精２層面直４.Enabled = False

                    Text精３層面直１.Enabled = False
                    Text精３層面直２.Enabled = False
                    Text精３層面直３.Enabled = False
                    Text精３層面直４.Enabled = False
                End If

                ' All ten load labels are shown with their current text. The floor-3 labels are
                ' empty after a switch from one or two storeys, since both of those runs emptied
                ' them.
                Label精荷設２階１.Visible = True
                Label精荷設２階２.Visible = True
                Label精荷設２階３.Visible = True
                Label精荷設２階４.Visible = True
                Label精荷設２階５.Visible = True

                Label精荷設３階１.Visible = True
                Label精荷設３階２.Visible = True
                Label精荷設３階３.Visible = True
                Label精荷設３階４.Visible = True
                Label精荷設３階５.Visible = True

                ' All three joint panels are enabled. Every upper-floor radio is also enabled on
                ' its own below, to undo the per-radio locks set when fewer storeys were chosen.
                Panel精密接合部仕様.Visible = True
                Panel接合１階.Enabled = True
                Panel接合２階.Enabled = True
                Panel接合３階.Enabled = True

                Radio接合精密２階１.Enabled = True
                Radio接合精密２階２.Enabled = True
                Radio接合精密２階３.Enabled = True
                Radio接合精密２階４.Enabled = True

                Radio接合精密３階１.Enabled = True
                Radio接合精密３階２.Enabled = True
                Radio接合精密３階３.Enabled = True
                Radio接合精密３階４.Enabled = True

                ' Default joint choices for floors 2 and 3 once all three floors are enabled.
                Radio接合精密２階１.Checked = True
                Radio接合精密３階１.Checked = True
            Else
                ' As in the other branches, only the panel is hidden here.
                Panel精密接合部仕様.Visible = False
            End If
        End If

        ' Runs last, after every control and factor has been set for the new storey count. It runs
        ' on every call, including the repeated one and the case where no storey radio is checked.
        HanteiSaikeisan()
    End Sub

End Class
