Option Strict Off
Option Explicit On
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "名前を付けて保存する処理(2019/10/04)"
#Region "名前を付けて保存する処理(2019/10/04)"
    ''' <summary>
    ''' Runs the .ta3 save-as flow in a fixed order. A licence check may close the form, then the
    ''' controls are locked, the save flags are cleared and the data steps run. Next come the save
    ''' dialog and a folder-depth check, then savefileALL, the history update and the title. The
    ''' controls are re-enabled at every exit.
    ''' </summary>
    Private Sub 名前保存操作2()
        Dim Ekey As String
        Dim Time_T As Date
        Dim Slash_PLACE As Integer
        Dim hoka_PLACE As Integer
        Dim wariko_flag As Integer
        Dim result As DialogResult
        Dim FDRV As String
        Dim FDIR As String
        Dim FB As String
        Dim FN As String
        Dim FE As String
        Dim FileNameMoto As String

        Slash_PLACE = 0
        hoka_PLACE = 0
        FDRV = ""
        FDIR = ""
        FN = ""
        FE = ""

        ' With FileHozonChk True, any runtime error jumps to On_Error_GoTo1, which reports it and
        ' re-enables the controls. Otherwise each failing line is skipped and the following steps
        ' still run.
        If FileHozonChk Then
            On Error GoTo On_Error_GoTo1
        Else
            On Error Resume Next
        End If

        ' The check block runs only when PTypeChk is not 1; a value of 1 skips it and goes
        ' straight on to the save steps.
        If PTypeChk <> 1 Then
            ' If either helper executable is in the startup folder, the check uses the work file
            ' and the running processes. Otherwise it uses the stored registry values and the
            ' password prompt.
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                ' Without Ta5work.DAT in TempPath the form closes.
                If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                    '' 読込Check
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    ' The work file is read as three lines in fixed order: record type, USBID,
                    ' then a date. Under Option Strict Off the third line is converted to Date
                    ' implicitly, and a bad value raises an error that the mode set above handles.
                    Ekey = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Time_T = LineInput(fileNO)
                    FileClose(fileNO)

                    If Ekey = "一般耐震診断" Then
                        ' Only the first process named Ta5HspCk1 decides. GoTo proceed0 skips the
                        ' Close after the loop, so the form closes there only when no such process
                        ' is running.
                        For Each p As Process In Process.GetProcesses()
                            If p.ProcessName = "Ta5HspCk1" Then
                                ' Abs below 1 means DateDiff reports zero days between Datechk and
                                ' Time_T, in either order. Any other count closes the form.
                                If 1 > Math.Abs(DateDiff("d", Datechk, Time_T)) Then
                                    PTypeChk = 859746220
                                Else
                                    Me.Close()
                                End If
                                GoTo proceed0
                            End If
                        Next
                        Me.Close()
proceed0:
                    ElseIf Ekey = "精密耐震診断" Then
                        ' Same rule for the detailed-diagnosis record and the Ta5HspCk2 process. A
                        ' record type matching neither value closes the form at once.
                        For Each p As Process In Process.GetProcesses()
                            If p.ProcessName = "Ta5HspCk2" Then
                                If 1 > Math.Abs(DateDiff("d", Datechk, Time_T)) Then
                                    PTypeChk = 859746225
                                Else
                                    Me.Close()
                                End If
                                GoTo proceed1
                            End If
                        Next
                        Me.Close()
proceed1:
                    Else
                        Me.Close()
                    End If
                Else
                    Me.Close()
                End If
            Else
                ' Both stored passwords are Base64 text of UTF-8 bytes. An empty value is left
                ' empty and not decoded, and malformed Base64 raises an error.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                Else
                    Dim bytestr As Byte()
                    bytestr = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytestr)    'Unicode(ユニコード)にデコード
                End If
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    Dim bytestr As Byte()
                    bytestr = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(bytestr)    'Unicode(ユニコード)にデコード
                End If
                Time_PASSWORD(0) = ""
                ' Each of the four contract values adds its Mid piece only when it is exactly 4
                ' characters long. Other lengths, including a missing value read as empty, add
                ' nothing, so Time_PASSWORD(0) can come out shorter.
                Ekey = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(Ekey) = 4 Then
                    Time_PASSWORD(0) = Mid(Ekey, TegWbb, TegWbb)
                End If
                Ekey = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(Ekey) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Ekey, TegWbb, TegWbb)
                End If
                Ekey = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(Ekey) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Ekey, TegWbb, TegWbb)
                End If
                Ekey = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(Ekey) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Ekey, TegWbb, TegWbb)
                End If
                Time_PASSWORD(3) = ""
                Dim CheckReg As Microsoft.Win32.RegistryKey
                CheckReg = Microsoft.Win32.Registry.CurrentUser
                ' OpenSubKey returns Nothing for a missing key, and Time_PASSWORD(3) then stays
                ' empty. A missing value gives Len 0, so it is skipped like a wrong-length one.
                CheckReg = CheckReg.OpenSubKey(abkTaPw)
                If CheckReg Is Nothing Then
                Else
                    Ekey = CheckReg.GetValue("ProNo01")
                    If Len(Ekey) = 4 Then
                        Time_PASSWORD(3) = Mid(Ekey, TegWbb, TegWbb)
                    End If
                    Ekey = CheckReg.GetValue("ProNo02")
                    If Len(Ekey) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Ekey, TegWbb, TegWbb)
                    End If
                    Ekey = CheckReg.GetValue("ProNo03")
                    If Len(Ekey) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Ekey, TegWbb, TegWbb)
                    End If
                    Ekey = CheckReg.GetValue("ProNo04")
                    If Len(Ekey) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Ekey, TegWbb, TegWbb)
                    End If
                End If
                ' PTypeChk is set to 1 before the prompt. With no stored PASSWORD1, or if
                ' PasswordCHK19 leaves it at 1, the form closes just below.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK19()
                End If
            End If
            ' Execution continues after Me.Close, so the save steps below still run in that case.
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If

        ' JikuHyoji 0 locks the menus, panels and toolbar, and 4 locks only TabControl1; any other
        ' value locks nothing. DoEvents lets the disabled menus repaint before the data steps run.
        If JikuHyoji = 0 Then
            ''2011/03/07************************
            ファイルToolStripMenuItem.Enabled = False
            読込履歴ToolStripMenuItem.Enabled = False
            編集ToolStripMenuItem.Enabled = False
            表示ToolStripMenuItem.Enabled = False
            印刷ToolStripMenuItem.Enabled = False
            環境設定ToolStripMenuItem.Enabled = False
            ヘルプToolStripMenuItem.Enabled = False
            System.Windows.Forms.Application.DoEvents()
            Panel入力状態.Enabled = False
            GroupBox1.Enabled = False
            GroupBox2.Enabled = False
            ToolStrip1.Enabled = False
            main_bord.Enabled = False
            StatusStrip1.Visible = False
        ElseIf JikuHyoji = 4 Then
            TabControl1.Enabled = False
        End If

        ' All six save flags are cleared together by copying HozonCHK.
        HozonCHK = False
        stuvwxy = HozonCHK
        stuuwxy = HozonCHK
        stuvvxy = HozonCHK
        stuvxxy = HozonCHK
        sttvwxy = HozonCHK
        stuwwxy = HozonCHK

        ' These data steps run before the dialog opens, so they take effect even if the user then
        ' cancels.
        GaiyoSetteiCHK = False
        TatemonogaiDataChk()
        有開口壁筋かいChk()
        DataSeiri()

        HozonTime = 0
        Me.SaveFileDialog1.OverwritePrompt = True
        ' The folder is KihonFolder if it exists, else My Documents. A non-empty DATADRIVE is used
        ' as it stands, without a check that it exists.
        If DATADRIVE = "" Then
            If System.IO.Directory.Exists(KihonFolder) Then
                Me.SaveFileDialog1.InitialDirectory = KihonFolder
            Else
                Me.SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            End If
        Else
            Me.SaveFileDialog1.InitialDirectory = DATADRIVE
        End If
        ' Only .ta3 is offered, and OverwritePrompt makes the dialog ask before replacing an
        ' existing file.
        Me.SaveFileDialog1.Filter = "耐震Ⅲﾌｧｲﾙ (*.ta3)|*.ta3"
        'ファイル名を取得
        FileNameMoto = FileName
        ' FileName itself is cut at its first dot, so "house.v2.ta3" is offered as "house".
        ' FileNameMoto keeps the full name for restoring on cancel. After OK, FileName keeps the
        ' cut form, which the title shows when FormNameChk is True.
        If FileName = "" Then
            Me.SaveFileDialog1.FileName = ""
        Else
            If InStr(FileName, ".") > 0 Then
                FileName = Strings.Left(FileName, InStr(FileName, ".") - 1)
            End If
            Me.SaveFileDialog1.FileName = FileName
        End If

        'ファイル名をタイトルバーに表示
        result = SaveFileDialog1.ShowDialog()
        If result = Windows.Forms.DialogResult.OK Then
            FB = SaveFileDialog1.FileName
            wariko_flag = 1
            ' Each pass strips one leading folder from FB, and wariko_flag passes 11 only when an
            ' 11th backslash is removed, so at most 10 are accepted. "C:\a\b\c\d\e\f\g\h\i\x.ta3"
            ' has 10 and passes; one more folder is refused.
            Do
                If InStr(FB, "\") > 0 Then
                    Slash_PLACE = InStr(FB, "\")
                    FB = Mid(FB, Slash_PLACE + 1)
                Else
                    Exit Do
                End If
                wariko_flag = wariko_flag + 1
            Loop While wariko_flag <= 11
            ' A refused path jumps to exelinkB, skipping the save, the history and the title but
            ' still re-enabling the controls. FileName keeps its cut form on this path.
            If wariko_flag > 11 Then
                System.Windows.Forms.MessageBox.Show("フォルダの階層が深すぎて、保存できません。", "注意", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Exclamation)
                GoTo exelinkB
            End If
            ' No lock-file step runs before savefileALL for this type. The history entry is the
            ' chosen path, trimmed.
            savefileALL()
            RirekiName = Trim(SaveFileDialog1.FileName)
            Call 読込リスト作成()
            Call 履歴リスト読込()
            ' With FormNameChk False, the title shows EhimeSyosiki(3) plus 様 when that is set,
            ' else only the stage. With True, it shows FileName. SindanNaiyoChk 1 to 5 picks the
            ' stage word; any other value adds none.
            If SindanNaiyoChk = 1 Then
                If FormNameChk = False Then
                    If EhimeSyosiki(3) <> "" Then
                        Me.Text = "耐震Check5" & "　　　" & EhimeSyosiki(3) & "　様　　補強前"
                    Else
                        Me.Text = "耐震Check5" & "　　　" & "補強前"
                    End If
                Else
                    Me.Text = "耐震Check5" & "　　　" & FileName & "　補強前"
                End If
            ElseIf SindanNaiyoChk = 2 Then
                If FormNameChk = False Then
                    If EhimeSyosiki(3) <> "" Then
                        Me.Text = "耐震Check5" & "　　　" & EhimeSyosiki(3) & "　様　　補強後"
                    Else
                        Me.Text = "耐震Check5" & "　　　" & "補強後"
                    End If
                Else
                    Me.Text = "耐震Check5" & "　　　" & FileName & "　補強後"
                End If
            ElseIf SindanNaiyoChk = 3 Then
                If FormNameChk = False Then
                    If EhimeSyosiki(3) <> "" Then
                        Me.Text = "耐震Check5" & "　　　" & EhimeSyosiki(3) & "　様　　診断時"
                    Else
                        Me.Text = "耐震Check5" & "　　　" & "診断時"
                    End If
                Else
                    Me.Text = "耐震Check5" & "　　　" & FileName & "　診断時"
                End If
            ElseIf SindanNaiyoChk = 4 Then
                If FormNameChk = False Then
                    If EhimeSyosiki(3) <> "" Then
                        Me.Text = "耐震Check5" & "　　　" & EhimeSyosiki(3) & "　様　　改修診断時"
                    Else
                        Me.Text = "耐震Check5" & "　　　" & "改修診断時"
                    End If
                Else
                    Me.Text = "耐震Check5" & "　　　" & FileName & "　改修診断時"
                End If
            ElseIf SindanNaiyoChk = 5 Then
                If FormNameChk = False Then
                    If EhimeSyosiki(3) <> "" Then
                        Me.Text = "耐震Check5" & "　　　" & EhimeSyosiki(3) & "　様　　改修完了時"
                    Else
                        Me.Text = "耐震Check5" & "　　　" & "改修完了時"
                    End If
                Else
                    Me.Text = "耐震Check5" & "　　　" & FileName & "　改修完了時"
                End If
            Else
                If FormNameChk = False Then
                    If EhimeSyosiki(3) <> "" Then
                        Me.Text = "耐震Check5" & "　　　" & EhimeSyosiki(3) & "　様"
                    Else
                        Me.Text = "耐震Check5" & "　　　"
                    End If
                Else
                    Me.Text = "耐震Check5" & "　　　" & FileName
                End If
            End If
        Else
            ' On cancel, FileName gets back its full name, undoing the cut made for the dialog.
            FileName = FileNameMoto
        End If
exelinkB:

        ' Reached after a save, a cancel or a depth refusal. The history menu is enabled only when
        ' KOJIFOLDACount shows at least one entry.
        If JikuHyoji = 0 Then
            '2011/03/07************************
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
            Panel入力状態.Enabled = True
            GroupBox1.Enabled = True
            GroupBox2.Enabled = True
            ToolStrip1.Enabled = True
            main_bord.Enabled = True
            StatusStrip1.Visible = True
        ElseIf JikuHyoji = 4 Then
            TabControl1.Enabled = True
        End If
        ' Keeps the normal path from falling into the error handler below.
        Exit Sub

        '########################################
        '-------ローカルエラー処理ルーチン-------
        '########################################
On_Error_GoTo1:
        ' Restores the same controls as the normal exit, so an error does not leave the form
        ' disabled. FileName is not restored on this path.
        MessageBox.Show("保存操作が行えません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1)
        If JikuHyoji = 0 Then
            '2011/03/07************************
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
#End Region
#End Region
End Class
