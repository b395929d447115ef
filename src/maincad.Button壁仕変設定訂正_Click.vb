' Commits, clears or cancels the wall-spec edit panel, depending on the Tag of the button that was
' clicked. Tag 1 copies the panel's text boxes into row KabeShiyoSentaku of KabeYoso, derives
' slots 13, 15, 6, 11 and 17 from them, then calls YosoKinyu. Tag 2 empties every input and
' returns with the panel still open. Tag 1 and Tag 3 then share the closing steps: hide the panel,
' reset the 修耐/修剛 labels, re-enable the menus and tabs, and restore Panel5's scroll position.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '仕様変更・再計算（壁編集）
    Private Sub Button壁仕変設定訂正_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button壁仕変戻る.Click, Button壁仕変設定.Click, Button壁仕変クリア.Click
        ' Holds Panel5's vertical scroll offset while focus is moved at the end.
        Dim strSCROLL As Single
        Dim str壁符号１ As String
        ' Slot 13 and slot 15 values for the bracing types. Both are set to 0 when the type text
        ' contains no "筋かい".
        Dim WAL1, WAL2 As Single

        str壁符号１ = ""
        ' The Tag is read late-bound from sender. A Tag of 3 matches no work and goes straight to
        ' the closing steps.
        Select Case sender.tag
            Case 1
                ' An entry containing 壁仕様不明 may not be combined with anything in the 10 or 30
                ' boxes. The handler refuses and leaves the panel open.
                If InStr(Text壁仕変２０.Text, "壁仕様不明") > 0 And (Text壁仕変１０.Text <> "" Or Text壁仕変３０.Text <> "") Then
                    MessageBox.Show("壁仕様不明の軸組要素が含まれる場合、" & vbCr & vbCr & "他の要素は、設定できません。", "壁仕様不明", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                ' For an unknown-spec wall, the dependent inputs are forced to fixed defaults
                ' before they are stored.
                If InStr(Text壁仕変２０.Text, "壁仕様不明") > 0 Then
                    Text壁仕変１１.Text = ""
                    Text壁仕変２１.Text = "2"
                    Text壁仕変３１.Text = ""
                    Text壁仕変４０.Text = ""
                    Radio壁仕変筋なし.Checked = True
                End If
                HozonCHK = True
                KabeYoso(KabeShiyoSentaku, 0) = Text壁仕変１０.Text
                KabeYoso(KabeShiyoSentaku, 1) = Text壁仕変２０.Text
                KabeYoso(KabeShiyoSentaku, 2) = Text壁仕変３０.Text

                ' Val turns blank or non-numeric text into 0, so empty boxes store 0 rather than
                ' failing.
                KabeYoso(KabeShiyoSentaku, 3) = Val(Text壁仕変１１.Text)
                KabeYoso(KabeShiyoSentaku, 4) = Val(Text壁仕変２１.Text)
                KabeYoso(KabeShiyoSentaku, 5) = Val(Text壁仕変３１.Text)
                KabeYoso(KabeShiyoSentaku, 7) = Val(Text壁仕変２２.Text)
                KabeYoso(KabeShiyoSentaku, 8) = Val(Text壁仕変１３.Text)
                KabeYoso(KabeShiyoSentaku, 9) = Val(Text壁仕変２３.Text)
                KabeYoso(KabeShiyoSentaku, 10) = Val(Text壁仕変３３.Text)

                ' The specific 土塗壁 labels are tested before the plain "筋かい" test because they also
                ' contain "筋かい". Reordering the branches would send them to the generic formula.
                If InStr(KabeYoso(KabeShiyoSentaku, 1), "土塗壁40≦t<50 筋かい") > 0 Then
                    ' Subtracts the fixed base for this label, scales by slot 7, and truncates to
                    ' two decimals. The added 0.01 stops float error from dropping a step.
                    ' Example: slot 4 = 3.0 and slot 7 = 0.5 give Fix(30.01)/100 = 0.3.
                    WAL1 = Fix((Val(KabeYoso(KabeShiyoSentaku, 4)) - 2.4) * Val(KabeYoso(KabeShiyoSentaku, 7)) * 100 + 0.01) / 100
                    ' Same idea as WAL1, but on slot 9 against its own base, truncated to a whole
                    ' number.
                    WAL2 = Fix((Val(KabeYoso(KabeShiyoSentaku, 9)) - 480) * Val(KabeYoso(KabeShiyoSentaku, 7)) + 0.01)
                ElseIf InStr(KabeYoso(KabeShiyoSentaku, 1), "土塗壁50≦t<70 筋かい") > 0 Then
                    WAL1 = Fix((Val(KabeYoso(KabeShiyoSentaku, 4)) - 2.8) * Val(KabeYoso(KabeShiyoSentaku, 7)) * 100 + 0.01) / 100
                    WAL2 = Fix((Val(KabeYoso(KabeShiyoSentaku, 9)) - 560) * Val(KabeYoso(KabeShiyoSentaku, 7)) + 0.01)
                ElseIf InStr(KabeYoso(KabeShiyoSentaku, 1), "土塗壁70≦t<90 筋かい") > 0 Then
                    WAL1 = Fix((Val(KabeYoso(KabeShiyoSentaku, 4)) - 3.5) * Val(KabeYoso(KabeShiyoSentaku, 7)) * 100 + 0.01) / 100
                    WAL2 = Fix((Val(KabeYoso(KabeShiyoSentaku, 9)) - 680) * Val(KabeYoso(KabeShiyoSentaku, 7)) + 0.01)
                ElseIf InStr(KabeYoso(KabeShiyoSentaku, 1), "土塗壁90≦t 筋かい") > 0 Then
                    WAL1 = Fix((Val(KabeYoso(KabeShiyoSentaku, 4)) - 3.9) * Val(KabeYoso(KabeShiyoSentaku, 7)) * 100 + 0.01) / 100
                    WAL2 = Fix((Val(KabeYoso(KabeShiyoSentaku, 9)) - 750) * Val(KabeYoso(KabeShiyoSentaku, 7)) + 0.01)
                ElseIf InStr(KabeYoso(KabeShiyoSentaku, 1), "筋かい") > 0 Then
                    WAL1 = Fix(Val(KabeYoso(KabeShiyoSentaku, 4)) * Val(KabeYoso(KabeShiyoSentaku, 7)) * 100 + 0.01) / 100
                    WAL2 = Fix(Val(KabeYoso(KabeShiyoSentaku, 9)) * Val(KabeYoso(KabeShiyoSentaku, 7)) + 0.01)
                Else
                    WAL1 = 0
                    WAL2 = 0
                End If
                KabeYoso(KabeShiyoSentaku, 13) = WAL1
                KabeYoso(KabeShiyoSentaku, 15) = WAL2

                ' A zero factor in slot 7, or TaiShindan = 1, skips the bracing adjustment. Slot 6
                ' is then the plain sum of slots 3, 4 and 5.
                If KabeYoso(KabeShiyoSentaku, 7) = 0 Or TaiShindan = 1 Then
                    KabeYoso(KabeShiyoSentaku, 6) = Val(KabeYoso(KabeShiyoSentaku, 3)) + Val(KabeYoso(KabeShiyoSentaku, 4)) + Val(KabeYoso(KabeShiyoSentaku, 5))
                ElseIf InStr(KabeYoso(KabeShiyoSentaku, 1), "土塗壁40≦t<50 筋かい") > 0 Then
                    KabeYoso(KabeShiyoSentaku, 6) = Val(KabeYoso(KabeShiyoSentaku, 3)) + 2.4 + Val(KabeYoso(KabeShiyoSentaku, 13)) + Val(KabeYoso(KabeShiyoSentaku, 5))
                ElseIf InStr(KabeYoso(KabeShiyoSentaku, 1), "土塗壁50≦t<70 筋かい") > 0 Then
                    KabeYoso(KabeShiyoSentaku, 6) = Val(KabeYoso(KabeShiyoSentaku, 3)) + 2.8 + Val(KabeYoso(KabeShiyoSentaku, 13)) + Val(KabeYoso(KabeShiyoSentaku, 5))
                ElseIf InStr(KabeYoso(KabeShiyoSentaku, 1), "土塗壁70≦t<90 筋かい") > 0 Then
                    KabeYoso(KabeShiyoSentaku, 6) = Val(KabeYoso(KabeShiyoSentaku, 3)) + 3.5 + Val(KabeYoso(KabeShiyoSentaku, 13)) + Val(KabeYoso(KabeShiyoSentaku, 5))
                ElseIf InStr(KabeYoso(KabeShiyoSentaku, 1), "土塗壁90≦t 筋かい") > 0 Then
                    KabeYoso(KabeShiyoSentaku, 6) = Val(KabeYoso(KabeShiyoSentaku, 3)) + 3.9 + Val(KabeYoso(KabeShiyoSentaku, 13)) + Val(KabeYoso(KabeShiyoSentaku, 5))
                ElseIf InStr(KabeYoso(KabeShiyoSentaku, 1), "筋かい") > 0 Then
                    KabeYoso(KabeShiyoSentaku, 6) = Val(KabeYoso(KabeShiyoSentaku, 3)) + Val(KabeYoso(KabeShiyoSentaku, 13)) + Val(KabeYoso(KabeShiyoSentaku, 5))
                Else
                    KabeYoso(KabeShiyoSentaku, 6) = Val(KabeYoso(KabeShiyoSentaku, 3)) + Val(KabeYoso(KabeShiyoSentaku, 4)) + Val(KabeYoso(KabeShiyoSentaku, 5))
                End If

                ' Slot 6 is capped at 10 when TaiShindan is 1 and at 14 when it is 2. Other
                ' TaiShindan values leave it uncapped.
                If TaiShindan = 1 And KabeYoso(KabeShiyoSentaku, 6) > 10 Then
                    KabeYoso(KabeShiyoSentaku, 6) = 10
                End If

                If TaiShindan = 2 And KabeYoso(KabeShiyoSentaku, 6) > 14 Then
                    KabeYoso(KabeShiyoSentaku, 6) = 14
                End If

                ' This mirrors the slot 6 logic for slots 8, 9 and 10. It uses slot 15 and the
                ' integer bases in place of slot 13 and the decimal bases.
                If Val(KabeYoso(KabeShiyoSentaku, 7)) = 0 Or TaiShindan = 1 Then
                    KabeYoso(KabeShiyoSentaku, 11) = Val(KabeYoso(KabeShiyoSentaku, 8)) + Val(KabeYoso(KabeShiyoSentaku, 9)) + Val(KabeYoso(KabeShiyoSentaku, 10))
                ElseIf InStr(KabeYoso(KabeShiyoSentaku, 1), "土塗壁40≦t<50 筋かい") > 0 Then
                    KabeYoso(KabeShiyoSentaku, 11) = Val(KabeYoso(KabeShiyoSentaku, 8)) + 480 + Val(KabeYoso(KabeShiyoSentaku, 15)) + Val(KabeYoso(KabeShiyoSentaku, 10))
                ElseIf InStr(KabeYoso(KabeShiyoSentaku, 1), "土塗壁50≦t<70 筋かい") > 0 Then
                    KabeYoso(KabeShiyoSentaku, 11) = Val(KabeYoso(KabeShiyoSentaku, 8)) + 560 + Val(KabeYoso(KabeShiyoSentaku, 15)) + Val(KabeYoso(KabeShiyoSentaku, 10))
                ElseIf InStr(KabeYoso(KabeShiyoSentaku, 1), "土塗壁70≦t<90 筋かい") > 0 Then
                    KabeYoso(KabeShiyoSentaku, 11) = Val(KabeYoso(KabeShiyoSentaku, 8)) + 680 + Val(KabeYoso(KabeShiyoSentaku, 15)) + Val(KabeYoso(KabeShiyoSentaku, 10))
                ElseIf InStr(KabeYoso(KabeShiyoSentaku, 1), "土塗壁90≦t 筋かい") > 0 Then
                    KabeYoso(KabeShiyoSentaku, 11) = Val(KabeYoso(KabeShiyoSentaku, 8)) + 750 + Val(KabeYoso(KabeShiyoSentaku, 15)) + Val(KabeYoso(KabeShiyoSentaku, 10))
                ElseIf InStr(KabeYoso(KabeShiyoSentaku, 1), "筋かい") > 0 Then
                    KabeYoso(KabeShiyoSentaku, 11) = Val(KabeYoso(KabeShiyoSentaku, 8)) + Val(KabeYoso(KabeShiyoSentaku, 15)) + Val(KabeYoso(KabeShiyoSentaku, 10))
                Else
                    KabeYoso(KabeShiyoSentaku, 11) = Val(KabeYoso(KabeShiyoSentaku, 8)) + Val(KabeYoso(KabeShiyoSentaku, 9)) + Val(KabeYoso(KabeShiyoSentaku, 10))
                End If

                KabeYoso(KabeShiyoSentaku, 16) = Val(Text壁仕変４０.Text)
                ' The brace code in slot 17 is only read from the radio buttons when slot 16 is
                ' positive; otherwise it is forced to 0. The codes skip 2, 5 and 8. If no listed
                ' radio is checked, slot 17 keeps its previous value.
                If Val(KabeYoso(KabeShiyoSentaku, 16)) > 0 Then
                    If Radio壁仕変筋なし.Checked Then
                        KabeYoso(KabeShiyoSentaku, 17) = 0
                    ElseIf Radio壁仕変筋30.Checked Then
                        KabeYoso(KabeShiyoSentaku, 17) = 1
                    ElseIf Radio壁仕変筋302.Checked Then
                        KabeYoso(KabeShiyoSentaku, 17) = 3
                    ElseIf Radio壁仕変筋45.Checked Then
                        KabeYoso(KabeShiyoSentaku, 17) = 4
                    ElseIf Radio壁仕変筋452.Checked Then
                        KabeYoso(KabeShiyoSentaku, 17) = 6
                    ElseIf Radio壁仕変筋90.Checked Then
                        KabeYoso(KabeShiyoSentaku, 17) = 7
                    ElseIf Radio壁仕変筋902.Checked Then
                        KabeYoso(KabeShiyoSentaku, 17) = 9
                    End If
                Else
                    KabeYoso(KabeShiyoSentaku, 17) = 0
                End If

                ' Called only after every derived slot of the row is written, so it sees the
                ' updated values.
                Call YosoKinyu()
            Case 2
                ' Clearing touches only the inputs. KabeYoso is left as it was, and Exit Sub keeps
                ' the panel open.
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
                Radio壁仕変筋なし.Checked = True
                Text壁仕変４１.Text = ""
                Text壁仕変４３.Text = ""
                Exit Sub
            Case 3

        End Select
        ' These closing steps run for both commit and cancel. They undo the locked-down state that
        ' was set while the panel was shown.
        GroupBox37.Visible = False
        Panel壁仕様変更表.Width = 611
        Label修耐1.Text = ""
        Label修耐2.Text = ""
        Label修耐3.Text = ""
        Label修剛1.Text = ""
        Label修剛2.Text = ""
        Label修剛3.Text = ""
        ファイルToolStripMenuItem.Enabled = True
        ' The history menu is re-enabled only when KOJIFOLDACount is positive.
        If KOJIFOLDACount > 0 Then 読込履歴ToolStripMenuItem.Enabled = True
        編集ToolStripMenuItem.Enabled = True
        表示ToolStripMenuItem.Enabled = True
        ' 表示２ is re-enabled only when KanaKeisanCHK is 1.
        If KanaKeisanCHK = 1 Then 表示２ToolStripMenuItem.Enabled = True
        印刷ToolStripMenuItem.Enabled = True
        環境設定ToolStripMenuItem.Enabled = True
        ヘルプToolStripMenuItem.Enabled = True
        GroupBox1.Enabled = True
        GroupBox2.Enabled = True
        ' Lets pending UI messages process between enabling the group boxes and enabling the
        ' toolbar and tabs.
        Application.DoEvents()
        ToolStrip1.Enabled = True
        TabControl1.Enabled = True
        Panel壁仕様変更表.Visible = False
        ' The offset is saved before Select, because selecting a child of an auto-scroll panel can
        ' scroll it into view.
        strSCROLL = Panel5.VerticalScroll.Value
        Panel特殊壁.Select()
        ' Writes the saved offset back so the view stays where the user left it.
        Panel5.AutoScrollPosition = New System.Drawing.Point(0, CInt(strSCROLL))
    End Sub

End Class
