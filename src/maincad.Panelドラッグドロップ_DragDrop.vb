' Handles a single file dropped onto the main form's drop panel and opens it. For one extension it
' also manages a hidden lock file next to the data file, holding host name, date and time.
' HAYAIMONOGATI and KanriPCname record the lock this instance owns, and YomikomiFileName holds the
' lock path for the file being opened. After the lock step the form is reset, a reader is chosen
' by extension, then autosave, the folder and file-name split, the lists, the title bar and the
' menus are restored in that order. PswKakunin reads stored registry values, builds key strings
' from them and sets PTypeChk to one of several fixed codes.
Option Strict Off
Option Explicit On

Imports System
Imports Microsoft
Imports Microsoft.VisualBasic
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.IO
Imports Microsoft.Win32

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every early Exit Sub here leaves the drop panel visible and the menus unchanged, because
    ''' hiding and enabling only happen at the end.
    ''' </summary>
    Private Sub Panelドラッグドロップ_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Panelドラッグドロップ.DragDrop

        Dim Filenames() As String               'ドラッグされたファイル
        Dim j As Integer                        'カウンタ

        Dim WORK1 As String = ""                'ファイル名を格納する文字列
        Dim WORK2 As String = ""                '要否確認用ファイル名を格納する文字列
        Dim WORK3 As String = ""

        ' Later steps reread ListBox1.Items(0) as the path, so clearing first guarantees that item
        ' 0 belongs to this drop.
        ListBox1.Items.Clear()

        'ドロップしたファイルを取得してFilenames配列に格納
        Filenames = e.Data.GetData(DataFormats.FileDrop, False)

        '変換処理

        For j = 0 To UBound(Filenames) : Filenames(j) = Replace(Filenames(j), "/", "\") : Next
        ' Slashes were turned into backslashes just above, so the folder split near the end, which
        ' looks only for "\", sees every separator.
        ListBox1.Items.AddRange(Filenames)

        ' An empty drop returns silently and nothing on the form changes.
        If ListBox1.Items.Count = 0 Then

            Exit Sub

        ElseIf ListBox1.Items.Count > 1 Then

            ' Several files at once are refused with a warning rather than opening the first one.
            MessageBox.Show("ファイルが複数のため、読み込みできません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub

        End If

        ' Extension checks compare the last 4 or 3 characters in lower case, so "HOUSE.TA5N" takes
        ' the same branch as "house.ta5n".
        WORK1 = ListBox1.Items(0).ToString

        ' Only this format uses the lock file that tells other PCs the data is open.
        If LCase$(Microsoft.VisualBasic.Right(WORK1, 4)) = "ta5n" Then

            ' The lock path replaces the final "ta5n" with "$a5n", e.g. "C:\w\a.ta5n" gives
            ' "C:\w\a.$a5n".
            YomikomiFileName = Microsoft.VisualBasic.Left(WORK1, Len(WORK1) - 4)
            YomikomiFileName = YomikomiFileName & "$a5n"

            ' Dir$ with vbHidden also finds hidden files, so an existing lock gives a non-empty
            ' result and an absent one gives "".
            WORK2 = Dir$(YomikomiFileName, vbHidden)

            Dim Aho As Date

            ' One Date.Now value feeds both strings, so the stored date and time come from the
            ' same instant.
            Aho = Date.Now

            KIdoDate = Aho.ToLongDateString

            KidoTime = Aho.ToLongTimeString

            ' No lock exists, so this PC claims the file.
            If WORK2 = "" Then

                ' If this instance already holds a lock for another file, that lock is released
                ' before the new one is written.
                If HAYAIMONOGATI Then

                    WORK3 = Dir$(KanriPCname, vbHidden)

                    If WORK3 <> "" Then

                        ' The attribute is set back to Normal before deleting, matching how locks
                        ' are written hidden.
                        SetAttr(KanriPCname, FileAttribute.Normal)

                        File.Delete(KanriPCname)

                    End If

                End If

                ' File number 1 is opened, written and closed before anything else uses it; the
                ' lock holds three lines: host, date, time.
                FileOpen(1, YomikomiFileName, OpenMode.Output)

                PrintLine(1, Hostname)
                PrintLine(1, KIdoDate)
                PrintLine(1, KidoTime)

                FileClose(1)

                ' Hidden is applied only after FileClose, once the contents are complete.
                SetAttr(YomikomiFileName, FileAttribute.Hidden)

                ' From here on this instance owns the lock at KanriPCname, and later opens or
                ' 前回ロック解除 may delete it.
                HAYAIMONOGATI = True

                KanriPCname = YomikomiFileName

            Else

                ' YusenkenChk is reset before 優先権; if the call leaves it True, the form closes and
                ' loading stops.
                YusenkenChk = False

                Call 優先権()
                If YusenkenChk = True Then

                    Me.Close()
                    Exit Sub
                End If

                ' When Hostname equals ZZ(0), two confirmations are needed, both defaulting to No,
                ' before the existing lock is adopted.
                If Hostname = ZZ(0) Then

                    If MessageBox.Show("既に、このＰＣで、開いています。" & vbCr & vbCr &
                                            "もし、先回不具合が有り、このＰＣで開いていない場合でも" & vbCr &
                                            "表示される場合は、強制的に読み込むことができます。" & vbCr & vbCr &
                                            "読み込みしますか？" & vbCr,
                                            "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

                        If MessageBox.Show("選択したファイルを、強制的に読み込みますか？" & vbCr,
                                            "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

                            ' Any lock held for a different file is released, and the existing
                            ' lock is adopted as this instance's own without being rewritten.
                            Call 前回ロック解除()
                            HAYAIMONOGATI = True
                            KanriPCname = YomikomiFileName

                        Else : Exit Sub
                        End If

                    Else : Exit Sub
                    End If

                ElseIf Hostname <> ZZ(0) Then

                    ' For another host the read-only offer defaults to Yes.
                    If MessageBox.Show("既に、" & ZZ(0) & "で、開いています。" & vbCr & vbCr & "読込専用で、開きますか？" & vbCr & "保存はできません。",
                        "情報", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

                        ' The release runs while HAYAIMONOGATI still reflects the previous state,
                        ' so a lock this instance held for an earlier file is removed first.
                        Call 前回ロック解除()
                        ' With HAYAIMONOGATI False, later opens and 前回ロック解除 never delete this
                        ' lock, even though KanriPCname points at it.
                        HAYAIMONOGATI = False
                        KanriPCname = YomikomiFileName

                    Else : Exit Sub
                    End If

                End If

            End If

        ElseIf LCase$(Microsoft.VisualBasic.Right(WORK1, 3)) = "ta3" OrElse
            LCase$(Microsoft.VisualBasic.Right(WORK1, 3)) = "taw" OrElse
            LCase$(Microsoft.VisualBasic.Right(WORK1, 3)) = "tv5" OrElse
            LCase$(Microsoft.VisualBasic.Right(WORK1, 3)) = "tv3" OrElse
            LCase$(Microsoft.VisualBasic.Right(WORK1, 4)) = "kkbn" OrElse
            LCase$(Microsoft.VisualBasic.Right(WORK1, 3)) = "kkb" Then

            ' These formats use no lock; any lock this instance holds is deleted and the tracking
            ' is cleared.
            If HAYAIMONOGATI Then

                WORK3 = Dir$(KanriPCname, vbHidden)

                If WORK3 <> "" Then

                    SetAttr(KanriPCname, FileAttribute.Normal)

                    File.Delete(KanriPCname)

                End If

            End If

            HAYAIMONOGATI = False
            KanriPCname = ""
            YomikomiFileName = ""
        Else
            ' Any other extension is refused and the current model is left as it is.
            MessageBox.Show("読込可能なファイルではありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub

        End If

        ' Linear in HyojunBairitu; e.g. 10 gives 10 * 0.005 + 0.023 = 0.073.
        scaleFactor = HyojunBairitu * 0.005 + 0.023         ' コントロールの大きさ倍率（標準送り寸法）

        ' The drawing origin returns to zero so the new model does not inherit the previous pan
        ' offset.
        GentenX = 0
        GentenY = 0

        ' All view toggles are cleared before FileNew resets the model.
        ToolStrip概要.Checked = False
        ToolStrip１階.Checked = False
        ToolStrip２階.Checked = False
        ToolStrip３階.Checked = False
        ToolStrip計算結果.Checked = False
        ToolStripＸ方向軸組.Checked = False
        ToolStripＹ方向軸組.Checked = False
        ToolStrip斜め軸組.Checked = False

        ' GamenHyojiChk is True only while FileNew runs.
        GamenHyojiChk = True

        Call FileNew()

        GamenHyojiChk = False

        ' Title and FileName are reset first; the title is rebuilt after loading. Timer2 stays off
        ' while the readers run.
        Me.Text = "耐震Check5"
        FileName = ""
        Timer2.Enabled = False

        ' FileChk is 110 while the readers below run.
        FileChk = 110                                        'ファイル開く時と、ファイル　->　開く

        ' ta5n and ta3 share data_read, tv5 and tv3 share data_read3 with SubFileChk set to 5 or 3
        ' first, and kkbn and kkb share data_read4.
        WORK1 = ListBox1.Items(0).ToString

        If LCase$(Microsoft.VisualBasic.Right(WORK1, 4)) = "ta5n" Then

            Call data_read()

        ElseIf LCase$(Microsoft.VisualBasic.Right(WORK1, 3)) = "ta3" Then

            Call data_read()

        ElseIf LCase$(Microsoft.VisualBasic.Right(WORK1, 3)) = "taw" Then

            Call data_read2()

        ElseIf LCase$(Microsoft.VisualBasic.Right(WORK1, 3)) = "tv5" Then

            SubFileChk = 5
            Call data_read3()

        ElseIf LCase$(Microsoft.VisualBasic.Right(WORK1, 3)) = "tv3" Then

            SubFileChk = 3
            Call data_read3()

        ElseIf LCase$(Microsoft.VisualBasic.Right(WORK1, 4)) = "kkbn" Then

            Call data_read4()

        ElseIf LCase$(Microsoft.VisualBasic.Right(WORK1, 3)) = "kkb" Then

            Call data_read4()

        End If

        ' 自動保存要否設定

        If JidoHozonChk = True Then                      '自動保存をする場合

            ' Timer2 is switched on only after reading, using the JidoHozonChk value in effect
            ' after the reader has run.
            Timer2.Enabled = True                       '自動保存要ならタイマーをＯＮ

        Else                                                                '自動保存をしない場合

            Timer2.Enabled = False                                      'タイマーをＯＦＦする

        End If

        ' Flag and counter are cleared so the next autosave is timed from this load.
        TimerHozonChk = False                               ' 自動保存済み？　フラグリセット
        HozonTime = 0                                               '次に自動保存するときに保存

        ' DATADRIVE is rebuilt from scratch by the loop below.
        DATADRIVE = ""

        WORK1 = ListBox1.Items(0).ToString

        ' RirekiName keeps the full path, while FileName gets only the last part.
        RirekiName = ListBox1.Items(0).ToString

        ' Splits the path at each "\". DATADRIVE collects the folders and WORK1
        ' ends as the file name, e.g. "C:\work\house.ta5n" gives DATADRIVE "C:\work" and FileName
        ' "house.ta5n".
        For j = 0 To Len(WORK1)

            ' The loop ends once no separator remains, leaving only the file name in WORK1.
            If InStr(WORK1, "\") <= 0 Then
                Exit For
            End If

            DATADRIVE = DATADRIVE & Microsoft.VisualBasic.Left(WORK1, InStr(WORK1, "\"))
            WORK1 = Mid(WORK1, InStr(WORK1, "\") + 1)

        Next
        ' Drops the trailing "\" left by the last appended segment.
        DATADRIVE = Microsoft.VisualBasic.Left(DATADRIVE, Len(DATADRIVE) - 1)

        FileName = WORK1

        ' Both lists are rebuilt only after DATADRIVE, FileName and RirekiName hold the new file's
        ' values.
        Call 読込リスト作成()
        Call 履歴リスト読込()

        ' タイトルバー表示

        If SindanNaiyoChk = 1 Then

            ' SindanNaiyoChk 1 to 5 picks the stage suffix; FormNameChk False shows
            ' EhimeSyosiki(3) followed by "様" when that is non-empty, and True shows FileName.
            If FormNameChk = False Then

                If EhimeSyosiki(3) <> "" Then
                    Me.Text = "耐震Check5　　　" & EhimeSyosiki(3) & "　様　　補強前"
                Else
                    Me.Text = "耐震Check5　　　" & "補強前"
                End If

            ElseIf FormNameChk = True Then

                Me.Text = "耐震Check5　　　" & FileName & "　補強前"

            End If

        ElseIf SindanNaiyoChk = 2 Then

            If FormNameChk = False Then

                If EhimeSyosiki(3) <> "" Then
                    Me.Text = "耐震Check5　　　" & EhimeSyosiki(3) & "　様　　補強後"
                Else
                    Me.Text = "耐震Check5　　　" & "補強後"
                End If
            ElseIf FormNameChk = True Then

                Me.Text = "耐震Check5　　　" & FileName & "　補強後"

            End If

        ElseIf SindanNaiyoChk = 3 Then

            If FormNameChk = False Then

                If EhimeSyosiki(3) <> "" Then
                    Me.Text = "耐震Check5　　　" & EhimeSyosiki(3) & "　様　　診断時"
                Else
                    Me.Text = "耐震Check5　　　" & "診断時"
                End If

            ElseIf FormNameChk = True Then

                Me.Text = "耐震Check5　　　" & FileName & "　診断時"

            End If

        ElseIf SindanNaiyoChk = 4 Then

            If FormNameChk = False Then

                If EhimeSyosiki(3) <> "" Then
                    Me.Text = "耐震Check5　　　" & EhimeSyosiki(3) & "　様　　改修診断時"
                Else
                    Me.Text = "耐震Check5　　　" & "改修診断時"
                End If

            ElseIf FormNameChk = True Then

                Me.Text = "耐震Check5　　　" & FileName & "　改修診断時"

            End If

        ElseIf SindanNaiyoChk = 5 Then

            If FormNameChk = False Then

                If EhimeSyosiki(3) <> "" Then
                    Me.Text = "耐震Check5　　　" & EhimeSyosiki(3) & "　様　　改修完了時"
                Else
                    Me.Text = "耐震Check5　　　" & "改修完了時"
                End If

            ElseIf FormNameChk = True Then

                Me.Text = "耐震Check5　　　" & FileName & "　改修完了時"

            End If

        Else

            ' Any other SindanNaiyoChk value gets no stage suffix.
            If FormNameChk = False Then

                If EhimeSyosiki(3) <> "" Then
                    Me.Text = "耐震Check5　　　" & EhimeSyosiki(3) & "　様"
                Else
                    Me.Text = "耐震Check5　　　"
                End If

            ElseIf FormNameChk = True Then

                Me.Text = "耐震Check5　　　" & FileName

            End If

        End If

        ファイルToolStripMenuItem.Enabled = True

        ' The history menu is enabled here only when KOJIFOLDACount is positive and is never
        ' disabled here.
        If KOJIFOLDACount > 0 Then
            読込履歴ToolStripMenuItem.Enabled = True
        End If

        環境設定ToolStripMenuItem.Enabled = True
        ヘルプToolStripMenuItem.Enabled = True

        ' Input areas are enabled only after a successful load, so an early exit leaves them as
        ' they were.
        GroupBox1.Enabled = True
        GroupBox2.Enabled = True
        ToolStrip1.Enabled = True
        main_bord.Enabled = True
        TabControl1.Enabled = True

        ' Hiding the drop panel reveals the loaded model; focus then moves to the summary panel.
        Panelドラッグドロップ.Visible = False

        Panel設計概要.Focus()

        Exit Sub

    End Sub

    ''' <summary>
    ''' Only file drops get the Copy effect; anything else gets None, so DragDrop fires only for
    ''' files.
    ''' </summary>
    Private Sub Panelドラッグドロップ_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Panelドラッグドロップ.DragEnter

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then

            '指定されたデータがファイルのときは、Effectプロパティをコピーにする
            e.Effect = DragDropEffects.Copy

        Else

            'ファイル以外はコピーできないようにする
            e.Effect = DragDropEffects.None

        End If

    End Sub

    ''' <summary>
    ''' Deletes the lock file this instance holds for a previous project, if it differs from the
    ''' one being opened.
    ''' </summary>
    Private Sub 前回ロック解除()
        ' The lock is kept when it belongs to the file being opened, because in that case it is
        ' being adopted, not released.
        If HAYAIMONOGATI AndAlso KanriPCname <> "" AndAlso KanriPCname <> YomikomiFileName Then
            If Dir$(KanriPCname, vbHidden) <> "" Then
                SetAttr(KanriPCname, FileAttribute.Normal)
                File.Delete(KanriPCname)
            End If
        End If
    End Sub

    Private Sub Panelドラッグドロップ_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panelドラッグドロップ.MouseMove
    End Sub

    Private Sub Panelドラッグドロップ_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panelドラッグドロップ.MouseUp
        ' Clears the stored press point so a later drag does not use a stale position.
        mouseDownPoint = Point.Empty
    End Sub

    ''' <summary>
    ''' Does work only when PTypeChk is 4; builds key strings from registry values and leaves
    ''' PTypeChk at 1 or one of the fixed codes assigned below.
    ''' </summary>
    Private Sub PswKakunin()

        Dim Z As Integer
        Dim V As String
        Dim PWW() As String
        Dim ZZ() As Byte

        Siyoban = ""

        If PTypeChk = 4 Then

            Call VsmTkb()                                                                                                       '初めから、製品版

            ' An empty setting is left as "" and skipped; otherwise it is Base64-decoded and read
            ' as UTF-8, and a malformed value makes Convert.FromBase64String throw.
            PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")                                     'パスワード，，，"" の時の値
            If PASSWORD1 = "" Then                                                                                              '書込できてないため、ブレーク、正誤判定しない
            Else                                                                                                                                        '書込できているため、
                ZZ = System.Convert.FromBase64String(PASSWORD1)                                                   '６４変換の逆変換
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(ZZ)                                             '６４変換の逆変換
            End If

            PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")                                      'パスワード，，，"" の時の値
            If PASSWORD3 = "" Then                                                                                              '書込できてないため、ブレーク、正誤判定しない
            Else                                                                                                                                        '書込できているため、
                ZZ = System.Convert.FromBase64String(PASSWORD3)                                                   '６４変換の逆変換
                PASSWORD3 = System.Text.Encoding.UTF8.GetString(ZZ)                                             '６４変換の逆変換
            End If

            ' シリアル№文字（ゼロから９、２５６　１３１、１）

            Time_PASSWORD(0) = ""
            ' Each of the four settings counts only if it is exactly 4 characters; TegWbb
            ' characters are taken from position TegWbb and appended in order.
            V = GetSetting("MineLix", "Settei", "Ktsc01", "")
            If Len(V) = 4 Then
                Time_PASSWORD(0) = Mid(V, TegWbb, TegWbb)
            End If
            V = GetSetting("MineLix", "Settei", "Ktsc02", "")
            If Len(V) = 4 Then
                Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(V, TegWbb, TegWbb)
            End If
            V = GetSetting("MineLix", "Settei", "Ktsc03", "")
            If Len(V) = 4 Then
                Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(V, TegWbb, TegWbb)
            End If
            V = GetSetting("MineLix", "Settei", "Ktsc04", "")
            If Len(V) = 4 Then
                Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(V, TegWbb, TegWbb)
            End If

            Time_PASSWORD(3) = ""

            Dim regkey1 As Microsoft.Win32.RegistryKey
            Dim regkey2 As Microsoft.Win32.RegistryKey
            regkey1 = Microsoft.Win32.Registry.CurrentUser

            ' A missing subkey gives Nothing; the jump to Saki then leaves Time_PASSWORD(3) empty.
            regkey2 = regkey1.OpenSubKey(abkTaPw)
            If regkey2 Is Nothing Then GoTo Saki

            '値を取得する

            V = regkey2.GetValue("ProNo01")
            If Len(V) = 4 Then
                Time_PASSWORD(3) = (Mid(V, TegWbb, TegWbb))
            End If

            V = regkey2.GetValue("ProNo02")
            If Len(V) = 4 Then
                Time_PASSWORD(3) = Time_PASSWORD(3) & (Mid(V, TegWbb, TegWbb))
            End If

            V = regkey2.GetValue("ProNo03")
            If Len(V) = 4 Then
                Time_PASSWORD(3) = Time_PASSWORD(3) & (Mid(V, TegWbb, TegWbb))
            End If

            V = regkey2.GetValue("ProNo04")
            If Len(V) = 4 Then
                Time_PASSWORD(3) = Time_PASSWORD(3) & (Mid(V, TegWbb, TegWbb))
            End If
Saki:
            ' 製品版用　キー①を作る（ゼロから、９、  Ｕ現在のロック解除用）

            If Time_PASSWORD(0) = "" Then

                ' PasswordSakusei1 is called only when no characters were collected from the
                ' settings.
                Call PasswordSakusei1()                                         ' Ｚ　→　Ｕ　変換サブ

            End If

            'Siyoban は、シリアル、　塩、　の文字［キー①］を持っているから、それで見て、一致すれば、キー④がなくても、ＯＫなり

            Time_PASSWORD(1) = ""                                   'キー①をコピー12345-6789-1234

            ' Each character becomes its decimal AscW code, with "-" after the 2nd, 4th and 6th,
            ' e.g. "AB" gives "6566-".
            For Z = 1 To Len(Time_PASSWORD(0))                       '       1234  5678 9123¥0
                Time_PASSWORD(1) = Time_PASSWORD(1) + Trim(Str(AscW(Mid(Time_PASSWORD(0), Z, 1))))
                If Z = 2 Or Z = 4 Or Z = 6 Then

                    Time_PASSWORD(1) = Time_PASSWORD(1) + "-"
                End If
            Next Z
            ' The digit string is enclosed between abgTaPw and abjTaPw.
            Time_PASSWORD(1) = abgTaPw & Time_PASSWORD(1) & abjTaPw         ' 製品版用　キー①を作る(ゼロから、９、  Ｕ現在のロック解除用）

            ' PTypeChk becomes 1 before PasswordCHK4; if that call is skipped or leaves it at 1,
            ' the fallback below is skipped.
            PTypeChk = 1                                            '夕からのスタート
            If PASSWORD1 = "" Then                                                                                          '書込できてないため、ブレーク、正誤判定しない

            Else                                                                                                                                    '書込できているため、
                Call PasswordCHK4()                                                                                                 '製品版１年版
            End If

            ' The codes are joined without dashes; the first 8 digits and the rest are each turned
            ' into numbers and scaled by TbgWbb and TcgWbb.
            Time_PASSWORD(2) = ""                                                                                                   ' シリアル№文字(ゼロから９、 123-4567-8912-3456 
            PWW = New String(2) {}
            For Z = 1 To Len(Time_PASSWORD(0))
                Time_PASSWORD(2) = Time_PASSWORD(2) & Trim(Str(AscW(Mid(Time_PASSWORD(0), Z, 1))))
            Next Z
            PWW(0) = Trim(Str(Val(Microsoft.VisualBasic.Left(Time_PASSWORD(2), 8)) * TbgWbb))                                     'シリアル
            PWW(1) = Trim(Str(Val(Mid(Time_PASSWORD(2), 9)) * TcgWbb))                                      'シリアル

            ' Time_PASSWORD(2) is the reference string that the fallback check compares against.
            Time_PASSWORD(2) = abgTaPw & PWW(0) & abhTaPw & PWW(1) & abiTaPw                '    アルファ　シリアル　オメガ

            If PTypeChk = 1 Then                                                                                                            ' 下でＯＫなら、後は不要

            Else                                                                                                                                                '    ＯＫでないなら

                ' An empty PASSWORD3 leaves PTypeChk as PasswordCHK4 set it.
                If PASSWORD3 = "" Then                                                                                                          '   登録までしてないため、抜け、パスワードを入れ忘れて、製品登録だけはしている場合

                Else
                    ' The fallback runs only when PASSWORD3 starts with abeTaPw and ends with
                    ' abfTaPw.
                    If Microsoft.VisualBasic.Left(PASSWORD3, TcgWbb) = abeTaPw And Microsoft.VisualBasic.Right(PASSWORD3, TdgWbb) = abfTaPw Then   '最後のおまけ
                        '最後のおまけで使用中に、それなりのことがあり、再度パスワードをテキスト入力するとき

                        PWW(0) = Mid(PASSWORD3, 6)                                  '       1234-5678-9123-＊＊＊＊-＊＊＊-＊＊＊-＊＊＊-＊＊　②9文字除いて文字列
                        ' The trailing TdgWbb characters are removed, leaving the two numbers
                        ' separated by abhTaPw.
                        PWW(0) = Microsoft.VisualBasic.Left(PWW(0), Len(PWW(0)) - TdgWbb)                   '1234-5678-9123-＊＊＊＊-＊＊＊-＊＊＊-＊＊＊　②7文字除く

                        ' Both numbers are rescaled and compared in swapped order against the
                        ' reference; a match sets the first code, anything else sets the second.
                        PWW(1) = Trim(Str((Val(Microsoft.VisualBasic.Left(PWW(0), InStr(PWW(0), abhTaPw) - 1)) / TdgWbb * TcgWbb)))         '障害データに
                        PWW(2) = Trim(Str((Val(Mid(PWW(0), InStr(PWW(0), abhTaPw) + 1)) / TegWbb * TbgWbb)))         '障害データに

                        If Time_PASSWORD(2) = abgTaPw & PWW(2) & abhTaPw & PWW(1) & abiTaPw Then
                            PTypeChk = 759746315
                        Else
                            PTypeChk = 759746300
                        End If

                    Else

                        PTypeChk = 759746300
                    End If
                End If
            End If

        End If

    End Sub

End Class
