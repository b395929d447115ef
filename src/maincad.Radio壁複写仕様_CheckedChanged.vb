' Runs one shared handler for forty wall-copy specification radio buttons: it highlights the
' checked button, stores its position in CopySaki, and, when CopyHohoChk is on, writes that
' position into whichever range label is being filled. Numbered buttons give positions 1 to 20 and
' lettered buttons A to T give 21 to 40, so both groups share one integer range. A reversed source
' range is rolled back to HukusyaTop1 and HukusyaLast, so those must already hold a valid pair.
' The rollback re-checks a radio button, which can raise CheckedChanged and re-enter this same
' handler.
Option Strict Off
Option Explicit On

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Switching buttons raises CheckedChanged for the button losing its check as well as the one
    ''' gaining it, so this runs more than once per click; the highlight step reads every button's
    ''' Checked state rather than sender, and only the destination branch reads sender.
    ''' </summary>
    Private Sub Radio壁複写仕様_CheckedChanged(sender As Object, e As EventArgs) Handles _
    Radio壁複仕様T.CheckedChanged, Radio壁複仕様S.CheckedChanged, Radio壁複仕様R.CheckedChanged, _
    Radio壁複仕様Q.CheckedChanged, Radio壁複仕様P.CheckedChanged, Radio壁複仕様O.CheckedChanged, _
    Radio壁複仕様N.CheckedChanged, Radio壁複仕様M.CheckedChanged, Radio壁複仕様L.CheckedChanged, _
    Radio壁複仕様K.CheckedChanged, Radio壁複仕様J.CheckedChanged, Radio壁複仕様I.CheckedChanged, _
    Radio壁複仕様H.CheckedChanged, Radio壁複仕様G.CheckedChanged, Radio壁複仕様F.CheckedChanged, _
    Radio壁複仕様E.CheckedChanged, Radio壁複仕様D.CheckedChanged, Radio壁複仕様C.CheckedChanged, _
    Radio壁複仕様B.CheckedChanged, Radio壁複仕様A.CheckedChanged, Radio壁複仕様20.CheckedChanged, _
    Radio壁複仕様19.CheckedChanged, Radio壁複仕様18.CheckedChanged, Radio壁複仕様17.CheckedChanged, _
    Radio壁複仕様16.CheckedChanged, Radio壁複仕様15.CheckedChanged, Radio壁複仕様14.CheckedChanged, _
    Radio壁複仕様13.CheckedChanged, Radio壁複仕様12.CheckedChanged, Radio壁複仕様11.CheckedChanged, _
    Radio壁複仕様10.CheckedChanged, Radio壁複仕様09.CheckedChanged, Radio壁複仕様08.CheckedChanged, _
    Radio壁複仕様07.CheckedChanged, Radio壁複仕様06.CheckedChanged, Radio壁複仕様05.CheckedChanged, _
    Radio壁複仕様04.CheckedChanged, Radio壁複仕様03.CheckedChanged, Radio壁複仕様02.CheckedChanged, _
    Radio壁複仕様01.CheckedChanged

        '色指定
        Radio壁複仕様01.FlatStyle = FlatStyle.Standard : Radio壁複仕様02.FlatStyle = FlatStyle.Standard : Radio壁複仕様03.FlatStyle = FlatStyle.Standard
        ' Every button is reset to Standard before the checked one is set to Popup, so an earlier
        ' selection never stays highlighted.
        Radio壁複仕様04.FlatStyle = FlatStyle.Standard : Radio壁複仕様05.FlatStyle = FlatStyle.Standard : Radio壁複仕様06.FlatStyle = FlatStyle.Standard
        Radio壁複仕様07.FlatStyle = FlatStyle.Standard : Radio壁複仕様08.FlatStyle = FlatStyle.Standard : Radio壁複仕様09.FlatStyle = FlatStyle.Standard
        Radio壁複仕様10.FlatStyle = FlatStyle.Standard : Radio壁複仕様11.FlatStyle = FlatStyle.Standard : Radio壁複仕様12.FlatStyle = FlatStyle.Standard
        Radio壁複仕様13.FlatStyle = FlatStyle.Standard : Radio壁複仕様14.FlatStyle = FlatStyle.Standard : Radio壁複仕様15.FlatStyle = FlatStyle.Standard
        Radio壁複仕様16.FlatStyle = FlatStyle.Standard : Radio壁複仕様17.FlatStyle = FlatStyle.Standard : Radio壁複仕様18.FlatStyle = FlatStyle.Standard
        Radio壁複仕様19.FlatStyle = FlatStyle.Standard : Radio壁複仕様20.FlatStyle = FlatStyle.Standard : Radio壁複仕様A.FlatStyle = FlatStyle.Standard
        Radio壁複仕様B.FlatStyle = FlatStyle.Standard : Radio壁複仕様C.FlatStyle = FlatStyle.Standard : Radio壁複仕様D.FlatStyle = FlatStyle.Standard
        Radio壁複仕様E.FlatStyle = FlatStyle.Standard : Radio壁複仕様F.FlatStyle = FlatStyle.Standard : Radio壁複仕様G.FlatStyle = FlatStyle.Standard
        Radio壁複仕様H.FlatStyle = FlatStyle.Standard : Radio壁複仕様I.FlatStyle = FlatStyle.Standard : Radio壁複仕様J.FlatStyle = FlatStyle.Standard
        Radio壁複仕様K.FlatStyle = FlatStyle.Standard : Radio壁複仕様L.FlatStyle = FlatStyle.Standard : Radio壁複仕様M.FlatStyle = FlatStyle.Standard
        Radio壁複仕様N.FlatStyle = FlatStyle.Standard : Radio壁複仕様O.FlatStyle = FlatStyle.Standard : Radio壁複仕様P.FlatStyle = FlatStyle.Standard
        Radio壁複仕様Q.FlatStyle = FlatStyle.Standard : Radio壁複仕様R.FlatStyle = FlatStyle.Standard : Radio壁複仕様S.FlatStyle = FlatStyle.Standard
        Radio壁複仕様T.FlatStyle = FlatStyle.Standard

        ' The chain stops at the first checked button, in the order 01 to 20 then A to T; if none
        ' is checked, CopySaki keeps its previous value and no button is highlighted.
        If Radio壁複仕様01.Checked = True Then
            Radio壁複仕様01.FlatStyle = FlatStyle.Popup : CopySaki = 1
        ElseIf Radio壁複仕様02.Checked = True Then
            Radio壁複仕様02.FlatStyle = FlatStyle.Popup : CopySaki = 2
        ElseIf Radio壁複仕様03.Checked = True Then
            Radio壁複仕様03.FlatStyle = FlatStyle.Popup : CopySaki = 3
        ElseIf Radio壁複仕様04.Checked = True Then
            Radio壁複仕様04.FlatStyle = FlatStyle.Popup : CopySaki = 4
        ElseIf Radio壁複仕様05.Checked = True Then
            Radio壁複仕様05.FlatStyle = FlatStyle.Popup : CopySaki = 5
        ElseIf Radio壁複仕様06.Checked = True Then
            Radio壁複仕様06.FlatStyle = FlatStyle.Popup : CopySaki = 6
        ElseIf Radio壁複仕様07.Checked = True Then
            Radio壁複仕様07.FlatStyle = FlatStyle.Popup : CopySaki = 7
        ElseIf Radio壁複仕様08.Checked = True Then
            Radio壁複仕様08.FlatStyle = FlatStyle.Popup : CopySaki = 8
        ElseIf Radio壁複仕様09.Checked = True Then
            Radio壁複仕様09.FlatStyle = FlatStyle.Popup : CopySaki = 9
        ElseIf Radio壁複仕様10.Checked = True Then
            Radio壁複仕様10.FlatStyle = FlatStyle.Popup : CopySaki = 10
        ElseIf Radio壁複仕様11.Checked = True Then
            Radio壁複仕様11.FlatStyle = FlatStyle.Popup : CopySaki = 11
        ElseIf Radio壁複仕様12.Checked = True Then
            Radio壁複仕様12.FlatStyle = FlatStyle.Popup : CopySaki = 12
        ElseIf Radio壁複仕様13.Checked = True Then
            Radio壁複仕様13.FlatStyle = FlatStyle.Popup : CopySaki = 13
        ElseIf Radio壁複仕様14.Checked = True Then
            Radio壁複仕様14.FlatStyle = FlatStyle.Popup : CopySaki = 14
        ElseIf Radio壁複仕様15.Checked = True Then
            Radio壁複仕様15.FlatStyle = FlatStyle.Popup : CopySaki = 15
        ElseIf Radio壁複仕様16.Checked = True Then
            Radio壁複仕様16.FlatStyle = FlatStyle.Popup : CopySaki = 16
        ElseIf Radio壁複仕様17.Checked = True Then
            Radio壁複仕様17.FlatStyle = FlatStyle.Popup : CopySaki = 17
        ElseIf Radio壁複仕様18.Checked = True Then
            Radio壁複仕様18.FlatStyle = FlatStyle.Popup : CopySaki = 18
        ElseIf Radio壁複仕様19.Checked = True Then
            Radio壁複仕様19.FlatStyle = FlatStyle.Popup : CopySaki = 19
        ElseIf Radio壁複仕様20.Checked = True Then
            Radio壁複仕様20.FlatStyle = FlatStyle.Popup : CopySaki = 20

        ElseIf Radio壁複仕様A.Checked = True Then
            ' Lettered buttons continue the numbering after 20, so A is 21, B is 22, and T is 40.
            Radio壁複仕様A.FlatStyle = FlatStyle.Popup : CopySaki = 21
        ElseIf Radio壁複仕様B.Checked = True Then
            Radio壁複仕様B.FlatStyle = FlatStyle.Popup : CopySaki = 22
        ElseIf Radio壁複仕様C.Checked = True Then
            Radio壁複仕様C.FlatStyle = FlatStyle.Popup : CopySaki = 23
        ElseIf Radio壁複仕様D.Checked = True Then
            Radio壁複仕様D.FlatStyle = FlatStyle.Popup : CopySaki = 24
        ElseIf Radio壁複仕様E.Checked = True Then
            Radio壁複仕様E.FlatStyle = FlatStyle.Popup : CopySaki = 25
        ElseIf Radio壁複仕様F.Checked = True Then
            Radio壁複仕様F.FlatStyle = FlatStyle.Popup : CopySaki = 26
        ElseIf Radio壁複仕様G.Checked = True Then
            Radio壁複仕様G.FlatStyle = FlatStyle.Popup : CopySaki = 27
        ElseIf Radio壁複仕様H.Checked = True Then
            Radio壁複仕様H.FlatStyle = FlatStyle.Popup : CopySaki = 28
        ElseIf Radio壁複仕様I.Checked = True Then
            Radio壁複仕様I.FlatStyle = FlatStyle.Popup : CopySaki = 29
        ElseIf Radio壁複仕様J.Checked = True Then
            Radio壁複仕様J.FlatStyle = FlatStyle.Popup : CopySaki = 30
        ElseIf Radio壁複仕様K.Checked = True Then
            Radio壁複仕様K.FlatStyle = FlatStyle.Popup : CopySaki = 31
        ElseIf Radio壁複仕様L.Checked = True Then
            Radio壁複仕様L.FlatStyle = FlatStyle.Popup : CopySaki = 32
        ElseIf Radio壁複仕様M.Checked = True Then
            Radio壁複仕様M.FlatStyle = FlatStyle.Popup : CopySaki = 33
        ElseIf Radio壁複仕様N.Checked = True Then
            Radio壁複仕様N.FlatStyle = FlatStyle.Popup : CopySaki = 34
        ElseIf Radio壁複仕様O.Checked = True Then
            Radio壁複仕様O.FlatStyle = FlatStyle.Popup : CopySaki = 35
        ElseIf Radio壁複仕様P.Checked = True Then
            Radio壁複仕様P.FlatStyle = FlatStyle.Popup : CopySaki = 36
        ElseIf Radio壁複仕様Q.Checked = True Then
            Radio壁複仕様Q.FlatStyle = FlatStyle.Popup : CopySaki = 37
        ElseIf Radio壁複仕様R.Checked = True Then
            Radio壁複仕様R.FlatStyle = FlatStyle.Popup : CopySaki = 38
        ElseIf Radio壁複仕様S.Checked = True Then
            Radio壁複仕様S.FlatStyle = FlatStyle.Popup : CopySaki = 39
        ElseIf Radio壁複仕様T.Checked = True Then
            Radio壁複仕様T.FlatStyle = FlatStyle.Popup : CopySaki = 40
        End If
        ' Only in this mode does the selection reach the range labels; otherwise the handler ends
        ' after the highlight and CopySaki.
        If CopyHohoChk = True Then      '複写の方法 false 先に指定 true 元に指定
            ' The mode radio buttons are tested in the order source-first, source-last,
            ' destination-first, and the first checked one decides which label receives the
            ' position.
            If Radio壁複元初.Checked = True Then
                Label壁複元初.Text = CStr(CopySaki)
                ' Val compares the label texts numerically: a new first position of 7 against a
                ' last of 5 gives 7 > 5 and is rejected, while 5 against 5 passes as a one-item
                ' range.
                If Val(Label壁複元初.Text) > Val(Label壁複元後.Text) Then
                    MessageBox.Show("複写元（最後）より、後の番号です。" & vbCr & "処理できません。" & vbCr & vbCr & _
                                    "もう一度、選択", "選択エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ' Both labels are restored from the saved pair, not only the one just changed,
                    ' so the displayed range matches HukusyaTop1 and HukusyaLast again.
                    Label壁複元初.Text = CStr(HukusyaTop1) : Label壁複元後.Text = CStr(HukusyaLast)
                    ' Only positions 1 to 20 have a matching button here, so a saved first
                    ' position of 21 or more restores the labels without re-checking a button;
                    ' when Checked does change, the handler re-enters and recomputes CopySaki and
                    ' the highlight for the restored button.
                    If HukusyaTop1 = 1 Then Radio壁複仕様01.Checked = True
                    If HukusyaTop1 = 2 Then Radio壁複仕様02.Checked = True
                    If HukusyaTop1 = 3 Then Radio壁複仕様03.Checked = True
                    If HukusyaTop1 = 4 Then Radio壁複仕様04.Checked = True
                    If HukusyaTop1 = 5 Then Radio壁複仕様05.Checked = True
                    If HukusyaTop1 = 6 Then Radio壁複仕様06.Checked = True
                    If HukusyaTop1 = 7 Then Radio壁複仕様07.Checked = True
                    If HukusyaTop1 = 8 Then Radio壁複仕様08.Checked = True
                    If HukusyaTop1 = 9 Then Radio壁複仕様09.Checked = True
                    If HukusyaTop1 = 10 Then Radio壁複仕様10.Checked = True
                    If HukusyaTop1 = 11 Then Radio壁複仕様11.Checked = True
                    If HukusyaTop1 = 12 Then Radio壁複仕様12.Checked = True
                    If HukusyaTop1 = 13 Then Radio壁複仕様13.Checked = True
                    If HukusyaTop1 = 14 Then Radio壁複仕様14.Checked = True
                    If HukusyaTop1 = 15 Then Radio壁複仕様15.Checked = True
                    If HukusyaTop1 = 16 Then Radio壁複仕様16.Checked = True
                    If HukusyaTop1 = 17 Then Radio壁複仕様17.Checked = True
                    If HukusyaTop1 = 18 Then Radio壁複仕様18.Checked = True
                    If HukusyaTop1 = 19 Then Radio壁複仕様19.Checked = True
                    If HukusyaTop1 = 20 Then Radio壁複仕様20.Checked = True
                End If
            ElseIf Radio壁複元後.Checked = True Then
                ' This mirrors the first-position case: the new value goes into the last-position
                ' label and is compared with the first.
                Label壁複元後.Text = CStr(CopySaki)
                ' For example, a first position of 8 with a newly chosen last position of 3 gives
                ' 8 > 3, so the choice is rejected.
                If Val(Label壁複元初.Text) > Val(Label壁複元後.Text) Then
                    MessageBox.Show("複写元（最初）より、前の番号です。" & vbCr & "処理できません。" & vbCr & vbCr & _
                                    "もう一度、選択", "選択エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    Label壁複元初.Text = CStr(HukusyaTop1) : Label壁複元後.Text = CStr(HukusyaLast)
                    ' The button re-checked is the saved last position, again only for 1 to 20;
                    ' since the source-last mode is still checked, a re-entered call writes the
                    ' same saved value back into the last-position label.
                    If HukusyaLast = 1 Then Radio壁複仕様01.Checked = True
                    If HukusyaLast = 2 Then Radio壁複仕様02.Checked = True
                    If HukusyaLast = 3 Then Radio壁複仕様03.Checked = True
                    If HukusyaLast = 4 Then Radio壁複仕様04.Checked = True
                    If HukusyaLast = 5 Then Radio壁複仕様05.Checked = True
                    If HukusyaLast = 6 Then Radio壁複仕様06.Checked = True
                    If HukusyaLast = 7 Then Radio壁複仕様07.Checked = True
                    If HukusyaLast = 8 Then Radio壁複仕様08.Checked = True
                    If HukusyaLast = 9 Then Radio壁複仕様09.Checked = True
                    If HukusyaLast = 10 Then Radio壁複仕様10.Checked = True
                    If HukusyaLast = 11 Then Radio壁複仕様11.Checked = True
                    If HukusyaLast = 12 Then Radio壁複仕様12.Checked = True
                    If HukusyaLast = 13 Then Radio壁複仕様13.Checked = True
                    If HukusyaLast = 14 Then Radio壁複仕様14.Checked = True
                    If HukusyaLast = 15 Then Radio壁複仕様15.Checked = True
                    If HukusyaLast = 16 Then Radio壁複仕様16.Checked = True
                    If HukusyaLast = 17 Then Radio壁複仕様17.Checked = True
                    If HukusyaLast = 18 Then Radio壁複仕様18.Checked = True
                    If HukusyaLast = 19 Then Radio壁複仕様19.Checked = True
                    If HukusyaLast = 20 Then Radio壁複仕様20.Checked = True

                End If
            ElseIf Radio壁複先初.Checked = True Then        '複写先の初めの指定のとき
                ' The position here comes from the Tag of the button that raised the event, not
                ' from CopySaki; Option Strict Off lets Tag be read late-bound from an Object.
                ' Tags outside 21 to 40 match no Case and leave the letter label unchanged.
                Select Case sender.tag

                    ' Tag 21 gives A through tag 40 giving T, the same offset the lettered buttons
                    ' use for CopySaki.
                    Case 21 : Label壁複先初.Text = "A"
                    Case 22 : Label壁複先初.Text = "B"
                    Case 23 : Label壁複先初.Text = "C"
                    Case 24 : Label壁複先初.Text = "D"
                    Case 25 : Label壁複先初.Text = "E"
                    Case 26 : Label壁複先初.Text = "F"
                    Case 27 : Label壁複先初.Text = "G"
                    Case 28 : Label壁複先初.Text = "H"
                    Case 29 : Label壁複先初.Text = "I"
                    Case 30 : Label壁複先初.Text = "J"
                    Case 31 : Label壁複先初.Text = "K"
                    Case 32 : Label壁複先初.Text = "L"
                    Case 33 : Label壁複先初.Text = "M"
                    Case 34 : Label壁複先初.Text = "N"
                    Case 35 : Label壁複先初.Text = "O"
                    Case 36 : Label壁複先初.Text = "P"
                    Case 37 : Label壁複先初.Text = "Q"
                    Case 38 : Label壁複先初.Text = "R"
                    Case 39 : Label壁複先初.Text = "S"
                    Case 40 : Label壁複先初.Text = "T"
                End Select
                ' Label231 receives the raw tag whatever its value, so it can show a number such
                ' as 5 even when the letter label above was left as it was.
                Label231.Text = CStr(sender.tag)
            End If
        End If
    End Sub
End Class
