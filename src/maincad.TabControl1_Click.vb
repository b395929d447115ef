' Handles clicks on the main tab strip: each click refreshes the page just selected and moves
' focus into it, and a separate menu handler locks the form while the kankyo settings form is
' open. Which page an index means depends on TabControl1.SelectedIndex together with TaiShindan
' and TaiShindanKOHO. Opening tab 1 clears three wall-element combo boxes and fills them through
' 壁要素ファイル１, ２ and ３. Each of these reads a text file from KihonFolder and restores it from
' Application.StartupPath when it is absent or unreadable. They report a missing default through
' the shared YosoUmuChk flag, which the click handler resets first and checks after each call,
' closing the form when it is set.
Imports System.IO
Imports MineLix.dim1
Imports MineLix.module1
Imports MineLix.hantei
Imports MineLix.hanyou

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every click of a tab header, so clicking the current tab again repeats its refresh,
    ''' including the file reloads for tab 1.
    ''' </summary>
    Private Sub TabControl1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.Click
        Button制震金具表示.Text = "制震金具表示"
        ' Tab 0 enables or disables Radio精密診断 by comparing PTypeChk with one fixed value, then
        ' gives focus to Panel設計概要.
        If TabControl1.SelectedIndex = 0 Then
            If PTypeChk = 859746220 Then   '平成25年・・
                Radio精密診断.Enabled = False
            Else
                Radio精密診断.Enabled = True
            End If
            Panel設計概要.Focus()
        ElseIf TabControl1.SelectedIndex = 1 Then   '壁仕様の設定を表示
            Panel5.Visible = True
            Group制震金具.Visible = False

            ' Centres each panel horizontally with a 3-pixel leftward shift: a form width of 1000
            ' and a panel width of 600 give Left = Int(400 / 2 - 3) = 197.
            Panel壁仕様設定新.Left = Int((Me.Width - Panel壁仕様設定新.Width) / 2 - 3)
            Panel壁仕様設定新.Top = 70

            Panel壁仕様変更表.Left = Int((Me.Width - Panel壁仕様変更表.Width) / 2 - 3)
            Panel壁仕様変更表.Top = 70

            Panel壁仕様複写.Left = Int((Me.Width - Panel壁仕様複写.Width) / 2 - 3)
            Panel壁仕様複写.Top = 70

            Button壁仕設新12.Text = "外要素"
            Button壁仕設新32.Text = "内要素"

            ToolTip1.SetToolTip(Button壁仕設新12, "内壁要素読込")
            ToolTip1.SetToolTip(Button壁仕設新32, "外壁要素読込")

            ' With TaiShindanKOHO = 3 both element-reading buttons are disabled, and any other
            ' value enables them.
            If TaiShindanKOHO = 3 Then
                Button壁仕設新12.Enabled = False
                Button壁仕設新32.Enabled = False
            Else
                Button壁仕設新12.Enabled = True
                Button壁仕設新32.Enabled = True
            End If

            ' The loaders only append lines, so without this clear every entry would be duplicated
            ' on each visit to tab 1.
            Combo壁仕設新１.Items.Clear()
            Combo壁仕設新２.Items.Clear()
            Combo壁仕設新３.Items.Clear()
            ' Only a loader that cannot find its default file sets YosoUmuChk to True, so
            ' resetting it here means each check below sees only this visit's failures.
            YosoUmuChk = False
            '外壁要素ファイルREAD
            壁要素ファイル１()
            ' A missing default ends the refresh and closes the whole form through Label21, so the
            ' later loaders are skipped.
            If YosoUmuChk = True Then GoTo Label21

            ' When TaiShindanKOHO = 3 and TaiShindan = 1, the second loader is skipped and
            ' Combo壁仕設新２ stays empty after the clear above.
            If TaiShindanKOHO = 3 AndAlso TaiShindan = 1 Then
            Else
                '基本枠組ファイルREAD
                壁要素ファイル２()
                If YosoUmuChk = True Then GoTo Label21
            End If

            '内壁要素ファイルREAD
            壁要素ファイル３()
            If YosoUmuChk = True Then GoTo Label21

            ' These steps run only after every loader has found its file, and KabeSiyoMsg, which
            ' is tested below, decides whether a mismatch warning follows.
            KabeSiyoKakunin()
            KirikaeNO = 0
            Button仕様複写.Enabled = False
            '壁要素名を入力する
            YosoKinyu()

            ' The warning depends on TaiShindan: 1 and 2 each ask for the other kind of wall
            ' specification, and any other value shows nothing.
            If KabeSiyoMsg = True Then
                If TaiShindan = 1 Then
                    MessageBox.Show("壁仕様が、精密診断用と思われます。" & vbCr & vbCr & "一般診断用の壁仕様に変更して下さい。" & vbCr & vbCr & "尚、個々の劣化度・開口部情報は、削除します。", "壁仕様のエラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ElseIf TaiShindan = 2 Then
                    MessageBox.Show("壁仕様が、一般診断用と思われます。" & vbCr & vbCr & "精密診断用の壁仕様に変更して下さい。", "壁仕様のエラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
            Picture特殊壁.Focus()
        Else
            ' When TaiShindan = 1, tab 2 has no refresh and the handler returns at once.
            If TaiShindan = 1 And TabControl1.SelectedIndex = 2 Then
                Exit Sub
            End If

            ' With TaiShindan = 1 and TaiShindanKOHO 1 or 3, each page sits one index later than
            ' with TaiShindanKOHO 2. For example, the floor-area page is at index 5 instead of 4.
            ' TaiShindan = 2 uses indices 2 to 5.
            If (TaiShindan = 1 And (TaiShindanKOHO = 1 Or TaiShindanKOHO = 3) And TabControl1.SelectedIndex = 3) Or (TaiShindan = 1 And TaiShindanKOHO = 2 And TabControl1.SelectedIndex = 2) Then
                Panel2.Focus()

            ElseIf (TaiShindan = 1 And (((TaiShindanKOHO = 1 Or TaiShindanKOHO = 3) And TabControl1.SelectedIndex = 4) Or (TaiShindanKOHO = 2 And TabControl1.SelectedIndex = 3))) Or (TaiShindan = 2 And TabControl1.SelectedIndex = 2) Then
                ' KisoBunRui values 1 to 3 select the label text, and any other value leaves the
                ' previous text in place.
                If KisoBunRui = 1 Then
                    Label基礎仕様DF.Text = "基礎 Ⅰ"
                ElseIf KisoBunRui = 2 Then
                    Label基礎仕様DF.Text = "基礎 Ⅱ"
                ElseIf KisoBunRui = 3 Then
                    Label基礎仕様DF.Text = "基礎 Ⅲ"
                End If
                Panel3.Focus()

            ElseIf TaiShindan = 2 And TabControl1.SelectedIndex = 3 Then
                Panel4.Focus()

            ElseIf (TaiShindan = 1 And (TaiShindanKOHO = 1 Or TaiShindanKOHO = 3) And TabControl1.SelectedIndex = 5) Or (TaiShindanKOHO = 2 And TabControl1.SelectedIndex = 4) Or (TaiShindan = 2 And TabControl1.SelectedIndex = 4) Then
                ' SumYukaMenseki is tested only after these calls and TyokuNyuryokuKaberituMenseki
                ' have run.
                YukaMensekiSantei()
                TyokuNyuryokuYukaMenseki()

                If TaiShindan = 1 Then
                    ' With TairyokuKeisan = 2, or any TaiShindan other than 1, this turns off
                    ' direct wall-ratio input and zeroes all 16 cells of MaxKaberituMenseki.
                    ' TairyokuKeisan = 3 runs the four quantity routines instead.
                    If TairyokuKeisan = 2 Then
                        CheckＤＦ壁率比面積.Checked = False
                        TyokuKaberituMensekiChk = False
                        For i = 0 To 3
                            For j = 0 To 3
                                MaxKaberituMenseki(i, j) = 0
                            Next j
                        Next i
                    ElseIf TairyokuKeisan = 3 Then
                        JusokuKoyauraMenseki()  '計算用　重塊の数量　計算
                        JusokuBalconyMenseki()  '計算用　重塊の数量　計算
                        JusokuBal3Menseki()
                        JusokuKAIBETUMenseki()      '計算用　開口部面積の分離　計算
                    End If
                Else
                    CheckＤＦ壁率比面積.Checked = False
                    TyokuKaberituMensekiChk = False
                    For i = 0 To 3
                        For j = 0 To 3
                            MaxKaberituMenseki(i, j) = 0
                        Next j
                    Next i
                End If

                TyokuNyuryokuKaberituMenseki()
                ' The group is enabled only when TairyokuKeisan = 3 and floors 1 to 3 do not all
                ' have a zero SumYukaMenseki. In every other case it is disabled and its checkbox
                ' is cleared.
                If SumYukaMenseki(1) = 0 And SumYukaMenseki(2) = 0 And SumYukaMenseki(3) = 0 Then
                    Group壁率比面積.Enabled = False
                    CheckＤＦ壁率比面積.Checked = False
                ElseIf TairyokuKeisan = 3 Then
                    Group壁率比面積.Enabled = True
                Else
                    Group壁率比面積.Enabled = False
                    CheckＤＦ壁率比面積.Checked = False
                End If

                '床面積データの一致をチェックする
                If CheckＤＦ床面積.Checked And Math.Abs(Fix(Numeric１階床面積.Value * 100) / 100 - Fix(Val(LabelＤＦ１階床面積.Text) * 100 + 0.9) / 100) > 0.4 Then
                    ' The test above truncates the numeric value to hundredths, but adds 0.9
                    ' hundredths to the label value before truncating. For example, 50.00 against
                    ' a label of 49.555 gives 4956.4, truncated to 49.56, a gap of 0.44 > 0.4, so
                    ' direct input is switched off. Kaidate 0 stops after floor 1 and Kaidate 1
                    ' after floor 2.
                    TyokuYukaMensekiChk = False
                    CheckＤＦ床面積.Checked = False
                ElseIf Kaidate = 0 Then
                ElseIf CheckＤＦ床面積.Checked And Math.Abs(Fix(Numeric２階床面積.Value * 100) / 100 - Fix(Val(LabelＤＦ２階床面積.Text) * 100 + 0.9) / 100) > 0.4 Then
                    TyokuYukaMensekiChk = False
                    CheckＤＦ床面積.Checked = False
                ElseIf Kaidate = 1 Then
                ElseIf CheckＤＦ床面積.Checked And Math.Abs(Fix(Numeric３階床面積.Value * 100) / 100 - Fix(Val(LabelＤＦ３階床面積.Text) * 100 + 0.9) / 100) > 0.4 Then
                    TyokuYukaMensekiChk = False
                    CheckＤＦ床面積.Checked = False
                End If
                Panel床面積.Focus()

            ElseIf (TaiShindan = 1 And (TaiShindanKOHO = 1 Or TaiShindanKOHO = 3) And TabControl1.SelectedIndex = 6) Or (TaiShindanKOHO = 2 And TabControl1.SelectedIndex = 5) Or (TaiShindan = 2 And TabControl1.SelectedIndex = 5) Then
                ' The name and address get a leading full-width space, and Label229 is enabled
                ' only when the name is blank after Trim.
                Label報告申込氏名.Text = "　" & EhimeSyosiki(3)
                Label報告申込住所.Text = "　" & EhimeSyosiki(4)

                If Trim(EhimeSyosiki(3)) = "" Then
                    Label229.Enabled = True
                Else
                    Label229.Enabled = False
                End If

                ' HokokusyoBango values 1 to 4 check the matching radio, and any other value
                ' leaves the radios as they were.
                If HokokusyoBango = 1 Then
                    Radio報告書１.Checked = True
                End If
                If HokokusyoBango = 2 Then
                    Radio報告書２.Checked = True
                End If
                If HokokusyoBango = 3 Then
                    Radio報告書３.Checked = True
                End If
                If HokokusyoBango = 4 Then
                    Radio報告書４.Checked = True
                End If
                Panel7.Focus()

            Else
                ' Any index not matched above returns without refreshing anything.
                Exit Sub
            End If
        End If
        Exit Sub

' Reached only through the GoTo jumps that follow a loader reporting a missing default file.
Label21:
        Me.Close() : Exit Sub
    End Sub
    ''' <summary>
    ''' Fills Combo壁仕設新１ from a file chosen by TaiShindanKOHO and TaiShindan, and with
    ''' TaiShindanKOHO = 3 it reads the same file as 壁要素ファイル３.
    ''' </summary>
    Private Sub 壁要素ファイル１()
        ' An error while opening or reading the working copy jumps to Err_Renamed, which deletes
        ' that copy and falls through into the restore path at Label30.
        On Error GoTo Err_Renamed
        Dim ファイル名 As String
        If TaiShindanKOHO = 3 Then  '枠組工法
            If TaiShindan = 1 Then '精密診断
                ファイル名 = "\新内外壁要素枠組２.txt"
            Else
                ファイル名="\新内外壁要素枠組１.txt"
            End If
        Else
            If TaiShindan = 1 Then  '精密診断
                ファイル名 = "\新外壁要素在来２.txt"
            Else      'Ａ要素
                ファイル名 = "\新外壁要素在来１.txt"
            End If
        End If
        ' Dir returns an empty string when no file matches, so a missing working copy goes
        ' straight to restoring the default.
        If Dir(KihonFolder & ファイル名) = "" Then GoTo Label30

        ' FreeFile picks an unused file number and stores it in the shared fileNO field, which the
        ' error path also closes.
        fileNO = FreeFile()
        FileOpen(fileNO, KihonFolder & ファイル名, OpenMode.Input)
        
        ' Each line becomes one combo entry in file order, appended after anything already in the
        ' list.
        Do Until EOF(fileNO)
            Combo壁仕設新１.Items.Add(LineInput(fileNO))
        Loop
        Dim ﾌｧｲﾙ名 As String
        FileClose(fileNO) : On Error GoTo 0
        Exit Sub

Err_Renamed:
        FileClose(fileNO)
        ﾌｧｲﾙ名 = Mid(ファイル名, 2)

        ' Mid(ファイル名, 2) drops the leading backslash, so the warning shows only the file name.
        MessageBox.Show(ﾌｧｲﾙ名 & " に不具合が、生じています。" & vbCr & vbCr & "今までの " & ﾌｧｲﾙ名 & " を破棄し、" & vbCr & "デフォルトの " & ﾌｧｲﾙ名 & " で読み込みます。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        File.Delete(KihonFolder & ファイル名) '壁仕様　新旧　複写 のために削除しておく（Filecopyにより上書される）
Label30:
        ' If the default under Application.StartupPath is also missing, this sets YosoUmuChk and
        ' returns with the combo unfilled, which makes the caller close the form.
        If Dir(Application.StartupPath & ファイル名) = "" Then
            MessageBox.Show("本体フォルダに、壁要素関連のファイルがありません。" & vbCr & "再度、インストールする必要があります。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            YosoUmuChk = True
            Exit Sub
        End If
        ' FozonHenkoChk2 chooses between File.Copy with overwrite enabled and the Visual Basic
        ' FileCopy. Either way, the default is copied to the working path and then read back.
        If FozonHenkoChk2 = True Then
            File.Copy(Application.StartupPath & ファイル名, KihonFolder & ファイル名, True)
        Else
            FileCopy(Application.StartupPath & ファイル名, KihonFolder & ファイル名)
        End If

        fileNO = FreeFile()
        FileOpen(fileNO, KihonFolder & ファイル名, OpenMode.Input)

        Do Until EOF(fileNO)
            Combo壁仕設新１.Items.Add(LineInput(fileNO))
        Loop
        FileClose(fileNO) : On Error GoTo 0
        Exit Sub
    End Sub
    ''' <summary>
    ''' Fills Combo壁仕設新２ the same way. With TaiShindanKOHO = 3 it uses one file whatever TaiShindan
    ''' is, but the caller skips this routine when TaiShindan = 1 there.
    ''' </summary>
    Private Sub 壁要素ファイル２()
        On Error GoTo Err_Renamed
        Dim ファイル名 As String
        If TaiShindanKOHO = 3 Then  '枠組工法
            ファイル名 = "\新軸組要素枠組１.txt"
        Else
            If TaiShindan = 1 Then  '精密診断
                ファイル名 = "\新軸組要素在来２.txt"
            Else      'Ａ要素
                ファイル名 = "\新軸組要素在来１.txt"
            End If
        End If
        If Dir(KihonFolder & ファイル名) = "" Then GoTo Label30

        fileNO = FreeFile()
        FileOpen(fileNO, KihonFolder & ファイル名, OpenMode.Input)
       
        Do Until EOF(fileNO)
            Combo壁仕設新２.Items.Add(LineInput(fileNO))
        Loop
        Dim ﾌｧｲﾙ名 As String
        FileClose(fileNO) : On Error GoTo 0
        Exit Sub

Err_Renamed:
        FileClose(fileNO)
        ﾌｧｲﾙ名 = Mid(ファイル名, 2)

        MessageBox.Show(ﾌｧｲﾙ名 & " に不具合が、生じています。" & vbCr & vbCr & "今までの " & ﾌｧｲﾙ名 & " を破棄し、" & vbCr & "デフォルトの " & ﾌｧｲﾙ名 & " で読み込みます。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        File.Delete(KihonFolder & ファイル名) '壁仕様　新旧　複写 のために削除しておく（Filecopyにより上書される）
Label30:
        If Dir(Application.StartupPath & ファイル名) = "" Then
            MessageBox.Show("本体フォルダに、壁要素関連のファイルがありません。" & vbCr & "再度、インストールする必要があります。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            YosoUmuChk = True
            Exit Sub
        End If
        If FozonHenkoChk2 = True Then
            File.Copy(Application.StartupPath & ファイル名, KihonFolder & ファイル名, True)
        Else
            FileCopy(Application.StartupPath & ファイル名, KihonFolder & ファイル名)
        End If

        fileNO = FreeFile()
        FileOpen(fileNO, KihonFolder & ファイル名, OpenMode.Input)

        Do Until EOF(fileNO)
            Combo壁仕設新２.Items.Add(LineInput(fileNO))
        Loop
        FileClose(fileNO) : On Error GoTo 0
        Exit Sub
    End Sub
    ''' <summary>
    ''' Fills Combo壁仕設新３ with the same load, delete and restore steps as 壁要素ファイル１. Only the file
    ''' names used when TaiShindanKOHO is not 3 differ from that routine's.
    ''' </summary>
    Private Sub 壁要素ファイル３()
        On Error GoTo Err_Renamed
        Dim ファイル名 As String
        If TaiShindanKOHO = 3 Then  '枠組工法
            If TaiShindan = 1 Then '精密診断
                ファイル名 = "\新内外壁要素枠組２.txt"
            Else
                ファイル名="\新内外壁要素枠組１.txt"
            End If
        Else
            If TaiShindan = 1 Then  '精密診断
                ファイル名 = "\新内壁要素在来２.txt"
            Else
                ファイル名="\新内壁要素在来１.txt"
            End If
        End If
        If Dir(KihonFolder & ファイル名) = "" Then GoTo Label30

        fileNO = FreeFile()
        FileOpen(fileNO, KihonFolder & ファイル名, OpenMode.Input)
        
        Do Until EOF(fileNO)
            Combo壁仕設新３.Items.Add(LineInput(fileNO))
        Loop
        Dim ﾌｧｲﾙ名 As String
        FileClose(fileNO) : On Error GoTo 0
        Exit Sub

Err_Renamed:
        FileClose(fileNO)
        ﾌｧｲﾙ名 = Mid(ファイル名, 2)

        MessageBox.Show(ﾌｧｲﾙ名 & " に不具合が、生じています。" & vbCr & vbCr & "今までの " & ﾌｧｲﾙ名 & " を破棄し、" & vbCr & "デフォルトの " & ﾌｧｲﾙ名 & " で読み込みます。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        File.Delete(KihonFolder & ファイル名) '壁仕様　新旧　複写 のために削除しておく（Filecopyにより上書される）
Label30:
        If Dir(Application.StartupPath & ファイル名) = "" Then
            MessageBox.Show("本体フォルダに、壁要素関連のファイルがありません。" & vbCr & "再度、インストールする必要があります。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            YosoUmuChk = True
            Exit Sub
        End If
        If FozonHenkoChk2 = True Then
            File.Copy(Application.StartupPath & ファイル名, KihonFolder & ファイル名, True)
        Else
            FileCopy(Application.StartupPath & ファイル名, KihonFolder & ファイル名)
        End If

        fileNO = FreeFile()
        FileOpen(fileNO, KihonFolder & ファイル名, OpenMode.Input)

        Do Until EOF(fileNO)
            Combo壁仕設新３.Items.Add(LineInput(fileNO))
        Loop
        FileClose(fileNO) : On Error GoTo 0
        Exit Sub
    End Sub

    ''' <summary>
    ''' Disables every menu, the input panels, the toolbar, main_bord and the tabs, then sets
    ''' KankyoChk and opens kankyo with Show. Show returns at once, and all of these stay disabled
    ''' after this handler ends.
    ''' </summary>
    Private Sub 環境設定ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 環境設定ToolStripMenuItem.Click
        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        ' DoEvents lets the disabled menus repaint before the rest of the form is locked and the
        ' settings form appears.
        Application.DoEvents()

        Panel入力状態.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ToolStrip1.Enabled = False
        Panel座標面積.Enabled = False
        main_bord.Enabled = False
        TabControl1.Enabled = False
        KankyoChk = True : kankyo.Show()
    End Sub

End Class
