' Copies wall specification rows within the KabeYoso table and opens a panel for editing one row.
' Both handlers share the KabeShiyoSentaku row selection and treat each row as 18 columns (0 to
' 17), with row indexes running 0 to 39. The edit handler locks the menus, toolbar, tab control
' and group boxes while its panel is open. The copy handler unlocks them and hides the copy panel,
' whether or not a copy was made. HozonCHK is set to True only when rows are actually copied.
Option Strict Off
Option Explicit On



Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Row number used as the copy source in selection mode. It is compared with KabeShiyoSentaku
    ''' and reduced by 1 to index KabeYoso. Declared without a type, so it holds an Object.
    ''' </summary>
    Dim CopySaki
    ''' <summary>
    ''' Also decides, after the copy panel closes, whether the Panel5 scroll offset is restored.
    ''' </summary>
    Dim CopyHohoChk As Boolean  '壁番号複写方法 True:範囲指定、 False:選択指定


    ''' <summary>
    ''' Shared by the copy and back buttons, with the button's Tag picking the action. Both paths
    ''' end by unlocking the UI that Button仕様一覧表訂正_Click locked and by hiding the copy panel.
    ''' </summary>
    Private Sub Button壁番号複写_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button壁番号複写.Click, Button壁番号戻る.Click
        Dim HaveCopyCount As Integer
        Dim siyoushu As Integer
        Dim copysaki_offset As Integer
        Dim YosoKinkei As Single
        Dim msg As String = ""

        Select Case sender.tag
            Case 1

                ' Selection mode copies one whole row. Source row CopySaki and target row
                ' KabeShiyoSentaku are both 1-based here, hence the -1 on each index.
                If CopyHohoChk = False Then

                    ' Equal numbers mean no distinct source was picked. The handler exits before
                    ' the unlock code, so the UI stays locked and the copy panel stays open.
                    If KabeShiyoSentaku = CopySaki Then

                        MessageBox.Show("複写元が、選択されていません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub

                    End If

                    If MessageBox.Show("複写します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then Exit Sub

                    HozonCHK = True

                    ' Columns 0 to 17 cover every field the edit panel reads, so the target
                    ' becomes a full duplicate of the source.
                    For siyoushu = 0 To 17
                        KabeYoso(KabeShiyoSentaku - 1, siyoushu) = KabeYoso(CopySaki - 1, siyoushu)
                    Next
                Else
                    Dim copysaki_start As Integer
                    Dim copysaki_end As Integer

                    ' The labels hold 1-based row numbers. Val turns their text into a number (0
                    ' for non-numeric text), and the -1 converts it to a row index.
                    copysaki_start = Val(Label壁複元初.Text) - 1
                    copysaki_end = Val(Label壁複元後.Text) - 1

                    copysaki_offset = Val(Label231.Text) - 1

                    ' Checks whether the rows from the target offset to the last index (39) can
                    ' hold the whole source range; if not, the user is warned that the copy will
                    ' be cut short. Example: source 3 to 7 and target 38 give start 2, end 6 and
                    ' offset 37; 40 - 37 = 3 is less than the 5 rows requested, so the warning
                    ' appears.
                    If 40 - copysaki_offset >= copysaki_end - copysaki_start + 1 Then
                        If MessageBox.Show("複写します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then Exit Sub
                    Else
                        If MessageBox.Show("選択した複写先の番号から最後までより、" & vbCr & "複写元で、指定した数の方が多いので、" & vbCr & "全て複写できません。" & vbCr & vbCr & "よろしいですか？", "情報", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then Exit Sub
                    End If

                    HozonCHK = True

                    ' Copies in ascending order, with each source row i written to offset + (i -
                    ' start).
                    For HaveCopyCount = copysaki_start To copysaki_end
                        For siyoushu = 0 To 17
                            KabeYoso(HaveCopyCount - copysaki_start + copysaki_offset, siyoushu) = KabeYoso(HaveCopyCount, siyoushu)
                        Next
                        ' Stops once row 39 has been written. In the example, rows 2, 3 and 4 go
                        ' to 37, 38 and 39, and rows 5 and 6 are not copied.
                        If HaveCopyCount - copysaki_start + copysaki_offset = 39 Then
                            Exit For
                        End If
                    Next
                End If
                ' Reached after either copy mode, but only when a copy actually took place.
                YosoKinyu()

            ' The back button changes no data; the code after End Select closes the panel and
            ' unlocks the UI.
            Case 2


        End Select


        ファイルToolStripMenuItem.Enabled = True

        ' These two items are re-enabled only under their conditions, whereas the edit handler
        ' disables them unconditionally.
        If KOJIFOLDACount > 0 Then 読込履歴ToolStripMenuItem.Enabled = True

        編集ToolStripMenuItem.Enabled = True

        表示ToolStripMenuItem.Enabled = True

        If KanaKeisanCHK = 1 Then
            表示２ToolStripMenuItem.Enabled = True
        End If

        印刷ToolStripMenuItem.Enabled = True

        環境設定ToolStripMenuItem.Enabled = True

        ヘルプToolStripMenuItem.Enabled = True

        GroupBox1.Enabled = True

        GroupBox2.Enabled = True

        System.Windows.Forms.Application.DoEvents()

        ToolStrip1.Enabled = True


        TabControl1.Enabled = True


        '↓↓↓壁仕様複写パネル

        ToolTip1.SetToolTip(Panel壁仕様複写, "")
        Panel壁仕様複写.Visible = False

        If CopyHohoChk = False Then

            ' In selection mode, the vertical offset of Panel5 is read before focus moves and
            ' written back afterwards, so the view does not jump when Panel特殊壁 is selected. The
            ' Single is converted implicitly to the Integer that Point takes.
            YosoKinkei = Panel5.VerticalScroll.Value

            Panel特殊壁.Select()
            Panel5.AutoScrollPosition = New Point(0, YosoKinkei)

        Else

            Panel特殊壁.Select()


        End If

    End Sub

    ''' <summary>
    ''' Opens the edit panel for one row of KabeYoso. The row index is the button Tag plus KirikaeNO
    ''' minus 1, so the twenty buttons address a window of rows shifted by KirikaeNO. Example: Tag 3
    ''' with KirikaeNO 21 gives row 23, labelled 壁仕様 Ｄ.
    ''' </summary>
    Private Sub Button仕様一覧表訂正_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button壁訂正Ｔ.Click, Button壁訂正Ｓ.Click, Button壁訂正Ｒ.Click, Button壁訂正Ｑ.Click, Button壁訂正Ｐ.Click, Button壁訂正Ｏ.Click, Button壁訂正Ｎ.Click, Button壁訂正Ｍ.Click, Button壁訂正Ｌ.Click, Button壁訂正Ｋ.Click, Button壁訂正Ｊ.Click, Button壁訂正Ｉ.Click, Button壁訂正Ｈ.Click, Button壁訂正Ｇ.Click, Button壁訂正Ｆ.Click, Button壁訂正Ｅ.Click, Button壁訂正Ｄ.Click, Button壁訂正Ｃ.Click, Button壁訂正Ｂ.Click, Button壁訂正Ａ.Click


        KabeShiyoSentaku = sender.tag + KirikaeNO - 1

        ファイルToolStripMenuItem.Enabled = False

        読込履歴ToolStripMenuItem.Enabled = False

        編集ToolStripMenuItem.Enabled = False

        表示ToolStripMenuItem.Enabled = False
        表示２ToolStripMenuItem.Enabled = False

        印刷ToolStripMenuItem.Enabled = False

        環境設定ToolStripMenuItem.Enabled = False

        ヘルプToolStripMenuItem.Enabled = False

        GroupBox1.Enabled = False

        GroupBox2.Enabled = False

        System.Windows.Forms.Application.DoEvents()

        Panel入力状態.Enabled = False

        ToolStrip1.Enabled = False

        TabControl1.Enabled = False


        ' Rows 0 to 19 get circled numbers and rows 20 to 39 get the letters Ａ to Ｔ. Any other row
        ' index leaves the label text unchanged.
        If KabeShiyoSentaku = 0 Then Label壁仕設変更.Text = "壁仕様 ①"
        If KabeShiyoSentaku = 1 Then Label壁仕設変更.Text = "壁仕様 ②"
        If KabeShiyoSentaku = 2 Then Label壁仕設変更.Text = "壁仕様 ③"
        If KabeShiyoSentaku = 3 Then Label壁仕設変更.Text = "壁仕様 ④"
        If KabeShiyoSentaku = 4 Then Label壁仕設変更.Text = "壁仕様 ⑤"
        If KabeShiyoSentaku = 5 Then Label壁仕設変更.Text = "壁仕様 ⑥"
        If KabeShiyoSentaku = 6 Then Label壁仕設変更.Text = "壁仕様 ⑦"
        If KabeShiyoSentaku = 7 Then Label壁仕設変更.Text = "壁仕様 ⑧"
        If KabeShiyoSentaku = 8 Then Label壁仕設変更.Text = "壁仕様 ⑨"
        If KabeShiyoSentaku = 9 Then Label壁仕設変更.Text = "壁仕様 ⑩"
        If KabeShiyoSentaku = 10 Then Label壁仕設変更.Text = "壁仕様 ⑪"
        If KabeShiyoSentaku = 11 Then Label壁仕設変更.Text = "壁仕様 ⑫"
        If KabeShiyoSentaku = 12 Then Label壁仕設変更.Text = "壁仕様 ⑬"
        If KabeShiyoSentaku = 13 Then Label壁仕設変更.Text = "壁仕様 ⑭"
        If KabeShiyoSentaku = 14 Then Label壁仕設変更.Text = "壁仕様 ⑮"
        If KabeShiyoSentaku = 15 Then Label壁仕設変更.Text = "壁仕様 ⑯"
        If KabeShiyoSentaku = 16 Then Label壁仕設変更.Text = "壁仕様 ⑰"
        If KabeShiyoSentaku = 17 Then Label壁仕設変更.Text = "壁仕様 ⑱"
        If KabeShiyoSentaku = 18 Then Label壁仕設変更.Text = "壁仕様 ⑲"
        If KabeShiyoSentaku = 19 Then Label壁仕設変更.Text = "壁仕様 ⑳"
        If KabeShiyoSentaku = 20 Then Label壁仕設変更.Text = "壁仕様 Ａ"
        If KabeShiyoSentaku = 21 Then Label壁仕設変更.Text = "壁仕様 Ｂ"
        If KabeShiyoSentaku = 22 Then Label壁仕設変更.Text = "壁仕様 Ｃ"
        If KabeShiyoSentaku = 23 Then Label壁仕設変更.Text = "壁仕様 Ｄ"
        If KabeShiyoSentaku = 24 Then Label壁仕設変更.Text = "壁仕様 Ｅ"
        If KabeShiyoSentaku = 25 Then Label壁仕設変更.Text = "壁仕様 Ｆ"
        If KabeShiyoSentaku = 26 Then Label壁仕設変更.Text = "壁仕様 Ｇ"
        If KabeShiyoSentaku = 27 Then Label壁仕設変更.Text = "壁仕様 Ｈ"
        If KabeShiyoSentaku = 28 Then Label壁仕設変更.Text = "壁仕様 Ｉ"
        If KabeShiyoSentaku = 29 Then Label壁仕設変更.Text = "壁仕様 Ｊ"
        If KabeShiyoSentaku = 30 Then Label壁仕設変更.Text = "壁仕様 Ｋ"
        If KabeShiyoSentaku = 31 Then Label壁仕設変更.Text = "壁仕様 Ｌ"
        If KabeShiyoSentaku = 32 Then Label壁仕設変更.Text = "壁仕様 Ｍ"
        If KabeShiyoSentaku = 33 Then Label壁仕設変更.Text = "壁仕様 Ｎ"
        If KabeShiyoSentaku = 34 Then Label壁仕設変更.Text = "壁仕様 Ｏ"
        If KabeShiyoSentaku = 35 Then Label壁仕設変更.Text = "壁仕様 Ｐ"
        If KabeShiyoSentaku = 36 Then Label壁仕設変更.Text = "壁仕様 Ｑ"
        If KabeShiyoSentaku = 37 Then Label壁仕設変更.Text = "壁仕様 Ｒ"
        If KabeShiyoSentaku = 38 Then Label壁仕設変更.Text = "壁仕様 Ｓ"
        If KabeShiyoSentaku = 39 Then Label壁仕設変更.Text = "壁仕様 Ｔ"


        ' The boxes are cleared first because most of the fills below are conditional. A stored
        ' value of zero or less leaves its box empty.
        Text壁仕変１０.Text = ""
        Text壁仕変１１.Text = ""
        Text壁仕変１３.Text = ""

        Text壁仕変２０.Text = ""
        Text壁仕変２１.Text = ""
        Text壁仕変２２.Text = ""
        Text壁仕変２３.Text = ""

        Text壁仕変３０.Text = ""
        Text壁仕変３１.Text = ""
        Text壁仕変３３.Text = ""

        Text壁仕変４０.Text = ""
        Text壁仕変４１.Text = ""
        Text壁仕変４３.Text = ""

        ' Columns 0 to 2 are shown unconditionally, even when zero.
        Text壁仕変１０.Text = KabeYoso(KabeShiyoSentaku, 0)  '種別
        Text壁仕変２０.Text = KabeYoso(KabeShiyoSentaku, 1)  '幅
        Text壁仕変３０.Text = KabeYoso(KabeShiyoSentaku, 2)  '高さ
        If KabeYoso(KabeShiyoSentaku, 3) > 0 Then Text壁仕変１１.Text = Format(KabeYoso(KabeShiyoSentaku, 3), "0.00")  '倍率
        If KabeYoso(KabeShiyoSentaku, 4) > 0 Then Text壁仕変２１.Text = Format(KabeYoso(KabeShiyoSentaku, 4), "0.00")  '面積
        If KabeYoso(KabeShiyoSentaku, 5) > 0 Then Text壁仕変３１.Text = Format(KabeYoso(KabeShiyoSentaku, 5), "0.00")  '面積

        ' When TaiShindan is 1, the boxes for columns 7 to 10, 13 and 15 are disabled or hidden
        ' and not filled. The column 13 and 15 boxes are cleared a second time.
        If TaiShindan = 1 Then
            Label260.Text = "基準耐力"
            Label261.Visible = False
            Label262.Visible = False
            Text壁仕変１３.Enabled = False
            Text壁仕変２２.Enabled = False
            Text壁仕変２３.Enabled = False
            Text壁仕変３３.Enabled = False
            Button筋かい耐力計算.Visible = False
            Label350.Visible = False
            Text壁仕変４１.Visible = False
            Text壁仕変４３.Visible = False
            Text壁仕変４１.Text = ""
            Text壁仕変４３.Text = ""

        Else
            Label260.Text = "基準耐力"
            Label261.Visible = True
            Label262.Visible = True
            Text壁仕変１３.Enabled = True
            Text壁仕変２２.Enabled = True
            Text壁仕変２３.Enabled = True
            Text壁仕変３３.Enabled = True
            If KabeYoso(KabeShiyoSentaku, 7) > 0 Then Text壁仕変２２.Text = Format(KabeYoso(KabeShiyoSentaku, 7), "0.0")  '基準耐力
            If KabeYoso(KabeShiyoSentaku, 8) > 0 Then Text壁仕変１３.Text = KabeYoso(KabeShiyoSentaku, 8)  '単独種別
            If KabeYoso(KabeShiyoSentaku, 9) > 0 Then Text壁仕変２３.Text = KabeYoso(KabeShiyoSentaku, 9)  '付加種別
            If KabeYoso(KabeShiyoSentaku, 10) > 0 Then Text壁仕変３３.Text = KabeYoso(KabeShiyoSentaku, 10)

            If KabeYoso(KabeShiyoSentaku, 13) > 0 Then Text壁仕変４１.Text = Format(KabeYoso(KabeShiyoSentaku, 13), "0.00") '倍率
            If KabeYoso(KabeShiyoSentaku, 15) > 0 Then Text壁仕変４３.Text = KabeYoso(KabeShiyoSentaku, 15)  '付加種別

            Button筋かい耐力計算.Visible = True
            Label350.Visible = True
            Text壁仕変４１.Visible = True
            Text壁仕変４３.Visible = True
        End If

        ' With KanaKeisanCHK at 0, the column 16 and 17 controls are cleared and disabled.
        ' Otherwise column 16 is always shown, so 0 appears as 0.00.
        If KanaKeisanCHK = 0 Then
            Text壁仕変４０.Text = ""   '基準耐力
            Text壁仕変４０.Enabled = False
            Radio壁仕変筋なし.Checked = False
            Radio壁仕変筋30.Checked = False
            Radio壁仕変筋302.Checked = False
            Radio壁仕変筋45.Checked = False
            Radio壁仕変筋452.Checked = False
            Radio壁仕変筋90.Checked = False
            Radio壁仕変筋902.Checked = False
            GroupBox40.Enabled = False
        Else
            Text壁仕変４０.Enabled = True
            GroupBox40.Enabled = True
            Text壁仕変４０.Text = Format(KabeYoso(KabeShiyoSentaku, 16), "0.00")  '基準耐力
            ' Column 17 holds a code that maps to one radio button: 0, 1, 3, 4, 6, 7 or 9. This
            ' branch does not clear the buttons, so any other code leaves whatever was checked
            ' before.
            If KabeYoso(KabeShiyoSentaku, 17) = 0 Then
                Radio壁仕変筋なし.Checked = True
            ElseIf KabeYoso(KabeShiyoSentaku, 17) = 1 Then
                Radio壁仕変筋30.Checked = True
            ElseIf KabeYoso(KabeShiyoSentaku, 17) = 3 Then
                Radio壁仕変筋302.Checked = True
            ElseIf KabeYoso(KabeShiyoSentaku, 17) = 4 Then
                Radio壁仕変筋45.Checked = True
            ElseIf KabeYoso(KabeShiyoSentaku, 17) = 6 Then
                Radio壁仕変筋452.Checked = True
            ElseIf KabeYoso(KabeShiyoSentaku, 17) = 7 Then
                Radio壁仕変筋90.Checked = True
            ElseIf KabeYoso(KabeShiyoSentaku, 17) = 9 Then
                Radio壁仕変筋902.Checked = True
            End If
        End If


        ' Shown only after every control has been filled for the selected row.
        Panel壁仕様変更表.Visible = True

    End Sub

End Class
