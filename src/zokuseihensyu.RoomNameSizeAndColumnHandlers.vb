' Event handlers for an attribute-editing form. They cover three jobs: toggling rotation input,
' keeping a room-name list in the text file 室名一覧.DAT under KihonFolder, and turning button and
' radio-button clicks into shared values. The room-name handler reads the file into the 101-slot
' array aaa, edits it, rewrites the whole file, and refills both Combo部屋名 and maincad.List室名一覧
' from it. The length handler uses the KabeKobaiX/Y/XY values and the ZoGenChi slots. Most radio
' groups store their clicked button's Tag plus one in a module-level variable, so those codes are
' 1-based.
Imports System.IO.File

Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    'X,Y方向増減長の値、スパン長

    ' 回転チェックボックス
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check回転.CheckedChanged
        '壁量計算用RadioButtonＸ方向、ＹＹ方向
        If WorkSentakuSyile = 1 Then
            If Check回転.Checked = True Then
                RadioButtonＸ方向.Checked = True
                RadioButtonＹ方向.Enabled = False
            Else
                RadioButtonＹ方向.Enabled = True
            End If
        End If

        ' The angle entry and its two labels are usable only while rotation is checked, whatever
        ' WorkSentakuSyile is.
        If Check回転.Checked = False Then
            Label12.Enabled = False
            Label13.Enabled = False
            Text回転角度.Enabled = False
        Else
            Label12.Enabled = True
            Label13.Enabled = True
            Text回転角度.Enabled = True
        End If
    End Sub
    ' 部屋名コンボボックス
    Private Sub Combo部屋名_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo部屋名.Click
        ' The warning text says these three names cannot be used for a single-storey building
        ' (Kaidate = 0), so the entry is blanked. Any other name passes unchanged.
        If Kaidate = 0 And (Combo部屋名.Text = "Bal" Or Combo部屋名.Text = "OH" Or Combo部屋名.Text = "吹抜") Then
            Dim aa As Integer
            aa = MessageBox.Show("平家建の場合、該当の部屋名では、入力できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Combo部屋名.Text = ""
            Exit Sub
        End If
        Exit Sub


    End Sub

    '部屋名追加ボタン
    Private Sub Button部屋名追加_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRadio部屋名Bal.Click, Button部屋名追加.Click, Button部屋名削除.Click

        Dim Y As Integer
        On Error GoTo L1

        ' Blank slots mark the end of the list in the searches below, so leftovers from an earlier
        ' load must be cleared first.
        For Y = 0 To 100          '再度読み込むので、今まで読み込んだ物は消去する
            aaa(Y) = ""
        Next Y

        ' If the file is missing, the delete button returns silently and the other buttons go to
        ' the L1 message.
        If Dir(KihonFolder & "\" & "室名一覧.DAT") = "" Then
            If sender.tag = 1 Then Exit Sub 'ボタンが削除の場合、
            GoTo L1
        Else
            fileNO = FreeFile()
            FileOpen(fileNO, KihonFolder & "\" & "室名一覧.DAT", OpenMode.Input)

            Y = 0
            Do Until EOF(fileNO) = True
                aaa(Y) = LineInput(fileNO)
                Y = Y + 1
                ' A file with more than 101 lines is treated as broken rather than truncated.
                If Y >= 101 And EOF(fileNO) = False Then GoTo L1        '最大件数の101件チェック
            Loop
            FileClose(fileNO)
        End If

        Dim H, A2 As Object
        Dim a, B As String
        Dim aa As Integer

        If sender.tag = 0 Then      '追加ボタン

            Dim C As Integer
            C = MessageBox.Show("この室名を、「室名一覧」に追加登録します。" & Chr(13) & Chr(13) & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If C = DialogResult.No Then Exit Sub

            B = Dir(KihonFolder & "\" & "室名一覧.DAT")
            If B <> "" Then
                ' After this loop, Y is the first blank slot. If all 101 slots are filled, it ends
                ' at 101 and the add is refused. Example: three stored names leave Y = 3, so the
                ' new name goes into aaa(3).
                For Y = 0 To 100
                    If aaa(Y) = "" Then Exit For
                    If Combo部屋名.Text = aaa(Y) Then
                        aa = MessageBox.Show("既に登録済みです。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                Next Y
                A2 = Y
                If A2 = 101 Then
                    aa = MessageBox.Show("既に可能登録件数が一杯で、追加できません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            Else
                A2 = 0
            End If
            aaa(A2) = Combo部屋名.Text

            A2 = A2 + 1

            ' The file is deleted and rewritten in full from aaa, and the combo list is rebuilt
            ' from the same entries so the two match.
            Combo部屋名.Items.Clear()
            If Dir(KihonFolder & "\" & "室名一覧.DAT") <> "" Then Delete(KihonFolder & "\" & "室名一覧.DAT")
            fileNO = FreeFile()
            FileOpen(fileNO, KihonFolder & "\" & "室名一覧.DAT", OpenMode.Output)

            If A2 = 0 Then
            Else
                For H = 0 To A2 - 1
                    PrintLine(fileNO, aaa(H))
                    Combo部屋名.Items.Add(aaa(H))
                Next H
            End If
            FileClose(fileNO)
            Combo部屋名.Text = aaa(A2 - 1)      'A2取得時、１加算しているのでここでは-1とする

            ' The main form's list is rebuilt by rereading the file, with a blank entry first,
            ' then "Bal", then another blank last. For example, two stored names give five items.
            maincad.List室名一覧.Items.Clear()
            fileNO = FreeFile()
            FileOpen(fileNO, KihonFolder & "\" & "室名一覧.DAT", OpenMode.Input)
            maincad.List室名一覧.Items.Add("")
            Do Until EOF(fileNO) = True
                maincad.List室名一覧.Items.Add(LineInput(fileNO))
            Loop
            FileClose(fileNO)

            maincad.List室名一覧.Items.Add("Bal")
            maincad.List室名一覧.Items.Add("")
            Exit Sub

        ElseIf sender.tag = 1 Then      '削除ボタン
            Dim C As Integer
            C = MessageBox.Show("この室名を、「室名一覧」から削除します。" & Chr(13) & Chr(13) & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If C = DialogResult.No Then Exit Sub

            B = Dir(KihonFolder & "\" & "室名一覧.DAT")
            If B <> "" Then
                ' A name that is not in the list is reported and nothing is written.
                For Y = 0 To 100
                    If Combo部屋名.Text = aaa(Y) Then GoTo L0
                Next Y
                aa = MessageBox.Show("削除できるＤＡＴＡがありません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

' Reached only when the name was found. The copy in a is taken before the combo items are cleared.
L0:
            a = Combo部屋名.Text
            Combo部屋名.Items.Clear()
            If Dir(KihonFolder & "\" & "室名一覧.DAT") <> "" Then Delete(KihonFolder & "\" & "室名一覧.DAT")
            fileNO = FreeFile()
            FileOpen(fileNO, KihonFolder & "\" & "室名一覧.DAT", OpenMode.Output)

            ' Copying stops at the first blank slot and skips every entry equal to the name, so
            ' duplicates of it are removed too.
            For H = 0 To 100
                If aaa(H) = "" Then Exit For
                If a = aaa(H) Then
                Else
                    PrintLine(fileNO, aaa(H))
                    Combo部屋名.Items.Add(aaa(H))
                End If
            Next H

            FileClose(fileNO)

            maincad.List室名一覧.Items.Clear()
            fileNO = FreeFile()
            FileOpen(fileNO, KihonFolder & "\" & "室名一覧.DAT", OpenMode.Input)
            maincad.List室名一覧.Items.Add("")
            Do Until EOF(fileNO) = True
                maincad.List室名一覧.Items.Add(LineInput(fileNO))
            Loop
            FileClose(fileNO)
            maincad.List室名一覧.Items.Add("Bal")
            maincad.List室名一覧.Items.Add("")
            Exit Sub

        ElseIf sender.tag = 2 Then      'Balコンボ追加の時は、
            ' Tag 2 fills in "Bal" only when Kaidate is not 0. Otherwise it warns and blanks the
            ' entry, as the combo click handler does.
            If Kaidate = 0 Then         '平家建のＢａｌは、入力できない。
                aa = MessageBox.Show("平家建の場合、入力できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Combo部屋名.Text = ""
            Else
                Combo部屋名.Text = "Bal"
            End If
        End If
        Exit Sub
L1:
        ' Also reached when the file is missing, so fileNO may not be open here.
        FileClose(fileNO)
        Dim message As String
        message = "「室名一覧.DAT」のファイルが、壊れている可能性があります。" & Chr(13) & Chr(13) & "一旦フォルダから削除し、新しい「室名一覧.DAT」を、入れて下さい。"
        Dim caption As String = "読込不能"
        Dim KESSEI As Integer
        ' Display the MessageBox.
        KESSEI = MessageBox.Show(message, caption, MessageBoxButtons.OK, MessageBoxIcon.Stop)

    End Sub
    ' 大きさ（長さ）
    Private Sub Button大きさ長さ算定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click, Button2.Click, Button3.Click, Button4.Click, Button5.Click, Button6.Click, Button7.Click
        Dim message As String
        Dim caption As String = "注意"

        ' Tag 7 applies the diagonal increment and then rescales the X and Y lengths. Tags 1 to 3
        ' store the X, Y and diagonal increments in ZoGenChi(0 to 2), and tags 4 to 6 write them
        ' back.
        If sender.tag = 7 Then
            If Val(Text斜め軸長.Text) + Val(Text斜め軸増減.Text) <= 0 Then
                message = "長さが、０以下なので、処理できません。"
                Dim KESSEI As Integer
                ' Display the MessageBox.
                KESSEI = MessageBox.Show(message, caption, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            ElseIf KabeKobaiX = 0 Or KabeKobaiY = 0 Or KabeKobaiXY = 0 Then
                Exit Sub
            End If

            ' The increment is consumed: the new length replaces the old one, and the increment
            ' box is reset to 0.0.
            Text斜め軸長.Text = CStr(Val(Text斜め軸長.Text) + Val(Text斜め軸増減.Text))
            Text斜め軸増減.Text = "0.0"

            ' X and Y keep their ratio to the diagonal. Example: with KabeKobaiX=3, KabeKobaiY=4
            ' and KabeKobaiXY=5, and a diagonal of 5 plus 5, the results are X=6.0 and Y=8.0.
            TextＸ方向長.Text = Format(Math.Abs(KabeKobaiX * Val(Text斜め軸長.Text) / KabeKobaiXY), "0.0")
            TextＹ方向長.Text = Format(Math.Abs(KabeKobaiY * Val(Text斜め軸長.Text) / KabeKobaiXY), "0.0")
            ' The stored values are truncated to one decimal place and become the ratio base for
            ' the next click. In the example, they become 6, 8 and 10.
            KabeKobaiX = Fix(Val(TextＸ方向長.Text) * 10) / 10
            KabeKobaiY = Fix(Val(TextＹ方向長.Text) * 10) / 10
            KabeKobaiXY = Fix(Val(Text斜め軸長.Text) * 10) / 10
        ElseIf sender.tag = 1 Then
            ZoGenChi(0) = Val(TextＸ方向増減.Text)
        ElseIf sender.tag = 2 Then
            ZoGenChi(1) = Val(TextＹ方向増減.Text)
        ElseIf sender.tag = 3 Then
            ZoGenChi(2) = Val(Text斜め軸増減.Text)
        ElseIf sender.tag = 4 Then
            TextＸ方向増減.Text = Format(ZoGenChi(0), "0.0")
        ElseIf sender.tag = 5 Then
            TextＹ方向増減.Text = Format(ZoGenChi(1), "0.0")
        ElseIf sender.tag = 6 Then
            Text斜め軸増減.Text = Format(ZoGenChi(2), "0.0")
        End If

    End Sub
    ' 増改築値他 数字以外キャンセル
    Private Sub Text数字以外_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text内面材要素高.KeyPress, Text外面材要素高.KeyPress, Text壁内法高.KeyPress, Text制震金具2.KeyPress, Text制震金具3.KeyPress, TextＸ座標基準.KeyPress, TextＸ座標オフセット.KeyPress, TextＹ座標基準.KeyPress, TextＹ座標オフセット.KeyPress, TextＸ方向長.KeyPress, TextＹ方向長.KeyPress, Text斜め軸長.KeyPress, TextＸ方向増減.KeyPress, TextＹ方向増減.KeyPress, Text斜め軸増減.KeyPress, Text物置高.KeyPress, Text回転角度.KeyPress
        ' Only digits, backspace, "." and "-" get through; other keys are cancelled. Where "." and
        ' "-" are placed is not checked, so later Val calls read only the leading numeric part.
        If CStr(e.KeyChar) < "0" Or CStr(e.KeyChar) > "9" Then
            If CStr(e.KeyChar) = vbBack Then
            ElseIf CStr(e.KeyChar) = "." Then
            ElseIf CStr(e.KeyChar) = "-" Then
            Else
                e.Handled = True
            End If
        End If
    End Sub
    'Radio火打_CheckedChanged
    Private Sub Radio火打_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio火打無.CheckedChanged, Radio火打24.CheckedChanged, Radio火打25.CheckedChanged, Radio火打23.CheckedChanged, Radio火打18.CheckedChanged, Radio火打19.CheckedChanged, Radio火打20.CheckedChanged, Radio火打21.CheckedChanged, Radio火打22.CheckedChanged, Radio火打17.CheckedChanged
        ' All ten buttons are reset to the default colour before the one matching Tag is
        ' highlighted. Checked is not tested, so this runs for both the button being cleared and
        ' the one being set.
        Radio火打17.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio火打18.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio火打19.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio火打20.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio火打21.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio火打22.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio火打23.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio火打24.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio火打25.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio火打無.BackColor = Color.FromKnownColor(KnownColor.Control)

        ' Tag 0 to 9 maps to a fixed YukaRitu1, falling from 0.8 down to 0 for Radio火打無. Any other
        ' Tag leaves YukaRitu1 and every highlight unchanged.
        Select Case sender.tag
            Case 0
                Radio火打17.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu1 = 0.8
            Case 1
                Radio火打18.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu1 = 0.6
            Case 2
                Radio火打19.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu1 = 0.5
            Case 3
                Radio火打20.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu1 = 0.48
            Case 4
                Radio火打21.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu1 = 0.36
            Case 5
                Radio火打22.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu1 = 0.3
            Case 6
                Radio火打23.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu1 = 0.24
            Case 7
                Radio火打24.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu1 = 0.18
            Case 8
                Radio火打25.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu1 = 0.15
            Case 9
                Radio火打無.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu1 = 0
        End Select
    End Sub
    ' 柱小径
    Private Sub Radio柱小径_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio柱小径6.CheckedChanged, Radio柱小径5.CheckedChanged, Radio柱小径4.CheckedChanged, Radio柱小径3.CheckedChanged, Radio柱小径2.CheckedChanged, Radio柱小径1.CheckedChanged
        ' WHasiraHaba ranges from 1 to 6.
        WHasiraHaba = sender.tag + 1
        ' Choosing Tag 0 also forces the X and Y options to their third choice and locks out the
        ' first two. Any other size unlocks them but keeps the current selection.
        If sender.tag = 0 Then      '105角柱の時は、柱形状を出隅形状に変更
            Radio垂腰壁X3.Checked = True
            Radio垂腰壁Y3.Checked = True
            Radio垂腰壁X1.Enabled = False
            Radio垂腰壁X2.Enabled = False
            Radio垂腰壁Y1.Enabled = False
            Radio垂腰壁Y2.Enabled = False
        Else
            Radio垂腰壁X1.Enabled = True
            Radio垂腰壁X2.Enabled = True
            Radio垂腰壁Y1.Enabled = True
            Radio垂腰壁Y2.Enabled = True
        End If
    End Sub
    ' 柱材質
    Private Sub Radio柱材質_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio柱材質1.CheckedChanged, Radio柱材質2.CheckedChanged, Radio柱材質3.CheckedChanged
        ' WHasiraZaisyu ranges from 1 to 3.
        WHasiraZaisyu = sender.tag + 1
    End Sub


    ' 垂壁厚 X方向
    Private Sub Radio垂壁厚X_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio垂壁厚X1.CheckedChanged, Radio垂壁厚X2.CheckedChanged, Radio垂壁厚X3.CheckedChanged, Radio垂壁厚X4.CheckedChanged, Radio垂壁厚X5.CheckedChanged, Radio垂壁厚X6.CheckedChanged
        ' WKabeAtuX and WKabeAtuY range from 1 to 6, set from each direction's own group of
        ' buttons.
        WKabeAtuX = sender.tag + 1
    End Sub

    ' 垂壁厚 Y方向
    Private Sub Radio垂壁厚Y_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio垂壁厚Y1.CheckedChanged, Radio垂壁厚Y2.CheckedChanged, Radio垂壁厚Y3.CheckedChanged, Radio垂壁厚Y4.CheckedChanged, Radio垂壁厚Y5.CheckedChanged, Radio垂壁厚Y6.CheckedChanged
        WKabeAtuY = sender.tag + 1
    End Sub

    ' 垂壁幅 X方向
    Private Sub Radio垂壁LX_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio垂壁LX1.CheckedChanged, Radio垂壁LX2.CheckedChanged
        ' WHutanHabaX and WHutanHabaY are 1 or 2, set from each direction's own pair of buttons.
        WHutanHabaX = sender.tag + 1
    End Sub

    ' 垂壁幅 Ｙ方向
    Private Sub Radio垂壁LY_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio垂壁LY1.CheckedChanged, Radio垂壁LY2.CheckedChanged
        WHutanHabaY = sender.tag + 1
    End Sub


End Class
