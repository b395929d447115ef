' Handles several option controls on the main CAD form. The deterioration checkbox reruns the
' wall-quantity calculation through KabeRyoSantei, with SaiKeisanCHK set True only around that
' call. The report-type radios set HokokusyoBango and rearrange the designer fields. The
' wall-palette commands cycle four groups of ten radio buttons, and the origin radios set
' SinGenten before ToriSinSeiri and GamenSaihyoji run. The snow-surcharge buttons open, compute
' and apply a small panel over Panel精密荷重設定. SankozuSansyo is shown with the mode stored in Sankozu
' beforehand.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub Check劣化補強後09_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check劣化補強後09.CheckedChanged
        ' Until SaisyoChk is True, toggling the box changes nothing: no colour change, no flag and
        ' no recalculation.
        If SaisyoChk = False Then Exit Sub

        If Check劣化補強後09.Checked = True Then
            RekkaHokyoChk = True
            ' Val yields 0 for blank or non-numeric label text, so such text leaves the box black.
            ' For example "0.95" turns it red and "0.85" keeps it black.
            If Val(Label劣化計算値.Text) >= 0.9 Then
                Check劣化補強後09.ForeColor = Color.Red
            Else
                Check劣化補強後09.ForeColor = Color.Black
            End If
        Else
            RekkaHokyoChk = False
            Check劣化補強後09.ForeColor = Color.Black
        End If

        ' Shows the wait cursor only for the length of the recalculation below.
        Cursor.Current = Cursors.WaitCursor

        SaiKeisanCHK = True

        ' The label value is copied whether the box is checked or not. Only RekkaHokyoChk, set
        ' above, carries the checkbox state into KabeRyoSantei.
        WWWRekaTeigen = Val(Label劣化計算値.Text)
        KabeRyoSantei()

        SaiKeisanCHK = False

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub Radio耐震報告書_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio報告書１.CheckedChanged, Radio報告書２.CheckedChanged, Radio報告書３.CheckedChanged, Radio報告書４.CheckedChanged
        ' The late-bound Tag picks the branch. Tags other than 1 to 4 leave every field unchanged
        ' and only move focus.
        Select Case sender.tag
            Case 1
                HokokusyoBango = 1
                GroupBox50.Enabled = True
                GroupBox51.Visible = False
                Label172.Visible = False
                ' Types 1 to 3 give the qualification box the full width, aligned with Text設計事名２.
                ' Type 4 narrows it to make room for GroupBox51 and Label172.
                Text設計資格.Width = 345
                Text設計資格.Left = Text設計事名２.Left
            Case 2
                HokokusyoBango = 2
                ' Type 2 disables GroupBox50 and blanks every designer entry, so no earlier input
                ' carries into that report.
                GroupBox50.Enabled = False
                GroupBox51.Visible = False
                Label172.Visible = False
                Text設計資格.Width = 345
                Text設計資格.Left = Text設計事名２.Left
                Text設計郵便.Text = ""
                Text設計住所１.Text = ""
                Text設計住所２.Text = ""
                Text設計事登録.Text = ""
                Text設計事名１.Text = ""
                Text設計事名２.Text = ""
                Text設計資格.Text = ""
                Text設計氏名.Text = ""
                Text設計電話.Text = ""
            Case 3
                HokokusyoBango = 3
                GroupBox50.Enabled = True
                GroupBox51.Visible = False
                Label172.Visible = False
                Text設計資格.Width = 345
                Text設計資格.Left = Text設計事名２.Left
            Case 4
                HokokusyoBango = 4
                GroupBox50.Enabled = True
                GroupBox51.Visible = True
                Label172.Visible = True
                Text設計資格.Width = 192
                Text設計資格.Left = 263
        End Select
        Panel7.Focus()
    End Sub

    Private Sub Button報告書記入_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button報告書記入.Click

        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False

        ToolStrip1.Enabled = False
        TabControl1.Enabled = False

        Panel7.Focus()

        ' Sankozu is set before TyokuNyuryokuYukaMenseki and the Show call, so both run in mode 2.
        Sankozu = 2
        TyokuNyuryokuYukaMenseki()

        ' Form.Show returns at once. The menus, ToolStrip1 and TabControl1 disabled above keep the
        ' main form locked while SankozuSansyo is open, and they stay disabled after this handler
        ' returns.
        SankozuSansyo.Show()
    End Sub

    Private Sub 壁入替ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 壁入替ToolStripMenuItem.Click
        Kabeirekae()
    End Sub

    Private Sub Button壁表示切替_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button壁表示切替.Click
        ' Mode 11 opens SankozuSansyo in mode 100, but only while SankoFormChk is False. Mode 1
        ' cycles the wall palette, and any other mode does nothing.
        If WorkSentakuSyile = 11 And SankoFormChk = False Then
            Sankozu = 100
            SankozuSansyo.Show()
        ElseIf WorkSentakuSyile = 1 Then
            Kabeirekae()
        End If
    End Sub

    ''' <summary>
    ''' The menu item's text serves as the palette state and names the group the next call will
    ''' show. For example, text "耐力壁①-⑩に入替" shows 壁01-10, hides 特殊K-T and becomes "耐力壁⑪-⑳に入替". The
    ''' cycle runs ①-⑩, ⑪-⑳, Ａ-Ｊ, Ｋ-Ｔ and back. Each branch hides only the group shown by the
    ''' previous step, so visibility must match the text. Text matching none of the four only checks
    ''' RadioButton選択.
    ''' </summary>
    Private Sub Kabeirekae()
        If 壁入替ToolStripMenuItem.Text = "耐力壁①-⑩に入替" Then
            壁入替ToolStripMenuItem.Text = "耐力壁⑪-⑳に入替"
            ' The tooltip on Button壁表示切替 is kept equal to the menu text, so both entry points
            ' describe the same next step.
            ToolTip1.SetToolTip(Button壁表示切替, "耐力壁⑪-⑳に入替")
            RadioButton特殊K.Visible = False
            RadioButton特殊L.Visible = False
            RadioButton特殊M.Visible = False
            RadioButton特殊N.Visible = False
            RadioButton特殊O.Visible = False
            RadioButton特殊P.Visible = False
            RadioButton特殊Q.Visible = False
            RadioButton特殊R.Visible = False
            RadioButton特殊S.Visible = False
            RadioButton特殊T.Visible = False

            RadioButton壁01.Visible = True
            RadioButton壁02.Visible = True
            RadioButton壁03.Visible = True
            RadioButton壁04.Visible = True
            RadioButton壁05.Visible = True
            RadioButton壁06.Visible = True
            RadioButton壁07.Visible = True
            RadioButton壁08.Visible = True
            RadioButton壁09.Visible = True
            RadioButton壁10.Visible = True
        ElseIf 壁入替ToolStripMenuItem.Text = "耐力壁⑪-⑳に入替" Then
            壁入替ToolStripMenuItem.Text = "耐力壁Ａ-Ｊに入替"
            ToolTip1.SetToolTip(Button壁表示切替, "耐力壁Ａ-Ｊに入替")

            RadioButton壁01.Visible = False
            RadioButton壁02.Visible = False
            RadioButton壁03.Visible = False
            RadioButton壁04.Visible = False
            RadioButton壁05.Visible = False
            RadioButton壁06.Visible = False
            RadioButton壁07.Visible = False
            RadioButton壁08.Visible = False
            RadioButton壁09.Visible = False
            RadioButton壁10.Visible = False

            RadioButton壁11.Visible = True
            RadioButton壁12.Visible = True
            RadioButton壁13.Visible = True
            RadioButton壁14.Visible = True
            RadioButton壁15.Visible = True
            RadioButton壁16.Visible = True
            RadioButton壁17.Visible = True
            RadioButton壁18.Visible = True
            RadioButton壁19.Visible = True
            RadioButton壁20.Visible = True
        ElseIf 壁入替ToolStripMenuItem.Text = "耐力壁Ａ-Ｊに入替" Then
            壁入替ToolStripMenuItem.Text = "耐力壁Ｋ-Ｔに入替"
            ToolTip1.SetToolTip(Button壁表示切替, "耐力壁Ｋ-Ｔに入替")

            RadioButton壁11.Visible = False
            RadioButton壁12.Visible = False
            RadioButton壁13.Visible = False
            RadioButton壁14.Visible = False
            RadioButton壁15.Visible = False
            RadioButton壁16.Visible = False
            RadioButton壁17.Visible = False
            RadioButton壁18.Visible = False
            RadioButton壁19.Visible = False
            RadioButton壁20.Visible = False

            RadioButton特殊A.Visible = True
            RadioButton特殊B.Visible = True
            RadioButton特殊C.Visible = True
            RadioButton特殊D.Visible = True
            RadioButton特殊E.Visible = True
            RadioButton特殊F.Visible = True
            RadioButton特殊G.Visible = True
            RadioButton特殊H.Visible = True
            RadioButton特殊I.Visible = True
            RadioButton特殊J.Visible = True
        ElseIf 壁入替ToolStripMenuItem.Text = "耐力壁Ｋ-Ｔに入替" Then
            壁入替ToolStripMenuItem.Text = "耐力壁①-⑩に入替"
            ToolTip1.SetToolTip(Button壁表示切替, "耐力壁①-⑩に入替")

            RadioButton特殊A.Visible = False
            RadioButton特殊B.Visible = False
            RadioButton特殊C.Visible = False
            RadioButton特殊D.Visible = False
            RadioButton特殊E.Visible = False
            RadioButton特殊F.Visible = False
            RadioButton特殊G.Visible = False
            RadioButton特殊H.Visible = False
            RadioButton特殊I.Visible = False
            RadioButton特殊J.Visible = False

            RadioButton特殊K.Visible = True
            RadioButton特殊L.Visible = True
            RadioButton特殊M.Visible = True
            RadioButton特殊N.Visible = True
            RadioButton特殊O.Visible = True
            RadioButton特殊P.Visible = True
            RadioButton特殊Q.Visible = True
            RadioButton特殊R.Visible = True
            RadioButton特殊S.Visible = True
            RadioButton特殊T.Visible = True
        End If
        ' Runs after every branch, moving the selection to RadioButton選択.
        RadioButton選択.Checked = True
    End Sub

    Private Sub Radio原点_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio原点左上.CheckedChanged, Radio原点右上.CheckedChanged, Radio原点左下.CheckedChanged, Radio原点右下.CheckedChanged
        ' Tags 1 to 4 map to SinGenten 0 to 3. Each case paints its own button light cyan and
        ' resets the other three to the control colour. The tag-1 case highlights 左下, tag 2 左上,
        ' tag 3 右上 and tag 4 右下.
        Select Case sender.tag
            Case 1
                SinGenten = 0
                Radio原点左下.BackColor = Color.FromArgb(192, 255, 255)
                Radio原点左上.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio原点右上.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio原点右下.BackColor = Color.FromKnownColor(KnownColor.Control)
            Case 2
                SinGenten = 1
                Radio原点左下.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio原点左上.BackColor = Color.FromArgb(192, 255, 255)
                Radio原点右上.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio原点右下.BackColor = Color.FromKnownColor(KnownColor.Control)
            Case 3
                SinGenten = 2
                Radio原点左下.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio原点左上.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio原点右上.BackColor = Color.FromArgb(192, 255, 255)
                Radio原点右下.BackColor = Color.FromKnownColor(KnownColor.Control)
            Case 4
                SinGenten = 3
                Radio原点左下.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio原点左上.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio原点右上.BackColor = Color.FromKnownColor(KnownColor.Control)
                Radio原点右下.BackColor = Color.FromArgb(192, 255, 255)
        End Select

        ' SinGenten must be stored before these two calls so that reorganising and redrawing use
        ' the new origin.
        ToriSinSeiri()
        GamenSaihyoji()

    End Sub

    Private Sub Button積雪割増_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button積雪割増1.Click, Button積雪割増2.Click, Button積雪割増3.Click
        ' Tag 1 opens the panel, tag 2 computes the surcharge into Text積割増計5, and tag 3 closes the
        ' panel and applies that value.
        Select Case sender.tag
            Case 1
                ' Centres the panel over Panel精密荷重設定, with Int flooring the half offset. For
                ' example Top 100, Height 400 and panel height 200 give 100 + 100 = 200.
                Panel積雪割増.Top = Int(Panel精密荷重設定.Top + (Panel精密荷重設定.Height - Panel積雪割増.Height) / 2)
                Panel積雪割増.Left = Int(Panel精密荷重設定.Left + (Panel精密荷重設定.Width - Panel積雪割増.Width) / 2)
                Panel精密荷重設定.Enabled = False
                Panel積雪割増.Visible = True
            Case 2
                Dim koton

                ' Values below 2, including blank text that Val reads as 0, are replaced with
                ' "2.00" before being read, so SekisetuTaniJ is never below 2.
                If Val(Text積割増計1.Text) < 2 Then Text積割増計1.Text = "2.00"

                SekisetuTaniJ = Val(Text積割増計1.Text)
                ' The roof entry is divided by 10 before use, so an entry of 5 becomes 0.5.
                SekisetuYane = Val(Text積割増計2.Text) / 10
                SekisetuNoki = Val(Text積割増計3.Text)
                SekisetuJisin = Val(Text積割増計4.Text)

                ' Picks the factor by band: up to 0.45 gives 1.2, up to 0.6 gives 1.3, up to 0.9
                ' gives 1.4, and anything larger gives 1.5. For example 0.5 falls in the 1.3 band.
                If SekisetuNoki <= 0.45 Then
                    koton = 1.2
                ElseIf SekisetuNoki <= 0.6 Then
                    koton = 1.3
                ElseIf SekisetuNoki <= 0.9 Then
                    koton = 1.4
                Else
                    koton = 1.5
                End If

                ' A zero, blank or non-numeric entry becomes 0.35, and that value is written back
                ' to the box.
                If SekisetuJisin = 0 Then
                    SekisetuJisin = 0.35
                    Text積割増計4.Text = "0.35"
                End If

                ' At 1.73, 1.5·Atan is just under 90 degrees. Above it the cosine turns negative
                ' and Math.Sqrt would give NaN, so the result is forced to "0" instead.
                If SekisetuYane > 1.73 Then
                    Text積割増計5.Text = "0"
                    SekisetuYane = 1.73
                Else
                    ' Fix truncates toward zero at two decimals. For example J 2, depth 1, factor
                    ' 0.35, koton 1.3 and roof 0 give cos(0) = 1, so 2 × 0.35 × 1.3 = 0.91, shown
                    ' as "0.91".
                    Text積割増計5.Text = Format(Fix(SekisetuTaniJ * SekisetuHukasa * SekisetuJisin * koton * Math.Sqrt(Math.Cos(1.5 * Math.Atan(SekisetuYane))) * 100) / 100, "0.00")
                End If

            Case 3
                Panel積雪割増.Visible = False
                Panel精密荷重設定.Enabled = True
                ' Takes whatever Text積割増計5 holds, whether or not the compute button ran. Blank
                ' text applies 0.00.
                SekisetuTuika = Val(Text積割増計5.Text)
                Text積雪割増.Text = Format(SekisetuTuika, "0.00")
        End Select

    End Sub

End Class
