' Lets the user pick a data file through the shared OpenFileDialog1, load it into the form, and
' put the window back in a usable state afterwards; a second routine shows the same dialog only
' for browsing. Loading first disables the menus and panels, then chooses a starting folder and
' checks the path depth and the extension. For .ta5n files it also keeps a hidden companion lock
' file that stores the host name and open time, so another PC is offered read-only mode. It then
' resets the view with FileNew and picks a data_read routine by extension. Finally it stores the
' folder in DATADRIVE and the bare name in FileName and builds the title bar.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileSystem
Imports System
Imports System.IO
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Control leaves through three exits: the cancel branch, the YOMIKOMI_SUB2 label, which
    ''' re-enables the controls after a refusal or error, and the YOMIKOMI_SUB3 label, which closes
    ''' the form.
    ''' </summary>
    Private Sub 読込操作()
        Dim YomikomiFolder As String
        Dim WW2, WW As String
        Dim ii As Integer
        Dim PP As Integer
        Dim vbAns As MsgBoxResult
        Dim AA2 As String
        Dim MojiLen As Integer
        PP = 0
        AA2 = ""
        ' Closes SankozuSansyo only when Sankozu is 100 and SankoFormChk is set, so it is not left
        ' open over the newly loaded data.
        If Sankozu = 100 And SankoFormChk = True Then
            SankozuSansyo.Close()
        End If
        ' Leaves before any control is disabled, so nothing needs restoring on this exit.
        If DXF_HyojiChk = True Then
            Exit Sub
        End If
        ' Unsaved data is flagged by HozonCHK; the default button is No, so pressing Enter keeps
        ' the current work.
        If HozonCHK = True Then
            vbAns = MessageBox.Show("保存されていないＤＡＴＡが有ります。" & vbCr & vbCr & "続けますか？", "確　認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If vbAns = DialogResult.No Then
                Exit Sub
            End If
        End If
        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        Panel入力状態.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ' Lets the disabled menus and panels repaint before the rest of the window is locked and
        ' the modal dialog appears.
        Application.DoEvents()
        ToolStrip1.Enabled = False
        main_bord.Enabled = False
        TabControl1.Enabled = False
        OpenFileDialog1.Title = "開く"
        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.AddExtension = True
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.ValidateNames = True
        ' The starting folder is DATADRIVE (the folder of the last loaded file, rebuilt at the end
        ' of a successful load) if it exists, otherwise KihonFolder, otherwise My Documents.
        YomikomiFolder = KihonFolder
        If DATADRIVE = "" Then
            If Directory.Exists(YomikomiFolder) = True Then
                OpenFileDialog1.InitialDirectory = YomikomiFolder
            Else
                OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            End If
        Else
            If Directory.Exists(DATADRIVE) = True Then
                OpenFileDialog1.InitialDirectory = DATADRIVE
            Else
                If Directory.Exists(YomikomiFolder) = True Then
                    OpenFileDialog1.InitialDirectory = YomikomiFolder
                Else
                    OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                End If
            End If
        End If
        ' FileChk 1 offers every supported format and FileChk 2 offers only .taw; any other value
        ' leaves the previous filter on the dialog.
        If FileChk = 1 Then
            OpenFileDialog1.Filter = "耐震５用ﾌｧｲﾙ (*.ta5n)|*.ta5n" & _
                "|耐震Ⅲ用ﾌｧｲﾙ (*.ta3)|*.ta3" & _
                "|耐震Ⅱ用ﾌｧｲﾙ (*.taw)|*.taw" & _
                "|耐震用ﾌｧｲﾙ|*.ta5n;*.ta3;*.taw" & _
                "|Converter用ﾌｧｲﾙ (*.tv5 *.tv3)|*.tv5;*.tv3" & _
                "|壁Chek用ﾌｧｲﾙ (*.kkbn *.kkb)|*.kkbn;*.kkb" & _
                "|すべてのﾌｧｲﾙ (*.*)|*.*"
            OpenFileDialog1.FileName = ""
        ElseIf FileChk = 2 Then
            OpenFileDialog1.Filter = "耐震Ⅱ用ﾌｧｲﾙ (*.taw)|*.taw"
            OpenFileDialog1.FileName = ""
        End If
        Dim myResult As DialogResult = OpenFileDialog1.ShowDialog
        If myResult = Windows.Forms.DialogResult.OK Then
            ' Forward slashes become backslashes so the separator counting below sees every folder
            ' level.
            OpenFileDialog1.FileName = Replace(OpenFileDialog1.FileName, "/", "\")
            WW2 = ""
            WW = OpenFileDialog1.FileName  '指定されたﾌｧｲﾙ名の読込(ファイル名.拡張子)
            ii = 1
            ' ii starts at 1 and grows by one per backslash, so "C:\d\house.ta5n" ends with ii =
            ' 3. An eleventh backslash pushes ii to 12 and the load is refused. This keeps paths
            ' within the eleven passes of the folder split loop further down.
            Do While InStr(WW, "\") > 0
                PP = InStr(WW, "\")
                WW = Mid(WW, PP + 1)
                ii = ii + 1
                If ii > 11 Then
                    MessageBox.Show("フォルダの階層が深すぎて、読込できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    GoTo YOMIKOMI_SUB2
                End If
            Loop
            ' The lock file name replaces the last four characters "ta5n" with "$a5n", so
            ' "C:\d\house.ta5n" is guarded by "C:\d\house.$a5n". Dir is called with vbHidden so
            ' the hidden lock file is still found.
            If LCase(Strings.Right(OpenFileDialog1.FileName, 4)) = "ta5n" Then
                YomikomiFileName = Strings.Left(OpenFileDialog1.FileName, Len(OpenFileDialog1.FileName) - 4)
                YomikomiFileName = YomikomiFileName & "$a5n"
                WW = Dir(YomikomiFileName, vbHidden)
                Dim KidoDT As DateTime
                KidoDT = DateTime.Now
                ' The date and time are taken before the lock is written, because the same values
                ' are stored in it.
                KIdoDate = KidoDT.ToLongDateString()
                KidoTime = KidoDT.ToLongTimeString()
                ' No lock exists yet. A lock this session already holds for an earlier file
                ' (HAYAIMONOGATI True) is deleted first. A new one is then written with three
                ' lines (host name, date, time) and hidden, and the session records itself as its
                ' holder.
                If WW = "" Then    'お知らせﾌｧｲﾙがないとき
                    If HAYAIMONOGATI = True Then
                        WW2 = Dir(KanriPCname, vbHidden)
                        If WW2 <> "" Then
                            SetAttr(KanriPCname, vbNormal)
                            File.Delete(KanriPCname)
                        End If
                    End If
                    ' File number 1 is opened and closed right here, so it must not already be in
                    ' use when this runs.
                    FileOpen(1, YomikomiFileName, OpenMode.Output)
                    PrintLine(1, Hostname)
                    PrintLine(1, KIdoDate)
                    PrintLine(1, KidoTime)
                    FileClose(1)
                    SetAttr(YomikomiFileName, vbHidden)
                    HAYAIMONOGATI = True
                    KanriPCname = YomikomiFileName
                Else
                    ' A lock already exists. 優先権 is called with YusenkenChk cleared, and if it
                    ' comes back True the form is closed through YOMIKOMI_SUB3.
                    YusenkenChk = False
                    優先権()
                    If YusenkenChk = True Then
                        GoTo YOMIKOMI_SUB3
                    End If
                    ' When ZZ(0) matches this machine's Hostname, the user may force the load
                    ' after two confirmations, both defaulting to No.
                    If Hostname = ZZ(0) Then
                        vbAns = MessageBox.Show("既に、このＰＣで、開いています。" & vbCr & vbCr & _
                                                     "もし、先回不具合が有り、このＰＣで開いていない場合でも" & vbCr & _
                                                     "表示される場合は、強制的に読み込むことができます。" & vbCr & vbCr & "読み込みしますか？" & vbCr, _
                                                                                                        "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                        If vbAns = DialogResult.Yes Then
                            vbAns = MessageBox.Show("選択したファイルを、強制的に読み込みますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                            If vbAns = DialogResult.Yes Then
                                ' After 前回ロック解除 the session takes ownership of the lock path, so a
                                ' later load or close treats it as this PC's lock.
                                Call 前回ロック解除()
                                HAYAIMONOGATI = True
                                KanriPCname = YomikomiFileName
                            Else
                                GoTo YOMIKOMI_SUB2
                            End If
                        Else
                            GoTo YOMIKOMI_SUB2
                        End If
                    Else
                        ' The lock belongs to another host, so the file is opened read-only.
                        ' HAYAIMONOGATI stays False while KanriPCname keeps the path. The
                        ' deletions guarded by HAYAIMONOGATI therefore never remove the other PC's
                        ' lock.
                        vbAns = MessageBox.Show("既に、" & ZZ(0) & "で、開いています。" & vbCr & vbCr & _
                                            "読込専用で、開きますか？" & vbCr & vbCr & _
                                            "そのままのファイル名では、保存はできません。" & vbCr & _
                                            "「名前を付けて保存」から、保存はできます。", _
                                            "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                        If vbAns = DialogResult.Yes Then
                            Call 前回ロック解除()
                            HAYAIMONOGATI = False
                            KanriPCname = YomikomiFileName
                        Else
                            GoTo YOMIKOMI_SUB2
                        End If
                    End If
                End If
            Else
                ' The empty branches act as a whitelist: kkb, kkbn, taw, ta3, tv5 and tv3 pass and
                ' anything else is rejected. kkbn needs its own four-character test because its
                ' last three characters are "kbn".
                If LCase(Strings.Right(OpenFileDialog1.FileName, 3)) = "kkb" Then
                ElseIf LCase(Strings.Right(OpenFileDialog1.FileName, 4)) = "kkbn" Then
                ElseIf LCase(Strings.Right(OpenFileDialog1.FileName, 3)) = "taw" Then
                ElseIf LCase(Strings.Right(OpenFileDialog1.FileName, 3)) = "ta3" Then
                ElseIf LCase(Strings.Right(OpenFileDialog1.FileName, 3)) = "tv5" Then
                ElseIf LCase(Strings.Right(OpenFileDialog1.FileName, 3)) = "tv3" Then
                Else
                    MessageBox.Show("選択したファイルは、読み込みできません。", "読込エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    GoTo YOMIKOMI_SUB2
                End If
                ' Formats without locking release any lock this session held and clear all lock
                ' state, so no stale path is reused on the next .ta5n load.
                If HAYAIMONOGATI = True Then
                    WW2 = Dir(KanriPCname, vbHidden)
                    If WW2 <> "" Then
                        SetAttr(KanriPCname, vbNormal)
                        File.Delete(KanriPCname)
                    End If
                End If
                HAYAIMONOGATI = False
                KanriPCname = ""
                YomikomiFileName = ""
            End If
            ' The zoom resets from HyojunBairitu; for example, a value of 10 gives 10 × 0.005 +
            ' 0.023 = 0.073. The origin returns to 0,0.
            scaleFactor = HyojunBairitu * 0.005 + 0.023
            GentenX = 0
            GentenY = 0
            ToolStrip概要.Checked = False
            ToolStrip１階.Checked = False
            ToolStrip２階.Checked = False
            ToolStrip３階.Checked = False
            ToolStrip計算結果.Checked = False
            ToolStripＸ方向軸組.Checked = False
            ToolStripＹ方向軸組.Checked = False
            ToolStrip斜め軸組.Checked = False
            ' GamenHyojiChk is raised only for the duration of FileNew, which clears the previous
            ' drawing before new data is read.
            GamenHyojiChk = True
            FileNew()
            GamenHyojiChk = False
            Me.Text = "耐震Check5"
            FileName = ""
            ' Each extension goes to its reader: ta5n and ta3 share data_read, and tv5 and tv3
            ' share data_read3, which receives the variant through SubFileChk (5 or 3).
            If LCase(Strings.Right(OpenFileDialog1.FileName, 4)) = "ta5n" Then
                data_read()
            ElseIf LCase(Strings.Right(OpenFileDialog1.FileName, 3)) = "ta3" Then
                data_read()
            ElseIf LCase(Strings.Right(OpenFileDialog1.FileName, 3)) = "taw" Then
                data_read2()
            ElseIf LCase(Strings.Right(OpenFileDialog1.FileName, 3)) = "tv5" Then
                SubFileChk = 5
                data_read3()
            ElseIf LCase(Strings.Right(OpenFileDialog1.FileName, 3)) = "tv3" Then
                SubFileChk = 3
                data_read3()
            ElseIf LCase(Strings.Right(OpenFileDialog1.FileName, 4)) = "kkbn" Then
                data_read4()
            ElseIf LCase(Strings.Right(OpenFileDialog1.FileName, 3)) = "kkb" Then
                data_read4()
            Else
                MessageBox.Show("選択したファイルは、読み込みできません。", "読込エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                GoTo YOMIKOMI_SUB2
            End If
            ' DATADRIVE is rebuilt by appending each segment up to and including its backslash,
            ' which leaves only the bare name in AA2. The trailing backslash is then dropped:
            ' "C:\d\house.ta5n" gives DATADRIVE "C:\d" and FileName "house.ta5n". RirekiName keeps
            ' the full path.
            DATADRIVE = ""
            AA2 = OpenFileDialog1.FileName
            RirekiName = OpenFileDialog1.FileName
            For MojiLen = 0 To 10
                If InStr(AA2, "\") > 0 Then
                    DATADRIVE = DATADRIVE & Strings.Left(AA2, InStr(AA2, "\"))
                    AA2 = Mid(AA2, InStr(AA2, "\") + 1)
                Else
                    Exit For
                End If
            Next
            DATADRIVE = Strings.Left(DATADRIVE, Len(DATADRIVE) - 1)
            FileName = AA2
            'ﾌｧｲﾙ名を表示する
            If SindanNaiyoChk = 1 Then   '診断時
                If FormNameChk = False Then
                    If EhimeSyosiki(3) <> "" Then
                        Me.Text = ("耐震Check5　　　" & EhimeSyosiki(3) & "　様　　補強前")
                    Else
                        Me.Text = ("耐震Check5　　　補強前")
                    End If
                Else
                    Me.Text = ("耐震Check5　　　" & FileName & "　補強前")
                End If
            ElseIf SindanNaiyoChk = 2 Then   '診断改修
                If FormNameChk = False Then
                    If EhimeSyosiki(3) <> "" Then
                        Me.Text = ("耐震Check5　　　" & EhimeSyosiki(3) & "　様　　補強後")
                    Else
                        Me.Text = ("耐震Check5　　　補強後")
                    End If
                Else
                    Me.Text = ("耐震Check5　　　" & FileName & "　補強後")
                End If
            ElseIf SindanNaiyoChk = 3 Then   '耐震診断
                If FormNameChk = False Then
                    If EhimeSyosiki(3) <> "" Then
                        Me.Text = ("耐震Check5　　　" & EhimeSyosiki(3) & "　様　　診断時")
                    Else
                        Me.Text = ("耐震Check5　　　診断時")
                    End If
                Else
                    Me.Text = ("耐震Check5　　　" & FileName & "　診断時")
                End If
            ElseIf SindanNaiyoChk = 4 Then   '耐震診断
                If FormNameChk = False Then
                    If EhimeSyosiki(3) <> "" Then
                        Me.Text = ("耐震Check5　　　" & EhimeSyosiki(3) & "　様　　改修診断時")
                    Else
                        Me.Text = ("耐震Check5　　　改修診断時")
                    End If
                Else
                    Me.Text = ("耐震Check5　　　" & FileName & "　改修診断時")
                End If
            ElseIf SindanNaiyoChk = 5 Then   '耐震診断
                If FormNameChk = False Then
                    If EhimeSyosiki(3) <> "" Then
                        Me.Text = ("耐震Check5　　　" & EhimeSyosiki(3) & "　様　　改修完了時")
                    Else
                        Me.Text = ("耐震Check5　　　改修完了時")
                    End If
                Else
                    Me.Text = ("耐震Check5　　　" & FileName & "　改修完了時")
                End If
            Else    '何も入力されていないとき
                If FormNameChk = False Then
                    If EhimeSyosiki(3) <> "" Then
                        Me.Text = ("耐震Check5　　　" & EhimeSyosiki(3) & "　様")
                    Else
                        Me.Text = ("耐震Check5　　　")
                    End If
                Else
                    Me.Text = ("耐震Check5　　　" & FileName)
                End If
            End If
            読込リスト作成()
            履歴リスト読込()
        Else
            ファイルToolStripMenuItem.Enabled = True
            ' On cancel, the load-history menu returns only when KOJIFOLDACount is above zero, and
            ' the edit and display menus only when JikuHyoji is not 4.
            If KOJIFOLDACount > 0 Then
                読込履歴ToolStripMenuItem.Enabled = True
            End If
            印刷ToolStripMenuItem.Enabled = True
            If JikuHyoji <> 4 Then
                編集ToolStripMenuItem.Enabled = True
                表示ToolStripMenuItem.Enabled = True
            End If
            環境設定ToolStripMenuItem.Enabled = True
            ヘルプToolStripMenuItem.Enabled = True
            Application.DoEvents()
            Panel入力状態.Enabled = True
            GroupBox1.Enabled = True
            GroupBox2.Enabled = True
            ToolStrip1.Enabled = True
            main_bord.Enabled = True
            TabControl1.Enabled = True
            Exit Sub
        End If
' Shared exit after a refused or failed load; besides restoring the controls as the cancel branch
' does, it moves focus to Panel設計概要.
YOMIKOMI_SUB2:
        ファイルToolStripMenuItem.Enabled = True
        If KOJIFOLDACount > 0 Then
            読込履歴ToolStripMenuItem.Enabled = True
        End If
        環境設定ToolStripMenuItem.Enabled = True
        ヘルプToolStripMenuItem.Enabled = True
        印刷ToolStripMenuItem.Enabled = True
        If JikuHyoji <> 4 Then
            編集ToolStripMenuItem.Enabled = True
            表示ToolStripMenuItem.Enabled = True
        End If
        Application.DoEvents()
        Panel入力状態.Enabled = True
        GroupBox1.Enabled = True
        GroupBox2.Enabled = True
        ToolStrip1.Enabled = True
        main_bord.Enabled = True
        TabControl1.Enabled = True
        Panel設計概要.Focus()
        Exit Sub
' The form closes here without re-enabling anything, because the window is going away.
YOMIKOMI_SUB3:
        Me.Close()
    End Sub
    ''' <summary>
    ''' Shows the dialog only so the user can look inside either the program's startup folder
    ''' (SelectKabeNo 1) or KihonFolder (SelectKabeNo 2); the chosen file is not read. Any other
    ''' SelectKabeNo keeps the dialog's previous folder, title and filter.
    ''' </summary>
    Private Sub 確認読込操作()
        Dim SS As DialogResult
        Dim WW As Boolean
        Dim AA2 As String
        WW = False
        AA2 = ""
        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        表示２ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        ' The input panel's enabled state is saved before it is disabled and restored as it was,
        ' since it may already have been off.
        WW = Panel入力状態.Enabled
        Panel入力状態.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        Application.DoEvents()
        ToolStrip1.Enabled = False
        main_bord.Enabled = False
        TabControl1.Enabled = False
        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.AddExtension = True
        OpenFileDialog1.CheckFileExists = True
        OpenFileDialog1.ValidateNames = True

        If SelectKabeNo = 1 Then
            OpenFileDialog1.InitialDirectory = Application.StartupPath
            OpenFileDialog1.Title = "耐震Check5フォルダ内確認"
            OpenFileDialog1.Filter = "耐震Chek5起動ﾌｫﾙﾀﾞ(*.*)|*.*|耐震Chek5アプリ(*.exe)|*.exe"
        ElseIf SelectKabeNo = 2 Then
            OpenFileDialog1.InitialDirectory = KihonFolder
            OpenFileDialog1.Title = "ﾃﾞﾌｫﾙﾄDATAﾌｫﾙﾀﾞ内確認"
            OpenFileDialog1.Filter = "ﾃﾞﾌｫﾙﾄDATAﾌｫﾙﾀﾞ(*.*)|*.*|耐震Chek5用ﾌｧｲﾙ (*.ta5n)|*.ta5n"
        End If
        OpenFileDialog1.FileName = ""
        ' Whatever the dialog returns, the same restore steps follow.
        SS = OpenFileDialog1.ShowDialog
        If SS <> DialogResult.OK Then
        End If
        ファイルToolStripMenuItem.Enabled = True
        ' The load-history menu comes back only when KOJIFOLDACount is above zero.
        If KOJIFOLDACount > 0 Then
            読込履歴ToolStripMenuItem.Enabled = True
        End If
        環境設定ToolStripMenuItem.Enabled = True
        ヘルプToolStripMenuItem.Enabled = True
        Application.DoEvents()
        Panel入力状態.Enabled = WW
        GroupBox1.Enabled = True
        GroupBox2.Enabled = True
        ToolStrip1.Enabled = True
        main_bord.Enabled = True
        TabControl1.Enabled = True
        ' The print menu is re-enabled only when JikuHyoji is 4. Otherwise the edit menu and both
        ' display menus are re-enabled instead.
        If JikuHyoji = 4 Then
            印刷ToolStripMenuItem.Enabled = True
        Else
            編集ToolStripMenuItem.Enabled = True
            表示ToolStripMenuItem.Enabled = True
            表示２ToolStripMenuItem.Enabled = True
        End If
    End Sub
End Class
