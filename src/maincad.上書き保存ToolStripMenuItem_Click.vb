' Overwrite-saves the open drawing from the menu item or the toolbar button. It first re-checks
' the value in PTypeChk, the presence of the helper processes and the file name, and returns early
' on any failure. It then re-derives PTypeChk from a work file or from stored registry values.
' Next it runs two preparation routines and 上書保存操作 while Timer2 is stopped. Finally it resets the
' save counters and returns focus to the panel of the current tab.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Panel3 is the panel that gets focus after saving when the selected tab and the TaiShindan
    ''' and TaiShindanKOHO values match its branch below.
    ''' </summary>
    Friend WithEvents Panel3 As Panel

    Private Sub 上書き保存ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStrip保存.Click, 上書き保存ToolStripMenuItem.Click
        ' An open SankozuSansyo form is closed before saving, but only when Sankozu is 100 and
        ' SankoFormChk is True.
        If Sankozu = 100 And SankoFormChk = True Then
            SankozuSansyo.Close()
        End If

        ' A PTypeChk of 1 blocks saving outright, with a message saying this is a trial version.
        If PTypeChk = 1 Then
            MessageBox.Show("体験版なので、保存できません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' For 759746300 and 759746315 no helper process is checked, and only 759746300 combined
        ' with TaiShindan = 2 is refused; 759746315 passes with either TaiShindan.
        If PTypeChk = 759746300 Or PTypeChk = 759746315 Then
            If PTypeChk = 759746300 And TaiShindan = 2 Then
                MessageBox.Show("ユーザー登録内容より、精密診断は、保存できません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Else
            If PTypeChk = 859746220 And TaiShindan = 2 Then
                MessageBox.Show("ユーザー登録内容より、精密診断は、保存できません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' Saving may continue only if an installed Ta5HspCk2.exe or Ta5HspCk1.exe is also
            ' running. The process name must match exactly, and the GoTo skips the failure message
            ' below.
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Then
                Dim processList1 As System.Diagnostics.Process()
                processList1 = System.Diagnostics.Process.GetProcesses()
                Dim p101 As System.Diagnostics.Process
                For Each p101 In processList1
                    If p101.ProcessName = "Ta5HspCk2" Then
                        GoTo HaspKakuninOK
                    End If
                Next
            End If
            If Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then
                Dim processList1 As System.Diagnostics.Process()
                processList1 = System.Diagnostics.Process.GetProcesses()
                Dim p101 As System.Diagnostics.Process
                For Each p101 In processList1
                    If p101.ProcessName = "Ta5HspCk1" Then
                        GoTo HaspKakuninOK
                    End If
                Next
            End If
            ' When neither helper process is found, PTypeChk drops to 1 so that every later save
            ' is refused by the trial check above.
            MessageBox.Show("HASP(USB)キーが、確認出来なくなりました。", "HASP確認不可", MessageBoxButtons.OK, MessageBoxIcon.Error)
            PTypeChk = 1
            Exit Sub
        End If
HaspKakuninOK:

        Dim Strtmp As String
        Dim Yobi3 As Date
        ' The name must end exactly in "ta5n": "plan.ta5n" passes, while an empty name or
        ' "plan.ta5" shows the message and nothing is saved.
        If FileName = "" Or Microsoft.VisualBasic.Right(FileName, 4) <> "ta5n" Then
            MessageBox.Show("ファイル名が無い又は拡張子が違っている為" & vbCr & _
                            "上書き保存できません。" & vbCr & vbCr & _
                            "名前を付けて保存して下さい。", "保存不能", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Else
            If FileName = "AUTOSAVE.ta5n" Then
                MessageBox.Show("ファイル名が「AUTOSAVE」の為" & vbCr & _
                                "上書き保存できません。" & vbCr & vbCr & _
                                "名前を付けて保存して下さい。", "保存不能", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Else
                ' When JikuHyoji is 4, 概要設定 runs before anything is written.
                If JikuHyoji = 4 Then
                    概要設定()
                End If
                ' Timer2 stays off for the whole save and is switched back on below only when
                ' JidoHozonChk is True.
                Timer2.Enabled = False
                Dim bins1 As Byte()
                Dim Strwk1 As String
                Dim Myp9 As System.Diagnostics.Process
                Dim processList1 As System.Diagnostics.Process()
                Dim Registryファイル As Microsoft.Win32.RegistryKey
                Dim Stmp As String

                If PTypeChk <> 1 Then
                    If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then
                        ' When a helper executable is present, Ta5work.DAT must hold three lines:
                        ' the mode text, USBID and a date. A missing file sets PTypeChk to 1, and
                        ' a third line that CDate cannot parse throws.
                        If Dir(TempPath & "Ta5work.DAT") <> "" Then
                            fileNO = FreeFile()
                            FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                            Strwk1 = LineInput(fileNO)
                            USBID = LineInput(fileNO)
                            Yobi3 = CDate(LineInput(fileNO))
                            FileClose(fileNO)

                            ' The mode text chooses which helper must be running. "一般耐震診断" needs
                            ' Ta5HspCk1 and gives 859746220, "精密耐震診断" needs Ta5HspCk2 and gives
                            ' 859746225, and any other text gives 1.
                            If Strwk1 = "一般耐震診断" Then
                                processList1 = System.Diagnostics.Process.GetProcesses()
                                For Each Myp9 In processList1
                                    If Myp9.ProcessName = "Ta5HspCk1" Then
                                        ' DateDiff with "d" counts calendar-day boundaries, so the
                                        ' test passes only when Datechk and Yobi3 fall on the same
                                        ' day; one day apart gives 1 and fails.
                                        If Math.Abs(DateDiff("d", Datechk, Yobi3)) < 1 Then
                                            PTypeChk = 859746220
                                        Else
                                            PTypeChk = 1
                                        End If
                                        GoTo IppanKakuninEnd
                                    End If
                                Next
                                ' Reached only when the loop found no matching process, because a
                                ' match jumps past this line.
                                PTypeChk = 1
IppanKakuninEnd:
                            ElseIf Strwk1 = "精密耐震診断" Then
                                processList1 = System.Diagnostics.Process.GetProcesses()
                                For Each Myp9 In processList1
                                    If Myp9.ProcessName = "Ta5HspCk2" Then
                                        If Math.Abs(DateDiff("d", Datechk, Yobi3)) < 1 Then
                                            PTypeChk = 859746225
                                        Else
                                            PTypeChk = 1
                                        End If
                                        GoTo SeimitsuKakuninEnd
                                    End If
                                Next
                                PTypeChk = 1
SeimitsuKakuninEnd:
                            Else
                                PTypeChk = 1
                            End If
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        ' Without helper executables, the values come from the VB registry
                        ' settings. GetSetting returns "" for a missing value, which skips the
                        ' Base64 decode, and non-Base64 text makes FromBase64String throw.
                        PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                        If PASSWORD1 = "" Then
                        Else
                            bins1 = System.Convert.FromBase64String(PASSWORD1)
                            PASSWORD1 = System.Text.Encoding.UTF8.GetString(bins1)
                        End If

                        PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                        If PASSWORD3 = "" Then
                        Else
                            bins1 = System.Convert.FromBase64String(PASSWORD3)
                            PASSWORD3 = System.Text.Encoding.UTF8.GetString(bins1)
                        End If

                        Time_PASSWORD(0) = ""
                        Strtmp = GetSetting("MineLix", "Settei", "Ktsc01")
                        If Len(Strtmp) <> 4 Then
                        Else
                            ' Each of the four settings contributes Mid(value, TegWbb, TegWbb)
                            ' only when it is exactly 4 characters long. For example, with TegWbb
                            ' = 2, "wxyz" contributes "xy", and a wrong-length value contributes
                            ' nothing.
                            Time_PASSWORD(0) = Mid(Strtmp, TegWbb, TegWbb)
                        End If
                        Strtmp = GetSetting("MineLix", "Settei", "Ktsc02")
                        If Len(Strtmp) <> 4 Then
                        Else
                            Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Strtmp, TegWbb, TegWbb)
                        End If
                        Strtmp = GetSetting("MineLix", "Settei", "Ktsc03")
                        If Len(Strtmp) <> 4 Then
                        Else
                            Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Strtmp, TegWbb, TegWbb)
                        End If
                        Strtmp = GetSetting("MineLix", "Settei", "Ktsc04")
                        If Len(Strtmp) <> 4 Then
                        Else
                            Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Strtmp, TegWbb, TegWbb)
                        End If

                        Time_PASSWORD(3) = ""
                        ' OpenSubKey returns Nothing when the abkTaPw key is absent, leaving
                        ' Time_PASSWORD(3) empty. A missing value name gives Nothing, whose Len is
                        ' 0, so it is skipped.
                        Registryファイル = Microsoft.Win32.Registry.CurrentUser
                        Registryファイル = Registryファイル.OpenSubKey(abkTaPw)
                        If Registryファイル Is Nothing = True Then
                        Else
                            Stmp = Registryファイル.GetValue("ProNo01")
                            If Len(Stmp) <> 4 Then
                            Else
                                Time_PASSWORD(3) = Mid(Stmp, TegWbb, TegWbb)
                            End If
                            Stmp = Registryファイル.GetValue("ProNo02")
                            If Len(Stmp) <> 4 Then
                            Else
                                Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Stmp, TegWbb, TegWbb)
                            End If
                            Stmp = Registryファイル.GetValue("ProNo03")
                            If Len(Stmp) <> 4 Then
                            Else
                                Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Stmp, TegWbb, TegWbb)
                            End If
                            Stmp = Registryファイル.GetValue("ProNo04")
                            If Len(Stmp) <> 4 Then
                            Else
                                Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Stmp, TegWbb, TegWbb)
                            End If
                        End If

                        ' PTypeChk is reset to 1 before PasswordCHK19 runs, so an empty PASSWORD1
                        ' always leaves it at 1.
                        PTypeChk = 1

                        If PASSWORD1 <> "" Then
                            PasswordCHK19()
                        End If
                    End If

                    ' The form is asked to close when every check above ended with PTypeChk at 1.
                    If PTypeChk = 1 Then
                        Me.Close()
                    Else
                    End If
                End If

                ' Both routines run before 上書保存操作, so whatever they change is already in place
                ' when the save is performed.
                Call 階上ＤＡＴＡ削除()
                Call 開口壁耐力の検討()

                Call 上書保存操作()

                If JidoHozonChk = True Then
                    Timer2.Enabled = True
                Else
                    Timer2.Enabled = False
                End If

                ' The flag and counter are cleared after each save, so HozonTime counts again from
                ' 0.
                TimerHozonChk = False
                HozonTime = 0
                ' Focus goes back to the input panel only when ToolStrip概要 is checked. Tab indexes
                ' map to different panels depending on TaiShindan and TaiShindanKOHO. Some
                ' matching branches select nothing, and the TaiShindanKOHO = 2 clauses of tabs 4 and 5
                ' do not test TaiShindan.
                If ToolStrip概要.Checked = True Then
                    If TabControl1.SelectedIndex = 0 Then
                        Panel設計概要.Select()
                    ElseIf TabControl1.SelectedIndex = 1 Then
                        Panel特殊壁.Select()
                    ElseIf TaiShindan = 1 And TabControl1.SelectedIndex = 2 Then
                    ElseIf (TaiShindan = 1 And (TaiShindanKOHO = 1 Or TaiShindanKOHO = 3) And TabControl1.SelectedIndex = 3) Or (TaiShindan = 1 And TaiShindanKOHO = 2 And TabControl1.SelectedIndex = 2) Then
                        Panel2.Select()
                    ElseIf (TaiShindan = 1 And (((TaiShindanKOHO = 1 Or TaiShindanKOHO = 3) And TabControl1.SelectedIndex = 4) Or (TaiShindanKOHO = 2 And TabControl1.SelectedIndex = 3))) Or (TaiShindan = 2 And TabControl1.SelectedIndex = 2) Then
                        Panel3.Select()
                    ElseIf TaiShindan = 2 And TabControl1.SelectedIndex = 3 Then
                        Panel4.Select()

                    ElseIf (TaiShindan = 1 And (TaiShindanKOHO = 1 Or TaiShindanKOHO = 3) And TabControl1.SelectedIndex = 5) Or (TaiShindanKOHO = 2 And TabControl1.SelectedIndex = 4) Or (TaiShindan = 2 And TabControl1.SelectedIndex = 4) Then
                    ElseIf (TaiShindan = 1 And (TaiShindanKOHO = 1 Or TaiShindanKOHO = 3) And TabControl1.SelectedIndex = 6) Or (TaiShindanKOHO = 2 And TabControl1.SelectedIndex = 5) Or (TaiShindan = 2 And TabControl1.SelectedIndex = 5) Then
                        ' For example, TaiShindan = 2 with tab 5 selected, or TaiShindan = 1 and
                        ' TaiShindanKOHO = 3 with tab 6 selected, both focus Panel7.
                        Panel7.Select()
                    End If
                End If
            End If
        End If
    End Sub

End Class
