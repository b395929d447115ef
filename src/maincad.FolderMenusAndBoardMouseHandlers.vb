' Handles menu commands that change which folder data is opened from and saved to, swapping
' between the default folder (KihonFolder) and an alternate folder (TaihiDRIVE). It also copies
' that folder to the clipboard, starts a fresh AUTOSAVE file after a protection check, and opens
' the SankozuSansyo grid-line batch window. Mouse handlers drag three wall-spec panels and pan
' ShigutiSubBord inside ShigutiMainBord. The folder and auto-open paths share one order: stop
' Timer2, set FileChk, load or create the file, restart Timer2 only if JidoHozonChk is set, then
' reset TimerHozonChk and HozonTime. The drag handlers only read IsDragging and DiffPoint, and
' clear IsDragging on left-button release.
Imports Microsoft.Win32
Imports System.Text

Partial Public Class maincad
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Makes the default folder the data folder. On Yes, if the data folder was the alternate, it
    ''' just switches. Otherwise a second question decides whether the old data folder becomes the
    ''' new alternate. Example: DATADRIVE=A, TaihiDRIVE=B, default=K; Yes then Yes gives
    ''' DATADRIVE=K, TaihiDRIVE=A, while Yes then No gives DATADRIVE=K, TaihiDRIVE=B.
    ''' </summary>
    Private Sub デフォルトフォルダToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles デフォルトフォルダToolStripMenuItem.Click

        Dim kari As String
        Dim kari1 As String
        Dim kari2 As String

        kari = ""
        kari1 = ""
        kari2 = ""

        ' KihonFolder passes through the dialog's InitialDirectory, so the open dialog also starts
        ' there, and kari holds the value read back.
        OpenFileDialog1.InitialDirectory = KihonFolder
        kari = OpenFileDialog1.InitialDirectory

        ' This is a plain string comparison, so paths that differ only in case or a trailing
        ' backslash count as different folders.
        If DATADRIVE = kari Then
            MessageBox.Show("現在のフォルダが、" & vbCr & _
                            "DATAの「開く・保存」に使用する" & vbCr & _
                            "デフォルトフォルダ：ライブラリ＞ドキュメント＞耐震Check5" & vbCr & _
                            "です。", "フォルダ確認", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

        Else
            kari1 = "DATAの「開く・保存」に使用する" & vbCr & _
                    "現在のフォルダ" & vbCr & _
                    DATADRIVE & vbCr & vbCr & _
                    "デフォルトフォルダ：ライブラリ＞ドキュメント＞耐震Check5" & vbCr & _
                    kari & vbCr & vbCr & _
                    "退避フォルダ" & vbCr & _
                    TaihiDRIVE & vbCr & vbCr & _
                    "デフォルトフォルダに設定します。" & vbCr & vbCr & "よろしいですか？"

            If MessageBox.Show(kari1, "確認", _
                        MessageBoxButtons.YesNo, _
                        MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) _
                        = DialogResult.Yes Then

                ' When the data folder already is the alternate, there is nothing new to keep as
                ' an alternate, so the second question is skipped.
                If DATADRIVE = TaihiDRIVE Then
                    DATADRIVE = kari
                Else
                    kari1 = "現在のフォルダを、退避フォルダに設定します。" & vbCr & vbCr & "よろしいですか？"
                    If MessageBox.Show(kari1, "確認", _
                        MessageBoxButtons.YesNo, _
                        MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                        ' kari2 holds the old data folder so it survives the overwrite of
                        ' DATADRIVE.
                        kari2 = DATADRIVE
                        DATADRIVE = kari
                        TaihiDRIVE = kari2
                    Else
                        DATADRIVE = kari
                    End If
                End If
            End If
        End If

        ' This reload runs on every path, including the "already current" message and a No answer.
        ' Timer2 is off during 読込操作 so it cannot fire mid-load. The auto-open handler sets FileChk
        ' to 100 instead of 1.
        Timer2.Enabled = False
        FileChk = 1

        読込操作()

        ' After the load, the timer restarts only when auto-save is enabled, and the saved flag
        ' and minute count start again from zero.
        If JidoHozonChk = True Then
            Timer2.Enabled = True
        Else
            Timer2.Enabled = False
        End If
        TimerHozonChk = False                       ' タイマー　保存済
        HozonTime = 0                               ' タイマー計測時間 Min

        Panel設計概要.Select()

    End Sub

    ''' <summary>
    ''' Mirror of the default-folder handler with the roles reversed. Example: DATADRIVE=A,
    ''' TaihiDRIVE=B, Yes then Yes gives DATADRIVE=B, TaihiDRIVE=A, so using it again toggles
    ''' between the two folders.
    ''' </summary>
    Private Sub 退避フォルダToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 退避フォルダToolStripMenuItem.Click

        Dim kari As String
        Dim kari1 As String
        Dim kari2 As String

        kari = ""
        kari1 = ""
        kari2 = ""

        OpenFileDialog1.InitialDirectory = KihonFolder
        kari = OpenFileDialog1.InitialDirectory

        ' The equality test runs before the empty test, so when both folders are "" the "already
        ' current" message appears instead of the "not set" one.
        If DATADRIVE = TaihiDRIVE Then
            MessageBox.Show("現在のフォルダが、" & vbCr & _
                            "DATAの「開く・保存」に使用する" & vbCr & _
                            "退避フォルダ" & vbCr & _
                            TaihiDRIVE & vbCr & _
                            "です。", "フォルダ確認", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

        ElseIf TaihiDRIVE = "" Then
            ' Even here the handler falls through to the reload below.
            MessageBox.Show("退避フォルダが設定されていません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        Else

            kari1 = "DATAの「開く・保存」に使用する" & vbCr & _
                    "現在のフォルダ" & vbCr & _
                    DATADRIVE & vbCr & vbCr & _
                    "デフォルトフォルダ：ライブラリ＞ドキュメント＞耐震Check5" & vbCr & _
                    kari & vbCr & vbCr & _
                    "退避フォルダ" & vbCr & _
                    TaihiDRIVE & vbCr & vbCr & _
                    "退避フォルダに設定します。" & vbCr & vbCr & "よろしいですか？"


            If MessageBox.Show(kari1, "確認", _
                        MessageBoxButtons.YesNo, _
                        MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) _
                        = DialogResult.Yes Then

                ' If the data folder is the default folder, it is not offered as an alternate,
                ' because the other menu item can always return to it.
                If DATADRIVE = kari Then
                    DATADRIVE = TaihiDRIVE
                Else
                    kari1 = "現在のフォルダを、退避フォルダに設定します。" & vbCr & vbCr & "よろしいですか？"
                    If MessageBox.Show(kari1, "確認", _
                        MessageBoxButtons.YesNo, _
                        MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                        ' Same three-step swap as the default handler, through kari2.
                        kari2 = DATADRIVE
                        DATADRIVE = TaihiDRIVE
                        TaihiDRIVE = kari2
                    Else
                        DATADRIVE = TaihiDRIVE
                    End If
                End If
            End If
        End If

        ' Same stop, load, restart sequence as the default-folder handler.
        Timer2.Enabled = False
        FileChk = 1

        読込操作()

        If JidoHozonChk = True Then
            Timer2.Enabled = True
        Else
            Timer2.Enabled = False
        End If
        TimerHozonChk = False                       ' タイマー　保存済
        HozonTime = 0                               ' タイマー計測時間 Min

        Panel設計概要.Select()

    End Sub

    ''' <summary>
    ''' Puts the data folder path on the clipboard as text. The True argument asks for the data to
    ''' stay available after the program exits.
    ''' </summary>
    Private Sub フォルダクリップToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles フォルダクリップToolStripMenuItem.Click

        ' With no data folder set, it returns without showing any prompt.
        If DATADRIVE = "" Then
            Return
        End If

        If System.Windows.Forms.MessageBox.Show("現在のＤＡＴＡ保存位置を、" & vbCr & _
                                                "クリップボードへコピーします。" & vbCr & vbCr & _
                                                "よろしいですか？" & vbCr & vbCr & _
                                                "エクスプローラの上段に右クリックで貼付て、" & vbCr & _
                                                "Enterキーで、場所が表示できます。", _
                                                    "確認", System.Windows.Forms.MessageBoxButtons.YesNo, _
                                                            System.Windows.Forms.MessageBoxIcon.Information, _
                                                            System.Windows.Forms.MessageBoxDefaultButton.Button1) _
                                        = DialogResult.Yes Then
            Clipboard.SetDataObject(DATADRIVE, True)
        End If

    End Sub

    ''' <summary>
    ''' Starts a fresh file named AUTOSAVE.ta5n. If PTypeChk is not already 1, a protection check
    ''' runs first, and the form is closed whenever that check leaves PTypeChk at 1.
    ''' </summary>
    Private Sub AUTO開くToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AUTO開くToolStripMenuItem.Click

        Dim DateWork As Date                             ' 日付保存記録
        Dim PASSWORDkari1 As String
        Dim PASSWORDkari2 As String

        Dim Passkari As String                              ' プロテクト用コード
        Dim byteArray As Byte()                             ' パスワードコード

        PASSWORDkari1 = ""
        PASSWORDkari2 = ""

        ' HozonCHK marks unsaved data. The default button is No (Button2), so pressing Enter
        ' cancels.
        If HozonCHK = True Then
            If MessageBox.Show("保存されていないＤＡＴＡが有ります。" & vbCr & vbCr & _
                                "続けますか？", _
                                                    "確　認", System.Windows.Forms.MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Return
            End If
        End If

        ' プロテクト確認
        If PTypeChk = 1 Then
        Else
            ' Dir returns "" when no file matches. If either helper executable is in the startup
            ' folder, the work-file check is used; otherwise the registry check is used.
            If Dir(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" Or _
                Dir(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                ' A missing work file sets PTypeChk to 1, which leads to the close below.
                If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) = "" Then
                    PTypeChk = 1
                Else
                    ' The work file is read as three lines: a mode label, USBID, and a date. The
                    ' date line is converted implicitly to Date.
                    fileNO = FreeFile()

                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    PASSWORDkari1 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    DateWork = LineInput(fileNO)
                    FileClose(fileNO)

                    ' For this label, a running process named Ta5HspCk1 must exist. DateDiff
                    ' counts day boundaries, so |diff| < 1 means the stored date and Datechk fall
                    ' on the same day. Example: the same day gives 0 and passes; the next day
                    ' gives 1 and closes the form.
                    If PASSWORDkari1 = "一般耐震診断" Then
                        'プロセスの取得
                        For Each p As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ta5HspCk1" Then

                                If Math.Abs(DateDiff("d", Datechk, DateWork)) < 1 Then
                                    PTypeChk = &H33424C6C
                                Else
                                    Me.Close()
                                End If
                                ' The jump skips the fallback assignment below, so a matched
                                ' process keeps the code just set.
                                GoTo number1
                            End If
                        Next
                        ' Reached only when no process with that name was found.
                        PTypeChk = 1
number1:
                    ElseIf PASSWORDkari1 = "精密耐震診断" Then
                        'プロセスの取得
                        For Each p As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ta5HspCk2" Then

                                If Math.Abs(DateDiff("d", Datechk, DateWork)) < 1 Then
                                    PTypeChk = &H33424C71
                                Else
                                    Me.Close()
                                End If
                                GoTo number2
                            End If
                        Next
                        PTypeChk = 1
number2:
                    Else
                        ' Any other label counts as a failed check.
                        PTypeChk = 1
                    End If
                End If
            Else
                ' パスワード
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")

                If PASSWORD1 = "" Then
                Else
                    byteArray = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = Encoding.UTF8.GetString(byteArray)
                End If

                ' パスワード
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")

                If PASSWORD3 = "" Then
                Else
                    byteArray = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = Encoding.UTF8.GetString(byteArray)
                End If

                '' プロテクト用　変数
                Time_PASSWORD(0) = ""

                ' Ｒｅｇｉｓｔｒｙ用
                Passkari = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(Passkari) = 4 Then
                    Time_PASSWORD(0) = Mid(Passkari, TegWbb, TegWbb)
                End If

                Passkari = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(Passkari) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Passkari, TegWbb, TegWbb)
                End If

                Passkari = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(Passkari) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Passkari, TegWbb, TegWbb)
                End If

                Passkari = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(Passkari) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Passkari, TegWbb, TegWbb)
                End If

                '' プロテクト用　変数
                Time_PASSWORD(3) = ""
                Dim subKey As RegistryKey
                subKey = Registry.CurrentUser
                subKey = subKey.OpenSubKey(abkTaPw)
                If subKey Is Nothing Then
                Else

                    Passkari = CStr(subKey.GetValue("ProNo01"))
                    If Len(Passkari) = 4 Then
                        Time_PASSWORD(3) = Mid(Passkari, TegWbb, TegWbb)
                    End If

                    Passkari = CStr(subKey.GetValue("ProNo02"))
                    If Len(Passkari) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Passkari, TegWbb, TegWbb)
                    End If

                    Passkari = CStr(subKey.GetValue("ProNo03"))
                    If Len(Passkari) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Passkari, TegWbb, TegWbb)
                    End If

                    Passkari = CStr(subKey.GetValue("ProNo04"))
                    If Len(Passkari) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Passkari, TegWbb, TegWbb)
                    End If

                End If


                ' PTypeChk is set to 1 first, so the form closes unless PasswordCHK15 changes it.
                ' With an empty PASSWORD1, PasswordCHK15 is never called.
                PTypeChk = 1

                If PASSWORD1 = "" Then
                Else
                    Call PasswordCHK15()
                End If

            End If

            ' This one test closes the form for every check path that ended at 1.
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If

        'ファイルチェック
        FileChk = 100

        ' The whole UI is locked while the new file is built. DoEvents lets the disabled state
        ' repaint first. 編集, 表示, 印刷 and Panel入力状態 are not re-enabled later in this handler.
        Timer2.Enabled = False                      ' タイマー　off

        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        Application.DoEvents()
        Panel入力状態.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        Application.DoEvents()
        ToolStrip1.Enabled = False
        main_bord.Enabled = False
        TabControl1.Enabled = False

        ' The display scale comes from HyojunBairitu. Example: 100 × 0.005 + 0.023 = 0.523. The
        ' origin and all view toggles are reset before the new file is made.
        scaleFactor = HyojunBairitu * 0.005 + 0.023     '2MΦなし　画面　表示用 縮尺
        GentenX = 0                                     ' ７、通り　X座標　既定位置へ
        GentenY = 0                                     ' ７、通り　Y座標　既定位置へ
        ToolStrip概要.Checked = False
        ToolStrip１階.Checked = False
        ToolStrip２階.Checked = False
        ToolStrip３階.Checked = False
        ToolStrip計算結果.Checked = False
        ToolStripＸ方向軸組.Checked = False
        ToolStripＹ方向軸組.Checked = False
        ToolStrip斜め軸組.Checked = False

        ' GamenHyojiChk is true only while FileNew runs, and it is cleared before data_read
        ' refreshes the screen.
        GamenHyojiChk = True                            ' 画面表示

        FileNew()                                       'ファイルを新規

        GamenHyojiChk = False                           ' 画面表示
        data_read()                                     '画面　表示変更

        ' The name is assigned after FileNew and data_read, so the new document ends up with this
        ' name.
        FileName = "AUTOSAVE.ta5n"                          'ファイルを名前を付けて保存者 Rename

        ファイルToolStripMenuItem.Enabled = True
        ' The history menu comes back only when KOJIFOLDACount is above zero.
        If KOJIFOLDACount > 0 Then
            読込履歴ToolStripMenuItem.Enabled = True
        End If
        環境設定ToolStripMenuItem.Enabled = True
        ヘルプToolStripMenuItem.Enabled = True
        GroupBox1.Enabled = True
        GroupBox2.Enabled = True
        ToolStrip1.Enabled = True
        main_bord.Enabled = True
        TabControl1.Enabled = True

        ' Same timer restart as the folder handlers.
        If JidoHozonChk = True Then
            Timer2.Enabled = True
        Else
            Timer2.Enabled = False
        End If

        TimerHozonChk = False                       ' タイマー　保存済

        HozonTime = 0                               ' タイマー計測時間 Min

        Panel設計概要.Focus()

    End Sub

    ''' <summary>
    ''' Remembers the checked axis-label option in MMM (1, 2 or 3; a later checked item wins, and
    ''' MMM is unchanged if none is checked). It then forces the default option, redraws, locks the
    ''' UI and opens SankozuSansyo in mode 10.
    ''' </summary>
    Private Sub 通芯任意一括ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 通芯任意一括ToolStripMenuItem.Click

        ' With SinCount=0 the handler does nothing at all.
        If SinCount = 0 Then
            Return
        End If

        Sankozu = 10

        If デフォルトToolStripMenuItem.Checked = True Then
            MMM = 1
        End If
        If 環境設定内容ToolStripMenuItem.Checked = True Then
            MMM = 2
        End If
        If 任意軸名ToolStripMenuItem.Checked = True Then
            MMM = 3
        End If

        デフォルトToolStripMenuItem.Checked = True
        環境設定内容ToolStripMenuItem.Checked = False
        任意軸名ToolStripMenuItem.Checked = False
        ' The redraw happens after the option is forced, so the grid shows default labels before
        ' the window opens.
        GamenSaihyoji()

        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        Application.DoEvents()
        Panel入力状態.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ToolStrip1.Enabled = False
        main_bord.Enabled = False

        ' Show is modeless, so this handler returns with the menus and boards still disabled.
        SankozuSansyo.Show()

    End Sub

    ''' <summary>
    ''' Same as the previous handler, but with Sankozu=11 and without touching the label options or
    ''' redrawing.
    ''' </summary>
    Private Sub 通芯座標一括ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 通芯座標一括ToolStripMenuItem.Click

        If SinCount = 0 Then
            Return
        End If

        Sankozu = 11

        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        Application.DoEvents()
        Panel入力状態.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ToolStrip1.Enabled = False
        main_bord.Enabled = False

        SankozuSansyo.Show()

    End Sub

    ''' <summary>
    ''' The panel's Tag picks which of the three panels moves; any other Tag moves nothing. The new
    ''' location is the old one plus (mouse − DiffPoint). Example: a panel at (100,50) with
    ''' DiffPoint (10,5) and the mouse at (30,5) moves to (120,50).
    ''' </summary>
    Private Sub Panel壁仕様_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel壁仕様設定新.MouseMove, _
                                                                                                                     Panel壁仕様変更表.MouseMove, _
                                                                                                                     Panel壁仕様複写.MouseMove
        Dim TX As Integer
        Dim TY As Integer

        Select Case sender.tag
            Case 1
                If IsDragging Then
                    TX = Panel壁仕様設定新.Location.X + e.X - DiffPoint.X
                    TY = Panel壁仕様設定新.Location.Y + e.Y - DiffPoint.Y
                    Panel壁仕様設定新.Location = New Point(TX, TY)
                End If
            Case 2
                If IsDragging Then
                    TX = Panel壁仕様変更表.Location.X + e.X - DiffPoint.X
                    TY = Panel壁仕様変更表.Location.Y + e.Y - DiffPoint.Y
                    Panel壁仕様変更表.Location = New Point(TX, TY)
                End If
            Case 3
                If IsDragging Then
                    TX = Panel壁仕様複写.Location.X + e.X - DiffPoint.X
                    TY = Panel壁仕様複写.Location.Y + e.Y - DiffPoint.Y
                    Panel壁仕様複写.Location = New Point(TX, TY)
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Only a left-button release ends the drag. All three cursors are reset, whichever panel
    ''' raised the event.
    ''' </summary>
    Private Sub Panel壁仕様_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel壁仕様複写.MouseUp, _
                                                                                                                   Panel壁仕様設定新.MouseUp, _
                                                                                                                   Panel壁仕様変更表.MouseUp
        If e.Button <> Windows.Forms.MouseButtons.Left Then
            Return
        End If

        IsDragging = False

        Panel壁仕様設定新.Cursor = Cursors.Default
        Panel壁仕様変更表.Cursor = Cursors.Default
        Panel壁仕様複写.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Selecting Panel3 can make TabPage4 scroll. The vertical position is saved first and written
    ''' back afterwards, so a click does not move the view; the horizontal position is set to 0.
    ''' </summary>
    Private Sub 地盤基礎_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage4.Click, Panel3.Click, _
                                                                                            GroupBox21.Click, GroupBox23.Click, GroupBox24.Click, GroupBox25.Click

        Dim Xoutput As Single

        Xoutput = TabPage4.VerticalScroll.Value
        Panel3.Select()
        TabPage4.AutoScrollPosition = New System.Drawing.Point(0, CInt(Xoutput))

    End Sub

    ''' <summary>
    ''' Same save-and-restore as the handler above: selecting the sub board would otherwise scroll
    ''' the main board.
    ''' </summary>
    Private Sub ShigutiMainBord_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShigutiMainBord.MouseEnter
        Dim Xoutput As Single
        Xoutput = ShigutiMainBord.VerticalScroll.Value
        ShigutiSubBord.Select()
        ShigutiMainBord.AutoScrollPosition = New System.Drawing.Point(0, CInt(Xoutput))
    End Sub

    ''' <summary>
    ''' Same body as the main-board handler, so entering either board keeps the vertical scroll
    ''' position.
    ''' </summary>
    Private Sub ShigutiSubBord_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShigutiSubBord.MouseEnter
        Dim Xoutput As Single
        Xoutput = ShigutiMainBord.VerticalScroll.Value
        ShigutiSubBord.Select()
        ShigutiMainBord.AutoScrollPosition = New System.Drawing.Point(0, CInt(Xoutput))
    End Sub

    ''' <summary>
    ''' Restores the cursor when the pointer leaves the board, whether or not a drag was in
    ''' progress.
    ''' </summary>
    Private Sub ShigutiSubBord_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShigutiSubBord.MouseLeave
        ShigutiSubBord.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Focus lets sub_bord receive keyboard and wheel input as soon as the pointer enters it.
    ''' </summary>
    Private Sub sub_Bord_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles sub_bord.MouseEnter
        sub_bord.Focus()

    End Sub

    ''' <summary>
    ''' Pans only when the sub board is larger than the main board in at least one dimension. Each
    ''' axis is clamped to [main − sub, 0]. Example: widths 1000 and 600 allow X from −400 to 0; a
    ''' computed −500 becomes −400. An axis that is not larger stays at 0.
    ''' </summary>
    Private Sub ShigutiSubBord_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ShigutiSubBord.MouseMove
        Dim X As Integer
        Dim Y As Integer

        If ShigutiSubBord.Width > ShigutiMainBord.Width Or _
                 ShigutiSubBord.Height > ShigutiMainBord.Height Then
            If IsDragging Then
                If ShigutiSubBord.Width > ShigutiMainBord.Width Then
                    X = ShigutiSubBord.Location.X + e.X - DiffPoint.X

                    If X > 0 Then
                        X = 0
                    End If

                    If ShigutiSubBord.Width + X < ShigutiMainBord.Width Then
                        X = ShigutiMainBord.Width - ShigutiSubBord.Width
                    End If
                Else
                    X = 0
                End If

                If ShigutiSubBord.Height > ShigutiMainBord.Height Then
                    Y = ShigutiSubBord.Location.Y + e.Y - DiffPoint.Y

                    If Y > 0 Then
                        Y = 0
                    End If

                    If ShigutiSubBord.Height + Y < ShigutiMainBord.Height Then
                        Y = ShigutiMainBord.Height - ShigutiSubBord.Height
                    End If
                Else
                    Y = 0
                End If

                ShigutiSubBord.Location = New Point(X, Y)

                ' Each branch gives the same result as Point(−X, −Y), because negating 0 is 0. The
                ' scroll position is kept opposite to the board offset.
                If X = 0 And Y = 0 Then
                    ShigutiMainBord.AutoScrollPosition = New System.Drawing.Point(0, 0)
                ElseIf X = 0 Then
                    ShigutiMainBord.AutoScrollPosition = New System.Drawing.Point(0, (0 - Y))
                ElseIf Y = 0 Then
                    ShigutiMainBord.AutoScrollPosition = New System.Drawing.Point((0 - X), 0)
                Else
                    ShigutiMainBord.AutoScrollPosition = New System.Drawing.Point((0 - X), (0 - Y))
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' The drag ends only on a left-button release, and only while the sub board is oversized;
    ''' otherwise IsDragging stays as it was.
    ''' </summary>
    Private Sub ShigutiSubBord_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ShigutiSubBord.MouseUp
        'マウスの左ボタンの時
        '  「ドラッグ中」は解除する
        If ShigutiSubBord.Width > ShigutiMainBord.Width Or _
               ShigutiSubBord.Height > ShigutiMainBord.Height Then
            If e.Button <> Windows.Forms.MouseButtons.Left Then
                Return
            End If

            IsDragging = False

            ShigutiSubBord.Cursor = Cursors.Default

        End If

    End Sub


End Class
