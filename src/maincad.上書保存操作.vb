' Handles two file-menu actions on the main form: overwriting the currently open .ta5n file in
' place, and clearing state for a new drawing. The overwrite path runs in a fixed order: it
' validates the file name and the write flag, asks for confirmation, runs a licence check against
' files, processes or registry values, and locks the UI. It then tidies the data, writes it
' through savefileALL, retitles the window and unlocks the UI. The new-drawing path removes the
' hidden marker file at KanriPCname when this session holds it, resets view state and delegates
' the rest to FileNew.
Imports System.IO
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32
Imports System.Text

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '-----上書保存操作---------------------
    Private Sub 上書保存操作()

        Dim Kigyoumei As String
        Dim datetime1 As Date
        Dim TextChk As String

        TextChk = ""
        ' Runtime errors go to the error label, which reports failure and re-enables the controls,
        ' only when FileHozonChk is True. Otherwise every failing statement is skipped and
        ' execution carries on.
        If FileHozonChk = True Then
            On Error GoTo 上書保存操作Err
        Else
            On Error Resume Next
        End If

        ' The name must end in exactly "ta5n". For example, "house.ta5n" passes, while "house.ta5"
        ' fails because its last four characters are ".ta5".
        If FileName = "" Or Microsoft.VisualBasic.Right(FileName, 4) <> "ta5n" Then
            MessageBox.Show("ファイル名が無い又は拡張子が違っている為" & vbCr & _
                                   "上書き保存できません。" & vbCr & vbCr & _
                                   "名前を付けて保存して下さい。", _
                                   "保存不能", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' HAYAIMONOGATI False is the state 新規作成操作 leaves behind, and here it is treated as a
        ' read-only open.
        If HAYAIMONOGATI = False Then
            MessageBox.Show("読込専用として開いていますので、上書き保存はできません。", _
                                   "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Button2 makes No the default, so pressing Enter cancels the overwrite.
        If MessageBox.Show("上書き保存します。" & vbCr & vbCr & "よろしいですか？", _
                           "確　認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                           MessageBoxDefaultButton.Button2 _
                           ) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If


        ' With PTypeChk already 1, the checks are skipped, but the code then meets the exit after
        ' the UI lock, so nothing is written.
        If PTypeChk = 1 Then GoTo 上書保存操作_GYOMU_Skip2


        ' Either helper executable beside the program selects this branch. Its three-line work
        ' file supplies a label, USBID and a date.
        If (Dir((Application.StartupPath & "\Ta5HspCk2.exe"), FileAttribute.Normal) <> "") Or _
           (Dir((Application.StartupPath & "\Ta5HspCk1.exe"), FileAttribute.Normal) <> "") Then

            '-----------行政版-------------------------------
            If Dir((TempPath & "Ta5work.DAT"), FileAttribute.Normal) <> "" Then
                fileNO = FreeFile()
                FileOpen(fileNO, (TempPath & "Ta5work.DAT"), OpenMode.Input)
                Kigyoumei = LineInput(fileNO)
                USBID = LineInput(fileNO)
                datetime1 = LineInput(fileNO)
                FileClose(fileNO)

                If Kigyoumei = "一般耐震診断" Then
                    For Each HSPgyoumu1 As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                        If (HSPgyoumu1.ProcessName = "Ta5HspCk1") Then
                            ' The work-file date must be within one whole day of Datechk, in
                            ' either direction. Otherwise the form is closed.
                            If Math.Abs(DateDiff("d", Datechk, datetime1)) < 1 Then
                                PTypeChk = 859746220
                            Else
                                ' Me.Close only requests closing and does not leave this sub, so
                                ' the statements that follow still run.
                                Me.Close()
                            End If
                            GoTo 上書保存操作_GYOMU1_END
                        End If
                    Next
                    ' This is reached when no process with the expected name is running.
                    Me.Close()
上書保存操作_GYOMU1_END:

                ElseIf Kigyoumei = "精密耐震診断" Then
                    For Each HSPgyoumu2 As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                        If (HSPgyoumu2.ProcessName = "Ta5HspCk2") Then
                            If Math.Abs(DateDiff("d", Datechk, datetime1)) < 1 Then
                                PTypeChk = 859746225
                            Else
                                Me.Close()
                            End If
                            GoTo 上書保存操作_GYOMU2_END
                        End If
                    Next
                    Me.Close()
上書保存操作_GYOMU2_END:
                Else
                    Me.Close()
                End If
            Else
                Me.Close()
            End If
            '-----------行政版-------------------------------
        Else
            ' Each stored value is Base64-decoded to UTF-8 only when present. An empty setting
            ' stays empty, because Convert.FromBase64String is never called on it.
            PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
            If PASSWORD1 = "" Then GoTo PASSWORD1_END
            PASSWORD1 = System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(PASSWORD1))
PASSWORD1_END:
            PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
            If PASSWORD3 = "" Then GoTo PASSWORD3_END
            PASSWORD3 = System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(PASSWORD3))
PASSWORD3_END:
            Time_PASSWORD(0) = ""
            TextChk = GetSetting("MineLix", "Settei", "Ktsc01")
            ' Each of the four settings adds a piece only if it is exactly four characters long.
            ' Mid takes TegWbb characters starting at position TegWbb, so with TegWbb = 1 the
            ' value "wxyz" would add "w". A value of any other length is silently skipped, which
            ' leaves a shorter result.
            If Len(TextChk) = 4 Then Time_PASSWORD(0) = Mid(TextChk, TegWbb, TegWbb)
            TextChk = GetSetting("MineLix", "Settei", "Ktsc02")
            If Len(TextChk) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(TextChk, TegWbb, TegWbb)
            TextChk = GetSetting("MineLix", "Settei", "Ktsc03")
            If Len(TextChk) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(TextChk, TegWbb, TegWbb)
            TextChk = GetSetting("MineLix", "Settei", "Ktsc04")
            If Len(TextChk) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(TextChk, TegWbb, TegWbb)
            Time_PASSWORD(3) = ""

            ' This builds Time_PASSWORD(3) the same way from the ProNo01 to ProNo04 values under
            ' the current-user key abkTaPw. If the key is missing, Time_PASSWORD(3) stays empty.
            Dim regkey As RegistryKey = Registry.CurrentUser
            regkey = regkey.OpenSubKey(abkTaPw)
            If regkey Is Nothing Then GoTo ProNo4_PASSWORD4
            TextChk = regkey.GetValue("ProNo01")
            If Len(TextChk) = 4 Then Time_PASSWORD(3) = Mid(TextChk, TegWbb, TegWbb)
            TextChk = regkey.GetValue("ProNo02")
            If Len(TextChk) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TextChk, TegWbb, TegWbb)
            TextChk = regkey.GetValue("ProNo03")
            If Len(TextChk) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TextChk, TegWbb, TegWbb)
            TextChk = regkey.GetValue("ProNo04")
            If Len(TextChk) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TextChk, TegWbb, TegWbb)
ProNo4_PASSWORD4:
            ' PTypeChk is forced to 1, and only PasswordCHK19, which runs when PASSWORD1 is
            ' non-empty, can move it off 1 before the test that closes the form.
            PTypeChk = 1
            If PASSWORD1 <> "" Then Call PasswordCHK19()
        End If

        If PTypeChk = 1 Then Me.Close()

上書保存操作_GYOMU_Skip2:


        ' The menus and panels stay disabled for the whole save and are re-enabled at the end
        ' label or in the error handler. A JikuHyoji value other than 0 or 4 leaves everything
        ' enabled.
        FileChk = 3
        If JikuHyoji = 0 Then
            ファイルToolStripMenuItem.Enabled = False
            読込履歴ToolStripMenuItem.Enabled = False
            編集ToolStripMenuItem.Enabled = False
            表示ToolStripMenuItem.Enabled = False
            印刷ToolStripMenuItem.Enabled = False
            環境設定ToolStripMenuItem.Enabled = False
            ヘルプToolStripMenuItem.Enabled = False
            ' DoEvents lets the disabled menu state repaint before the long-running work starts.
            System.Windows.Forms.Application.DoEvents()
            Me.Panel入力状態.Enabled = False
            Me.GroupBox1.Enabled = False
            Me.GroupBox2.Enabled = False
            Me.ToolStrip1.Enabled = False
            Me.main_bord.Enabled = False
            Me.StatusStrip1.Visible = False
        ElseIf JikuHyoji = 4 Then
            Me.TabControl1.Enabled = False
        End If

        ' Leaving here skips the re-enable block, so the controls stay disabled while the form
        ' closes.
        If PTypeChk = 1 Then Exit Sub

        ' Clearing HozonCHK and copying it into the six flags marks the data as saved before the
        ' write begins.
        HozonCHK = False
        stuvwxy = HozonCHK
        stuuwxy = HozonCHK
        stuvvxy = HozonCHK
        stuvxxy = HozonCHK
        sttvwxy = HozonCHK
        stuwwxy = HozonCHK
        GaiyoSetteiCHK = False

        ' These three calls check and tidy the in-memory data so that savefileALL writes the
        ' processed state.
        TatemonogaiDataChk()

        有開口壁筋かいChk()

        DataSeiri()

        HozonTime = 0

        ' A missing DATADRIVE skips the write and goes straight to re-enabling the controls.
        If Directory.Exists(DATADRIVE) = False Then
            MessageBox.Show("設定されていたドライブ・フォルダが、見つかりません。" & vbCr & _
                                   "ネットワークドライブの場合、そのドライブに接続されていません。" & vbCr & vbCr & _
                                   "「名前を付けて保存」より、別の場所に保存し手下さい。", _
                                   "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            GoTo 上書保存操作_END
        End If

        savefileALL()

        If SindanNaiyoChk = 1 Then
            If FormNameChk = False Then
                If EhimeSyosiki(3) <> "" Then
                    Me.Text = "耐震Check5　　　" & EhimeSyosiki(3) & "　様　　補強前"
                Else
                    Me.Text = "耐震Check5　　　補強前"
                End If
            Else
                Me.Text = "耐震Check5　　　" & FileName & "　補強前"
            End If
        ElseIf SindanNaiyoChk = 2 Then
            If FormNameChk = False Then
                If EhimeSyosiki(3) <> "" Then
                    Me.Text = "耐震Check5　　　" & EhimeSyosiki(3) & "　様　　補強後"
                Else
                    Me.Text = "耐震Check5　　　補強後"
                End If
            Else
                Me.Text = "耐震Check5　　　" & FileName & "　補強後"
            End If
        ElseIf SindanNaiyoChk = 3 Then
            If FormNameChk = False Then
                If EhimeSyosiki(3) <> "" Then
                    Me.Text = "耐震Check5　　　" & EhimeSyosiki(3) & "　様　　診断時"
                Else
                    Me.Text = "耐震Check5　　　診断時"
                End If
            Else
                Me.Text = "耐震Check5　　　" & FileName & "　診断時"
            End If
        ElseIf SindanNaiyoChk = 4 Then
            If FormNameChk = False Then
                If EhimeSyosiki(3) <> "" Then
                    Me.Text = "耐震Check5　　　" & EhimeSyosiki(3) & "　様　　改修診断時"
                Else
                    Me.Text = "耐震Check5　　　改修診断時"
                End If
            Else
                Me.Text = "耐震Check5　　　" & FileName & "　改修診断時"
            End If
        ElseIf SindanNaiyoChk = 5 Then
            If FormNameChk = False Then
                If EhimeSyosiki(3) <> "" Then
                    Me.Text = "耐震Check5　　　" & EhimeSyosiki(3) & "　様　　改修完了時"
                Else
                    Me.Text = "耐震Check5　　　改修完了時"
                End If
            Else
                Me.Text = "耐震Check5　　　" & FileName & "　改修完了時"
            End If
        Else
            If FormNameChk = False Then
                If EhimeSyosiki(3) <> "" Then
                    Me.Text = "耐震Check5　　　" & EhimeSyosiki(3) & "　様"
                Else
                    Me.Text = "耐震Check5　　　"
                End If
            Else
                Me.Text = "耐震Check5　　　" & FileName
            End If
        End If

上書保存操作_END:

        If JikuHyoji = 0 Then
            ファイルToolStripMenuItem.Enabled = True
            ' The history menu is re-enabled only when KOJIFOLDACount shows at least one entry.
            If KOJIFOLDACount > 0 Then
                読込履歴ToolStripMenuItem.Enabled = True
            End If
            編集ToolStripMenuItem.Enabled = True
            表示ToolStripMenuItem.Enabled = True
            印刷ToolStripMenuItem.Enabled = True
            環境設定ToolStripMenuItem.Enabled = True
            ヘルプToolStripMenuItem.Enabled = True
            System.Windows.Forms.Application.DoEvents()
            Me.Panel入力状態.Enabled = True
            Me.GroupBox1.Enabled = True
            Me.GroupBox2.Enabled = True
            Me.ToolStrip1.Enabled = True
            Me.main_bord.Enabled = True
            Me.StatusStrip1.Visible = True
        ElseIf JikuHyoji = 4 Then
            Me.TabControl1.Enabled = True
        End If
        Exit Sub

上書保存操作Err:
        ' This handler is reached only under On Error GoTo, that is, when FileHozonChk was True.
        MessageBox.Show("保存操作が行えません。", _
                                "エラー", MessageBoxButtons.OK, _
                                MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)

        If JikuHyoji = 0 Then
            ファイルToolStripMenuItem.Enabled = True
            If KOJIFOLDACount > 0 Then
                読込履歴ToolStripMenuItem.Enabled = True
            End If
            編集ToolStripMenuItem.Enabled = True
            表示ToolStripMenuItem.Enabled = True
            印刷ToolStripMenuItem.Enabled = True
            環境設定ToolStripMenuItem.Enabled = True
            ヘルプToolStripMenuItem.Enabled = True
            System.Windows.Forms.Application.DoEvents()
            Me.Panel入力状態.Enabled = True
            Me.GroupBox1.Enabled = True
            Me.GroupBox2.Enabled = True
            Me.ToolStrip1.Enabled = True
            Me.main_bord.Enabled = True
            Me.StatusStrip1.Visible = True

        ElseIf JikuHyoji = 4 Then
            Me.TabControl1.Enabled = True
        End If

    End Sub

    '-----新規作成操作---------------------
    Private Sub 新規作成操作()

        Dim Temp As String

        Temp = ""
        ' Dir is given the Hidden attribute so it also finds the hidden marker file. SetAttr then
        ' resets the file to normal attributes before File.Delete removes it.
        If HAYAIMONOGATI = True Then
            Temp = Dir((KanriPCname), FileAttribute.Hidden)
            If Temp <> "" Then
                SetAttr(KanriPCname, vbNormal)
                File.Delete(KanriPCname)
            End If
        End If
        ' Clearing these leaves the new document unnamed and in the state that 上書保存操作 refuses to
        ' overwrite.
        HAYAIMONOGATI = False
        KanriPCname = ""
        YomikomiFileName = ""

        StatusStrip1.Visible = False
        属性編集ToolStripMenuItem.Enabled = False
        SentakuZumiChk = False

        ' The zoom is derived linearly from HyojunBairitu. For example, HyojunBairitu = 100 gives
        ' 100 × 0.005 + 0.023 = 0.523.
        scaleFactor = (HyojunBairitu * 0.005) + 0.023
        GentenX = 0 : GentenY = 0

        ToolStrip概要.Checked = False
        ToolStrip１階.Checked = False
        ToolStrip２階.Checked = False
        ToolStrip３階.Checked = False
        ToolStrip計算結果.Checked = False
        ToolStripＸ方向軸組.Checked = False
        ToolStripＹ方向軸組.Checked = False
        ToolStrip斜め軸組.Checked = False

        ' GamenHyojiChk is True only for the duration of FileNew and is reset to False immediately
        ' afterwards.
        GamenHyojiChk = True
        FileNew()
        GamenHyojiChk = False

    End Sub

End Class
