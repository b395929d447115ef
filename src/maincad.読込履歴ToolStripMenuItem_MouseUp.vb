' Handles the twenty recent-file menu items and some form controls. A left click reopens the
' chosen file: it confirms any unsaved data, checks the file still exists (offering to drop a
' missing entry), manages a hidden lock file beside ta5n files, resets the view, calls the reader
' chosen by extension, then derives the folder and file name, sets the window title and rebuilds
' the lists. A right click removes the chosen entry and compacts KOJIFOLDA so the remaining
' entries sit at the front with no gaps. The rest of the file owner-draws combo and list box items
' and moves focus between text boxes on arrow keys and Enter.
Option Explicit On

Imports System.IO
Imports Microsoft.VisualBasic

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each history item's Tag holds its 1-based position, so one handler serves all twenty items.
    ''' The left button opens the file and the right button deletes the entry.
    ''' </summary>
    Private Sub 読込履歴ToolStripMenuItem_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 読込履歴01ToolStripMenuItem.MouseUp, 読込履歴02ToolStripMenuItem.MouseUp, 読込履歴03ToolStripMenuItem.MouseUp, 読込履歴04ToolStripMenuItem.MouseUp, 読込履歴05ToolStripMenuItem.MouseUp, 読込履歴06ToolStripMenuItem.MouseUp, 読込履歴07ToolStripMenuItem.MouseUp, 読込履歴08ToolStripMenuItem.MouseUp, 読込履歴09ToolStripMenuItem.MouseUp, 読込履歴10ToolStripMenuItem.MouseUp, 読込履歴11ToolStripMenuItem.MouseUp, 読込履歴12ToolStripMenuItem.MouseUp, 読込履歴13ToolStripMenuItem.MouseUp, 読込履歴14ToolStripMenuItem.MouseUp, 読込履歴15ToolStripMenuItem.MouseUp, 読込履歴16ToolStripMenuItem.MouseUp, 読込履歴17ToolStripMenuItem.MouseUp, 読込履歴18ToolStripMenuItem.MouseUp, 読込履歴19ToolStripMenuItem.MouseUp, 読込履歴20ToolStripMenuItem.MouseUp
        Dim kensu, i, k As Integer
        Dim FD, FA As String
        Dim JDI As String
        ' RBF is scratch space for compaction; its 20 slots match the 0 to 19 range of KOJIFOLDA
        ' used below.
        Dim RBF(19) As String

        FD = ""
        FA = ""
        JDI = ""

        For kensu = 0 To 19
            RBF(kensu) = ""
        Next

        Select Case e.Button

            Case Windows.Forms.MouseButtons.Left
                ' When HozonCHK is True the user must confirm before going on; the default button
                ' is No, so pressing Enter cancels the load.
                If HozonCHK = True Then
                    If MessageBox.Show("保存されていないＤＡＴＡが有ります。" & vbCr & vbCr & _
                                       "続けますか？", _
                                       "確　認", MessageBoxButtons.YesNo, _
                                       MessageBoxIcon.Question, _
                                       MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If

                ' Val turns the Tag into a number, so a Tag of "3" selects KOJIFOLDA(2).
                kensu = Val(sender.tag)
                FD = Trim(KOJIFOLDA(kensu - 1))
                ' RirekiName keeps the chosen path because FD is reused as a scratch variable and
                ' is read back from RirekiName later.
                RirekiName = FD
                ' Dir returns an empty string when no file matches the path, which leads to the
                ' offer to drop the entry.
                JDI = Dir(FD)
                If JDI = "" Then
                    If MessageBox.Show("読込予定のファイルが、存在していません。" & vbCr & vbCr & _
                                             "この内容を削除しますか？", _
                                             "確認", MessageBoxButtons.YesNo, _
                                             MessageBoxIcon.Question, _
                                             MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                    ' The entry is cleared, then the non-empty entries are copied in order into
                    ' RBF; for example, entries at 0, 1 and 2 with 1 cleared give RBF = entry0,
                    ' entry2 and k = 2.
                    KOJIFOLDA(kensu - 1) = ""
                    k = 0
                    For i = 0 To 19
                        If KOJIFOLDA(i) <> "" Then
                            RBF(k) = KOJIFOLDA(i)
                            k = k + 1
                            ' This stops the copy once RBF is full at 20 entries.
                            If k = 20 Then
                                Exit For
                            End If
                        End If
                    Next
                    ' With no entries left, 読込記録.dat under KihonFolder is removed, by File.Delete
                    ' or Kill depending on FozonHenkoChk2, and the list and count are reset to
                    ' empty.
                    If k = 0 Then
                        JDI = Dir(KihonFolder & "\読込記録.dat")
                        If JDI <> "" Then
                            If FozonHenkoChk2 = True Then
                                File.Delete(KihonFolder & "\読込記録.dat")
                            Else
                                Kill(KihonFolder & "\読込記録.dat")
                            End If
                        End If
                        For kensu = 0 To 19
                            KOJIFOLDA(kensu) = ""
                        Next
                        KOJIFOLDACount = 0
                    Else
                        For kensu = 0 To 19
                            KOJIFOLDA(kensu) = ""
                        Next
                        KOJIFOLDACount = k
                        ' Copying back from RBF leaves the entries at 0 to KOJIFOLDACount - 1 with
                        ' empty slots after them.
                        For kensu = 0 To KOJIFOLDACount - 1
                            KOJIFOLDA(kensu) = RBF(kensu)
                        Next
                    End If
                    履歴リスト読込()
                    ' After a missing-file entry is handled, only the history list is refreshed;
                    ' nothing is loaded.
                    Exit Sub
                End If

                ファイルToolStripMenuItem.Enabled = False
                読込履歴ToolStripMenuItem.Enabled = False
                編集ToolStripMenuItem.Enabled = False
                表示ToolStripMenuItem.Enabled = False
                印刷ToolStripMenuItem.Enabled = False
                環境設定ToolStripMenuItem.Enabled = False
                ヘルプToolStripMenuItem.Enabled = False
                ' The menus and these controls stay disabled while loading, and every early Exit
                ' Sub below turns the same twelve back on before leaving.
                GroupBox1.Enabled = False
                GroupBox2.Enabled = False
                ToolStrip1.Enabled = False
                main_bord.Enabled = False
                TabControl1.Enabled = False
                ' FD is read back from RirekiName so the extension checks below test the chosen
                ' path.
                FD = RirekiName

                ' The lock file name replaces the last four characters "ta5n" with "$a5n", so
                ' C:\w\a.ta5n gives C:\w\a.$a5n.
                If LCase(Strings.Right(FD, 4)) = "ta5n" Then
                    YomikomiFileName = Strings.Left(FD, Len(FD) - 4)
                    YomikomiFileName &= "$a5n"
                    ' The Hidden attribute is passed because the lock is stored hidden, and Dir
                    ' skips hidden files without it.
                    FA = Dir(YomikomiFileName, FileAttribute.Hidden)
                    ' The date and time are captured here and written into a new lock file.
                    Dim dt As DateTime = DateTime.Now
                    KIdoDate = dt.ToLongDateString()
                    KidoTime = dt.ToLongTimeString()

                    ' No lock exists, so this instance creates one and claims it.
                    If FA = "" Then

                        ' The lock this instance held before, named by KanriPCname, is set back to
                        ' Normal and deleted before the new one is written.
                        If HAYAIMONOGATI = True Then
                            JDI = Dir(KanriPCname, FileAttribute.Hidden)
                            If JDI <> "" Then
                                SetAttr(KanriPCname, FileAttribute.Normal)
                                File.Delete(KanriPCname)
                            End If
                        End If
                        ' The lock holds three lines, Hostname, date and time, on file number 1,
                        ' and is hidden after closing.
                        FileOpen(1, YomikomiFileName, OpenMode.Output)
                        PrintLine(1, Hostname)
                        PrintLine(1, KIdoDate)
                        PrintLine(1, KidoTime)
                        FileClose(1)
                        SetAttr(YomikomiFileName, FileAttribute.Hidden)
                        ' HAYAIMONOGATI = True with KanriPCname set marks the lock as this
                        ' instance's, so the next load deletes it.
                        HAYAIMONOGATI = True
                        KanriPCname = YomikomiFileName
                    Else
                        ' YusenkenChk is reset before 優先権() runs; if it is True afterwards,
                        ' control jumps to JAMP1, which closes the form.
                        YusenkenChk = False
                        優先権()
                        If YusenkenChk = True Then
                            GoTo JAMP1
                        End If
                        ' A lock already exists, and the branch depends on whether ZZ(0) equals
                        ' this machine's Hostname.
                        If Hostname = ZZ(0) Then

                            ' Forcing the load takes two confirmations, both defaulting to No;
                            ' declining either one restores the controls and exits.
                            If MessageBox.Show("既に、このＰＣで、開いています。" & vbCr & vbCr & _
                                               "もし、先回不具合が有り、このＰＣで開いていない場合でも" & vbCr & _
                                               "表示される場合は、強制的に読み込むことができます。" & vbCr & vbCr & _
                                               "読み込みしますか？" & vbCr, _
                                   "確認", MessageBoxButtons.YesNo, _
                                   MessageBoxIcon.Question, _
                                   MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then

                                If MessageBox.Show("選択したファイルを、強制的に読み込みますか？" & vbCr, _
                                       "確認", MessageBoxButtons.YesNo, _
                                       MessageBoxIcon.Question, _
                                       MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                                    ' After a forced load the lock is treated as this instance's
                                    ' own, the same as a newly created lock.
                                    Call 前回ロック解除()
                                    HAYAIMONOGATI = True
                                    KanriPCname = YomikomiFileName
                                Else
                                    ファイルToolStripMenuItem.Enabled = True
                                    読込履歴ToolStripMenuItem.Enabled = True
                                    編集ToolStripMenuItem.Enabled = True
                                    表示ToolStripMenuItem.Enabled = True
                                    印刷ToolStripMenuItem.Enabled = True
                                    環境設定ToolStripMenuItem.Enabled = True
                                    ヘルプToolStripMenuItem.Enabled = True
                                    GroupBox1.Enabled = True
                                    GroupBox2.Enabled = True
                                    ToolStrip1.Enabled = True
                                    main_bord.Enabled = True
                                    TabControl1.Enabled = True
                                    Exit Sub
                                End If
                            Else
                                ファイルToolStripMenuItem.Enabled = True
                                読込履歴ToolStripMenuItem.Enabled = True
                                編集ToolStripMenuItem.Enabled = True
                                表示ToolStripMenuItem.Enabled = True
                                印刷ToolStripMenuItem.Enabled = True
                                環境設定ToolStripMenuItem.Enabled = True
                                ヘルプToolStripMenuItem.Enabled = True
                                GroupBox1.Enabled = True
                                GroupBox2.Enabled = True
                                ToolStrip1.Enabled = True
                                main_bord.Enabled = True
                                TabControl1.Enabled = True
                                Exit Sub
                            End If

                        ElseIf Hostname <> ZZ(0) Then
                            ' For a different host the file can open read-only; HAYAIMONOGATI
                            ' becomes False, so later loads do not delete that lock, although
                            ' KanriPCname still names it.
                            If MessageBox.Show("既に、" & ZZ(0) & "で、開いています。" & vbCr & vbCr & _
                                                "読込専用で、開きますか？" & vbCr & "保存はできません。", "情報", _
                                                MessageBoxButtons.YesNo, _
                                                MessageBoxIcon.Question, _
                                                MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                                Call 前回ロック解除()
                                HAYAIMONOGATI = False
                                KanriPCname = YomikomiFileName
                            Else
                                ファイルToolStripMenuItem.Enabled = True
                                読込履歴ToolStripMenuItem.Enabled = True
                                編集ToolStripMenuItem.Enabled = True
                                表示ToolStripMenuItem.Enabled = True
                                印刷ToolStripMenuItem.Enabled = True
                                環境設定ToolStripMenuItem.Enabled = True
                                ヘルプToolStripMenuItem.Enabled = True
                                GroupBox1.Enabled = True
                                GroupBox2.Enabled = True
                                ToolStrip1.Enabled = True
                                main_bord.Enabled = True
                                TabControl1.Enabled = True
                                Exit Sub
                            End If

                        End If
                    End If
                Else

                    ' The empty branches accept ta3, taw, tv5, tv3, kkbn and kkb; any other
                    ' extension shows a warning, restores the controls and exits.
                    If LCase(Strings.Right(FD, 3)) = "ta3" Then
                    ElseIf LCase(Strings.Right(FD, 3)) = "taw" Then
                    ElseIf LCase(Strings.Right(FD, 3)) = "tv5" Then
                    ElseIf LCase(Strings.Right(FD, 3)) = "tv3" Then
                    ElseIf LCase(Strings.Right(FD, 4)) = "kkbn" Then
                    ElseIf LCase(Strings.Right(FD, 3)) = "kkb" Then
                    Else
                        MessageBox.Show("読込可能なファイルではありません。", "注意", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Warning)
                        ファイルToolStripMenuItem.Enabled = True
                        読込履歴ToolStripMenuItem.Enabled = True
                        編集ToolStripMenuItem.Enabled = True
                        表示ToolStripMenuItem.Enabled = True
                        印刷ToolStripMenuItem.Enabled = True
                        環境設定ToolStripMenuItem.Enabled = True
                        ヘルプToolStripMenuItem.Enabled = True
                        GroupBox1.Enabled = True
                        GroupBox2.Enabled = True
                        ToolStrip1.Enabled = True
                        main_bord.Enabled = True
                        TabControl1.Enabled = True
                        Exit Sub
                    End If

                    ' Files other than ta5n use no lock, so any lock this instance holds is
                    ' deleted and the lock state is cleared.
                    If HAYAIMONOGATI = True Then
                        JDI = Dir(KanriPCname, FileAttribute.Hidden)
                        If JDI <> "" Then
                            SetAttr(KanriPCname, FileAttribute.Normal)
                            File.Delete(KanriPCname)
                        End If
                    End If
                    HAYAIMONOGATI = False
                    KanriPCname = ""
                    YomikomiFileName = ""
                End If

                ' The scale grows linearly with HyojunBairitu: a value of 100 gives 100 × 0.005 +
                ' 0.023 = 0.523.
                scaleFactor = (HyojunBairitu * 0.005) + 0.023

                ' The drawing origin is reset to 0, 0 so the loaded file starts at the default
                ' position.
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


                ListBox7.Visible = False

                ' GamenHyojiChk is True only while FileNew runs.
                GamenHyojiChk = True

                FileNew()

                GamenHyojiChk = False

                Text = "耐震Check5"
                ' FileName is cleared here and set again to the bare file name once the path has
                ' been split.
                FileName = ""
                Timer2.Enabled = False

                FileChk = 111
                FD = RirekiName
                ' The reader is chosen by extension from the same set accepted above: ta5n and ta3
                ' share data_read, kkbn and kkb share data_read4, and tv5 and tv3 share
                ' data_read3, with SubFileChk set to 5 or 3 first.
                If LCase(Strings.Right(FD, 4)) = "ta5n" Then
                    data_read()
                ElseIf LCase(Strings.Right(FD, 3)) = "ta3" Then
                    data_read()
                ElseIf LCase(Strings.Right(FD, 3)) = "taw" Then
                    data_read2()
                ElseIf LCase(Strings.Right(FD, 3)) = "tv5" Then
                    SubFileChk = 5
                    data_read3()
                ElseIf LCase(Strings.Right(FD, 3)) = "tv3" Then
                    SubFileChk = 3
                    data_read3()
                ElseIf LCase(Strings.Right(FD, 4)) = "kkbn" Then
                    data_read4()
                ElseIf LCase(Strings.Right(FD, 3)) = "kkb" Then
                    data_read4()
                End If
                ' The autosave timer follows JidoHozonChk, and the autosave flag and elapsed count
                ' start again from zero.
                If JidoHozonChk = True Then
                    Timer2.Enabled = True
                Else
                    Timer2.Enabled = False
                End If
                TimerHozonChk = False
                HozonTime = 0
                DATADRIVE = ""
                ' DATADRIVE gathers the text up to each backslash in turn; for C:\w\a.ta5n it
                ' becomes C:\ and then C:\w\, and FD ends as a.ta5n.
                FD = RirekiName
                ' Every folder level is stripped, however deep the path.
                For kensu = 0 To Len(FD)
                    If InStr(FD, "\") <= 0 Then Exit For
                    DATADRIVE = DATADRIVE & Strings.Left(FD, InStr(FD, "\"))
                    FD = Mid(FD, InStr(FD, "\") + 1)
                Next kensu

                ' The trailing backslash is dropped, giving C:\w in that example.
                DATADRIVE = Strings.Left(DATADRIVE, Len(DATADRIVE) - 1)
                FileName = FD
                ' SindanNaiyoChk 1 to 5 picks the title suffix 補強前, 補強後, 診断時, 改修診断時 or 改修完了時, and
                ' other values add none. When FormNameChk is False the title uses EhimeSyosiki(3)
                ' with 様 if it is non-empty; otherwise it uses the file name.
                If SindanNaiyoChk = 1 Then
                    If FormNameChk = False Then
                        If EhimeSyosiki(3) <> "" Then
                            Text = "耐震Check5　　　" & EhimeSyosiki(3) & "　様　　補強前"
                        Else
                            Text = "耐震Check5　　　補強前"
                        End If
                    Else
                        Text = "耐震Check5　　　" & FileName & "　補強前"
                    End If
                ElseIf SindanNaiyoChk = 2 Then
                    If FormNameChk = False Then
                        If EhimeSyosiki(3) <> "" Then
                            Text = "耐震Check5　　　" & EhimeSyosiki(3) & "　様　　補強後"
                        Else
                            Text = "耐震Check5　　　補強後"
                        End If
                    Else
                        Text = "耐震Check5　　　" & FileName & "　補強後"
                    End If
                ElseIf SindanNaiyoChk = 3 Then
                    If FormNameChk = False Then
                        If EhimeSyosiki(3) <> "" Then
                            Text = "耐震Check5　　　" & EhimeSyosiki(3) & "　様　　診断時"
                        Else
                            Text = "耐震Check5　　　診断時"
                        End If
                    Else
                        Text = "耐震Check5　　　" & FileName & "　診断時"
                    End If
                ElseIf SindanNaiyoChk = 4 Then
                    If FormNameChk = False Then
                        If EhimeSyosiki(3) <> "" Then
                            Text = "耐震Check5　　　" & EhimeSyosiki(3) & "　様　　改修診断時"
                        Else
                            Text = "耐震Check5　　　改修診断時"
                        End If
                    Else
                        Text = "耐震Check5　　　" & FileName & "　改修診断時"
                    End If
                ElseIf SindanNaiyoChk = 5 Then
                    If FormNameChk = False Then
                        If EhimeSyosiki(3) <> "" Then
                            Text = "耐震Check5　　　" & EhimeSyosiki(3) & "　様　　改修完了時"
                        Else
                            Text = "耐震Check5　　　改修完了時"
                        End If
                    Else
                        Text = "耐震Check5　　　" & FileName & "　改修完了時"
                    End If
                Else
                    If FormNameChk = False Then
                        If EhimeSyosiki(3) <> "" Then
                            Text = "耐震Check5　　　" & EhimeSyosiki(3) & "　様"
                        Else
                            Text = "耐震Check5　　　"
                        End If
                    Else
                        Text = "耐震Check5　　　" & FileName
                    End If
                End If

                読込リスト作成()
                履歴リスト読込()

                ファイルToolStripMenuItem.Enabled = True
                ' The history menu is re-enabled only when entries remain.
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

                Panel設計概要.Focus()

                ' This exit keeps the success path from falling into JAMP1.
                Exit Sub
' JAMP1 is reached only by the GoTo taken after 優先権() sets YusenkenChk.
JAMP1:
                Me.Close()

            Case Windows.Forms.MouseButtons.Right

                ' Here the 1-based Tag is turned straight into a 0-based index.
                kensu = Val(sender.tag) - 1
                ' TopMost is raised while the confirmation is shown and dropped again on both
                ' outcomes.
                Me.TopMost = True
                If MessageBox.Show(Me, "選択読込履歴を削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, _
                                     MessageBoxIcon.Question, _
                                     MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.No Then
                    Me.TopMost = False
                    Exit Sub
                End If
                Me.TopMost = False
                ' This uses the same compaction as the left-click path, but 読込記録.dat is not
                ' deleted when the list becomes empty.
                KOJIFOLDA(kensu) = ""
                k = 0
                For i = 0 To 19
                    If KOJIFOLDA(i) <> "" Then
                        RBF(k) = KOJIFOLDA(i)
                        k = k + 1
                        If k = 20 Then
                            Exit For
                        End If
                    End If
                Next
                KOJIFOLDACount = k
                For kensu = 0 To 19
                    KOJIFOLDA(kensu) = ""
                Next
                For kensu = 0 To KOJIFOLDACount - 1
                    KOJIFOLDA(kensu) = RBF(kensu)
                Next
                履歴リスト読込()

        End Select

    End Sub

    ''' <summary>
    ''' Without a Handles clause, this runs only for controls whose DrawItem event is attached to it
    ''' with AddHandler.
    ''' </summary>
    Friend Sub Combo壁仕設新_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        '項目の背景を描画する
        e.DrawBackground()

        ' A brush is made for each item from e.ForeColor and disposed after drawing. The text is
        ' moved down by half the spare height, so 14-pixel text in a 20-pixel item is drawn 3
        ' pixels down.
        Dim bsh As Brush
        'ComboBoxのインスタンスを取得したいときは
        'sender parameterによってインスタンスの参照が得られます。
        Dim cmb As ComboBox = CType(sender, ComboBox)
        Dim s As String
        ' Index is -1 when the edit portion is drawn, so the combo's Text is shown instead of an
        ' item.
        If e.Index > -1 Then
            'Itemsの内容を取得する
            s = cmb.Items(e.Index).ToString()
        Else
            'Textの内容を取得する
            s = cmb.Text
        End If
        '文字を描画するためのブラシを決定する
        bsh = New SolidBrush(e.ForeColor)
        'Comboboxの中央に文字が描画されるようにする
        Dim sy As Single = (e.Bounds.Height - _
        e.Graphics.MeasureString(s, cmb.Font).Height) / 2
        '項目の文字列を描画する
        e.Graphics.DrawString(s, cmb.Font, _
            bsh, e.Bounds.X, e.Bounds.Y + sy)
        '後始末
        bsh.Dispose()

        'フォーカスを示す四角を描画することを指示する
        e.DrawFocusRectangle()
    End Sub

    ''' <summary>
    ''' Moving ActiveControl to Panel壁仕様設定新 takes focus off any of the three combos when the mouse
    ''' leaves it.
    ''' </summary>
    Private Sub Combo壁仕設新_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo壁仕設新３.MouseLeave, Combo壁仕設新２.MouseLeave, Combo壁仕設新１.MouseLeave
        Me.ActiveControl = Panel壁仕様設定新
    End Sub

    ''' <summary>
    ''' The same focus move happens after each selection change in the three combos.
    ''' </summary>
    Private Sub Combo壁仕設新_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo壁仕設新３.SelectedIndexChanged, Combo壁仕設新２.SelectedIndexChanged, Combo壁仕設新１.SelectedIndexChanged
        Me.ActiveControl = Panel壁仕様設定新
    End Sub

    ''' <summary>
    ''' For index -1 only the background and the focus rectangle are drawn.
    ''' </summary>
    Private Sub List室名一覧_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles List室名一覧.DrawItem
        e.DrawBackground()

        If e.Index > -1 Then
            ' The item text is laid out inside the item's bounds, and the brush is disposed after
            ' each draw.
            Dim brush As System.Drawing.SolidBrush = New System.Drawing.SolidBrush(e.ForeColor)
            e.Graphics.DrawString(Me.List室名一覧.Items(e.Index),
                e.Font, brush, New System.Drawing.RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height))
            brush.Dispose()
        End If

        e.DrawFocusRectangle()
    End Sub

    ''' <summary>
    ''' Up and Down both move focus to Text建物仕様外壁 because there are only two fields; Left and Right
    ''' are marked handled and move focus nowhere.
    ''' </summary>
    Private Sub Text建物仕様屋根_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text建物仕様屋根.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text建物仕様外壁.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                Text建物仕様外壁.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' This mirrors the roof field, sending Up and Down back to Text建物仕様屋根.
    ''' </summary>
    Private Sub Text建物仕様外壁_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text建物仕様外壁.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text建物仕様屋根.Focus()
                e.Handled = True
            Case Keys.Left
                e.Handled = True
            Case Keys.Right
                e.Handled = True
            Case Keys.Down
                Text建物仕様屋根.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Enter (character 13) moves focus to the other field and is marked handled so the text box
    ''' does not process it.
    ''' </summary>
    Private Sub Text建物仕様屋根_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text建物仕様屋根.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text建物仕様外壁.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub Text建物仕様外壁_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text建物仕様外壁.KeyPress
        If e.KeyChar = ChrW(13) Then
            Text建物仕様屋根.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Up goes to Text壁仕変３０, Down to Text壁仕変２０ and Right to Text壁仕変１１; Left goes to Text壁仕変１３ only
    ''' when it is enabled and otherwise falls back to Text壁仕変１１.
    ''' </summary>
    Private Sub Text壁仕変１０_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text壁仕変１０.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text壁仕変３０.Focus()
                e.Handled = True
            Case Keys.Left
                If Text壁仕変１３.Enabled = True Then
                    Text壁仕変１３.Focus()
                Else
                    Text壁仕変１１.Focus()
                End If
                e.Handled = True
            Case Keys.Right
                Text壁仕変１１.Focus()
                e.Handled = True
            Case Keys.Down
                Text壁仕変２０.Focus()
                e.Handled = True
        End Select
    End Sub

End Class
