' Lets the user edit the room-name list file and the wall-element files in one shared text panel,
' and toggles several display options. The edit handlers disable the menus and main controls, fill
' Text部屋名編集 and show Panel部屋名編集. Button部屋名編集_Click then saves or cancels. ComboChkNo decides which
' file is written, which combo box is reloaded and whether the menus are re-enabled. The fields
' fileNO, KihonFolder, HensyuName and YosoUmuChk are shared between the handlers and the three
' loaders. The view toggles flip a menu check and adjust radio buttons, then redraw.
Imports System.Math
Imports System.IO
Imports Microsoft.VisualBasic.FileIO.FileSystem

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the room-list editor: it checks that 室名一覧.DAT exists, loads text into the edit box,
    ''' tidies it and disables the rest of the form until Button部屋名編集_Click closes the panel.
    ''' </summary>
    Private Sub 室名リストの修正ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 室名リストの修正ToolStripMenuItem.Click
        Dim i, j As Integer
        Dim work As String
        Dim work1 As String
        Dim work2 As String

        work = ""
        i = 0
        j = 0

        ' Any runtime error from here on, including inside 室名一覧ファイル３ or the Left call, jumps to
        ' label1 and only shows the corrupted-file message.
        On Error GoTo label1

        Label344.Visible = False
        Label345.Visible = False
        Label346.Visible = False
        Label347.Visible = False

        Label348.Visible = False
        Label349.Visible = False

        Text部屋名編集.Text = ""

        work1 = Dir(KihonFolder & "\室名一覧.DAT")
        If work1 = "" Then
            MessageBox.Show("アプリケーションのフォルダ内を、検索しましたが、" & vbCr & vbCr & _
                    "「室名一覧.DAT」のファイルがありません。" & vbCr & vbCr & _
                    "必ず、同ファイルを、アプリと同じフォルダに、入れて下さい。", "読込不能", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The value 100 marks the panel as editing the room list, so Button部屋名編集_Click takes its
        ' first branch, writes 室名一覧.DAT and re-enables the menus.
        ComboChkNo = 100

        室名一覧ファイル３()

        ' Drops the last two characters, such as a trailing vbCrLf. If the text is shorter than
        ' two characters, Len - 2 is negative, Left raises an error, and control goes to label1.
        Text部屋名編集.Text = Microsoft.VisualBasic.Left(Text部屋名編集.Text, Len(Text部屋名編集.Text) - 2)

        ' InStr matches substrings, so any line that contains "OH" counts as present, not only a
        ' line equal to it.
        If InStr(Text部屋名編集.Text, "OH") = 0 Then
            i = 1
        End If

        If InStr(Text部屋名編集.Text, "ポーチ") = 0 Then
            j = 1
        End If

        ' Appends whichever of "OH" and "ポーチ" is missing. For example, "LDK" & vbCrLf & "和室"
        ' becomes "LDK", "和室", "OH" and "ポーチ" on four lines.
        If i = 1 And j = 1 Then
            Text部屋名編集.Text = Text部屋名編集.Text + vbCrLf + "OH" + vbCrLf + "ポーチ"
        ElseIf i = 1 Then
            Text部屋名編集.Text = Text部屋名編集.Text + vbCrLf + "OH"
        ElseIf j = 1 Then
            Text部屋名編集.Text = Text部屋名編集.Text + vbCrLf + "ポーチ"
        End If

        ファイルToolStripMenuItem.Enabled = False

        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        ' DoEvents lets the disabled menu items repaint before the panel appears.
        System.Windows.Forms.Application.DoEvents()

        Panel入力状態.Enabled = False

        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        Button接合金物一覧.Enabled = False
        ToolStrip1.Enabled = False
        main_bord.Enabled = False

        Label99.Text = "室名一覧.DAT"
        Label99.Top = 8

        Text部屋名編集.Top = 26

        ' Centres the panel horizontally with a 3-pixel shift left. A form width of 1000 and a
        ' panel width of 600 give Int(197) = 197.
        Panel部屋名編集.Left = Int((Me.Width - Panel部屋名編集.Width) / 2 - 3)
        Panel部屋名編集.Top = 70

        Panel部屋名編集.Visible = True
        Exit Sub
label1:
        MessageBox.Show("「室名一覧.DAT」のファイルが、壊れている可能性があります。" & vbCr & vbCr & _
                "一旦フォルダから削除し、新しい「室名一覧.DAT」を、入れて下さい。", "読込不能", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    ''' <summary>
    ''' Rebuilds List室名一覧 from 室名一覧.DAT: a blank item, one item per file line, then "Bal" and a
    ''' blank. A two-line file yields five items. No Handles clause is attached here.
    ''' </summary>
    Private Sub 室名リストの再読込ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim work As String

        On Error GoTo label1

        List室名一覧.Items.Clear()

        work = Dir(KihonFolder & "\室名一覧.DAT")
        If work = "" Then
            MessageBox.Show("アプリケーションのフォルダ内を、検索しましたが、" & vbCr & vbCr & _
                    "「室名一覧.DAT」のファイルがありません。" & vbCr & vbCr & _
                    "必ず、同ファイルを、アプリと同じフォルダに、入れて下さい。", "読込不能", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' FreeFile returns an unused file number; fileNO is a form-level field that the loaders
        ' below also reuse.
        fileNO = FreeFile()
        FileOpen(fileNO, KihonFolder & "\室名一覧.DAT", OpenMode.Input)
        List室名一覧.Items.Add("")
        Do Until EOF(fileNO)
            List室名一覧.Items.Add(LineInput(fileNO))
        Loop
        FileClose(fileNO)
        List室名一覧.Items.Add("Bal")
        List室名一覧.Items.Add("")

        Exit Sub
label1:
        MessageBox.Show("「室名一覧.DAT」のファイルが、壊れている可能性があります。" & vbCr & vbCr & _
                "一旦フォルダから削除し、新しい「室名一覧.DAT」を、入れて下さい。", "読込不能", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    ''' <summary>
    ''' Shared handler for the save and cancel buttons. Their Tag selects the action: 100 saves and
    ''' 101 only closes. Tag is compared late-bound as an Object, and any other value does nothing.
    ''' </summary>
    Private Sub Button部屋名編集_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button部屋名編集設定.Click, Button部屋名編集戻る.Click
        Dim i As Integer
        Dim work As String
        Dim work2 As String
        Dim work3 As String
        Dim work4, 選択作業 As Object

        i = 0
        work = ""
        work2 = ""
        work3 = ""

        ' ComboChkNo 100 means the room list is being edited. Any other value means a wall-element
        ' file named by HensyuName, with 0 to 2 choosing the combo box to refresh.
        If ComboChkNo = 100 Then
            選択作業 = sender.tag
            If 選択作業 = 100 Then 'SAVE
                If MessageBox.Show("編集を保存します。" + vbCrLf + vbCrLf + "よろしいですか？", _
                                      "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                      MessageBoxDefaultButton.Button2) <> vbYes Then Exit Sub

                work = KihonFolder & "\室名一覧.DAT"

                ' An existing file is removed before writing; FozonHenkoChk2 chooses between
                ' System.IO.File.Delete and the VB Kill statement. When the file is absent,
                ' nothing is deleted.
                work3 = Dir(work, FileAttribute.Normal)
                If work3 = "" Then
                Else
                    If FozonHenkoChk2 = True Then
                        System.IO.File.Delete(work)
                    Else
                        Kill(work)
                    End If

                End If

                fileNO = FreeFile()
                FileOpen(fileNO, work, OpenMode.Output)  '新規書込

                ' Print writes the box text exactly as it is, so the line structure of the file is
                ' whatever the user typed.
                Print(fileNO, Text部屋名編集.Text)

                FileClose(fileNO)

                ' Refills the list box after saving, ending with the same "Bal" and blank items
                ' that the reload handler appends.
                List室名一覧.Items.Clear()
                室名一覧ファイル２()
                List室名一覧.Items.Add("Bal")
                List室名一覧.Items.Add("")

            ElseIf 選択作業 = 101 Then 'STOP
            End If

            ファイルToolStripMenuItem.Enabled = True
            If KOJIFOLDACount > 0 Then '2012.06.12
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
            Button接合金物一覧.Enabled = True
            ToolStrip1.Enabled = True
            main_bord.Enabled = True

            Panel部屋名編集.Visible = False

        Else
            ' Wall-element branch: the panel returns to Panel壁仕様設定新 instead of re-enabling the
            ' main menus.
            work4 = sender.tag
            If work4 = 100 Then 'SAVE
                If MessageBox.Show("編集を保存します。" + vbCrLf + vbCrLf + "よろしいですか？", _
                       "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                       MessageBoxDefaultButton.Button2) <> vbYes Then Exit Sub

                ' HensyuName is appended to KihonFolder without a separator, so it has to carry
                ' its own leading one. The loaders drop its first character with Mid(HensyuName,
                ' 2) when showing it.
                work = Dir(KihonFolder & HensyuName, FileAttribute.Normal)
                If work = "" Then
                    MessageBox.Show("アプリケーションのフォルダ内を、検索しましたが、" & vbCr & vbCr & _
                        HensyuName & "　のファイルがありません。" & vbCr & vbCr & _
                        "必ず、同ファイルを、アプリと同じフォルダに、入れて下さい。", "読込不能", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Else

                    If Len(Text部屋名編集.Text) > 0 Then

                        ' Rebuilds the text one character at a time, turning each full-width "；"
                        ' into an ASCII ";". For example, "壁；12" becomes "壁;12".
                        For i = 1 To Len(Text部屋名編集.Text)
                            work = Mid(Text部屋名編集.Text, i, 1)
                            If work = "；" Then
                                work = ";"
                            End If
                            work2 = work2 + work
                        Next

                        Text部屋名編集.Text = work2

                    End If

                    fileNO = FreeFile()
                    FileOpen(fileNO, KihonFolder & HensyuName, OpenMode.Output)  '新規書込

                    Print(fileNO, Text部屋名編集.Text)

                    FileClose(fileNO)

                    ' Reloads only the combo box matching ComboChkNo, clearing it first so the
                    ' loader does not append duplicates.
                    If ComboChkNo = 0 Then
                        Combo壁仕設新１.Items.Clear()
                        YosoUmuChk = False
                        編集壁要素ファイル１()
                        ' The loader sets YosoUmuChk when no default file could be restored. The
                        ' form is then closed through label55 instead of returning to the
                        ' wall-spec panel.
                        If YosoUmuChk = True Then
                            GoTo label55
                        End If
                    ElseIf ComboChkNo = 1 Then
                        Combo壁仕設新２.Items.Clear()
                        YosoUmuChk = False
                        編集壁要素ファイル２()
                        If YosoUmuChk = True Then
                            GoTo label55
                        End If
                    ElseIf ComboChkNo = 2 Then
                        Combo壁仕設新３.Items.Clear()
                        YosoUmuChk = False
                        編集壁要素ファイル３()
                        If YosoUmuChk = True Then
                            GoTo label55
                        End If
                    End If
                End If

            ElseIf work4 = 101 Then 'STOP

            End If

            ' Reached after a successful save or a cancel; label55 is reached only by GoTo.
            Panel部屋名編集.Visible = False
            Panel壁仕様設定新.Visible = True
            Exit Sub

label55:
            Me.Close()

        End If
    End Sub

    ''' <summary>
    ''' Fills Combo壁仕設新１ with each line of the HensyuName file. On a read error it closes the file,
    ''' deletes the user copy and restores it from Application.StartupPath, then reads it again. If
    ''' no default exists there, it sets YosoUmuChk to True so the caller closes the form.
    ''' </summary>
    Private Sub 編集壁要素ファイル１()

        Dim workRC As String
        On Error GoTo label1

        fileNO = FreeFile()
        FileOpen(fileNO, KihonFolder & HensyuName, OpenMode.Input)
        Do Until EOF(fileNO)
            Combo壁仕設新１.Items.Add(LineInput(fileNO))
        Loop
        FileClose(fileNO)

        Exit Sub

label1:
        ' Closes the handle left open when the error interrupted the loop, so the file can be
        ' deleted next.
        FileClose(fileNO)
        workRC = Mid(HensyuName, 2)
        MessageBox.Show(workRC & " に不具合が、生じています。" & vbCr & vbCr & _
            "今までの " & workRC & " を破棄し、" & vbCr & _
            "デフォルトの " & workRC & " で読み込みます。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        System.IO.File.Delete(KihonFolder & HensyuName)

        ' Dir returns an empty string when the default file is missing in the application folder.
        If Dir(Application.StartupPath & HensyuName) <> "" Then '読み込みファイルの存在チェック

            ' FozonHenkoChk2 chooses between System.IO.File.Copy with overwrite and the VB
            ' FileCopy statement; the target was deleted just before in either case.
            If FozonHenkoChk2 = True Then
                System.IO.File.Copy(Application.StartupPath & HensyuName, KihonFolder & HensyuName, True)
            Else
                FileCopy(Application.StartupPath & HensyuName, KihonFolder & HensyuName)
            End If

            fileNO = FreeFile()
            FileOpen(fileNO, KihonFolder & HensyuName, OpenMode.Input)
            Do Until EOF(fileNO)
                Combo壁仕設新１.Items.Add(LineInput(fileNO))
            Loop
            FileClose(fileNO)
        Else
            MessageBox.Show("本体フォルダに、壁要素関連のファイルがありません。" & vbCr & _
                            "再度、インストールする必要があります。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Signals the caller, which checks this flag right after the call.
            YosoUmuChk = True
        End If

    End Sub

    ''' <summary>
    ''' Same load-and-restore sequence as 編集壁要素ファイル１, but it fills Combo壁仕設新２ and is used when
    ''' ComboChkNo is 1.
    ''' </summary>
    Private Sub 編集壁要素ファイル２()

        Dim workRC As String
        On Error GoTo label1

        fileNO = FreeFile()
        FileOpen(fileNO, KihonFolder & HensyuName, OpenMode.Input)
        Do Until EOF(fileNO)
            Combo壁仕設新２.Items.Add(LineInput(fileNO))
        Loop
        FileClose(fileNO)

        Exit Sub

label1:
        FileClose(fileNO)
        workRC = Mid(HensyuName, 2)
        MessageBox.Show(workRC & " に不具合が、生じています。" & vbCr & vbCr & _
            "今までの " & workRC & " を破棄し、" & vbCr & _
            "デフォルトの " & workRC & " で読み込みます。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        System.IO.File.Delete(KihonFolder & HensyuName)

        If Dir(Application.StartupPath & HensyuName) <> "" Then

            If FozonHenkoChk2 = True Then
                System.IO.File.Copy(Application.StartupPath & HensyuName, KihonFolder & HensyuName, True)
            Else
                FileCopy(Application.StartupPath & HensyuName, KihonFolder & HensyuName)
            End If

            fileNO = FreeFile()
            FileOpen(fileNO, KihonFolder & HensyuName, OpenMode.Input)
            Do Until EOF(fileNO)
                Combo壁仕設新２.Items.Add(LineInput(fileNO))
            Loop
            FileClose(fileNO)
        Else
            MessageBox.Show("本体フォルダに、壁要素関連のファイルがありません。" & vbCr & _
                            "再度、インストールする必要があります。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            YosoUmuChk = True
        End If

    End Sub
    ''' <summary>
    ''' Same load-and-restore sequence as 編集壁要素ファイル１, but it fills Combo壁仕設新３ and is used when
    ''' ComboChkNo is 2.
    ''' </summary>
    Private Sub 編集壁要素ファイル３()

        Dim workRC As String
        On Error GoTo label1

        fileNO = FreeFile()
        FileOpen(fileNO, KihonFolder & HensyuName, OpenMode.Input)
        Do Until EOF(fileNO)
            Combo壁仕設新３.Items.Add(LineInput(fileNO))
        Loop
        FileClose(fileNO)

        Exit Sub

label1:
        FileClose(fileNO)
        workRC = Mid(HensyuName, 2)
        MessageBox.Show(workRC & " に不具合が、生じています。" & vbCr & vbCr & _
            "今までの " & workRC & " を破棄し、" & vbCr & _
            "デフォルトの " & workRC & " で読み込みます。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        System.IO.File.Delete(KihonFolder & HensyuName)

        If Dir(Application.StartupPath & HensyuName) <> "" Then

            If FozonHenkoChk2 = True Then
                System.IO.File.Copy(Application.StartupPath & HensyuName, KihonFolder & HensyuName, True)
            Else
                FileCopy(Application.StartupPath & HensyuName, KihonFolder & HensyuName)
            End If

            fileNO = FreeFile()
            FileOpen(fileNO, KihonFolder & HensyuName, OpenMode.Input)
            Do Until EOF(fileNO)
                Combo壁仕設新３.Items.Add(LineInput(fileNO))
            Loop
            FileClose(fileNO)

        Else
            MessageBox.Show("本体フォルダに、壁要素関連のファイルがありません。" & vbCr & _
                            "再度、インストールする必要があります。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            YosoUmuChk = True
        End If

    End Sub

    ''' <summary>
    ''' The two menu items act as a pair of options selected by Tag. Tag 1 checks Ｌ１１０ and sets
    ''' L1HasiraCHK to True, and Tag 2 does the opposite. Any other Tag changes nothing.
    ''' </summary>
    Private Sub Ｌ１１階中柱２階出隅柱_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ｌ１１０ToolStripMenuItem.Click, Ｌ１１２ToolStripMenuItem.Click
        Dim work As Object
        work = sender.tag

        If work = 1 Then
            Ｌ１１０ToolStripMenuItem.Checked = True
            Ｌ１１２ToolStripMenuItem.Checked = False
            L1HasiraCHK = True
        ElseIf work = 2 Then
            Ｌ１１０ToolStripMenuItem.Checked = False
            Ｌ１１２ToolStripMenuItem.Checked = True
            L1HasiraCHK = False
        End If
    End Sub

    ''' <summary>
    ''' Does nothing while LineCount is zero. Otherwise it disables the menus and main controls and
    ''' shows SetugoKekka non-modally with KekkaFormChk = 3; the controls are not re-enabled in this
    ''' handler.
    ''' </summary>
    Private Sub 入力内容一覧ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 入力内容一覧ToolStripMenuItem.Click

        If LineCount = 0 Then
            Exit Sub
        End If


        ファイルToolStripMenuItem.Enabled = False

        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        表示２ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        System.Windows.Forms.Application.DoEvents()

        Panel入力状態.Enabled = False

        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ToolStrip1.Enabled = False
        main_bord.Enabled = False

        ' KekkaFormChk is set before Show so the result form can read which caller opened it.
        KekkaFormChk = 3
        SetugoKekka.Show()
    End Sub

    ''' <summary>
    ''' Three menu items act as exclusive options chosen by Tag 1 to 3; each checks itself and
    ''' unchecks the other two.
    ''' </summary>
    Private Sub 通り芯表示ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 環境設定内容ToolStripMenuItem.Click, 任意軸名ToolStripMenuItem.Click, デフォルトToolStripMenuItem.Click
        Dim work As Object
        work = sender.tag

        If work = 1 Then
            環境設定内容ToolStripMenuItem.Checked = True
            任意軸名ToolStripMenuItem.Checked = False
            デフォルトToolStripMenuItem.Checked = False

            ' In mode 2 of WorkSentakuSyile, the origin group is hidden only while option 2 is
            ' selected and shown for options 1 and 3.
            If WorkSentakuSyile = 2 Then
                Group原点.Visible = True
            End If

            ' JikuHyoji chooses the redraw routine: 0 uses GamenSaihyoji, and 1 or 2 use
            ' GamenSaiHyoji2. Any other value skips the redraw.
            If JikuHyoji = 0 Then
                GamenSaihyoji()
            ElseIf JikuHyoji = 1 Or JikuHyoji = 2 Then
                GamenSaiHyoji2()
            End If

        ElseIf work = 2 Then

            環境設定内容ToolStripMenuItem.Checked = False
            任意軸名ToolStripMenuItem.Checked = True
            デフォルトToolStripMenuItem.Checked = False

            If WorkSentakuSyile = 2 Then
                Group原点.Visible = False
            End If

            If JikuHyoji = 0 Then
                GamenSaihyoji()
            ElseIf JikuHyoji = 1 Or JikuHyoji = 2 Then
                GamenSaiHyoji2()
            End If

        ElseIf work = 3 Then

            環境設定内容ToolStripMenuItem.Checked = False
            任意軸名ToolStripMenuItem.Checked = False
            デフォルトToolStripMenuItem.Checked = True

            If WorkSentakuSyile = 2 Then
                Group原点.Visible = True
            End If

            If JikuHyoji = 0 Then
                GamenSaihyoji()
            ElseIf JikuHyoji = 1 Or JikuHyoji = 2 Then
                GamenSaiHyoji2()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Toggles the guide-line display. When it is switched off, the guide-line radio stays enabled
    ''' only in modes 2 and 7, and triangle editing is disabled in modes 3, 4 and 6. Switching it on
    ''' enables both.
    ''' </summary>
    Private Sub 補助線表示ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 補助線表示ToolStripMenuItem.Click
        If 補助線表示ToolStripMenuItem.Checked = True Then
            補助線表示ToolStripMenuItem.Checked = False
            If WorkSentakuSyile = 2 Or WorkSentakuSyile = 7 Then
                RadioButton補助線.Enabled = True
            Else
                RadioButton補助線.Enabled = False
            End If
            If WorkSentakuSyile = 3 Or WorkSentakuSyile = 4 Or WorkSentakuSyile = 6 Then
                RadioButton三角編集.Enabled = False
            Else
                RadioButton三角編集.Enabled = True
            End If
        Else
            補助線表示ToolStripMenuItem.Checked = True
            RadioButton補助線.Enabled = True
            RadioButton三角編集.Enabled = True
        End If
        GamenSaihyoji()

    End Sub

    ''' <summary>
    ''' Toggles the grid and keeps GRIDONCHK in step with the menu check.
    ''' </summary>
    Private Sub グリッド表示ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles グリッド表示ToolStripMenuItem.Click
        If グリッド表示ToolStripMenuItem.Checked = True Then
            グリッド表示ToolStripMenuItem.Checked = False
            GRIDONCHK = False
            RadioButtonグリッド.Enabled = False
            ' Moves the selection to free input so that no disabled radio button is left checked.
            If RadioButtonグリッド.Checked = True Then
                RadioButtonフリー.Checked = True
            End If

        Else
            グリッド表示ToolStripMenuItem.Checked = True
            GRIDONCHK = True
            RadioButtonグリッド.Enabled = True
            ' Switching the grid on also selects grid input, not only enabling it.
            RadioButtonグリッド.Checked = True
        End If
        GamenSaihyoji()
    End Sub

    ''' <summary>
    ''' Flips the room-name display check, then redraws the screen.
    ''' </summary>
    Private Sub 部屋名表示ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 部屋名表示ToolStripMenuItem.Click
        If 部屋名表示ToolStripMenuItem.Checked = True Then
            部屋名表示ToolStripMenuItem.Checked = False
        Else
            部屋名表示ToolStripMenuItem.Checked = True
        End If
        GamenSaihyoji()
    End Sub
End Class
