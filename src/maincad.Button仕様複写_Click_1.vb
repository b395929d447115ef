' Opens the wall-specification copy panel on the maincad form. It first disables the menus, group
' boxes, input panel, toolbar and tab control so only the panel can be used. It then walks rows
' 0–39 of KabeYoso: each row whose column 6 is above zero gives its radio button a tooltip built
' from columns 0–2, and the others get an empty tooltip. For rows 0–19 only, it records the first
' and last such row as one-based numbers in HukusyaTop1 and HukusyaLast and checks the first one's
' button. Finally it shows those numbers, sets the destination default to A (row 21), sets
' CopyHohoChk, and centres and shows the panel; nothing in this method re-enables the disabled
' controls.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Click handler for Button仕様複写, and the only entry point that prepares Panel壁仕様複写 here.
    ''' </summary>
    Private Sub Button仕様複写_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button仕様複写.Click
        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        表示２ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        ' Each menu and group box is disabled before the panel appears, so its copy steps cannot
        ' be interleaved with other edits from those controls.
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ' DoEvents processes the pending message queue so the disabled menus repaint right away;
        ' any other queued input is also handled at this point, before the remaining controls
        ' below are disabled.
        Application.DoEvents()

        ' These are disabled after the DoEvents call, so messages processed there still reach
        ' them.
        Panel入力状態.Enabled = False
        ToolStrip1.Enabled = False
        TabControl1.Enabled = False
        '-----2015/10/25
        GroupBox38.Visible = True
        ' Resets the source mode to the "first" option each time the panel opens, whatever was
        ' chosen last time.
        Radio壁複元初.Checked = True
        '------

        '----壁複写の表示
        HukusyaTop1 = 0
        ' Both counters start at 0, and 0 means "no used row found". If none of rows 0–19 has
        ' column 6 above zero, both labels show 0 and no source button is checked by this method.
        HukusyaLast = 0

        'ラジオボタンのツールチップに壁仕様の内容を設定
        If Val(KabeYoso(0, 6)) > 0 Then
            ' A row counts as used when Val of column 6 is above zero; text that does not start
            ' with a number gives 0 and is treated as unused. The tooltip lists columns 0, 1 and 2
            ' on separate lines.
            ToolTip2.SetToolTip(Radio壁複仕様01, "外壁：" & KabeYoso(0, 0) & vbCrLf & "軸組：" & KabeYoso(0, 1) & vbCrLf & "内壁：" & KabeYoso(0, 2))
            ' Counters are one-based: row 0 is stored as 1, so the stored number matches the
            ' two-digit suffix of the radio button name.
            HukusyaTop1 = 1
            ' Setting Checked on a radio button clears the others in the same container and raises
            ' its CheckedChanged event at this point.
            Radio壁複仕様01.Checked = True
            ' HukusyaLast is overwritten by every used row in turn, so after row 19 it holds the
            ' highest used one. For example, if only rows 2 and 6 are used, HukusyaTop1 ends at 3
            ' and HukusyaLast at 7.
            HukusyaLast = 1
        Else
            ' Clearing the tooltip matters because ToolTip2 keeps text from an earlier opening;
            ' without this, a row that was emptied would still show its old contents.
            ToolTip2.SetToolTip(Radio壁複仕様01, "")
        End If
        If Val(KabeYoso(1, 6)) > 0 Then
            ToolTip2.SetToolTip(Radio壁複仕様02, "外壁：" & KabeYoso(1, 0) & vbCrLf & "軸組：" & KabeYoso(1, 1) & vbCrLf & "内壁：" & KabeYoso(1, 2))
            ' HukusyaTop1 still being 0 means no earlier row was used, so only the first used row
            ' sets it and checks its button; later rows only move HukusyaLast.
            If HukusyaTop1 = 0 Then
                HukusyaTop1 = 2
                Radio壁複仕様02.Checked = True
            End If
            HukusyaLast = 2
        Else
            ToolTip2.SetToolTip(Radio壁複仕様02, "")
        End If
        If Val(KabeYoso(2, 6)) > 0 Then
            ToolTip2.SetToolTip(Radio壁複仕様03, "外壁：" & KabeYoso(2, 0) & vbCrLf & "軸組：" & KabeYoso(2, 1) & vbCrLf & "内壁：" & KabeYoso(2, 2))
            If HukusyaTop1 = 0 Then
                HukusyaTop1 = 3
                Radio壁複仕様03.Checked = True
            End If
            HukusyaLast = 3
        Else
            ToolTip2.SetToolTip(Radio壁複仕様03, "")
        End If
        If Val(KabeYoso(3, 6)) > 0 Then
            ToolTip2.SetToolTip(Radio壁複仕様04, "外壁：" & KabeYoso(3, 0) & vbCrLf & "軸組：" & KabeYoso(3, 1) & vbCrLf & "内壁：" & KabeYoso(3, 2))
            If HukusyaTop1 = 0 Then
                HukusyaTop1 = 4
                Radio壁複仕様04.Checked = True
            End If
            HukusyaLast = 4
        Else
            ToolTip2.SetToolTip(Radio壁複仕様04, "")
        End If
        If Val(KabeYoso(4, 6)) > 0 Then
            ToolTip2.SetToolTip(Radio壁複仕様05, "外壁：" & KabeYoso(4, 0) & vbCrLf & "軸組：" & KabeYoso(4, 1) & vbCrLf & "内壁：" & KabeYoso(4, 2))
            If HukusyaTop1 = 0 Then
                HukusyaTop1 = 5
                Radio壁複仕様05.Checked = True
            End If
            HukusyaLast = 5
        Else
            ToolTip2.SetToolTip(Radio壁複仕様05, "")
        End If
        If Val(KabeYoso(5, 6)) > 0 Then
            ToolTip2.SetToolTip(Radio壁複仕様06, "外壁：" & KabeYoso(5, 0) & vbCrLf & "軸組：" & KabeYoso(5, 1) & vbCrLf & "内壁：" & KabeYoso(5, 2))
            If HukusyaTop1 = 0 Then
                HukusyaTop1 = 6
                Radio壁複仕様06.Checked = True
            End If
            HukusyaLast = 6
        Else
            ToolTip2.SetToolTip(Radio壁複仕様06, "")
        End If
        ' Rows 2 through 19 repeat the same pattern. Each row maps to the radio button whose
        ' number is the row index plus one.
        If Val(KabeYoso(6, 6)) > 0 Then
            ToolTip2.SetToolTip(Radio壁複仕様07, "外壁：" & KabeYoso(6, 0) & vbCrLf & "軸組：" & KabeYoso(6, 1) & vbCrLf & "内壁：" & KabeYoso(6, 2))
            If HukusyaTop1 = 0 Then
                HukusyaTop1 = 7
                Radio壁複仕様07.Checked = True
            End If
            HukusyaLast = 7
        Else
            ToolTip2.SetToolTip(Radio壁複仕様07, "")
        End If
        If Val(KabeYoso(7, 6)) > 0 Then
            ToolTip2.SetToolTip(Radio壁複仕様08, "外壁：" & KabeYoso(7, 0) & vbCrLf & "軸組：" & KabeYoso(7, 1) & vbCrLf & "内壁：" & KabeYoso(7, 2))
            If HukusyaTop1 = 0 Then
                HukusyaTop1 = 8
                Radio壁複仕様08.Checked = True
            End If
            HukusyaLast = 8
        Else
            ToolTip2.SetToolTip(Radio壁複仕様08, "")
        End If
        If Val(KabeYoso(8, 6)) > 0 Then
            ToolTip2.SetToolTip(Radio壁複仕様09, "外壁：" & KabeYoso(8, 0) & vbCrLf & "軸組：" & KabeYoso(8, 1) & vbCrLf & "内壁：" & KabeYoso(8, 2))
            If HukusyaTop1 = 0 Then
                HukusyaTop1 = 9
                Radio壁複仕様09.Checked = True
            End If
            HukusyaLast = 9
        Else
            ToolTip2.SetToolTip(Radio壁複仕様09, "")
        End If
        If Val(KabeYoso(9, 6)) > 0 Then
            ToolTip2.SetToolTip(Radio壁複仕様10, "外壁：" & KabeYoso(9, 0) & vbCrLf & "軸組：" & KabeYoso(9, 1) & vbCrLf & "内壁：" & KabeYoso(9, 2))
            If HukusyaTop1 = 0 Then
                HukusyaTop1 = 10
                Radio壁複仕様10.Checked = True
            End If
            HukusyaLast = 10
        Else
            ToolTip2.SetToolTip(Radio壁複仕様10, "")
        End If
        If Val(KabeYoso(10, 6)) > 0 Then
            ToolTip2.SetToolTip(Radio壁複仕様11, "外壁：" & KabeYoso(10, 0) & vbCrLf & "軸組：" & KabeYoso(10, 1) & vbCrLf & "内壁：" & KabeYoso(10, 2))
            If HukusyaTop1 = 0 Then
                HukusyaTop1 = 11
                Radio壁複仕様11.Checked = True
            End If
            HukusyaLast = 11
        Else
            ToolTip2.SetToolTip(Radio壁複仕様11, "")
        End If
        If Val(KabeYoso(11, 6)) > 0 Then
            ToolTip2.SetToolTip(Radio壁複仕様12, "外壁：" & KabeYoso(11, 0) & vbCrLf & "軸組：" & KabeYoso(11, 1) & vbCrLf & "内壁：" & KabeYoso(11, 2))
            If HukusyaTop1 = 0 Then
                HukusyaTop1 = 12
                Radio壁複仕様12.Checked = True
            End If
            HukusyaLast = 12
        Else
            ToolTip2.SetToolTip(Radio壁複仕様12, "")
        End If
        If Val(KabeYoso(12, 6)) > 0 Then
            ToolTip2.SetToolTip(Radio壁複仕様13, "外壁：" & KabeYoso(12, 0) & vbCrLf & "軸組：" & KabeYoso(12, 1) & vbCrLf & "内壁：" & KabeYoso(12, 2))
            If HukusyaTop1 = 0 Then
                HukusyaTop1 = 13
                Radio壁複仕様13.Checked = True
            End If
            HukusyaLast = 13
        Else
            ToolTip2.SetToolTip(Radio壁複仕様13, "")
        End If
        If Val(KabeYoso(13, 6)) > 0 Then
            ToolTip2.SetToolTip(Radio壁複仕様14, "外壁：" & KabeYoso(13, 0) & vbCrLf & "軸組：" & KabeYoso(13, 1) & vbCrLf & "内壁：" & KabeYoso(13, 2))
            If HukusyaTop1 = 0 Then
                HukusyaTop1 = 14
                Radio壁複仕様14.Checked = True
            End If
            HukusyaLast = 14
        Else
            ToolTip2.SetToolTip(Radio壁複仕様14, "")
        End If
        If Val(KabeYoso(14, 6)) > 0 Then
            ToolTip2.SetToolTip(Radio壁複仕様15, "外壁：" & KabeYoso(14, 0) & vbCrLf & "軸組：" & KabeYoso(14, 1) & vbCrLf & "内壁：" & KabeYoso(14, 2))
            If HukusyaTop1 = 0 Then
                HukusyaTop1 = 15
                Radio壁複仕様15.Checked = True
            End If
            HukusyaLast = 15
        Else
            ToolTip2.SetToolTip(Radio壁複仕様15, "")
        End If
        If Val(KabeYoso(15, 6)) > 0 Then
            ToolTip2.SetToolTip(Radio壁複仕様16, "外壁：" & KabeYoso(15, 0) & vbCrLf & "軸組：" & KabeYoso(15, 1) & vbCrLf & "内壁：" & KabeYoso(15, 2))
            If HukusyaTop1 = 0 Then
                HukusyaTop1 = 16
                Radio壁複仕様16.Checked = True
            End If
            HukusyaLast = 16
        Else
            ToolTip2.SetToolTip(Radio壁複仕様16, "")
        End If
        If Val(KabeYoso(16, 6)) > 0 Then
            ToolTip2.SetToolTip(Radio壁複仕様17, "外壁：" & KabeYoso(16, 0) & vbCrLf & "軸組：" & KabeYoso(16, 1) & vbCrLf & "内壁：" & KabeYoso(16, 2))
            If HukusyaTop1 = 0 Then
                HukusyaTop1 = 17
                Radio壁複仕様17.Checked = True
            End If
            HukusyaLast = 17
        Else
            ToolTip2.SetToolTip(Radio壁複仕様17, "")
        End If
        If Val(KabeYoso(17, 6)) > 0 Then
            ToolTip2.SetToolTip(Radio壁複仕様18, "外壁：" & KabeYoso(17, 0) & vbCrLf & "軸組：" & KabeYoso(17, 1) & vbCrLf & "内壁：" & KabeYoso(17, 2))
            If HukusyaTop1 = 0 Then
                HukusyaTop1 = 18
                Radio壁複仕様18.Checked = True
            End If
            HukusyaLast = 18
        Else
            ToolTip2.SetToolTip(Radio壁複仕様18, "")
        End If
        If Val(KabeYoso(18, 6)) > 0 Then
            ToolTip2.SetToolTip(Radio壁複仕様19, "外壁：" & KabeYoso(18, 0) & vbCrLf & "軸組：" & KabeYoso(18, 1) & vbCrLf & "内壁：" & KabeYoso(18, 2))
            If HukusyaTop1 = 0 Then
                HukusyaTop1 = 19
                Radio壁複仕様19.Checked = True
            End If
            HukusyaLast = 19
        Else
            ToolTip2.SetToolTip(Radio壁複仕様19, "")
        End If
        ' Row 19 is the last row that takes part in the first/last search, so HukusyaLast can
        ' never exceed 20.
        If Val(KabeYoso(19, 6)) > 0 Then
            ToolTip2.SetToolTip(Radio壁複仕様20, "外壁：" & KabeYoso(19, 0) & vbCrLf & "軸組：" & KabeYoso(19, 1) & vbCrLf & "内壁：" & KabeYoso(19, 2))
            If HukusyaTop1 = 0 Then
                HukusyaTop1 = 20
                Radio壁複仕様20.Checked = True
            End If
            HukusyaLast = 20
        Else
            ToolTip2.SetToolTip(Radio壁複仕様20, "")
        End If
        '-------------------
        If Val(KabeYoso(20, 6)) > 0 Then
            ' Rows 20–39 map to the lettered buttons A–T. These get tooltips only: they never
            ' change HukusyaTop1 or HukusyaLast, and none of them is checked here.
            ToolTip2.SetToolTip(Radio壁複仕様A, "外壁：" & KabeYoso(20, 0) & vbCrLf & "軸組：" & KabeYoso(20, 1) & vbCrLf & "内壁：" & KabeYoso(20, 2))
        Else
            ToolTip2.SetToolTip(Radio壁複仕様A, "")
        End If
        If Val(KabeYoso(21, 6)) > 0 Then
            ToolTip2.SetToolTip(Radio壁複仕様B, "外壁：" & KabeYoso(21, 0) & vbCrLf & "軸組：" & KabeYoso(21, 1) & vbCrLf & "内壁：" & KabeYoso(21, 2))
        Else
            ToolTip2.SetToolTip(Radio壁複仕様B, "")
        End If
        If Val(KabeYoso(22, 6)) > 0 Then
            ToolTip2.SetToolTip(Radio壁複仕様C, "外壁：" & KabeYoso(22, 0) & vbCrLf & "軸組：" & KabeYoso(22, 1) & vbCrLf & "内壁：" & KabeYoso(22, 2))
        Else
            ToolTip2.SetToolTip(Radio壁複仕様C, "")
        End If
        If Val(KabeYoso(23, 6)) > 0 Then
            ToolTip2.SetToolTip(Radio壁複仕様D, "外壁：" & KabeYoso(23, 0) & vbCrLf & "軸組：" & KabeYoso(23, 1) & vbCrLf & "内壁：" & KabeYoso(23, 2))
        Else
            ToolTip2.SetToolTip(Radio壁複仕様D, "")
        End If
        If Val(KabeYoso(24, 6)) > 0 Then
            ' Same pattern as A, one letter per row: E is row 24.
            ToolTip2.SetToolTip(Radio壁複仕様E, "外壁：" & KabeYoso(24, 0) & vbCrLf & "軸組：" & KabeYoso(24, 1) & vbCrLf & "内壁：" & KabeYoso(24, 2))
        Else
            ToolTip2.SetToolTip(Radio壁複仕様E, "")
        End If
        If Val(KabeYoso(25, 6)) > 0 Then
            ToolTip2.SetToolTip(Radio壁複仕様F, "外壁：" & KabeYoso(25, 0) & vbCrLf & "軸組：" & KabeYoso(25, 1) & vbCrLf & "内壁：" & KabeYoso(25, 2))
        Else
            ToolTip2.SetToolTip(Radio壁複仕様F, "")
        End If
        If Val(KabeYoso(26, 6)) > 0 Then
            ToolTip2.SetToolTip(Radio壁複仕様G, "外壁：" & KabeYoso(26, 0) & vbCrLf & "軸組：" & KabeYoso(26, 1) & vbCrLf & "内壁：" & KabeYoso(26, 2))
        Else
            ToolTip2.SetToolTip(Radio壁複仕様G, "")
        End If
        If Val(KabeYoso(27, 6)) > 0 Then
            ToolTip2.SetToolTip(Radio壁複仕様H, "外壁：" & KabeYoso(27, 0) & vbCrLf & "軸組：" & KabeYoso(27, 1) & vbCrLf & "内壁：" & KabeYoso(27, 2))
        Else
            ToolTip2.SetToolTip(Radio壁複仕様H, "")
        End If
        If Val(KabeYoso(28, 6)) > 0 Then
            ToolTip2.SetToolTip(Radio壁複仕様I, "外壁：" & KabeYoso(28, 0) & vbCrLf & "軸組：" & KabeYoso(28, 1) & vbCrLf & "内壁：" & KabeYoso(28, 2))
        Else
            ToolTip2.SetToolTip(Radio壁複仕様I, "")
        End If
        If Val(KabeYoso(29, 6)) > 0 Then
            ToolTip2.SetToolTip(Radio壁複仕様J, "外壁：" & KabeYoso(29, 0) & vbCrLf & "軸組：" & KabeYoso(29, 1) & vbCrLf & "内壁：" & KabeYoso(29, 2))
        Else
            ToolTip2.SetToolTip(Radio壁複仕様J, "")
        End If
        If Val(KabeYoso(30, 6)) > 0 Then
            ToolTip2.SetToolTip(Radio壁複仕様K, "外壁：" & KabeYoso(30, 0) & vbCrLf & "軸組：" & KabeYoso(30, 1) & vbCrLf & "内壁：" & KabeYoso(30, 2))
        Else
            ToolTip2.SetToolTip(Radio壁複仕様K, "")
        End If
        If Val(KabeYoso(31, 6)) > 0 Then
            ToolTip2.SetToolTip(Radio壁複仕様L, "外壁：" & KabeYoso(31, 0) & vbCrLf & "軸組：" & KabeYoso(31, 1) & vbCrLf & "内壁：" & KabeYoso(31, 2))
        Else
            ToolTip2.SetToolTip(Radio壁複仕様L, "")
        End If
        If Val(KabeYoso(32, 6)) > 0 Then
            ToolTip2.SetToolTip(Radio壁複仕様M, "外壁：" & KabeYoso(32, 0) & vbCrLf & "軸組：" & KabeYoso(32, 1) & vbCrLf & "内壁：" & KabeYoso(32, 2))
        Else
            ToolTip2.SetToolTip(Radio壁複仕様M, "")
        End If
        If Val(KabeYoso(33, 6)) > 0 Then
            ToolTip2.SetToolTip(Radio壁複仕様N, "外壁：" & KabeYoso(33, 0) & vbCrLf & "軸組：" & KabeYoso(33, 1) & vbCrLf & "内壁：" & KabeYoso(33, 2))
        Else
            ToolTip2.SetToolTip(Radio壁複仕様N, "")
        End If
        If Val(KabeYoso(34, 6)) > 0 Then
            ToolTip2.SetToolTip(Radio壁複仕様O, "外壁：" & KabeYoso(34, 0) & vbCrLf & "軸組：" & KabeYoso(34, 1) & vbCrLf & "内壁：" & KabeYoso(34, 2))
        Else
            ToolTip2.SetToolTip(Radio壁複仕様O, "")
        End If
        If Val(KabeYoso(35, 6)) > 0 Then
            ToolTip2.SetToolTip(Radio壁複仕様P, "外壁：" & KabeYoso(35, 0) & vbCrLf & "軸組：" & KabeYoso(35, 1) & vbCrLf & "内壁：" & KabeYoso(35, 2))
        Else
            ToolTip2.SetToolTip(Radio壁複仕様P, "")
        End If
        If Val(KabeYoso(36, 6)) > 0 Then
            ToolTip2.SetToolTip(Radio壁複仕様Q, "外壁：" & KabeYoso(36, 0) & vbCrLf & "軸組：" & KabeYoso(36, 1) & vbCrLf & "内壁：" & KabeYoso(36, 2))
        Else
            ToolTip2.SetToolTip(Radio壁複仕様Q, "")
        End If
        If Val(KabeYoso(37, 6)) > 0 Then
            ToolTip2.SetToolTip(Radio壁複仕様R, "外壁：" & KabeYoso(37, 0) & vbCrLf & "軸組：" & KabeYoso(37, 1) & vbCrLf & "内壁：" & KabeYoso(37, 2))
        Else
            ToolTip2.SetToolTip(Radio壁複仕様R, "")
        End If
        If Val(KabeYoso(38, 6)) > 0 Then
            ToolTip2.SetToolTip(Radio壁複仕様S, "外壁：" & KabeYoso(38, 0) & vbCrLf & "軸組：" & KabeYoso(38, 1) & vbCrLf & "内壁：" & KabeYoso(38, 2))
        Else
            ToolTip2.SetToolTip(Radio壁複仕様S, "")
        End If
        If Val(KabeYoso(39, 6)) > 0 Then
            ' T is row 39, the last row read from KabeYoso in this method.
            ToolTip2.SetToolTip(Radio壁複仕様T, "外壁：" & KabeYoso(39, 0) & vbCrLf & "軸組：" & KabeYoso(39, 1) & vbCrLf & "内壁：" & KabeYoso(39, 2))
        Else
            ToolTip2.SetToolTip(Radio壁複仕様T, "")
        End If


        ' The stored numbers are shown as text. With the example above (rows 2 and 6 used), this
        ' label reads 3 and the next one reads 7.
        Label壁複元初.Text = HukusyaTop1
        Label壁複元後.Text = HukusyaLast

        ' The destination start defaults to the first lettered button.
        Label壁複先初.Text = "A"
        ' "21" is the one-based position of button A: A reads row 20, and 20 + 1 = 21, the same
        ' numbering used for HukusyaTop1.
        Label231.Text = "21"

        ' CopyHohoChk is set to True on every opening, before the panel is shown.
        CopyHohoChk = True
        ' This label is hidden each time the panel opens.
        Label壁仕設複写.Visible = False
        ' Centres the panel horizontally on the form, less 3 pixels. For example, a form 1000 wide
        ' and a panel 400 wide give Int((600 / 2) - 3) = 297. Int rounds down, and a panel wider
        ' than the form gets a negative Left.
        Panel壁仕様複写.Left = Int(((Me.Width - Panel壁仕様複写.Width) / 2) - 3)
        Panel壁仕様複写.Top = 70
        ' The panel tooltip gives the operating order: set source first and last, pick the
        ' destination start, then press copy. Its lines are split with vbCr only, unlike the
        ' vbCrLf used in the wall-specification tooltips above.
        ToolTip1.SetToolTip(Panel壁仕様複写, "複写元最初・最後のボタンを押して位置を指定" & vbCr & _
                "複写先の先頭を指定" & vbCr & _
                "その後「複写」ボタンを押す")
        ' The panel is made visible last, so it appears only after all tooltips, labels, counters
        ' and its position have been set.
        Panel壁仕様複写.Visible = True
    End Sub


End Class
