' Event handlers for an options form that keep every option control's background in step with its
' checked state and enable or disable controls that depend on a master check box. Selected items
' get the light cyan Color.FromArgb(192, 255, 255) as a highlight, and unselected or disabled ones
' go back to the system Control color. Each radio group shares one CheckedChanged handler: it
' first clears the whole group, then uses the sender's Tag to pick the one control to highlight. A
' Tag that matches no Case leaves the whole group cleared. A shared KeyPress handler limits a set
' of numeric text boxes to digits, period and backspace.
Option Explicit On

Partial Public Class kankyo
    Inherits System.Windows.Forms.Form

    '閉じる
    Private Sub Buttonキャンセル_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonキャンセル.Click
        ' Closes the form without reading any control, so nothing changed on this form is applied
        ' by this path.
        Me.Close()
    End Sub

    '視認性向上
    Private Sub Check視認性向上_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check視認性向上.CheckedChanged
        ' The colour rule here matches the one Checkグリッド表示_CheckedChanged applies when it
        ' re-enables this box, so a change to one should be made in both.
        If Check視認性向上.Checked Then
            Check視認性向上.BackColor = Color.FromArgb(192, 255, 255)
        Else
            Check視認性向上.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
    End Sub

    'グリッド線の色
    Private Sub Radioグリッド線色_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radioグリッド濃.CheckedChanged, Radioグリッドやや濃.CheckedChanged, Radioグリッドやや淡.CheckedChanged, Radioグリッド淡.CheckedChanged

        ' Clearing all four first means only the one chosen below stays highlighted. Both the
        ' radio being unchecked and the one being checked raise CheckedChanged, and Checked is
        ' never read here, so the highlight ends on whichever radio's event runs last.
        Radioグリッド淡.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radioグリッドやや淡.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radioグリッドやや濃.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radioグリッド濃.BackColor = Color.FromKnownColor(KnownColor.Control)
        ' Tag is read late-bound from the sender. The grid radios are numbered 1 to 4, from 淡 up
        ' to 濃, for example Tag 3 highlights Radioグリッドやや濃.
        Select Case sender.tag
            Case 1
                Radioグリッド淡.BackColor = Color.FromArgb(192, 255, 255)
            Case 2
                Radioグリッドやや淡.BackColor = Color.FromArgb(192, 255, 255)
            Case 3
                Radioグリッドやや濃.BackColor = Color.FromArgb(192, 255, 255)
            Case 4
                Radioグリッド濃.BackColor = Color.FromArgb(192, 255, 255)
        End Select
    End Sub
    '目盛表示
    Private Sub Radioスケール表示_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radioスケール１.CheckedChanged, Radioスケール２.CheckedChanged, Radioスケール３.CheckedChanged, Radioスケール４.CheckedChanged, Radioスケール０.CheckedChanged
        ' Same clear-then-highlight pattern for the five scale radios. Unlike most groups here,
        ' the numbering starts at 0, so Radioスケール０ needs Tag 0.
        Radioスケール０.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radioスケール１.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radioスケール２.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radioスケール３.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radioスケール４.BackColor = Color.FromKnownColor(KnownColor.Control)
        ' A Tag outside 0 to 4 matches no Case, which leaves all five radios in the control
        ' colour.
        Select Case sender.tag
            Case 0
                Radioスケール０.BackColor = Color.FromArgb(192, 255, 255)
            Case 1
                Radioスケール１.BackColor = Color.FromArgb(192, 255, 255)
            Case 2
                Radioスケール２.BackColor = Color.FromArgb(192, 255, 255)
            Case 3
                Radioスケール３.BackColor = Color.FromArgb(192, 255, 255)
            Case 4
                Radioスケール４.BackColor = Color.FromArgb(192, 255, 255)
        End Select
    End Sub
    '再描画時の画面標準表示位置
    Private Sub Radio画面標準_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio画面標準１.CheckedChanged, Radio画面標準２.CheckedChanged, Radio画面標準３.CheckedChanged, Radio画面標準４.CheckedChanged, Radio画面標準５.CheckedChanged
        ' Five radios for the standard view position on redraw. Each Tag from 1 to 5 must match
        ' the digit at the end of its radio's name.
        Radio画面標準１.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio画面標準２.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio画面標準３.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio画面標準４.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio画面標準５.BackColor = Color.FromKnownColor(KnownColor.Control)
        Select Case sender.tag
            Case 1
                Radio画面標準１.BackColor = Color.FromArgb(192, 255, 255)
            Case 2
                Radio画面標準２.BackColor = Color.FromArgb(192, 255, 255)
            Case 3
                Radio画面標準３.BackColor = Color.FromArgb(192, 255, 255)
            Case 4
                Radio画面標準４.BackColor = Color.FromArgb(192, 255, 255)
            Case 5
                Radio画面標準５.BackColor = Color.FromArgb(192, 255, 255)
        End Select
    End Sub
    '最大拡大倍率
    Private Sub Radio拡大倍率_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio拡大倍率２.CheckedChanged, Radio拡大倍率３.CheckedChanged, Radio拡大倍率４.CheckedChanged, Radio拡大倍率５.CheckedChanged, Radio拡大倍率６.CheckedChanged
        ' The zoom radios start at 2, not 1. Each Tag from 2 to 6 must equal the digit in the
        ' radio's name, for example Tag 4 highlights Radio拡大倍率４.
        Radio拡大倍率２.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio拡大倍率３.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio拡大倍率４.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio拡大倍率５.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio拡大倍率６.BackColor = Color.FromKnownColor(KnownColor.Control)
        Select Case sender.tag
            Case 2
                Radio拡大倍率２.BackColor = Color.FromArgb(192, 255, 255)
            Case 3
                Radio拡大倍率３.BackColor = Color.FromArgb(192, 255, 255)
            Case 4
                Radio拡大倍率４.BackColor = Color.FromArgb(192, 255, 255)
            Case 5
                Radio拡大倍率５.BackColor = Color.FromArgb(192, 255, 255)
            Case 6
                Radio拡大倍率６.BackColor = Color.FromArgb(192, 255, 255)
        End Select
    End Sub
    '通り芯伏図のＸ軸名
    Private Sub Radio通り芯軸名Ｘ_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio通り芯Ｘ1.CheckedChanged, Radio通り芯Ｘ2.CheckedChanged, Radio通り芯Ｘ3.CheckedChanged, Radio通り芯Ｘ4.CheckedChanged, Radio通り芯Ｘ5.CheckedChanged, Radio通り芯Ｘ6.CheckedChanged, Radio通り芯Ｘ7.CheckedChanged
        ' Seven radios for the X-axis names, with Tags 1 to 7 matching their name suffix. All
        ' seven are reset before one is highlighted.
        Radio通り芯Ｘ1.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio通り芯Ｘ2.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio通り芯Ｘ3.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio通り芯Ｘ4.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio通り芯Ｘ5.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio通り芯Ｘ6.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio通り芯Ｘ7.BackColor = Color.FromKnownColor(KnownColor.Control)
        ' Sender is typed Object, so Tag is reached through late binding and compared with the
        ' integer Cases after conversion.
        Select Case sender.tag
            Case 1
                Radio通り芯Ｘ1.BackColor = Color.FromArgb(192, 255, 255)
            Case 2
                Radio通り芯Ｘ2.BackColor = Color.FromArgb(192, 255, 255)
            Case 3
                Radio通り芯Ｘ3.BackColor = Color.FromArgb(192, 255, 255)
            Case 4
                Radio通り芯Ｘ4.BackColor = Color.FromArgb(192, 255, 255)
            Case 5
                Radio通り芯Ｘ5.BackColor = Color.FromArgb(192, 255, 255)
            Case 6
                Radio通り芯Ｘ6.BackColor = Color.FromArgb(192, 255, 255)
            Case 7
                Radio通り芯Ｘ7.BackColor = Color.FromArgb(192, 255, 255)
        End Select
    End Sub

    '通り芯伏図のＹ軸名
    Private Sub Radio通り芯軸名Ｙ_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio通り芯Ｙ1.CheckedChanged, Radio通り芯Ｙ2.CheckedChanged, Radio通り芯Ｙ3.CheckedChanged, Radio通り芯Ｙ4.CheckedChanged, Radio通り芯Ｙ5.CheckedChanged, Radio通り芯Ｙ6.CheckedChanged, Radio通り芯Ｙ7.CheckedChanged
        ' Mirrors the X-axis handler for the Y-axis radios, again Tags 1 to 7. Changes to one
        ' group's numbering should be matched in the other.
        Radio通り芯Ｙ1.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio通り芯Ｙ2.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio通り芯Ｙ3.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio通り芯Ｙ4.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio通り芯Ｙ5.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio通り芯Ｙ6.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio通り芯Ｙ7.BackColor = Color.FromKnownColor(KnownColor.Control)
        Select Case sender.tag
            Case 1
                Radio通り芯Ｙ1.BackColor = Color.FromArgb(192, 255, 255)
            Case 2
                Radio通り芯Ｙ2.BackColor = Color.FromArgb(192, 255, 255)
            Case 3
                Radio通り芯Ｙ3.BackColor = Color.FromArgb(192, 255, 255)
            Case 4
                Radio通り芯Ｙ4.BackColor = Color.FromArgb(192, 255, 255)
            Case 5
                Radio通り芯Ｙ5.BackColor = Color.FromArgb(192, 255, 255)
            Case 6
                Radio通り芯Ｙ6.BackColor = Color.FromArgb(192, 255, 255)
            Case 7
                Radio通り芯Ｙ7.BackColor = Color.FromArgb(192, 255, 255)
        End Select
    End Sub
    '原点位置
    Private Sub Radio原点位置_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio原点左下.CheckedChanged, Radio原点左上.CheckedChanged, Radio原点右上.CheckedChanged, Radio原点右下.CheckedChanged
        ' Four origin-corner radios. Tags 1 to 4 map to lower-left, upper-left, upper-right and
        ' lower-right in that order, going around the corners.
        Radio原点左下.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio原点左上.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio原点右上.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio原点右下.BackColor = Color.FromKnownColor(KnownColor.Control)
        ' Case Is = n behaves the same as Case n used in the other handlers.
        Select Case sender.tag
            Case Is = 1
                Radio原点左下.BackColor = Color.FromArgb(192, 255, 255)
            Case Is = 2
                Radio原点左上.BackColor = Color.FromArgb(192, 255, 255)
            Case Is = 3
                Radio原点右上.BackColor = Color.FromArgb(192, 255, 255)
            Case Is = 4
                Radio原点右下.BackColor = Color.FromArgb(192, 255, 255)
        End Select
    End Sub

    'グリッド表示チェック
    Private Sub Checkグリッド表示_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Checkグリッド表示.CheckedChanged
        ' Turning the grid display on enables the grid-colour radios and the visibility check box
        ' together.
        If Checkグリッド表示.Checked Then
            Radioグリッド淡.Enabled = True
            Radioグリッドやや淡.Enabled = True
            Radioグリッドやや濃.Enabled = True
            Radioグリッド濃.Enabled = True
            Check視認性向上.Enabled = True
            ' Disabling cleared every colour, so re-enabling puts the highlight back only on
            ' controls that are still checked. Checked state is kept while a control is disabled.
            If Radioグリッド淡.Checked Then Radioグリッド淡.BackColor = Color.FromArgb(192, 255, 255)
            If Radioグリッドやや淡.Checked Then Radioグリッドやや淡.BackColor = Color.FromArgb(192, 255, 255)
            If Radioグリッドやや濃.Checked Then Radioグリッドやや濃.BackColor = Color.FromArgb(192, 255, 255)
            If Radioグリッド濃.Checked Then Radioグリッド濃.BackColor = Color.FromArgb(192, 255, 255)
            If Check視認性向上.Checked Then Check視認性向上.BackColor = Color.FromArgb(192, 255, 255)
        Else
            ' When the grid is off, the dependent controls are disabled and all of them are shown
            ' in the control colour, even if they are checked. Their Checked values are left as
            ' they were.
            Radioグリッド淡.Enabled = False
            Radioグリッドやや淡.Enabled = False
            Radioグリッドやや濃.Enabled = False
            Radioグリッド濃.Enabled = False
            Check視認性向上.Enabled = False
            Radioグリッド淡.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radioグリッドやや淡.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radioグリッドやや濃.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radioグリッド濃.BackColor = Color.FromKnownColor(KnownColor.Control)
            Check視認性向上.BackColor = Color.FromKnownColor(KnownColor.Control)

        End If

    End Sub
    '日時印刷
    Private Sub Radio日時印刷_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio日時印刷.CheckedChanged, Radio日付印刷.CheckedChanged
        ' Two radios for printing the date and time or the date only. Tag 1 highlights the
        ' date-and-time radio and Tag 2 the date-only radio.
        Radio日時印刷.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio日付印刷.BackColor = Color.FromKnownColor(KnownColor.Control)
        Select Case sender.tag
            Case 1
                Radio日時印刷.BackColor = Color.FromArgb(192, 255, 255)
            Case 2
                Radio日付印刷.BackColor = Color.FromArgb(192, 255, 255)
        End Select
    End Sub

    '日時印刷　チェック
    Private Sub Check日時印刷_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check日時印刷.CheckedChanged
        ' Same enable-and-rehighlight pattern as the grid check box, applied to the two
        ' print-format radios.
        If Check日時印刷.Checked Then
            Radio日時印刷.Enabled = True
            Radio日付印刷.Enabled = True
            ' At most one of the pair is checked, so at most one of these two lines sets a colour.
            If Radio日時印刷.Checked Then Radio日時印刷.BackColor = Color.FromArgb(192, 255, 255)
            If Radio日付印刷.Checked Then Radio日付印刷.BackColor = Color.FromArgb(192, 255, 255)
        Else
            Radio日時印刷.Enabled = False
            Radio日付印刷.Enabled = False
            ' Both radios are uncoloured while disabled, but their Checked values are kept, so the
            ' previous choice comes back when printing is turned on again.
            Radio日時印刷.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio日付印刷.BackColor = Color.FromKnownColor(KnownColor.Control)

        End If
    End Sub
    '通り芯軸名　表示文字
    Private Sub Radio文字_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio文字3.CheckedChanged, Radio文字4.CheckedChanged, Radio文字5.CheckedChanged, Radio文字6.CheckedChanged
        ' Four radios for the character count of axis names, with Tags 3 to 6 matching the digit
        ' in each name.
        Radio文字3.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio文字4.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio文字5.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio文字6.BackColor = Color.FromKnownColor(KnownColor.Control)
        Select Case sender.tag
            Case 3
                Radio文字3.BackColor = Color.FromArgb(192, 255, 255)
            Case 4
                Radio文字4.BackColor = Color.FromArgb(192, 255, 255)
            Case 5
                Radio文字5.BackColor = Color.FromArgb(192, 255, 255)
            Case 6
                Radio文字6.BackColor = Color.FromArgb(192, 255, 255)
        End Select
    End Sub
    '文字の書体
    Private Sub Radio使用フォント_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioＭＳ明朝.CheckedChanged, RadioＭＳゴシック.CheckedChanged
        ' Two radios for the font. Both are reset before the sender's Tag picks one.
        RadioＭＳゴシック.BackColor = Color.FromKnownColor(KnownColor.Control)
        RadioＭＳ明朝.BackColor = Color.FromKnownColor(KnownColor.Control)
        ' Tag 1 highlights the Gothic radio and Tag 2 the Mincho radio. The Handles clause lists
        ' them in the opposite order, so the Tags, not the handler's declaration, decide the
        ' mapping.
        Select Case sender.tag
            Case 1
                RadioＭＳゴシック.BackColor = Color.FromArgb(192, 255, 255)
            Case 2
                RadioＭＳ明朝.BackColor = Color.FromArgb(192, 255, 255)
        End Select
    End Sub
    '自動保存チェック
    Private Sub Check自動保存_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check自動保存.CheckedChanged
        ' Enabling auto-save enables the two labels around the interval box along with the box
        ' itself.
        If Check自動保存.Checked Then
            Label16.Enabled = True
            Label17.Enabled = True
            ' Refills the interval box from JidoHozonTime each time the box is checked, so any
            ' value typed earlier is replaced.
            Text自動保存時間.Text = JidoHozonTime
            Text自動保存時間.Enabled = True
        Else
            Label16.Enabled = False
            Label17.Enabled = False
            ' Unchecking empties the box, so code that reads the interval while auto-save is off
            ' gets an empty string.
            Text自動保存時間.Text = ""
            Text自動保存時間.Enabled = False
        End If

    End Sub
    'Ｎ値計算方法
    Private Sub RadioＮ値計算１_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioＮ値計算１.CheckedChanged, RadioＮ値計算２.CheckedChanged
        ' Two radios for the N-value calculation method, with Tag 1 for the first radio and Tag 2
        ' for the second.
        RadioＮ値計算１.BackColor = Color.FromKnownColor(KnownColor.Control)
        RadioＮ値計算２.BackColor = Color.FromKnownColor(KnownColor.Control)
        Select Case sender.tag
            Case Is = 1
                RadioＮ値計算１.BackColor = Color.FromArgb(192, 255, 255)
            Case Is = 2
                RadioＮ値計算２.BackColor = Color.FromArgb(192, 255, 255)
        End Select
    End Sub
    '仕様１　金物記号表示　有無　クリック
    Private Sub Check金物記号表示１_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check仕様１有18.CheckedChanged, Check仕様１有28.CheckedChanged, Check仕様１有37.CheckedChanged, Check仕様１有47.CheckedChanged, Check仕様１有56.CheckedChanged, Check仕様１有56超.CheckedChanged
        ' Every one of the six check boxes is re-evaluated whatever the sender was. Each checked
        ' box turns cyan and shows 有, and each unchecked box gets the control colour and blank
        ' text, so one change refreshes the whole row.
        If Check仕様１有18.Checked = True Then
            Check仕様１有18.BackColor = Color.FromArgb(192, 255, 255)
            Check仕様１有18.Text = "有"
        Else
            Check仕様１有18.BackColor = Color.FromKnownColor(KnownColor.Control)
            Check仕様１有18.Text = ""
        End If
        If Check仕様１有28.Checked = True Then
            Check仕様１有28.BackColor = Color.FromArgb(192, 255, 255)
            Check仕様１有28.Text = "有"
        Else
            Check仕様１有28.BackColor = Color.FromKnownColor(KnownColor.Control)
            Check仕様１有28.Text = ""
        End If
        If Check仕様１有37.Checked = True Then
            Check仕様１有37.BackColor = Color.FromArgb(192, 255, 255)
            Check仕様１有37.Text = "有"
        Else
            Check仕様１有37.BackColor = Color.FromKnownColor(KnownColor.Control)
            Check仕様１有37.Text = ""
        End If
        If Check仕様１有47.Checked = True Then
            Check仕様１有47.BackColor = Color.FromArgb(192, 255, 255)
            Check仕様１有47.Text = "有"
        Else
            Check仕様１有47.BackColor = Color.FromKnownColor(KnownColor.Control)
            Check仕様１有47.Text = ""
        End If
        If Check仕様１有56.Checked = True Then
            Check仕様１有56.BackColor = Color.FromArgb(192, 255, 255)
            Check仕様１有56.Text = "有"
        Else
            Check仕様１有56.BackColor = Color.FromKnownColor(KnownColor.Control)
            Check仕様１有56.Text = ""
        End If
        If Check仕様１有56超.Checked = True Then
            Check仕様１有56超.BackColor = Color.FromArgb(192, 255, 255)
            Check仕様１有56超.Text = "有"
        Else
            Check仕様１有56超.BackColor = Color.FromKnownColor(KnownColor.Control)
            Check仕様１有56超.Text = ""
        End If
    End Sub

    'ＤＸＦ　文字タイプ
    Private Sub RadioDXF文字タイプ_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioDXFＣＡＤ一般.CheckedChanged, RadioDXFＤＲＡＣＡＤ.CheckedChanged
        ' Two radios for the DXF text type. Tag 1 highlights the general CAD option and Tag 2 the
        ' other option.
        RadioDXFＣＡＤ一般.BackColor = Color.FromKnownColor(KnownColor.Control)
        RadioDXFＤＲＡＣＡＤ.BackColor = Color.FromKnownColor(KnownColor.Control)
        Select Case sender.tag
            Case Is = 1
                RadioDXFＣＡＤ一般.BackColor = Color.FromArgb(192, 255, 255)
            Case Is = 2
                RadioDXFＤＲＡＣＡＤ.BackColor = Color.FromArgb(192, 255, 255)
        End Select
    End Sub
    'ＨＡＳＰ確認方法
    Private Sub RadioＨＡＳＰ確認方法_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioＨＡＳＰ確認１.CheckedChanged, RadioＨＡＳＰ確認２.CheckedChanged, RadioＨＡＳＰ確認３.CheckedChanged
        ' Three radios for the check method, with Tags 1 to 3 matching the digit in each radio's
        ' name. All three are cleared first.
        RadioＨＡＳＰ確認１.BackColor = Color.FromKnownColor(KnownColor.Control)
        RadioＨＡＳＰ確認２.BackColor = Color.FromKnownColor(KnownColor.Control)
        RadioＨＡＳＰ確認３.BackColor = Color.FromKnownColor(KnownColor.Control)
        Select Case sender.tag
            Case Is = 1
                RadioＨＡＳＰ確認１.BackColor = Color.FromArgb(192, 255, 255)
            Case Is = 2
                RadioＨＡＳＰ確認２.BackColor = Color.FromArgb(192, 255, 255)
            Case Is = 3
                RadioＨＡＳＰ確認３.BackColor = Color.FromArgb(192, 255, 255)
        End Select
    End Sub

    '----------------------------------------------------
    'テキストボックスのキー入力処理
    '----------------------------------------------------
    Private Sub Text数字以外_KeyPress( _
        ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
        Handles Text斜め壁誤差.KeyPress, Text作図誤差.KeyPress, Text吸着距離.KeyPress, _
        Text表示座標.KeyPress, Textグリッド寸法.KeyPress, Text自動保存時間.KeyPress, _
        TextＤＸＦ柱幅.KeyPress, TextＤＸＦ文字制限.KeyPress, Text剛低略２Ｘ.KeyPress, _
        Text剛低略２Ｙ.KeyPress, Text剛低略３Ｘ.KeyPress, Text剛低略３Ｙ.KeyPress, _
        Text剛低基２Ｘ.KeyPress, Text剛低基２Ｙ.KeyPress, Text剛低基３Ｘ.KeyPress, _
        Text剛低基３Ｙ.KeyPress

        ' Shared by sixteen numeric text boxes. A character passes only if it is 0 to 9, backspace
        ' or a period. For example, typing "a" is above "9" and is blocked, typing "7" passes, and
        ' a minus sign is below "0" and is blocked, so negative values can't be typed. More than
        ' one period can still be typed.
        If (e.KeyChar < "0" _
            Or e.KeyChar > "9") _
            And e.KeyChar <> vbBack _
            And e.KeyChar <> "." _
        Then
            ' Setting Handled to True stops the TextBox from inserting the character. This filter
            ' covers only keys typed into these boxes and does not check text set by code.
            e.Handled = True
        End If

    End Sub

End Class
