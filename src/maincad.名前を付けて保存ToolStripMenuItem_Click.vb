Imports Microsoft.Win32

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles Save As: it may close the reference window, runs usage checks that can refuse the
    ''' save, then prepares and saves the data, resets the auto-save state and moves focus to a
    ''' panel matching the selected tab.
    ''' </summary>
    Private Sub 名前を付けて保存ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 名前を付けて保存ToolStripMenuItem.Click

        ' SankozuSansyo is closed before saving only when Sankozu is 100 and SankoFormChk is True.
        If Sankozu = 100 And SankoFormChk = True Then
            SankozuSansyo.Close()
        End If

        ' A PTypeChk of 1 refuses the save at once, before the timer is stopped or any data is
        ' changed.
        If PTypeChk = 1 Then       '利用期間チェック
            MessageBox.Show("体験版なので、保存できません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' For these two values only the first one combined with TaiShindan 2 is refused; every
        ' other case goes straight on to Hasp786 without the process check.
        If PTypeChk = 759746300 Or PTypeChk = 759746315 Then
            If PTypeChk = 759746300 And TaiShindan = 2 Then
                MessageBox.Show("ユーザー登録内容より、精密診断は、保存できません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Else
            ' Every other value must pass a check for a running helper process; this value is
            ' refused first when TaiShindan is 2.
            If PTypeChk = 859746220 And TaiShindan = 2 Then
                MessageBox.Show("ユーザー登録内容より、精密診断は、保存できません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' A helper is looked for by process name only when its executable is present in the
            ' application folder. Finding either one running jumps to Hasp786.
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" Then
                For Each p As Process In System.Diagnostics.Process.GetProcesses()
                    If p.ProcessName = "Ta5HspCk2" Then
                        GoTo Hasp786
                    End If
                Next
            End If
            If Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                For Each p As Process In System.Diagnostics.Process.GetProcesses()
                    If p.ProcessName = "Ta5HspCk1" Then
                        GoTo Hasp786
                    End If
                Next
            End If
            ' If no helper is found, PTypeChk becomes 1, so every later save attempt is refused by
            ' the first check.
            MessageBox.Show("HASP(USB)キーが、確認出来なくなりました。", "HASP確認不可", MessageBoxButtons.OK, MessageBoxIcon.Error)
            PTypeChk = 1
            Exit Sub
        End If

Hasp786:
        If JikuHyoji = 4 Then
            概要設定()
        End If


        ' The auto-save timer stays off while the save runs and is turned back on afterwards
        ' according to JidoHozonChk.
        Timer2.Enabled = False     '一定時間間隔の自動保存タイマー

        If PTypeChk <> 1 Then
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                ' Ta5work.DAT must be in TempPath, and its first three lines are read in order: a
                ' kind label, USBID and a date. If the file is absent, PTypeChk becomes 1.
                If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    Dim Kouhyou As String = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Dim Datechk2 As Date = LineInput(fileNO)
                    FileClose(fileNO)
                    If Kouhyou = "一般耐震診断" Then
                        For Each p As Process In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ta5HspCk1" Then
                                ' DateDiff with "d" counts day boundaries between Datechk and the
                                ' file's date, and Abs ignores their order. The test therefore
                                ' passes only on the same calendar day: a date one day earlier
                                ' gives 1 and fails.
                                If System.Math.Abs(DateDiff("d", Datechk, Datechk2)) < 1 Then  'タイムスタンプが１日以内なら有効
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                ' The jump skips the assignment after the loop, so PTypeChk is set
                                ' to 1 there only when no process with the matching name was
                                ' found.
                                GoTo Byer1
                            End If
                        Next
                        PTypeChk = 1
Byer1:
                    Else
                        If Kouhyou = "精密耐震診断" Then
                            For Each p As Process In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ta5HspCk2" Then
                                    If System.Math.Abs(DateDiff("d", Datechk, Datechk2)) < 1 Then  'タイムスタンプが１日以内なら有効
                                        PTypeChk = 859746225
                                    Else
                                        PTypeChk = 1
                                    End If
                                    GoTo Byer2
                                End If
                            Next
                            ' The second branch works like the first, but for the other label and
                            ' the other helper process, and it can set a different PTypeChk value.
                            PTypeChk = 1
Byer2:
                        Else
                            PTypeChk = 1
                        End If
                    End If
                Else
                    PTypeChk = 1
                End If
            Else

                ' When neither helper executable is present, stored values are read from the
                ' current user's settings. Values that are not empty are Base64-decoded into UTF-8
                ' text.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")     'HKEY_CURRENT_USER 上　にあり
                If PASSWORD1 = "" Then
                Else
                    Dim bTxt As Byte() = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(bTxt)          '復号(デコード)
                End If

                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")       'HKEY_CURRENT_USER 上　にあり
                If PASSWORD3 = "" Then
                Else
                    Dim bTxt As Byte() = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(bTxt)           '復号(デコード)
                End If

                Dim keyString As String                                     'パスワードを取得する
                Time_PASSWORD(0) = ""
                ' Time_PASSWORD(0) is built from up to four settings. Each setting adds Mid(value,
                ' TegWbb, TegWbb) only when its length is exactly 4; any other length adds
                ' nothing.
                keyString = GetSetting("MineLix", "Settei", "Ktsc01", "")    'HKEY_CURRENT_USER 上　にあり
                If Len(keyString) = 4 Then                                  'パスワードを取得する
                    Time_PASSWORD(0) = Mid(keyString, TegWbb, TegWbb)
                End If

                keyString = GetSetting("MineLix", "Settei", "Ktsc02", "")    'HKEY_CURRENT_USER 上　にあり
                If Len(keyString) = 4 Then                                 'パスワードを取得する
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(keyString, TegWbb, TegWbb)
                End If

                keyString = GetSetting("MineLix", "Settei", "Ktsc03", "")     'HKEY_CURRENT_USER 上　にあり
                If Len(keyString) = 4 Then                                 'パスワードを取得する
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(keyString, TegWbb, TegWbb)
                End If

                keyString = GetSetting("MineLix", "Settei", "Ktsc04", "")     'HKEY_CURRENT_USER 上　にあり
                If Len(keyString) = 4 Then                                 'パスワードを取得する
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(keyString, TegWbb, TegWbb)
                End If

                Time_PASSWORD(3) = ""
                ' Time_PASSWORD(3) is built the same way from the values under subkey abkTaPw. If
                ' the subkey is missing, Time_PASSWORD(3) stays empty.
                Dim ABKEY9 As RegistryKey = Microsoft.Win32.Registry.CurrentUser      'HKEY_CURRENT_USER　にあり
                ABKEY9 = ABKEY9.OpenSubKey(abkTaPw)
                If ABKEY9 Is Nothing Then
                Else
                    Dim ABchk As String
                    ABchk = ABKEY9.GetValue("ProNo01")           'データの引き出し
                    If Len(ABchk) = 4 Then
                        Time_PASSWORD(3) = Mid(ABchk, TegWbb, TegWbb)
                    End If
                    ABchk = ABKEY9.GetValue("ProNo02")           'データの引き出し
                    If Len(ABchk) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(ABchk, TegWbb, TegWbb)
                    End If
                    ABchk = ABKEY9.GetValue("ProNo03")           'データの引き出し
                    If Len(ABchk) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(ABchk, TegWbb, TegWbb)
                    End If
                    ABchk = ABKEY9.GetValue("ProNo04")           'データの引き出し
                    If Len(ABchk) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(ABchk, TegWbb, TegWbb)
                    End If
                End If
                ' PTypeChk is reset to 1 here, and only PasswordCHK18 can change it. That call
                ' runs only when PASSWORD1 is not empty.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK18()
                End If
            End If
            ' If PTypeChk is still 1 after either path, the form is closed.
            If PTypeChk = 1 Then
                Me.Close()
            Else
                '診断・工法ごとのパスワードアリの場合のここまで（プロテクト有・無でないとき)
            End If

        End If

        階上ＤＡＴＡ削除()

        開口壁耐力の検討()
        ' 階上ＤＡＴＡ削除 and 開口壁耐力の検討 run before 名前保存操作, so the data is saved in the state those two
        ' calls leave it in.
        FileChk = 2

        名前保存操作()

        If JidoHozonChk = True Then
            Timer2.Enabled = True     '一定時間間隔の自動保存タイマー
        Else
            Timer2.Enabled = False     '一定時間間隔の自動保存タイマー
        End If

        ' Clearing TimerHozonChk and HozonTime resets the auto-save bookkeeping after a manual
        ' save.
        TimerHozonChk = False
        HozonTime = 0

        ' Which panel gets focus depends on TaiShindan, TaiShindanKOHO and the tab index. For
        ' example, TaiShindan 1 with TaiShindanKOHO 1 and tab 3 selects Panel2, while TaiShindan 2
        ' with tab 3 selects Panel4.
        If ToolStrip概要.Checked Then
            If TabControl1.SelectedIndex = 0 Then
                Panel設計概要.Select()
            ElseIf TabControl1.SelectedIndex = 1 Then
                Panel特殊壁.Select()
            ElseIf TaiShindan = 1 And TabControl1.SelectedIndex = 2 Then
            Else
                If TaiShindan = 1 And ((TaiShindanKOHO = 1 Or TaiShindanKOHO = 3) And TabControl1.SelectedIndex = 3 Or TaiShindanKOHO = 2 And TabControl1.SelectedIndex = 2) Then
                    Panel2.Select()
                Else
                    If TaiShindan = 1 And ((TaiShindanKOHO = 1 Or TaiShindanKOHO = 3) And TabControl1.SelectedIndex = 4 Or TaiShindanKOHO = 2 And TabControl1.SelectedIndex = 3) Or TaiShindan = 2 And TabControl1.SelectedIndex = 2 Then
                        Panel3.Select()
                    ElseIf TaiShindan = 2 And TabControl1.SelectedIndex = 3 Then
                        Panel4.Select()
                    Else
                        ' Tabs that match this condition receive no Select call, and focus stays
                        ' where it was.
                        If TaiShindan = 1 And (TaiShindanKOHO = 1 Or TaiShindanKOHO = 3) And TabControl1.SelectedIndex = 5 Or TaiShindanKOHO = 2 And TabControl1.SelectedIndex = 4 Or TaiShindan = 2 And TabControl1.SelectedIndex = 4 Then
                        Else
                            If TaiShindan = 1 And (TaiShindanKOHO = 1 Or TaiShindanKOHO = 3) And TabControl1.SelectedIndex = 6 Or TaiShindanKOHO = 2 And TabControl1.SelectedIndex = 5 Or TaiShindan = 2 And TabControl1.SelectedIndex = 5 Then
                                Panel7.Select()
                            End If
                        End If
                    End If
                End If
            End If
        End If

    End Sub
End Class
