' Handles CheckedChanged for five radio groups on maincad. Each handler sets HozonCHK and gives
' the checked radio a light cyan (C0,FF,FF) background, resetting its siblings to the system
' Control colour. It then copies the choice into a shared form field (TaiShindanKOHO,
' SindanNaiyoChk, KanaKeisanCHK, JokaiChk1, WYukaSiyo) that other code reads. Switching the method
' radios, or turning joint calculation off, can blank CadData rows the new choice rejects after a
' Yes/No prompt, then calls DataSeiri. Several handlers set another radio's Checked, which
' re-enters these handlers, so the order of field assignments before those lines matters.
Partial Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Wired to all three radios and branching on which one is Checked rather than on sender, so
    ''' each run acts on the current selection. Each branch first scans CadData rows 1 to LineCount
    ''' for records the new choice rejects. On No it re-checks another radio, which re-enters this
    ''' handler in that radio's branch, and this run exits without reaching HanteiSaikeisan.
    ''' </summary>
    Private Sub Radio工法_CheckedChanged(sender As Object, e As EventArgs) Handles Radio伝統構法.CheckedChanged, Radio在来軸組.CheckedChanged, Radio枠組工法.CheckedChanged
        ' HozonCHK and the menu item are set before any early exit; the menu item is disabled
        ' again only in the Radio枠組工法 branch.
        HozonCHK = True
        サブパネルToolStripMenuItem.Enabled = True

        Dim i As Integer, j As Integer, Chk As Integer
        If Radio在来軸組.Checked = True Then
            If LineCount > 0 Then
                Chk = 0
                For i = 1 To LineCount
                    ' A row matches when column 0 is 6 with column 15 or 22 positive, or when
                    ' column 0 is 74 or 75; the first match is enough to ask.
                    If (CadData(i, 0) = 6 And (CadData(i, 15) > 0 Or CadData(i, 22) > 0)) Or CadData(i, 0) = 74 Or CadData(i, 0) = 75 Then
                        Chk = 1
                        Exit For
                    End If
                Next i
                If Chk = 1 Then
                    ' Button2 makes No the default, so pressing Enter keeps the data and reverts
                    ' the selection.
                    If MessageBox.Show("独立柱・垂れ壁等が存在します。" & vbCr & vbCr & _
                        "在来軸組構法では、使用できませんので、削除します。" & vbCr & _
                        "よろしいですか？", "確認", _
                        MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                        MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                        For i = 1 To LineCount
                            If (CadData(i, 0) = 6 And (CadData(i, 15) > 0 Or CadData(i, 22) > 0)) Or CadData(i, 0) = 74 Or CadData(i, 0) = 75 Then
                                ' Zeroing columns 0 to 38 blanks the row in place; LineCount is
                                ' not changed by this loop, and DataSeiri is called once after all
                                ' matching rows are blanked.
                                For j = 0 To 38
                                    CadData(i, j) = 0
                                Next j
                            End If
                        Next i
                        DataSeiri() 'データ整理
                    Else
                        ' Reverting to Radio伝統構法 re-raises this handler, whose Radio伝統構法 branch
                        ' runs its own scan and may prompt again before calling HanteiSaikeisan.
                        Radio伝統構法.Checked = True
                        Exit Sub
                    End If
                End If
            End If
            Radio在来軸組.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            Radio伝統構法.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio枠組工法.BackColor = Color.FromKnownColor(KnownColor.Control)
            ' TaiShindanKOHO is 1, 2 or 3 for the three branches and is read by
            ' Radio接合金物計算_CheckedChanged when deciding RadioButton梁入力.
            TaiShindanKOHO = 1

            RadioButton柱入力.Enabled = True
            ' Here RadioButton梁入力 is enabled only while Radio接合金物計算有 has set KanaKeisanCHK to 1.
            If KanaKeisanCHK = 1 Then
                RadioButton梁入力.Enabled = True
            Else
                RadioButton梁入力.Enabled = False
            End If
            ' TaiShindanKOHO was just set to 1, so the first tooltip is the one applied.
            If TaiShindanKOHO = 1 Then
                ToolTip1.SetToolTip(Me.RadioButton梁入力, "梁入力" & vbCr & "特別な場合を除き" & vbCr & "入力不要")
            ElseIf TaiShindanKOHO = 2 Then
                ToolTip1.SetToolTip(Me.RadioButton梁入力, "垂壁・腰壁入力")
            End If

            ' This branch and the Radio枠組工法 branch set the same four captions; the Radio伝統構法
            ' branch swaps in the Ｑc captions.
            Label54.Text = "他耐力 kN"
            Label55.Text = "Ｑe"
            Label111.Text = "Ｑwo"
            Label116.Text = "Ｑw"

            ' Button精密独立柱算定 is enabled only in the Radio伝統構法 branch, and its two result labels are
            ' cleared whenever another branch is chosen.
            Button精密独立柱算定.Enabled = False
            Radio接合金物計算有.Enabled = True 'ADD H28.1.20 H28.1.18

            Label精密独立柱損傷.Text = ""
            Label精密独立柱総本数.Text = ""

            ' Tab page 2 is shown only when TaiShindan = 1; the Radio伝統構法 branch always hides it.
            If TaiShindan = 1 Then
                _tabPageManager.ChangeTabPageVisible(2, True) 'ADD H24.6.29
            Else
                _tabPageManager.ChangeTabPageVisible(2, False) 'ADD H24.6.29
            End If

        ElseIf Radio伝統構法.Checked = True Then
            If LineCount > 0 Then
                Chk = 0
                For i = 1 To LineCount
                    ' In this branch the rejected rows are those with column 0 = 4 and a positive
                    ' column 20.
                    If CadData(i, 0) = 4 And CadData(i, 20) > 0 Then
                        Chk = 1
                        Exit For
                    End If
                Next i
                If Chk = 1 Then
                    If MessageBox.Show("有開口壁が存在します。" & vbCr & vbCr & _
                        "伝統的構法では、使用できませんので、削除します。" & vbCr & _
                        "よろしいですか？", "有開口壁", _
                        MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                        MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                        For i = 1 To LineCount
                            If CadData(i, 0) = 4 And CadData(i, 20) > 0 Then
                                For j = 0 To 38
                                    CadData(i, j) = 0
                                Next j
                            End If
                        Next i
                        DataSeiri() 'データ整理
                    Else
                        ' Reverting to Radio在来軸組 re-enters this handler in that branch, which
                        ' scans for its own rejected rows.
                        Radio在来軸組.Checked = True
                        Exit Sub
                    End If
                End If
            End If
            Radio在来軸組.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio伝統構法.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            Radio枠組工法.BackColor = Color.FromKnownColor(KnownColor.Control)
            TaiShindanKOHO = 2

            RadioButton柱入力.Enabled = True
            ' Unlike the Radio在来軸組 branch, RadioButton梁入力 is enabled regardless of KanaKeisanCHK.
            RadioButton梁入力.Enabled = True
            If TaiShindanKOHO = 1 Then
                ToolTip1.SetToolTip(Me.RadioButton梁入力, "梁入力")
            ElseIf TaiShindanKOHO = 2 Then
                ToolTip1.SetToolTip(Me.RadioButton梁入力, "垂壁・腰壁入力")
            End If

            Label54.Text = "柱耐力 kN"
            Label55.Text = "Ｑc"
            Label111.Text = "Ｑc"
            Label116.Text = "Ｑw"

            Button精密独立柱算定.Enabled = True
            Radio接合金物計算有.Enabled = True 'ADD H28.1.20 H28.1.18

            _tabPageManager.ChangeTabPageVisible(2, False) 'ADD H24.6.29

        ElseIf Radio枠組工法.Checked = True Then
            If LineCount > 0 Then
                Chk = 0
                For i = 1 To LineCount
                    ' Same row test as the Radio在来軸組 branch.
                    If (CadData(i, 0) = 6 And (CadData(i, 15) > 0 Or CadData(i, 22) > 0)) Or CadData(i, 0) = 74 Or CadData(i, 0) = 75 Then
                        Chk = 1
                        Exit For
                    End If
                Next i
                If Chk = 1 Then
                    If MessageBox.Show("独立柱・垂れ壁等が存在します。" & vbCr & vbCr & _
                        "枠組壁工法では、使用できませんので、削除します。" & vbCr & _
                        "よろしいですか？", "確認", _
                        MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                        MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                        For i = 1 To LineCount
                            If (CadData(i, 0) = 6 And (CadData(i, 15) > 0 Or CadData(i, 22) > 0)) Or CadData(i, 0) = 74 Or CadData(i, 0) = 75 Then
                                For j = 0 To 38
                                    CadData(i, j) = 0
                                Next j
                            End If
                        Next i
                        DataSeiri() 'データ整理
                    Else
                        ' Cancelling here also falls back to Radio伝統構法, not to whichever radio was
                        ' checked before.
                        Radio伝統構法.Checked = True
                        Exit Sub
                    End If
                End If
            End If
            Radio在来軸組.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio伝統構法.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio枠組工法.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            ' TaiShindanKOHO must be 3 before Radio接合金物計算無 is checked below, because that raises
            ' Radio接合金物計算_CheckedChanged, which reads it; with 3 neither of its RadioButton梁入力
            ' branches runs, so the False set next is kept.
            TaiShindanKOHO = 3

            RadioButton柱入力.Enabled = False
            RadioButton梁入力.Enabled = False

            Label54.Text = "他耐力 kN"
            Label55.Text = "Ｑe"
            Label111.Text = "Ｑwo"
            Label116.Text = "Ｑw"

            Button精密独立柱算定.Enabled = False
            ' Disabling Radio接合金物計算有 and checking Radio接合金物計算無 forces the option off. If it was
            ' on, the check raises Radio接合金物計算_CheckedChanged, which may prompt to blank rows with
            ' column 0 = 9 and calls YosoKinyu before this handler continues.
            Radio接合金物計算有.Enabled = False 'ADD H28.1.20 H28.1.18
            Radio接合金物計算無.Checked = True

            Label精密独立柱損傷.Text = ""
            Label精密独立柱総本数.Text = ""

            サブパネルToolStripMenuItem.Enabled = False

            If TaiShindan = 1 Then
                _tabPageManager.ChangeTabPageVisible(2, True) 'ADD H24.6.29
            Else
                _tabPageManager.ChangeTabPageVisible(2, False) 'ADD H24.6.29
            End If
        End If

        ' Runs after every branch that did not exit early, so it sees the new TaiShindanKOHO and
        ' any rows blanked above.
        HanteiSaikeisan()
    End Sub

    ''' <summary>
    ''' Maps the six radios to SindanNaiyoChk 0 to 5 in the order they are tested and rebuilds the
    ''' window title; unlike the other handlers here it does not call HanteiSaikeisan.
    ''' </summary>
    Private Sub Radio表紙に加筆_CheckedChanged(sender As Object, e As EventArgs) Handles Radio加筆無し.CheckedChanged, Radio加筆補強前.CheckedChanged, Radio加筆補強後.CheckedChanged, Radio加筆診断時.CheckedChanged, Radio加筆改診断.CheckedChanged, Radio加筆改完了.CheckedChanged
        HozonCHK = True
        If Radio加筆無し.Checked = True Then
            Radio加筆無し.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            Radio加筆補強前.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio加筆補強後.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio加筆診断時.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio加筆改診断.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio加筆改完了.BackColor = Color.FromKnownColor(KnownColor.Control)
            SindanNaiyoChk = 0
            ' When FormNameChk is False the title uses EhimeSyosiki(3) followed by 様 if it is
            ' non-empty, otherwise no name. When FormNameChk is True it uses FileName. With
            ' FormNameChk False and an empty EhimeSyosiki(3), only the fixed program text remains.
            If FormNameChk = False Then
                If EhimeSyosiki(3) <> "" Then
                    Me.Text = "耐震Check5　　　" & EhimeSyosiki(3) & "　様"
                Else
                    Me.Text = "耐震Check5　　　"
                End If
            Else
                Me.Text = "耐震Check5　　　" & FileName
            End If

        ElseIf Radio加筆補強前.Checked = True Then
            Radio加筆無し.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio加筆補強前.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            Radio加筆補強後.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio加筆診断時.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio加筆改診断.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio加筆改完了.BackColor = Color.FromKnownColor(KnownColor.Control)
            SindanNaiyoChk = 1
            If FormNameChk = False Then
                If EhimeSyosiki(3) <> "" Then
                    ' Each later branch repeats the same title pattern, appending its own suffix
                    ' after the name.
                    Me.Text = "耐震Check5　　　" & EhimeSyosiki(3) & "　様　　補強前"
                Else
                    Me.Text = "耐震Check5　　　補強前"
                End If
            Else
                Me.Text = "耐震Check5　　　" & FileName & "　補強前"
            End If

        ElseIf Radio加筆補強後.Checked = True Then
            Radio加筆無し.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio加筆補強前.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio加筆補強後.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            Radio加筆診断時.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio加筆改診断.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio加筆改完了.BackColor = Color.FromKnownColor(KnownColor.Control)
            SindanNaiyoChk = 2
            If FormNameChk = False Then
                If EhimeSyosiki(3) <> "" Then
                    Me.Text = "耐震Check5　　　" & EhimeSyosiki(3) & "　様　　補強後"
                Else
                    Me.Text = "耐震Check5　　　補強後"
                End If
            Else
                Me.Text = "耐震Check5　　　" & FileName & "　補強後"
            End If

        ElseIf Radio加筆診断時.Checked = True Then
            Radio加筆無し.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio加筆補強前.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio加筆補強後.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio加筆診断時.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            Radio加筆改診断.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio加筆改完了.BackColor = Color.FromKnownColor(KnownColor.Control)
            SindanNaiyoChk = 3
            If FormNameChk = False Then
                If EhimeSyosiki(3) <> "" Then
                    Me.Text = "耐震Check5　　　" & EhimeSyosiki(3) & "　様　　診断時"
                Else
                    Me.Text = "耐震Check5　　　診断時"
                End If
            Else
                Me.Text = "耐震Check5　　　" & FileName & "　診断時"
            End If

        ElseIf Radio加筆改診断.Checked = True Then
            Radio加筆無し.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio加筆補強前.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio加筆補強後.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio加筆診断時.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio加筆改診断.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            Radio加筆改完了.BackColor = Color.FromKnownColor(KnownColor.Control)
            SindanNaiyoChk = 4
            If FormNameChk = False Then
                If EhimeSyosiki(3) <> "" Then
                    Me.Text = "耐震Check5　　　" & EhimeSyosiki(3) & "　様　　改修診断時"
                Else
                    Me.Text = "耐震Check5　　　改修診断時"
                End If
            Else
                Me.Text = "耐震Check5　　　" & FileName & "　改修診断時"
            End If

        ElseIf Radio加筆改完了.Checked = True Then
            Radio加筆無し.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio加筆補強前.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio加筆補強後.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio加筆診断時.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio加筆改診断.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio加筆改完了.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            SindanNaiyoChk = 5
            If FormNameChk = False Then
                If EhimeSyosiki(3) <> "" Then
                    Me.Text = "耐震Check5　　　" & EhimeSyosiki(3) & "　様　　改修完了時"
                Else
                    Me.Text = "耐震Check5　　　改修完了時"
                End If
            Else
                Me.Text = "耐震Check5　　　" & FileName & "　改修完了時"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both radios raise this handler, and the 有 branch can check Radio接合金物計算無, which re-enters it
    ''' in the 無 branch.
    ''' </summary>
    Private Sub Radio接合金物計算_CheckedChanged(sender As Object, e As EventArgs) Handles Radio接合金物計算有.CheckedChanged, Radio接合金物計算無.CheckedChanged
        HozonCHK = True
        If Radio接合金物計算有.Checked = True Then
            ' When Radio３階建 is checked, the 有 choice is refused: KanaKeisanCHK is reset and
            ' Radio接合金物計算無 is checked. That re-enters this handler in the 無 branch, where the rest
            ' of the teardown and YosoKinyu run, and Exit Sub then skips L1 in this outer call.
            If Radio３階建.Checked = True Then
                KanaKeisanCHK = 0
                Radio接合金物計算無.Checked = True
                Check概要接合部.Checked = False
                Check概要接合部.Enabled = False 'ADD H28.1.20
                Exit Sub
            Else
                ' The controls and menu items enabled or shown below are the same set that the 無
                ' branch disables or hides.
                Radio接合金物計算有.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
                Radio接合金物計算無.BackColor = Color.FromKnownColor(KnownColor.Control)
                Check概要接合部.Enabled = True 'ADD H28.1.20
                KanaKeisanCHK = 1
                Button壁倍率算定.Enabled = True
                RadioButton通り芯入力.Enabled = True
                RadioButton梁入力.Enabled = True
                表示２ToolStripMenuItem.Visible = True

                壁倍率ToolStripMenuItem.Visible = True
                Ｌ１１階中柱２階出隅柱ToolStripMenuItem.Visible = True
                通り芯全削除ToolStripMenuItem.Visible = True
                通り芯一括作成ToolStripMenuItem.Visible = True
                通芯任意一括ToolStripMenuItem.Visible = True
                通芯座標一括ToolStripMenuItem.Visible = True
                出隅柱全削除ToolStripMenuItem.Visible = True
            End If

        ElseIf Radio接合金物計算無.Checked = True Then
            Radio接合金物計算有.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio接合金物計算無.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            Check概要接合部.Checked = False
            Check概要接合部.Enabled = False 'ADD H28.1.20
            KanaKeisanCHK = 0
            KanaHyojiCHK = 3

            Button壁倍率算定.Enabled = False
            ' For TaiShindanKOHO = 3 neither branch runs, leaving RadioButton梁入力 as
            ' Radio工法_CheckedChanged set it.
            If TaiShindanKOHO = 1 Then
                RadioButton梁入力.Enabled = False
            ElseIf TaiShindanKOHO = 2 Then
                RadioButton梁入力.Enabled = True
            End If
            RadioButton通り芯入力.Enabled = False
            表示２ToolStripMenuItem.Visible = False
            ' Moves the check to 壁仕様接合ToolStripMenuItem before 壁倍率ToolStripMenuItem is hidden.
            If 壁倍率ToolStripMenuItem.Checked = True Then
                壁仕様接合ToolStripMenuItem.Checked = True
            End If
            壁倍率ToolStripMenuItem.Visible = False
            Ｌ１１階中柱２階出隅柱ToolStripMenuItem.Visible = False
            通り芯全削除ToolStripMenuItem.Visible = False
            通り芯一括作成ToolStripMenuItem.Visible = False
            通芯任意一括ToolStripMenuItem.Visible = False
            通芯座標一括ToolStripMenuItem.Visible = False
            出隅柱全削除ToolStripMenuItem.Visible = False

            ' Skipped when LineCount is 0. The scan jumps to L0 at the first row with column 0 = 9
            ' and otherwise jumps to L1, bypassing the prompt.
            If LineCount <> 0 Then
                Dim i As Integer, j As Integer
                For i = 1 To LineCount
                    If CadData(i, 0) = 9 Then
                        GoTo L0
                    End If
                Next i
                GoTo L1
L0:
                ' Yes is the default here and any answer other than No blanks the rows, the
                ' reverse of the Radio工法 prompts; answering No keeps the rows while the option
                ' stays off.
                If MessageBox.Show("出隅柱が存在しています。" & _
                                   vbCr & "削除します。" & vbCr & vbCr & _
                                   "よろしいですか？" _
                                   , "確認" _
                                   , MessageBoxButtons.YesNo _
                                   , MessageBoxIcon.Question _
                                   , MessageBoxDefaultButton.Button1) _
                                   <> vbNo Then
                    ' Matching rows are blanked across columns 0 to 38, and DataSeiri runs once
                    ' afterwards.
                    For i = 1 To LineCount
                        If CadData(i, 0) = 9 Then
                            For j = 0 To 38
                                CadData(i, j) = 0
                            Next j
                        End If
                    Next i
                    DataSeiri() 'データ整理
                End If
            End If
        End If
' L1 is reached on every path except the Radio３階建 exit, so YosoKinyu also runs after the 有 branch
' and when the handler fires while neither radio is checked.
L1:
        YosoKinyu()
    End Sub

    ''' <summary>
    ''' JokaiChk1 is True only for Radio壁位置階数, and HanteiSaikeisan reruns on each change so the
    ''' result uses the new value.
    ''' </summary>
    Private Sub Radio壁耐力低減係数_CheckedChanged(sender As Object, e As EventArgs) Handles Radio壁位置階数.CheckedChanged, Radio建物階数.CheckedChanged
        HozonCHK = True
        If Radio壁位置階数.Checked = True Then
            Radio壁位置階数.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            Radio建物階数.BackColor = Color.FromKnownColor(KnownColor.Control)
            JokaiChk1 = True
        ElseIf Radio建物階数.Checked = True Then
            Radio壁位置階数.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio建物階数.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            JokaiChk1 = False
        End If
        HanteiSaikeisan()
    End Sub

    ''' <summary>
    ''' WYukaSiyo becomes 1, 2 or 3 for Radio床仕様１ to Radio床仕様３, and HanteiSaikeisan reruns so the
    ''' result uses the new value.
    ''' </summary>
    Private Sub Radio床仕様_CheckedChanged(sender As Object, e As EventArgs) Handles Radio床仕様１.CheckedChanged, Radio床仕様２.CheckedChanged, Radio床仕様３.CheckedChanged
        HozonCHK = True
        If Radio床仕様１.Checked = True Then
            Radio床仕様１.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            Radio床仕様２.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio床仕様３.BackColor = Color.FromKnownColor(KnownColor.Control)
            WYukaSiyo = 1
        ElseIf Radio床仕様２.Checked = True Then
            Radio床仕様１.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio床仕様２.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            Radio床仕様３.BackColor = Color.FromKnownColor(KnownColor.Control)
            WYukaSiyo = 2
        ElseIf Radio床仕様３.Checked = True Then
            Radio床仕様１.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio床仕様２.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio床仕様３.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
            WYukaSiyo = 3
        End If
        HanteiSaikeisan()
    End Sub
End Class
