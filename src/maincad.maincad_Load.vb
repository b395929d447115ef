Imports System.IO

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '　==============================　
    '　起動時の処理　
    '　==============================　
    Private Sub maincad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The tab page manager wraps TabControl1 before any settings are read; a fresh instance
        ' replaces it further down, just before the new drawing is set up.
        _tabPageManager = New Module1.TabPageManager(TabControl1)
        '基本フォルダ：ライブラリ＞ドキュメント＞製品名
        KihonFolder = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & Application.ProductName
        ' The settings file and AUTOSAVE.ta5n that the close handler deletes and rewrites live in
        ' this folder, so it is created here if it is missing.
        If Directory.Exists(KihonFolder) = False Then
            Directory.CreateDirectory(KihonFolder)
        End If

        ' The machine name is written into the hidden lock file below and compared with the lock's
        ' owner when a file is opened from the command line.
        Hostname = My.Computer.Name
        Datechk = Today
        HyojiGamenW = Screen.PrimaryScreen.WorkingArea.Width
        HyojiGamenH = Screen.PrimaryScreen.WorkingArea.Height
        VERSION = "Ver.2.41"

        'ＰＣ台数ファイル（起動台数、起動台数累計）　終了時に１台減らす
        ' This copy keeps its own numbers: only the first copy autosaves, and its undo file is
        ' numbered by the running total.
        KidoPCdai = 0
        ' With no count file, both numbers start at 0, so the first copy writes 1 and 1. A file
        ' holding 1 and 5 becomes 2 and 6. The close handler lowers the first number, or deletes
        ' the file once it reaches 1. CInt throws if either line is not numeric.
        KidoPCdaiTotalNo = 0
        If Dir(TempPath & "Ta5KidoPCdai.DAT", FileAttribute.Normal) <> "" Then
            fileNO = FreeFile()
            FileOpen(fileNO, TempPath & "Ta5KidoPCdai.DAT", OpenMode.Input)
            KidoPCdai = CInt(LineInput(fileNO))
            KidoPCdaiTotalNo = CInt(LineInput(fileNO))
            FileClose(fileNO)
        End If
        KidoPCdai = KidoPCdai + 1
        KidoPCdaiTotalNo = KidoPCdaiTotalNo + 1
        fileNO = FreeFile()
        FileOpen(fileNO, TempPath & "Ta5KidoPCdai.DAT", OpenMode.Output)
        PrintLine(fileNO, KidoPCdai)
        PrintLine(fileNO, KidoPCdaiTotalNo)
        FileClose(fileNO)

        '環境設定の読込　ファイルが無い時は、デフォルトの環境設定
        If Dir(KihonFolder & "\耐震環境設定.dat", FileAttribute.Normal) <> "" Then
            ' Either the saved file or the defaults fill the settings, and 環境設定読込 then runs in
            ' both cases.
            Call 環境設定ファイル()
        Else
            Call 初期環境設定()
        End If
        Call 環境設定読込()
        '終了時に、環境設定を保存する
        KankyoDataChk = True

        '室名一覧の文字数と行間
        If SitumeiHyoHaba = 4 Then List室名一覧.Width = 78
        ' Widths 78, 89 and 100 match 4, 5 and 6 characters; any other value leaves the designer
        ' width.
        If SitumeiHyoHaba = 5 Then List室名一覧.Width = 89
        If SitumeiHyoHaba = 6 Then List室名一覧.Width = 100
        If GyokanChk = True Then
            ' With OwnerDrawFixed the list box paints nothing itself, so items appear only through
            ' a DrawItem handler.
            List室名一覧.DrawMode = DrawMode.OwnerDrawFixed
            List室名一覧.ItemHeight = 17
        End If

        '製品版かの判別　確認できない場合は、体験版
        PTypeChk = 4
        ' The bare Catch takes every exception type, so any failure inside the check, not only a
        ' rejected password, sets 1. A normal return leaves 4 unless the check itself changes it.
        Try
            Call PswKakunin()
        Catch
            PTypeChk = 1
        End Try

        '室名一覧
        室名一覧ファイル１()
        室名一覧ファイル２()
        ' These two items are added after both room-list files are read, so they always end the
        ' list.
        List室名一覧.Items.Add("Bal")
        List室名一覧.Items.Add("")

        '読込履歴
        読込記録読込()
        履歴リスト読込()

        ' A new manager replaces the one made at the start of this method.
        _tabPageManager = New Module1.TabPageManager(TabControl1)   'インスタンス作成
        '新規
        新規作成操作()

        '自動保存
        Timer2.Interval = 1000
        ' The one-second timer runs only when autosave is enabled. The counter is reset here, so
        ' the first interval begins at load.
        HozonTime = 0
        If JidoHozonChk = True Then
            Timer2.Enabled = True
        Else
            Timer2.Enabled = False
        End If

        '関連付けしたファイル（.ta5n）から起動した場合は、そのファイルを読み込む
        If My.Application.CommandLineArgs.Count = 0 Then Exit Sub
        ' Only the first command-line argument is used; any others are ignored.
        KanrenFileName = My.Application.CommandLineArgs(0)
        ' The lock name swaps the last four characters for "$a5n", so "C:\d\house.ta5n" becomes
        ' "C:\d\house.$a5n". Because And does not short-circuit, Dir also runs when the extension
        ' does not match.
        If LCase(Strings.Right(KanrenFileName, 4)) = "ta5n" And Dir(KanrenFileName) <> "" Then
            YomikomiFileName = Strings.Left(KanrenFileName, Len(KanrenFileName) - 4) & "$a5n"
            ' Dir with vbHidden finds both hidden and normal files. An empty result means no other
            ' session holds the lock.
            If Dir(YomikomiFileName, vbHidden) = "" Then
                Dim KidoDT As DateTime = DateTime.Now
                KIdoDate = KidoDT.ToLongDateString
                KidoTime = KidoDT.ToLongTimeString
                ' The lock records host, date and time on three lines and is then hidden.
                ' HAYAIMONOGATI marks this copy as the lock's owner, which makes the close handler
                ' delete it.
                FileOpen(1, YomikomiFileName, OpenMode.Output)
                PrintLine(1, Hostname)
                PrintLine(1, KIdoDate)
                PrintLine(1, KidoTime)
                FileClose(1)
                SetAttr(YomikomiFileName, vbHidden)
                HAYAIMONOGATI = True
            Else
                ' 優先権 may set YusenkenChk to True; in that case the form is closed and loading
                ' stops before any data is read.
                YusenkenChk = False
                優先権()
                If YusenkenChk = True Then
                    Me.Close()
                    Exit Sub
                End If
                ' The same PC takes its own lock back; another PC's file is opened read-only.
                HAYAIMONOGATI = (Hostname = ZZ(0))
                If HAYAIMONOGATI = False Then
                    ' This message is shown only when another machine holds the lock.
                    MessageBox.Show("既に、" & ZZ(0) & "で、開いています。" & vbCr & vbCr & "読込専用で、開きます。" & vbCr & "保存はできません。", _
                                    "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
            ' KanriPCname is set in both branches, but the close handler deletes it only when
            ' HAYAIMONOGATI is True, so a read-only session leaves another machine's lock in
            ' place.
            KanriPCname = YomikomiFileName

            ' SaisyoYomiChk is True only for the duration of this one data_read call.
            SaisyoYomiChk = True
            FileChk = 1
            data_read()
            SaisyoYomiChk = False

            RirekiName = KanrenFileName
            ' DATADRIVE receives the whole folder path, not only the drive, and the close handler
            ' stores it in KankyoSettei(45).
            DATADRIVE = Path.GetDirectoryName(KanrenFileName)
            FileName = Path.GetFileName(KanrenFileName)
            'ﾌｧｲﾙ名を表示する
            Dim Dankai As String = Choose(Val(SindanNaiyoChk) + 1, "", "補強前", "補強後", "診断時", "改修診断時", "改修完了時")
            ' The title shows the file name plus stage, or else the client name from
            ' EhimeSyosiki(3) followed by 様, or else only the stage.
            If FormNameChk = True Then
                Me.Text = Me.Text & "　　　" & FileName & IIf(Dankai <> "", "　" & Dankai, "")
            ElseIf EhimeSyosiki(3) <> "" Then
                Me.Text = Me.Text & "　　　" & EhimeSyosiki(3) & "　様" & IIf(Dankai <> "", "　　" & Dankai, "")
            Else
                Me.Text = Me.Text & "　　　" & Dankai
            End If
            読込リスト作成()
            履歴リスト読込()
        End If
        ' The argument is cleared once it has been handled, whether or not it named a .ta5n file;
        ' both early exits above skip this line.
        KanrenFileName = ""

    End Sub

    '　=================================　
    '　テキストの全選択（テキスト全選択の設定）　
    '　=================================　
    Private Sub Text入力_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            Text設計事名１.Enter, Text設計事名２.Enter, Text設計事登録.Enter, Text設計住所１.Enter, Text設計住所２.Enter, _
            Text設計氏名.Enter, Text設計資格.Enter, Text設計郵便.Enter, Text設計電話.Enter, _
            Text焼津相談士１.Enter, Text焼津相談士２.Enter, Text焼津相談士３.Enter, Text焼津相談士４.Enter, _
            Text精密地盤所見.Enter, Text精密構面所見.Enter, Text精密横架材所見.Enter, _
            Text精密部位所見１.Enter, Text精密部位所見２.Enter, Text精密部位所見３.Enter, Text精密部位所見４.Enter, Text精密部位所見５.Enter, Text精密部位所見６.Enter, _
            Text精密１階高.Enter, Text精密２階高.Enter, Text精密３階高.Enter, _
            Text精密２階剛Ｘ.Enter, Text精密２階剛Ｙ.Enter, Text精密３階剛Ｘ.Enter, Text精密３階剛Ｙ.Enter, _
            Text精荷設１階１.Enter, Text精荷設１階２.Enter, Text精荷設１階３.Enter, Text精荷設１階４.Enter, Text精荷設１階５.Enter, Text精荷設１階６.Enter, Text精荷設１階７.Enter, _
            Text精荷設２階１.Enter, Text精荷設２階２.Enter, Text精荷設２階３.Enter, Text精荷設２階４.Enter, Text精荷設２階５.Enter, Text精荷設２階６.Enter, Text精荷設２階７.Enter, _
            Text精荷設３階１.Enter, Text精荷設３階２.Enter, Text精荷設３階３.Enter, Text精荷設３階４.Enter, Text精荷設３階５.Enter, Text精荷設３階６.Enter, Text精荷設３階７.Enter, _
            Text精１層面直１.Enter, Text精１層面直２.Enter, Text精１層面直３.Enter, Text精１層面直４.Enter, _
            Text精１階面直１.Enter, Text精１階面直２.Enter, Text精１階面直３.Enter, Text精１階面直４.Enter, _
            Text精２層面直１.Enter, Text精２層面直２.Enter, Text精２層面直３.Enter, Text精２層面直４.Enter, _
            Text精３層面直１.Enter, Text精３層面直２.Enter, Text精３層面直３.Enter, Text精３層面直４.Enter, _
            Text床倍率1.Enter, Text床倍率2.Enter, Text床倍率3.Enter, Text床倍率4.Enter, Text床倍率5.Enter, _
            Text床倍率仕様1.Enter, Text床倍率仕様2.Enter, Text床倍率仕様3.Enter, Text床倍率仕様4.Enter, Text床倍率仕様5.Enter, _
            Text無開壁長X1.Enter, Text無開壁長X2.Enter, Text無開壁長X3.Enter, Text無開壁長Y1.Enter, Text無開壁長Y2.Enter, Text無開壁長Y3.Enter, _
            Text無開建長X1.Enter, Text無開建長X2.Enter, Text無開建長X3.Enter, Text無開建長Y1.Enter, Text無開建長Y2.Enter, Text無開建長Y3.Enter, _
            Text壁仕変１０.Enter, Text壁仕変１１.Enter, Text壁仕変１３.Enter, Text壁仕変２０.Enter, Text壁仕変２１.Enter, Text壁仕変２２.Enter, Text壁仕変２３.Enter, _
            Text壁仕変３０.Enter, Text壁仕変３１.Enter, Text壁仕変３３.Enter, Text壁仕変４０.Enter, Text壁仕変４１.Enter, Text壁仕変４３.Enter, _
            Text属性移動座標Ｘ.Enter, Text属性移動座標Ｙ.Enter, Text属性移動Ｘ.Enter, Text属性移動Ｙ.Enter, _
            Text制震仕口.Enter, Text制震仕口剛性.Enter, Text制震仕口耐力.Enter, Text制震壁付.Enter, Text制震壁付剛性.Enter, Text制震壁付耐力.Enter, _
            Text形状割増１階.Enter, Text形状割増２階.Enter, Text形状割増３階.Enter, _
            Text地形注意事項.Enter, Text基礎注意事項.Enter, Text建物仕様外壁.Enter, Text建物仕様屋根.Enter, _
            Text最深積雪量.Enter, Text軟弱地盤割増.Enter, Text１間寸法.Enter
        ' sender is typed Object, so SelectAll is a late-bound call. Select-all happens only when
        ' TextSentakuChk is set.
        If TextSentakuChk = True Then sender.SelectAll()
    End Sub

    Private Sub Text入力_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
            Text設計事名１.MouseDown, Text設計事名２.MouseDown, Text設計事登録.MouseDown, Text設計住所１.MouseDown, Text設計住所２.MouseDown, _
            Text設計氏名.MouseDown, Text設計資格.MouseDown, Text設計郵便.MouseDown, Text設計電話.MouseDown, _
            Text焼津相談士１.MouseDown, Text焼津相談士２.MouseDown, Text焼津相談士３.MouseDown, Text焼津相談士４.MouseDown, _
            Text精密地盤所見.MouseDown, Text精密構面所見.MouseDown, Text精密横架材所見.MouseDown, _
            Text精密部位所見１.MouseDown, Text精密部位所見２.MouseDown, Text精密部位所見３.MouseDown, Text精密部位所見４.MouseDown, Text精密部位所見５.MouseDown, Text精密部位所見６.MouseDown, _
            Text精密１階高.MouseDown, Text精密２階高.MouseDown, Text精密３階高.MouseDown, _
            Text精密２階剛Ｘ.MouseDown, Text精密２階剛Ｙ.MouseDown, Text精密３階剛Ｘ.MouseDown, Text精密３階剛Ｙ.MouseDown, _
            Text精荷設１階１.MouseDown, Text精荷設１階２.MouseDown, Text精荷設１階３.MouseDown, Text精荷設１階４.MouseDown, Text精荷設１階５.MouseDown, Text精荷設１階６.MouseDown, Text精荷設１階７.MouseDown, _
            Text精荷設２階１.MouseDown, Text精荷設２階２.MouseDown, Text精荷設２階３.MouseDown, Text精荷設２階４.MouseDown, Text精荷設２階５.MouseDown, Text精荷設２階６.MouseDown, Text精荷設２階７.MouseDown, _
            Text精荷設３階１.MouseDown, Text精荷設３階２.MouseDown, Text精荷設３階３.MouseDown, Text精荷設３階４.MouseDown, Text精荷設３階５.MouseDown, Text精荷設３階６.MouseDown, Text精荷設３階７.MouseDown, _
            Text精１層面直１.MouseDown, Text精１層面直２.MouseDown, Text精１層面直３.MouseDown, Text精１層面直４.MouseDown, _
            Text精１階面直１.MouseDown, Text精１階面直２.MouseDown, Text精１階面直３.MouseDown, Text精１階面直４.MouseDown, _
            Text精２層面直１.MouseDown, Text精２層面直２.MouseDown, Text精２層面直３.MouseDown, Text精２層面直４.MouseDown, _
            Text精３層面直１.MouseDown, Text精３層面直２.MouseDown, Text精３層面直３.MouseDown, Text精３層面直４.MouseDown, _
            Text床倍率1.MouseDown, Text床倍率2.MouseDown, Text床倍率3.MouseDown, Text床倍率4.MouseDown, Text床倍率5.MouseDown, _
            Text床倍率仕様1.MouseDown, Text床倍率仕様2.MouseDown, Text床倍率仕様3.MouseDown, Text床倍率仕様4.MouseDown, Text床倍率仕様5.MouseDown, _
            Text無開壁長X1.MouseDown, Text無開壁長X2.MouseDown, Text無開壁長X3.MouseDown, Text無開壁長Y1.MouseDown, Text無開壁長Y2.MouseDown, Text無開壁長Y3.MouseDown, _
            Text無開建長X1.MouseDown, Text無開建長X2.MouseDown, Text無開建長X3.MouseDown, Text無開建長Y1.MouseDown, Text無開建長Y2.MouseDown, Text無開建長Y3.MouseDown, _
            Text壁仕変１０.MouseDown, Text壁仕変１１.MouseDown, Text壁仕変１３.MouseDown, Text壁仕変２０.MouseDown, Text壁仕変２１.MouseDown, Text壁仕変２２.MouseDown, Text壁仕変２３.MouseDown, _
            Text壁仕変３０.MouseDown, Text壁仕変３１.MouseDown, Text壁仕変３３.MouseDown, Text壁仕変４０.MouseDown, Text壁仕変４１.MouseDown, Text壁仕変４３.MouseDown, _
            Text属性移動座標Ｘ.MouseDown, Text属性移動座標Ｙ.MouseDown, Text属性移動Ｘ.MouseDown, Text属性移動Ｙ.MouseDown, _
            Text制震仕口.MouseDown, Text制震仕口剛性.MouseDown, Text制震仕口耐力.MouseDown, Text制震壁付.MouseDown, Text制震壁付剛性.MouseDown, Text制震壁付耐力.MouseDown, _
            Text形状割増１階.MouseDown, Text形状割増２階.MouseDown, Text形状割増３階.MouseDown, _
            Text地形注意事項.MouseDown, Text基礎注意事項.MouseDown, Text建物仕様外壁.MouseDown, Text建物仕様屋根.MouseDown, _
            Text最深積雪量.MouseDown, Text軟弱地盤割増.MouseDown, Text１間寸法.MouseDown
        ' The same select-all rule applies when a box is clicked with the mouse.
        If TextSentakuChk = True Then sender.SelectAll()
    End Sub

    '　========================　
    '　マウス制御（ドラッグ開始）　
    '　========================　
    Private Sub Panel壁仕様_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel壁仕様設定新.MouseDown, _
                                                                                                                     Panel壁仕様変更表.MouseDown, _
                                                                                                                     Panel壁仕様複写.MouseDown
        ' Right and middle presses are ignored, so only a left press starts a drag.
        If e.Button <> Windows.Forms.MouseButtons.Left Then
            Return
        End If

        ' IsDragging and DiffPoint are shared with the other mouse-down handlers here. DiffPoint
        ' keeps the press point relative to the panel, so the panel keeps its offset under the
        ' cursor.
        IsDragging = True
        DiffPoint = New Point(e.X, e.Y)
        sender.Cursor = Cursors.SizeAll

    End Sub

    Private Sub ShigutiSubBord_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ShigutiSubBord.MouseDown
        ' Dragging is allowed only when the sub board is wider or taller than its container. Or
        ' evaluates both comparisons.
        If ShigutiSubBord.Width > ShigutiMainBord.Width Or _
               ShigutiSubBord.Height > ShigutiMainBord.Height Then
            If e.Button <> Windows.Forms.MouseButtons.Left Then
                Return
            End If

            IsDragging = True
            DiffPoint = New Point(e.X, e.Y)

            ShigutiSubBord.Cursor = Cursors.SizeAll

        End If
    End Sub

    Private Sub maincad_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' Split dragging is disabled when JikuHyoji is 0 or 4.
        If JikuHyoji = 0 Or JikuHyoji = 4 Then Exit Sub

        ' Only a left press in the gap between the drawing and the lower panel starts moving the
        ' split.
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            ' All bounds are strict. With sub_bord at Top 100 and Height 300, and ShigutiMainBord
            ' at Top 410, only y values from 401 to 409 start a drag.
            If e.X > sub_bord.Left And e.X < sub_bord.Left + sub_bord.Width And e.Y > sub_bord.Top + sub_bord.Height And e.Y < ShigutiMainBord.Top Then
                IsDragging = True
                DiffPoint = New Point(e.X, e.Y)
                ' The starting height and position are kept so the later move can resize both
                ' areas relative to where the drag began.
                SubBordhight = sub_bord.Height
                SubPaneltop = ShigutiMainBord.Top
                SubPanelHight = ShigutiMainBord.Height
                Cursor.Current = Cursors.HSplit
            End If
        End If
    End Sub

End Class
