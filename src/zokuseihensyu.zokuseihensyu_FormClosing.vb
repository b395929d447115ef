' Closing handler for this dialog: it hands control back to the maincad form and saves the
' dialog's position, and a helper turns the rectangle from WWork and a typed angle into four
' rotated corners. On close, it re-enables maincad's menus and panels, or restores grid editing
' when ZokuseiHensyuChk is 1. Otherwise it clears the current selection and resets the status-bar
' hint for the active WorkSentakuSyile. It then stores Left/Top in KoFormSettei, clears the shared
' selection counters and redraws the main screen. 回転値算定 writes its results into SutiNyurokuData
' and SutiNyurokuZahyo.
Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    Private Sub zokuseihensyu_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim YComSet As String = ""

        ' Restores the main window's menus and controls only when SyuryoChk is set. WorkStyle 35
        ' is handled separately in the Else branch further down.
        If WorkStyle <> 35 And SyuryoChk = True Then
            maincad.ファイルToolStripMenuItem.Enabled = True
            ' The load-history menu is re-enabled only if KOJIFOLDACount shows at least one stored
            ' entry.
            If KOJIFOLDACount > 0 Then
                maincad.読込履歴ToolStripMenuItem.Enabled = True
            End If
            maincad.編集ToolStripMenuItem.Enabled = True
            maincad.表示ToolStripMenuItem.Enabled = True
            maincad.環境設定ToolStripMenuItem.Enabled = True
            maincad.ヘルプToolStripMenuItem.Enabled = True


            ' Pumps pending messages after the menu changes and before the panels and toolbars are
            ' re-enabled.
            Application.DoEvents()
            maincad.Panel入力状態.Enabled = True
            maincad.GroupBox1.Enabled = True
            maincad.GroupBox2.Enabled = True
            maincad.ToolStrip1.Enabled = True
            maincad.TabControl1.Enabled = True

            ' Stops Timer1 and clears SentakuZumiChk, so no selection counts as finished after the
            ' dialog closes.
            maincad.Timer1.Enabled = False
            SentakuZumiChk = False
        End If

        ' When ZokuseiHensyuChk is 1, only the drawing board and grid-split panel are re-enabled.
        ' The selection-clearing and status-text steps are skipped.
        If ZokuseiHensyuChk = 1 Then
            maincad.main_bord.Enabled = True

            Application.DoEvents()
            maincad.Panelグリッド分割.Enabled = True
        Else
            If WorkStyle <> 35 Then
                ' Each selection kind clears its own highlight. Any kind not listed here clears
                ' both point and single-line selections.
                If WorkSentakuSyile = 1 Then
                    TansenSentakuKaijo()
                ElseIf WorkSentakuSyile = 11 Then
                    YukaGoseiHyoji()
                ElseIf WorkSentakuSyile = 4 Then
                    HariSentakuKaijo()
                ElseIf WorkSentakuSyile = 2 And WorkStyle = 6 Then
                    ' ToriSinHen is compared with the string "False", not a Boolean. Answering No
                    ' in the prompt checks the settings-based item and unchecks the other two
                    ' axis-name items.
                    If ToriSinHen = "False" Then
                        If MessageBox.Show("このまま、任意軸名表示で、よろしいですか？" & Chr(13) + Chr(13) & _
                           "「表示」「通芯表示」のどれかを、クリックすることにより、切替わります。", "通芯表示", _
                                          MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                          MessageBoxDefaultButton.Button1) = vbNo Then
                            maincad.環境設定内容ToolStripMenuItem.Checked = True
                            maincad.任意軸名ToolStripMenuItem.Checked = False
                            maincad.デフォルトToolStripMenuItem.Checked = False
                        End If
                    End If
                    maincad.Group原点.Enabled = True
                    maincad.RadioButtonＸ方向.Checked = True
                Else
                    TenSentakuKaijo()
                    TansenSentakuKaijo()
                End If
                ' Sets the status-bar prompt for the selection kind now active. For kind 4, the
                ' text depends on TaiShindanKOHO, and any value other than 1 or 2 leaves the text
                ' unchanged.
                If WorkStyle = 6 Then
                    If WorkSentakuSyile = 1 Then
                        If KanaKeisanCHK = 1 Then
                            maincad.ToolStripStatusLabel1.Text = "　編集壁又は補助線を左クリック　Shift+左クリック：筋かい方向変更"
                        Else
                            maincad.ToolStripStatusLabel1.Text = "　編集壁又は補助線を左クリック"
                        End If
                    ElseIf WorkSentakuSyile = 0 Then
                        maincad.ToolStripStatusLabel1.Text = "　左クリック:属性編集　右クリック：床数値移動"
                    ElseIf WorkSentakuSyile = 6 Then
                        maincad.ToolStripStatusLabel1.Text = "　左クリック:属性編集　右クリック：床数値移動"
                    ElseIf WorkSentakuSyile = 3 Then
                        maincad.ToolStripStatusLabel1.Text = "　編集柱を左クリック"
                    ElseIf WorkSentakuSyile = 4 Then
                        If TaiShindanKOHO = 1 Then
                            maincad.ToolStripStatusLabel1.Text = "　編集梁を左クリック"
                        ElseIf TaiShindanKOHO = 2 Then
                            maincad.ToolStripStatusLabel1.Text = "　編集垂壁・腰壁を左クリック"
                        End If
                    ElseIf WorkSentakuSyile = 11 Then
                        maincad.ToolStripStatusLabel1.Text = "　編集床剛性を左クリック"
                    End If
                End If

            Else
                ' In WorkStyle 35, the restore only runs when SyuryoChk is set. It also switches
                ' back to the select radio button and clears drawFlag. Unlike the first block, it
                ' does not re-enable Panel入力状態.
                If SyuryoChk = True Then
                    maincad.RadioButton選択.Checked = True
                    drawFlag = False

                    ' Repeats the status-bar prompts used in the non-35 branch above. A change to
                    ' one copy must be made in the other too.
                    If WorkStyle = 6 Then
                        If WorkSentakuSyile = 1 Then
                            If KanaKeisanCHK = 1 Then
                                maincad.ToolStripStatusLabel1.Text = "　編集壁又は補助線を左クリック　Shift+左クリック：筋かい方向変更"
                            Else
                                maincad.ToolStripStatusLabel1.Text = "　編集壁又は補助線を左クリック"
                            End If
                        ElseIf WorkSentakuSyile = 0 Then
                            maincad.ToolStripStatusLabel1.Text = "　左クリック:属性編集　右クリック：床数値移動"
                        ElseIf WorkSentakuSyile = 6 Then
                            maincad.ToolStripStatusLabel1.Text = "　左クリック:属性編集　右クリック：床数値移動"
                        ElseIf WorkSentakuSyile = 3 Then
                            maincad.ToolStripStatusLabel1.Text = "　編集柱を左クリック"
                        ElseIf WorkSentakuSyile = 4 Then
                            If TaiShindanKOHO = 1 Then
                                maincad.ToolStripStatusLabel1.Text = "　編集梁を左クリック"
                            ElseIf TaiShindanKOHO = 2 Then
                                maincad.ToolStripStatusLabel1.Text = "　編集垂壁・腰壁を左クリック"
                            End If
                        ElseIf WorkSentakuSyile = 11 Then
                            maincad.ToolStripStatusLabel1.Text = "　編集床剛性を左クリック"
                        End If

                    End If


                    maincad.ファイルToolStripMenuItem.Enabled = True
                    If KOJIFOLDACount > 0 Then
                        maincad.読込履歴ToolStripMenuItem.Enabled = True
                    End If
                    maincad.編集ToolStripMenuItem.Enabled = True
                    maincad.表示ToolStripMenuItem.Enabled = True
                    maincad.環境設定ToolStripMenuItem.Enabled = True
                    maincad.ヘルプToolStripMenuItem.Enabled = True

                    maincad.GroupBox1.Enabled = True
                    maincad.GroupBox2.Enabled = True
                    maincad.ToolStrip1.Enabled = True
                    maincad.TabControl1.Enabled = True

                    maincad.Timer1.Enabled = False
                    SentakuZumiChk = False
                End If
            End If
        End If

        ' Saves this form's screen position in a row of KoFormSettei chosen by selection kind. For
        ' example, kind 2 goes to row 5 and kind 11 goes to row 6. Other kinds save nothing.
        If WorkSentakuSyile = 1 Then
            KoFormSettei(1, 0) = Me.Left
            KoFormSettei(1, 1) = Me.Top
        ElseIf WorkSentakuSyile = 0 Then
            KoFormSettei(0, 0) = Me.Left
            KoFormSettei(0, 1) = Me.Top
        ElseIf WorkSentakuSyile = 2 Then
            KoFormSettei(5, 0) = Me.Left
            KoFormSettei(5, 1) = Me.Top
        ElseIf WorkSentakuSyile = 3 Then
            KoFormSettei(2, 0) = Me.Left
            KoFormSettei(2, 1) = Me.Top
        ElseIf WorkSentakuSyile = 4 Then
            KoFormSettei(3, 0) = Me.Left
            KoFormSettei(3, 1) = Me.Top
        ElseIf WorkSentakuSyile = 6 Then
            KoFormSettei(4, 0) = Me.Left
            KoFormSettei(4, 1) = Me.Top
        ElseIf WorkSentakuSyile = 11 Then
            KoFormSettei(6, 0) = Me.Left
            KoFormSettei(6, 1) = Me.Top
        End If

        ' The companion form is closed only while its open flag is set.
        If ZokuseiHensyu1FormChk = True Then
            zokuseihensyu1.Close()
        End If

        ' Resets the shared work counters and the form-open flag, so the next opening starts with
        ' no selection.
        YukaZokuSei = 0
        WWorkLine = 0
        SinWorkLine = 0
        SentakuKaku4Count = 0
        SentakuKaku3Count = 0
        ZokuseiHensyuFormChk = False
        If WorkStyle = 112 Then
            IdoHukusyaChk = False
        End If

        ' Turns the auto-save timer back on or off according to JidoHozonChk.
        If JidoHozonChk = True Then
            maincad.Timer2.Enabled = True
        Else
            maincad.Timer2.Enabled = False
        End If

        ' Runs last, after every flag and counter above has been reset.
        Call maincad.GamenSaihyoji()

    End Sub

    ''' <summary>
    ''' Builds the four corners of the rectangle held in WWork, rotates them about the origin by the
    ''' angle in Text回転角度, and stores the angle, lengths and rotated corners.
    ''' </summary>
    Private Sub 回転値算定()
        Dim PAI, PAI2, KaitenValue As Object
        Dim Cos_Sita, Sin_Sita As Object
        Dim Kaiten_Index As Integer

        ' PAI2 turns degrees into radians when it is multiplied by an angle. For example, 30 ×
        ' 0.0174533 ≈ 0.5236.
        PAI = 3.14159265 ' 変数に円周率πを代入
        PAI2 = PAI / 180 ' 度への変換値
        ' ZahyoHenko is called first so that WWork is ready before it is read. The corners are
        ' taken in order: (0,3), (1,3), (1,2), (0,2), where WWork(0..1) are the x values and
        ' WWork(2..3) are the y values.
        Call ZahyoHenko()
        KaitenKeisan(1, 0) = WWork(0)
        KaitenKeisan(1, 1) = WWork(3)
        KaitenKeisan(1, 2) = WWork(1)
        KaitenKeisan(1, 3) = WWork(3)
        KaitenKeisan(1, 4) = WWork(1)
        KaitenKeisan(1, 5) = WWork(2)
        KaitenKeisan(1, 6) = WWork(0)
        KaitenKeisan(1, 7) = WWork(2)

        ' An empty box counts as 0° and shows "0".
        If Text回転角度.Text = "" Then
            HooiKaiten = 0
            Text回転角度.Text = "0"
        Else
            ' Only angles strictly between −90 and 90 are accepted. For example, 90 or 120 becomes
            ' 0, and the box is rewritten with the value used.
            If Val(Text回転角度.Text) > -90 And Val(Text回転角度.Text) < 90 Then
                HooiKaiten = Val(Text回転角度.Text)
            Else
                HooiKaiten = 0
            End If
            Text回転角度.Text = HooiKaiten
        End If

        KaitenValue = HooiKaiten * PAI2 ' 回転させたい角度をラジアンに変換
        Cos_Sita = Math.Cos(KaitenValue) ' ラジアン角度のコサインを求める
        Sin_Sita = Math.Sin(KaitenValue) ' ラジアン角度のサインを求める

        ' Standard 2D rotation, from row 1 (unrotated) into row 0. For example, at 30°, the corner
        ' (10, 0) becomes (8.66, 5).
        For Kaiten_Index = 0 To 3
            KaitenKeisan(0, Kaiten_Index * 2) = KaitenKeisan(1, Kaiten_Index * 2) * Cos_Sita - KaitenKeisan(1, Kaiten_Index * 2 + 1) * Sin_Sita
            KaitenKeisan(0, Kaiten_Index * 2 + 1) = KaitenKeisan(1, Kaiten_Index * 2) * Sin_Sita + KaitenKeisan(1, Kaiten_Index * 2 + 1) * Cos_Sita
        Next

        ' Slot 17 holds the angle actually used, and slots 18 and 19 hold the typed X and Y
        ' lengths.
        SutiNyurokuData(17) = HooiKaiten '方位回転角度
        SutiNyurokuData(18) = Val(TextＸ方向長.Text)
        SutiNyurokuData(19) = Val(TextＹ方向長.Text)
        SutiNyurokuZahyo(0, 0) = KaitenKeisan(0, 0)
        SutiNyurokuZahyo(0, 1) = KaitenKeisan(0, 1)
        SutiNyurokuZahyo(1, 0) = KaitenKeisan(0, 2)
        SutiNyurokuZahyo(1, 1) = KaitenKeisan(0, 3)
        SutiNyurokuZahyo(2, 0) = KaitenKeisan(0, 4)
        SutiNyurokuZahyo(2, 1) = KaitenKeisan(0, 5)
        SutiNyurokuZahyo(3, 0) = KaitenKeisan(0, 6)
        SutiNyurokuZahyo(3, 1) = KaitenKeisan(0, 7)

    End Sub

End Class
