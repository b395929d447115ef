' Handles the "save as" command: it first runs a launch check that can close the form, then
' disables the main UI, prepares the data and shows a save dialog configured by FileChk (2, 200 or
' 10). After the user confirms, it checks the path depth and handles a hidden lock file beside
' .ta5n saves. It then writes the data, refreshes the history lists and window title, and finally
' re-enables the UI. The normal path (TogSAKI) and the error path (APPDOPro1) restore the UI the
' same way, so any UI change here must be made in both.
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Microsoft.win32
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.IO
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '名前をつけて保存ボタン
    Private Sub 名前保存操作()
        Dim vYomyRec As String
        Dim vZenkaiDate As Date
        Dim wwmm As Integer = 0
        Dim wwhh As Integer = 0
        Dim ResultYes As DialogResult
        Dim Path As String = ""
        Dim FileName5 As String = ""
        Dim Hozonfile5 As String = ""

        ' With FileHozonChk True, any runtime error jumps to APPDOPro1, which reports it and
        ' re-enables the UI. Otherwise errors are ignored and execution resumes at the next
        ' statement, so later steps run even after a failed read or write.
        If FileHozonChk = True Then
            On Error GoTo APPDOPro1
        Else
            On Error Resume Next
        End If

        ' The launch check runs only while PTypeChk is not 1. It takes one of two routes,
        ' depending on whether either helper executable exists in the startup folder.
        If PTypeChk <> 1 Then
            If Dir(Application.StartupPath & "\" & "Ta5HspCk2.exe") <> "" _
            Or Dir(Application.StartupPath & "\" & "Ta5HspCk1.exe") <> "" Then

                ' The work file must hold three lines in order: a label, the USBID value kept in
                ' the shared field, and a date. The third line is converted implicitly to Date, so
                ' a malformed line raises an error that is handled by the mode set above.
                If Dir(TempPath & "Ta5work.DAT") <> "" Then

                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    vYomyRec = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    vZenkaiDate = LineInput(fileNO)
                    FileClose(fileNO)

                    ' The label chooses which helper process must be running. If no matching
                    ' process is found, or the label is unknown, the form is closed.
                    If vYomyRec = "一般耐震診断" Then

                        Dim p As Process
                        Dim ps() As Process = System.Diagnostics.Process.GetProcesses()
                        For Each p In ps
                            If p.ProcessName = "Ta5HspCk1" Then
                                ' This passes only when the stored date and Datechk are the same
                                ' day. A difference of 0 days gives 0 < 1 and sets PTypeChk. A
                                ' difference of 1 day gives 1, which is not < 1, so the form
                                ' closes.
                                If Math.Abs(DateDiff("d", Datechk, vZenkaiDate)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    Me.Close()
                                End If
                                ' The jump skips the Close after the loop once the matching
                                ' process has been handled.
                                GoTo Yuyy
                            End If
                        Next
                        Me.Close()
Yuyy:
                    ElseIf vYomyRec = "精密耐震診断" Then

                        Dim p As Process
                        Dim ps() As Process = System.Diagnostics.Process.GetProcesses()
                        For Each p In ps
                            If p.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, vZenkaiDate)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    Me.Close()
                                End If
                                GoTo Yuyy1
                            End If
                        Next
                        Me.Close()
Yuyy1:
                    Else
                        Me.Close()
                    End If
                Else
                    Me.Close()
                End If

            Else

                ' Both settings are stored Base64-encoded and are decoded as UTF-8. An empty
                ' setting stays empty, because decoding is skipped for "".
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                Else
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(PASSWORD1))
                End If
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(PASSWORD3))
                End If

                ' Time_PASSWORD(0) is built from four settings in a fixed order. Each one adds
                ' Mid(value, TegWbb, TegWbb) only when that setting is exactly 4 characters long.
                ' A missing or wrong-length setting adds nothing, so the result can be shorter
                ' than four pieces.
                Time_PASSWORD(0) = ""
                Dim fdGetFile As String
                fdGetFile = GetSetting("MineLix", "Settei", "Ktsc01", "")   '契約番号１(暗号)を取り出す。
                If Len(fdGetFile) = 4 Then
                    Time_PASSWORD(0) = Mid(fdGetFile, TegWbb, TegWbb)
                End If
                fdGetFile = GetSetting("MineLix", "Settei", "Ktsc02", "")   '契約番号２(暗号)を取り出す。
                If Len(fdGetFile) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(fdGetFile, TegWbb, TegWbb)
                End If
                fdGetFile = GetSetting("MineLix", "Settei", "Ktsc03", "")   '契約番号３(暗号)を取り出す。
                If Len(fdGetFile) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(fdGetFile, TegWbb, TegWbb)
                End If
                fdGetFile = GetSetting("MineLix", "Settei", "Ktsc04", "")   '契約番号４(暗号)を取り出す。
                If Len(fdGetFile) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(fdGetFile, TegWbb, TegWbb)
                End If

                ' Time_PASSWORD(3) is built the same way from four values under the abkTaPw subkey
                ' of HKEY_CURRENT_USER. If the subkey does not exist, it stays "". A missing value
                ' comes back as Nothing, which has length 0 and is skipped.
                Time_PASSWORD(3) = ""
                Dim myKey As Microsoft.Win32.RegistryKey
                myKey = Microsoft.Win32.Registry.CurrentUser

                myKey = myKey.OpenSubKey(abkTaPw)

                If myKey Is Nothing Then
                Else
                    fdGetFile = myKey.GetValue("ProNo01")  '製品番号１(暗号)を取り出す。
                    If Len(fdGetFile) = 4 Then
                        Time_PASSWORD(3) = Mid(fdGetFile, TegWbb, TegWbb)
                    End If
                    fdGetFile = myKey.GetValue("ProNo02")  '製品番号２(暗号)を取り出す。
                    If Len(fdGetFile) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(fdGetFile, TegWbb, TegWbb)
                    End If
                    fdGetFile = myKey.GetValue("ProNo03")  '製品番号３(暗号)を取り出す。
                    If Len(fdGetFile) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(fdGetFile, TegWbb, TegWbb)
                    End If
                    fdGetFile = myKey.GetValue("ProNo04")  '製品番号４(暗号)を取り出す。
                    If Len(fdGetFile) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(fdGetFile, TegWbb, TegWbb)
                    End If

                End If

                ' PTypeChk is set to 1 before the prompt. Unless PasswordCHK19 changes it, the
                ' check below closes the form. When PASSWORD1 is empty, the prompt is not shown at
                ' all.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK19()    '起動パスを聞くサブルーチンへ
                End If

            End If

            If PTypeChk = 1 Then
                Me.Close()
            End If

        End If

        '表示の許可
        If JikuHyoji = 0 Then
            ファイルToolStripMenuItem.Enabled = False    'ポップアップメニュー
            読込履歴ToolStripMenuItem.Enabled = False
            編集ToolStripMenuItem.Enabled = False
            表示ToolStripMenuItem.Enabled = False
            印刷ToolStripMenuItem.Enabled = False
            環境設定ToolStripMenuItem.Enabled = False
            ヘルプToolStripMenuItem.Enabled = False
            ' Pending window messages are processed here so that the disabled menus repaint before
            ' the long preparation steps run.
            Application.DoEvents()                                   'アプリケーションスルー
            Panel入力状態.Enabled = False
            GroupBox1.Enabled = False
            GroupBox2.Enabled = False
            ToolStrip1.Enabled = False
            main_bord.Enabled = False
            StatusStrip1.Visible = False
        ElseIf JikuHyoji = 4 Then
            TabControl1.Enabled = False
        End If

        ' All six flags get the same value as HozonCHK, which here is False.
        HozonCHK = False
        stuvwxy = HozonCHK        '旧データ保存
        stuuwxy = HozonCHK
        stuvvxy = HozonCHK
        stuvxxy = HozonCHK
        sttvwxy = HozonCHK
        stuwwxy = HozonCHK

        ' These preparation routines run before the dialog opens, so they also run when the user
        ' later cancels.
        GaiyoSetteiCHK = False
        TatemonogaiDataChk()
        有開口壁筋かいChk()   '[１，２，３，４・・]用の開口リスト作成
        DataSeiri()
        '計算所要時間測定用
        HozonTime = 0
        ' With this set, the dialog asks for confirmation before an existing file is replaced.
        SaveFileDialog1.OverwritePrompt = True

        If FileChk = 2 Then   '耐震５用ﾌｧｲﾙ保存時
            ' The folder is chosen in this order: the type-specific folder (DATADRIVE here) if it
            ' is set and exists, then KihonFolder if it exists, then My Documents. For example, if
            ' DATADRIVE is "" and KihonFolder is missing, the dialog opens in My Documents.
            Path = KihonFolder
            If DATADRIVE = "" Then
                If System.IO.Directory.Exists(Path) Then
                    SaveFileDialog1.InitialDirectory = Path
                Else
                    SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                End If
            Else
                If System.IO.Directory.Exists(DATADRIVE) Then
                    SaveFileDialog1.InitialDirectory = DATADRIVE
                ElseIf System.IO.Directory.Exists(Path) Then
                    SaveFileDialog1.InitialDirectory = Path
                Else
                    SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                End If
            End If
            SaveFileDialog1.Filter = "耐震５用ﾌｧｲﾙ (*.ta5n)|*.ta5n"
        ElseIf FileChk = 200 Then    '倒壊解析用ファイル保存時
            Path = KihonFolder
            If WallstatDRIVE = "" Then
                If System.IO.Directory.Exists(Path) Then
                    SaveFileDialog1.InitialDirectory = Path
                Else
                    SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                End If
            Else
                If System.IO.Directory.Exists(WallstatDRIVE) Then
                    SaveFileDialog1.InitialDirectory = WallstatDRIVE
                ElseIf System.IO.Directory.Exists(Path) Then
                    SaveFileDialog1.InitialDirectory = Path
                Else
                    SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                End If
            End If
            SaveFileDialog1.Filter = "倒壊解析用ファイル(*.ta5w)|*.ta5w"
        ElseIf FileChk = 10 Then    '耐震Ⅲ用ファイル保存時
            Path = KihonFolder
            If T3DATADRIVE = "" Then
                If System.IO.Directory.Exists(Path) Then
                    SaveFileDialog1.InitialDirectory = Path
                Else
                    SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                End If
            Else
                If System.IO.Directory.Exists(T3DATADRIVE) Then
                    SaveFileDialog1.InitialDirectory = T3DATADRIVE
                ElseIf System.IO.Directory.Exists(Path) Then
                    SaveFileDialog1.InitialDirectory = Path
                Else
                    SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                End If
            End If
            SaveFileDialog1.Filter = "耐震Ⅲ用ﾌｧｲﾙ (*.ta3)|*.ta3"
        End If

        ' The suggested name is the current file name cut at its first dot. For example,
        ' "house.v2.ta5n" becomes "house", and the dialog's filter supplies the extension.
        If FileName = "" Then
            SaveFileDialog1.FileName = ""
        Else
            FileName5 = FileName
            If InStr(FileName5, ".") > 0 Then
                FileName5 = VB.Left(FileName5, InStr(FileName5, ".") - 1)
            End If
            SaveFileDialog1.FileName = FileName5
        End If
        ResultYes = SaveFileDialog1.ShowDialog()

        If ResultYes = DialogResult.OK Then
            ' Forward slashes are turned into backslashes so that the depth count below sees a
            ' single separator.
            SaveFileDialog1.FileName = Replace(SaveFileDialog1.FileName, "/", "\")

            FileName5 = SaveFileDialog1.FileName
            ' Each pass removes one leading path segment, for up to 11 passes. A path with at most
            ' 10 backslashes runs out of them within the loop and reaches FilenameOK. One with 11
            ' or more falls through to the "folder too deep" message. For example, "C:\a\b.ta5n"
            ' has 2 backslashes and passes.
            For wwmm = 1 To 11 Step 1
                If InStr(FileName5, "\") > 0 Then
                    wwhh = InStr(FileName5, "\")
                    FileName5 = Mid(FileName5, wwhh + 1)
                Else
                    GoTo FilenameOK
                End If
            Next wwmm
            MessageBox.Show("フォルダの階層が深すぎて、保存できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            GoTo TogSAKI

FilenameOK:
            ' A FileChk 200 save only runs the collapse-analysis export. It skips the lock
            ' handling and savefileALL, and the completion message is shown after the UI is
            ' restored.
            If FileChk = 200 Then
                倒壊解析用出力()
            Else
                If FileChk = 2 Then
                    ' The check compares the last 13 characters, which is exactly the length of
                    ' "AUTOSAVE.ta5n".
                    If VB.Right(SaveFileDialog1.FileName, 13) = "AUTOSAVE.ta5n" Then
                        MessageBox.Show("「AUTOSAVE.ta5n」の名前では、保存できません。" & vbCr & _
                         "別の名前で、保存して下さい。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        GoTo TogSAKI
                    End If

                    ' The lock file name is made by dropping the last 4 characters and appending
                    ' "$a5n". For example, "C:\d\x.ta5n" becomes "C:\d\x." and then "C:\d\x.$a5n".
                    YomikomiFileName = VB.Left(SaveFileDialog1.FileName, Len(SaveFileDialog1.FileName) - 4)
                    YomikomiFileName = YomikomiFileName & "$a5n"

                    ' Dir is given the Hidden attribute so that it also finds the hidden lock
                    ' file. It returns "" when no lock exists.
                    FileName5 = Dir(YomikomiFileName, FileAttribute.Hidden)

                    Dim sDate As Date = Date.Now
                    KIdoDate = sDate.ToLongDateString
                    KidoTime = sDate.ToLongTimeString

                    ' If there is no lock yet, any lock this instance already holds (from
                    ' KanriPCname) is unhidden and deleted first. A new lock is then written with
                    ' the host name, date and time, hidden, and recorded as owned by this
                    ' instance.
                    If FileName5 = "" Then
                        '初めてのアプリケーション起動
                        If HAYAIMONOGATI = True Then
                            Hozonfile5 = Dir(KanriPCname, FileAttribute.Hidden)
                            If Hozonfile5 <> "" Then
                                SetAttr(KanriPCname, FileAttribute.Normal)
                                File.Delete(KanriPCname)
                            End If
                        End If
                        FileOpen(1, YomikomiFileName, OpenMode.Output)   '作業用ファイルオープン
                        PrintLine(1, Hostname)
                        PrintLine(1, KIdoDate)
                        PrintLine(1, KidoTime)
                        FileClose(1)
                        SetAttr(YomikomiFileName, FileAttribute.Hidden)
                        HAYAIMONOGATI = True
                        KanriPCname = YomikomiFileName
                    Else
                        ' YusenkenChk is cleared before 優先権2 so that only that call can set it. If
                        ' it comes back True, the lock checks are skipped and the data is saved
                        ' directly.
                        YusenkenChk = False
                        優先権2()
                        If YusenkenChk = True Then
                            GoTo SaveONEGO
                        ElseIf Hostname = ZZ(0) Then
                            '優先権がある
                            HAYAIMONOGATI = True
                            KanriPCname = YomikomiFileName
                        ElseIf Hostname <> ZZ(0) Then
                            MessageBox.Show("既に、" & ZZ(0) & "で、開いています。" & vbCr & vbCr & _
                            "保存はできません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            GoTo TogSAKI
                        End If
                    End If

                ElseIf FileChk = 10 Then

                    ' A .ta3 save does not use a lock. Any lock held so far is deleted and all
                    ' lock state is cleared.
                    If HAYAIMONOGATI = True Then
                        Hozonfile5 = Dir(KanriPCname, FileAttribute.Hidden)
                        If Hozonfile5 <> "" Then
                            SetAttr(KanriPCname, FileAttribute.Normal)
                            File.Delete(KanriPCname)
                        End If
                    End If
                    HAYAIMONOGATI = False
                    KanriPCname = ""
                    YomikomiFileName = ""
                End If
SaveONEGO:
                savefileALL() 'データ保存
            End If

            ' The trimmed full path is stored in RirekiName before the two history routines run.
            RirekiName = Trim(SaveFileDialog1.FileName)
            読込リスト作成()     '読込リスト作成
            履歴リスト読込()

            ' The title suffix comes from SindanNaiyoChk values 1 to 5; any other value gets no
            ' suffix. When FormNameChk is False, the title uses EhimeSyosiki(3) followed by 様 if
            ' it is set, and otherwise only the suffix. When FormNameChk is True, it uses
            ' FileName.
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

TogSAKI:
        End If

        '初めの表示に戻す
        If JikuHyoji = 0 Then
            ファイルToolStripMenuItem.Enabled = True    'ポップアップメニュー
            ' The history menu is re-enabled only when KOJIFOLDACount > 0, so with no entries it
            ' stays disabled.
            If KOJIFOLDACount > 0 Then
                読込履歴ToolStripMenuItem.Enabled = True
            End If
            編集ToolStripMenuItem.Enabled = True
            表示ToolStripMenuItem.Enabled = True
            印刷ToolStripMenuItem.Enabled = True
            環境設定ToolStripMenuItem.Enabled = True
            ヘルプToolStripMenuItem.Enabled = True
            Application.DoEvents()                                   'アプリケーションスルー

            Panel入力状態.Enabled = True
            GroupBox1.Enabled = True
            GroupBox2.Enabled = True
            ToolStrip1.Enabled = True
            main_bord.Enabled = True
            StatusStrip1.Visible = True
        ElseIf JikuHyoji = 4 Then
            TabControl1.Enabled = True
        End If

        ' The completion message appears only for a FileChk 200 save that the user confirmed.
        If FileChk = 200 AndAlso ResultYes = DialogResult.OK Then
            MessageBox.Show("倒壊解析用データ出力が、完了しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' Exit Sub keeps the normal path from falling into the error handler below.
        Exit Sub
APPDOPro1:
        ' The error handler repeats the UI restore from the normal path. Without it, a failure
        ' would leave the menus and panels disabled.
        MessageBox.Show("保存操作が行えません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        '初めの表示に戻す
        If JikuHyoji = 0 Then
            ファイルToolStripMenuItem.Enabled = True    'ポップアップメニュー
            If KOJIFOLDACount > 0 Then
                読込履歴ToolStripMenuItem.Enabled = True
            End If
            編集ToolStripMenuItem.Enabled = True
            表示ToolStripMenuItem.Enabled = True
            印刷ToolStripMenuItem.Enabled = True
            環境設定ToolStripMenuItem.Enabled = True
            ヘルプToolStripMenuItem.Enabled = True
            Application.DoEvents()                                   'アプリケーションスルー
            Panel入力状態.Enabled = True
            GroupBox1.Enabled = True
            GroupBox2.Enabled = True
            ToolStrip1.Enabled = True
            main_bord.Enabled = True
            StatusStrip1.Visible = True
        ElseIf JikuHyoji = 4 Then
            TabControl1.Enabled = True
        End If
    End Sub

End Class
