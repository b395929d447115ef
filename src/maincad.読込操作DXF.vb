' Loads a DXF drawing chosen by the user and checks a set of password fields. The load routine
' locks the menus and input controls, shows an open dialog that starts in the folder remembered in
' DXFDRIVE, rejects paths that are too deep, and calls data_readDXF. It then switches the display
' menus to back-data view, redraws with GamenSaihyoji, stores the file's folder back into DXFDRIVE
' and unlocks the form. The check routine reads the shared fields PASSWORD1, PASSWORD3 and
' Time_PASSWORD, rewrites Time_PASSWORD(2) and leaves its result in PTypeChk.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "メニュー処理部"
    Private Sub 読込操作DXF()
        Dim Str As String
        Dim Avj1, Avj2 As Integer
        Dim MSG7 As DialogResult
        Dim WRK1$, WRK2$, WRK3$
        WRK1 = ""
        WRK2 = ""
        WRK3 = ""
        Avj1 = 0
        Avj2 = 0
        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        表示２ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False

        ' Pending messages are processed so the disabled menus are drawn before the remaining
        ' controls are locked and the modal dialog opens.
        Application.DoEvents()
        Panel入力状態.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ToolStrip1.Enabled = False
        main_bord.Enabled = False
        TabControl1.Enabled = False

        OpenFileDialog1.Title = "開く"
        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.AddExtension = True     '自動的にへ拡張子を付与
        OpenFileDialog1.CheckFileExists = True  '存在しないﾌｧｲﾙを入力
        OpenFileDialog1.ValidateNames = True    'ファイル名の正当性をチェックする
        '----<<<<2016/04/18>>>>----
        If DXFDRIVE = "" Then
            ' With no remembered folder, the dialog opens in KihonFolder if it exists, otherwise
            ' in My Documents.
            If System.IO.Directory.Exists(KihonFolder) Then
                OpenFileDialog1.InitialDirectory = KihonFolder
            Else
                OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            End If
        Else
            OpenFileDialog1.InitialDirectory = DXFDRIVE
        End If
        OpenFileDialog1.Filter = "ＤＸＦファイル(*.dxf)|*.dxf"
        OpenFileDialog1.FileName = ""                  '表示ファイル名
        MSG7 = OpenFileDialog1.ShowDialog() 'ダイアログ表示
        If MSG7 = DialogResult.OK Then
            ' Forward slashes become backslashes so that the depth count and the folder extraction
            ' below see every separator.
            OpenFileDialog1.FileName = Replace(OpenFileDialog1.FileName, "/", "\")
            WRK2 = OpenFileDialog1.FileName '選択ファイル名
            Avj1 = 1
' This loop counts path parts: Avj1 starts at 1 and gains one per backslash, so "C:\a\b\x.dxf"
' gives 4.
Foldertype:
            If InStr(WRK2, "\") > 0 Then
                Avj2 = InStr(WRK2, "\")
                WRK2 = Mid(WRK2, Avj2 + 1)
                Avj1 = Avj1 + 1
                GoTo Foldertype
            End If
            ' A path with 11 or more backslashes gives 12 or more and is refused, which skips both
            ' the read and the DXFDRIVE update.
            If Avj1 > 11 Then
                System.Windows.Forms.MessageBox.Show("フォルダの階層が深すぎて、読込できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                編集ToolStripMenuItem.Enabled = True
                表示ToolStripMenuItem.Enabled = True
                表示２ToolStripMenuItem.Enabled = True
                印刷ToolStripMenuItem.Enabled = True
                GoTo Read_file_end2
            End If
            ''*********************************************************
            ''撤去管理データが存在する場合の読み込み処理
            ''*********************************************************
            data_readDXF()

            一般表示ToolStripMenuItem.Checked = False
            一般バックデータ表示ToolStripMenuItem.Checked = False
            バックデータ表示ToolStripMenuItem.Checked = True
            ' After a read, the back-data display entry is the checked one and all three display
            ' modes are shown.
            ToolStripSeparator27.Visible = True
            一般表示ToolStripMenuItem.Visible = True
            一般バックデータ表示ToolStripMenuItem.Visible = True
            バックデータ表示ToolStripMenuItem.Visible = True
            Application.DoEvents()
            ' The floor panel is enabled only when Kaidate is positive.
            If Kaidate > 0 Then Panel上下階枠.Enabled = True
            GamenSaihyoji()

            編集ToolStripMenuItem.Enabled = True
            表示ToolStripMenuItem.Enabled = True
            表示２ToolStripMenuItem.Enabled = True
            印刷ToolStripMenuItem.Enabled = True

            'フォルダ名「Folder」とファイル名「Filename」からドライブ名「drive」を抽出する
            DXFDRIVE = ""
            ' DXFDRIVE is rebuilt by appending each part up to and including its backslash:
            ' "C:\a\b\x.dxf" gives "C:\a\b\", and the last backslash is trimmed to "C:\a\b". Paths
            ' that pass the depth check end through the no-backslash exit before the 11-part cap.
            Str = OpenFileDialog1.FileName
            Avj1 = 0
FolderLoop:
            If InStr(Str, "\") <= 0 Then GoTo DriveFound
            DXFDRIVE = DXFDRIVE & Strings.Left(Str, InStr(Str, "\"))
            Str = Mid(Str, InStr(Str, "\") + 1)
            Avj1 = Avj1 + 1
            If Avj1 > 10 Then GoTo DriveFound
            GoTo FolderLoop
DriveFound:
            DXFDRIVE = Strings.Left(DXFDRIVE, Len(DXFDRIVE) - 1)
        Else
            ファイルToolStripMenuItem.Enabled = True
            ' The history menu returns only when KOJIFOLDACount is positive.
            If KOJIFOLDACount > 0 Then 読込履歴ToolStripMenuItem.Enabled = True
            '常時操作を許容
            編集ToolStripMenuItem.Enabled = True
            表示ToolStripMenuItem.Enabled = True
            表示２ToolStripMenuItem.Enabled = True
            印刷ToolStripMenuItem.Enabled = True
            環境設定ToolStripMenuItem.Enabled = True
            ヘルプToolStripMenuItem.Enabled = True
            Application.DoEvents()
            Panel入力状態.Enabled = True
            GroupBox1.Enabled = True
            GroupBox2.Enabled = True
            ToolStrip1.Enabled = True
            main_bord.Enabled = True
            TabControl1.Enabled = True
            ' A cancelled dialog ends here, so DXFDRIVE keeps its earlier value.
            Exit Sub
        End If
' This tail is shared by a successful read and the depth refusal.
Read_file_end2:
        ファイルToolStripMenuItem.Enabled = True
        If KOJIFOLDACount > 0 Then 読込履歴ToolStripMenuItem.Enabled = True
        '常時操作を許容
        環境設定ToolStripMenuItem.Enabled = True
        ヘルプToolStripMenuItem.Enabled = True
        Application.DoEvents()
        Panel入力状態.Enabled = True
        GroupBox1.Enabled = True
        GroupBox2.Enabled = True
        ToolStrip1.Enabled = True
        main_bord.Enabled = True
        TabControl1.Enabled = True
    End Sub
#End Region
    '********************************************************************************
    '           暗号から解読したパスワードが有効かをチェックする (2012/04/24)
    '********************************************************************************
    Private Sub PasswordCHK13()
        Dim AAA() As String
        Dim Avj As Integer
        Dim WRK1, WRK2, WRK3 As String
        WRK1 = ""
        WRK2 = ""
        WRK3 = ""
        ' Both copies of Time_PASSWORD must match first; otherwise PTypeChk becomes 1 and
        ' Time_PASSWORD(2) is not rebuilt.
        If Time_PASSWORD(0) <> Time_PASSWORD(3) Then
            PTypeChk = 1
            Exit Sub
        End If
        ' When PASSWORD1 lacks the expected prefix or suffix, the routine returns with PTypeChk
        ' unchanged.
        If Strings.Left(PASSWORD1, TcgWbb) <> abcTaPw Then Exit Sub
        If Strings.Right(PASSWORD1, TdgWbb) <> abdTaPw Then Exit Sub
        ' The first five characters are dropped, and the text is cut at the first occurrence of
        ' abdTaPw.
        WRK2 = Mid(PASSWORD1, 6)
        If Strings.Right(WRK2, TdgWbb) = abdTaPw Then
            If Strings.Right(WRK2, TdgWbb) = abdTaPw Then
                WRK1 = Strings.Left(WRK2, InStr(WRK2, abdTaPw) - 1)
                WRK2 = WRK1
                WRK1 = ""
            End If
        End If
        ' Hyphens are removed, and every chunk that starts at an odd position is turned into the
        ' character with that code.
        For Avj = 1 To Len(WRK2)
            WRK3 = Mid(WRK2, Avj, 1)
            If WRK3 <> "-" Then WRK1 = WRK1 & WRK3
        Next
        WRK2 = "" : WRK3 = ""
        For Avj = 1 To Len(WRK1) Step 2
            WRK2 = WRK2 & ChrW(Mid(WRK1, Avj, TegWbb))
        Next
        ' The result is divided by TegWbb, reassembled from four slices and offset by TagWbb.
        WRK2 = Trim(Str((Val(WRK2) / TegWbb)))
        WRK3 = WRK3 & Mid(WRK2, 1, TegWbb)
        WRK3 = WRK3 & Mid(WRK2, TcgWbb, TegWbb)
        WRK3 = WRK3 & Mid(WRK2, TbgWbb, TegWbb)
        WRK3 = WRK3 & Mid(WRK2, TdgWbb, TegWbb)
        If Strings.Right(PASSWORD1, TdgWbb) = abdTaPw Then WRK1 = Trim(Str(Val(WRK3) - TagWbb))
        ' The value is left-padded with zeros to 8 digits, both here and after the scaling below.
        If Len(WRK1) < 8 Then
            For Avj = 1 To 8 - Len(WRK1)
                WRK1 = "0" & WRK1
            Next
        End If
        WRK2 = ""
        WRK2 = WRK2 & Mid(WRK1, 1, TegWbb)
        WRK2 = WRK2 & Mid(WRK1, TbgWbb, TegWbb)
        WRK2 = WRK2 & Mid(WRK1, TcgWbb, TegWbb)
        WRK2 = WRK2 & Mid(WRK1, TdgWbb, TegWbb)
        WRK2 = Trim(Str(Val(WRK2) * TdgWbb))
        If Len(WRK2) < 8 Then
            For Avj = 1 To 8 - Len(WRK2)
                WRK2 = "0" & WRK2
            Next
        End If
        ' Only a value equal to both Time_PASSWORD entries passes; any other value sets PTypeChk
        ' to 1.
        If WRK2 = Time_PASSWORD(0) And WRK2 = Time_PASSWORD(3) Then
            If Strings.Right(PASSWORD1, 3) = abdTaPw Then PTypeChk = 759746300
        Else
            PTypeChk = 1
        End If
        Time_PASSWORD(2) = ""
        ReDim AAA(2)
        ' Time_PASSWORD(2) joins the decimal character codes of Time_PASSWORD(0). Its first 8
        ' digits and the rest are scaled separately and wrapped in the abg, abh and abi markers.
        For Avj = 1 To Len(Time_PASSWORD(0))
            Time_PASSWORD(2) = Time_PASSWORD(2) & Trim(Str(AscW(Mid(Time_PASSWORD(0), Avj, 1))))
        Next
        AAA(0) = Trim(Str(Val(Strings.Left(Time_PASSWORD(2), 8)) * TbgWbb))
        AAA(1) = Trim(Str(Val(Mid(Time_PASSWORD(2), 9)) * TcgWbb))
        Time_PASSWORD(2) = abgTaPw & AAA(0) & abhTaPw & AAA(1) & abiTaPw
        ' The PASSWORD3 stage runs only when the first stage did not set 1. An empty PASSWORD3
        ' keeps the earlier result.
        If PTypeChk <> 1 Then
            If PASSWORD3 = "" Then Exit Sub
            If Strings.Left(PASSWORD3, TcgWbb) = abeTaPw And Strings.Right(PASSWORD3, TdgWbb) = abfTaPw Then
                AAA(0) = Mid(PASSWORD3, 6)
                AAA(0) = Strings.Left(AAA(0), Len(AAA(0)) - TdgWbb)
                ' PASSWORD3 is split at abhTaPw and each half is rescaled. The comparison uses the
                ' two halves in swapped order, and a match gives 759746315.
                AAA(1) = Trim(Str(Val(Strings.Left(AAA(0), InStr(AAA(0), abhTaPw) - 1)) / TdgWbb * TcgWbb))
                AAA(2) = Trim(Str(Val(Mid(AAA(0), InStr(AAA(0), abhTaPw) + 1)) / TegWbb * TbgWbb))
                If Time_PASSWORD(2) = abgTaPw & AAA(2) & abhTaPw & AAA(1) & abiTaPw Then
                    PTypeChk = 759746315
                Else
                    PTypeChk = 759746300
                End If
            Else
                PTypeChk = 759746300
            End If
        End If
    End Sub

End Class
