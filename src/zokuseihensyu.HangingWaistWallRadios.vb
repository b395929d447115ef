' Keeps two parallel sets of option controls, one for X and one for Y, in step with a three-way
' radio choice. Each handler is shared by three radios and picks its branch from the sender's Tag.
' Tags 0 and 1 highlight the chosen radio, enable the related thickness and L radios and their
' group boxes, and preselect the first of each. Tag 2 disables and clears all of them. The same
' branches write WKabeAtuX/Y and WHutanHabaX/Y as 1 and WSanteiX/Y as the tag-dependent value, or
' set all three to zero.
Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form


    Private Sub Radio垂腰壁X_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio垂腰壁X1.CheckedChanged, Radio垂腰壁X2.CheckedChanged, Radio垂腰壁X3.CheckedChanged
        ' CheckedChanged is raised both when a radio gains its check and when it loses it. The
        ' branch is chosen from Tag alone, read late-bound from the Object sender, and a Tag other
        ' than 0, 1 or 2 changes nothing.
        If sender.tag = 0 Then
            ' The chosen radio gets the light cyan (192, 255, 255) background and the other two go
            ' back to the system Control colour, so one of the three is highlighted in each
            ' branch.
            Radio垂腰壁X1.BackColor = Color.FromArgb(192, 255, 255)
            Radio垂腰壁X2.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio垂腰壁X3.BackColor = Color.FromKnownColor(KnownColor.Control)

            Radio垂壁厚X1.Enabled = True
            Radio垂壁厚X2.Enabled = True
            Radio垂壁厚X3.Enabled = True
            Radio垂壁厚X4.Enabled = True
            Radio垂壁厚X5.Enabled = True
            Radio垂壁厚X6.Enabled = True
            Radio垂壁LX1.Enabled = True
            Radio垂壁LX2.Enabled = True
            ' Checking the first thickness radio and the first L radio resets any earlier pick
            ' each time this branch runs, leaving one option selected in each set.
            Radio垂壁厚X1.Checked = True
            Radio垂壁LX1.Checked = True
            GroupBox10.Enabled = True           '' ###01 ''
            Group垂壁Ｘ.Enabled = True
            Group垂壁ＸＬ.Enabled = True
            ' Tags 0 and 1 differ only in WSanteiX, which is 1 here and 2 in the next branch; the
            ' other two fields are 1 in both.
            WKabeAtuX = 1
            WHutanHabaX = 1
            WSanteiX = 1

        ElseIf sender.tag = 1 Then
            Radio垂腰壁X1.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio垂腰壁X2.BackColor = Color.FromArgb(192, 255, 255)
            Radio垂腰壁X3.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio垂壁厚X1.Enabled = True
            Radio垂壁厚X2.Enabled = True
            Radio垂壁厚X3.Enabled = True
            Radio垂壁厚X4.Enabled = True
            Radio垂壁厚X5.Enabled = True
            Radio垂壁厚X6.Enabled = True
            Radio垂壁LX1.Enabled = True
            Radio垂壁LX2.Enabled = True
            Radio垂壁厚X1.Checked = True
            Radio垂壁LX1.Checked = True
            GroupBox10.Enabled = True '' ###01 ''
            Group垂壁Ｘ.Enabled = True
            Group垂壁ＸＬ.Enabled = True
            WKabeAtuX = 1
            WHutanHabaX = 1
            WSanteiX = 2

        ElseIf sender.tag = 2 Then
            Radio垂腰壁X1.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio垂腰壁X2.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio垂腰壁X3.BackColor = Color.FromArgb(192, 255, 255)
            ' Tag 2 disables the dependent radios and also clears every one of them, so no
            ' thickness or L option stays selected while they are greyed out.
            Radio垂壁厚X1.Enabled = False
            Radio垂壁厚X2.Enabled = False
            Radio垂壁厚X3.Enabled = False
            Radio垂壁厚X4.Enabled = False
            Radio垂壁厚X5.Enabled = False
            Radio垂壁厚X6.Enabled = False
            Radio垂壁LX1.Enabled = False
            Radio垂壁LX2.Enabled = False
            Radio垂壁厚X1.Checked = False
            Radio垂壁厚X2.Checked = False
            Radio垂壁厚X3.Checked = False
            Radio垂壁厚X4.Checked = False
            Radio垂壁厚X5.Checked = False
            Radio垂壁厚X6.Checked = False
            Radio垂壁LX1.Checked = False
            Radio垂壁LX2.Checked = False
            GroupBox10.Enabled = False    '' ###01 ''
            Group垂壁Ｘ.Enabled = False
            Group垂壁ＸＬ.Enabled = False
            ' All three X fields drop to 0 for this choice, unlike the 1, 1, 1 or 1, 1, 2 set by
            ' the other tags.
            WKabeAtuX = 0
            WHutanHabaX = 0
            WSanteiX = 0
        End If

    End Sub

    ''' <summary>
    ''' Mirror of the X handler for the Y radios, using GroupBox13 and the Y groups in place of
    ''' GroupBox10 and the X groups, and writing the Y fields.
    ''' </summary>
    Private Sub Radio垂腰壁Y_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio垂腰壁Y1.CheckedChanged, Radio垂腰壁Y2.CheckedChanged, Radio垂腰壁Y3.CheckedChanged
        If sender.tag = 0 Then
            Radio垂腰壁Y1.BackColor = Color.FromArgb(192, 255, 255)
            Radio垂腰壁Y2.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio垂腰壁Y3.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio垂壁厚Y1.Enabled = True
            Radio垂壁厚Y2.Enabled = True
            Radio垂壁厚Y3.Enabled = True
            Radio垂壁厚Y4.Enabled = True
            Radio垂壁厚Y5.Enabled = True
            Radio垂壁厚Y6.Enabled = True
            Radio垂壁LY1.Enabled = True
            Radio垂壁LY2.Enabled = True
            ' As on X, the first thickness radio and the first L radio become the default each
            ' time this branch runs.
            Radio垂壁厚Y1.Checked = True
            Radio垂壁LY1.Checked = True
            GroupBox13.Enabled = True '' ###01 ''
            Group垂壁Ｙ.Enabled = True
            Group垂壁ＹＬ.Enabled = True
            WKabeAtuY = 1
            WHutanHabaY = 1
            WSanteiY = 1

        ElseIf sender.tag = 1 Then
            Radio垂腰壁Y1.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio垂腰壁Y2.BackColor = Color.FromArgb(192, 255, 255)
            Radio垂腰壁Y3.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio垂壁厚Y1.Enabled = True
            Radio垂壁厚Y2.Enabled = True
            Radio垂壁厚Y3.Enabled = True
            Radio垂壁厚Y4.Enabled = True
            Radio垂壁厚Y5.Enabled = True
            Radio垂壁厚Y6.Enabled = True
            Radio垂壁LY1.Enabled = True
            Radio垂壁LY2.Enabled = True
            Radio垂壁厚Y1.Checked = True
            Radio垂壁LY1.Checked = True
            GroupBox13.Enabled = True '' ###01 ''
            Group垂壁Ｙ.Enabled = True
            Group垂壁ＹＬ.Enabled = True
            WKabeAtuY = 1
            WHutanHabaY = 1
            ' Setting WSanteiY to 2 is the only difference from the tag 0 branch.
            WSanteiY = 2

        ElseIf sender.tag = 2 Then
            Radio垂腰壁Y1.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio垂腰壁Y2.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio垂腰壁Y3.BackColor = Color.FromArgb(192, 255, 255)
            Radio垂壁厚Y1.Enabled = False
            Radio垂壁厚Y2.Enabled = False
            Radio垂壁厚Y3.Enabled = False
            Radio垂壁厚Y4.Enabled = False
            Radio垂壁厚Y5.Enabled = False
            Radio垂壁厚Y6.Enabled = False
            Radio垂壁LY1.Enabled = False
            Radio垂壁LY2.Enabled = False
            ' Every Y thickness and L radio is cleared as well as disabled.
            Radio垂壁厚Y1.Checked = False
            Radio垂壁厚Y2.Checked = False
            Radio垂壁厚Y3.Checked = False
            Radio垂壁厚Y4.Checked = False
            Radio垂壁厚Y5.Checked = False
            Radio垂壁厚Y6.Checked = False
            Radio垂壁LY1.Checked = False
            Radio垂壁LY2.Checked = False
            GroupBox13.Enabled = False '' ###01 ''
            Group垂壁Ｙ.Enabled = False
            Group垂壁ＹＬ.Enabled = False
            ' All three Y fields are set to zero, as on X.
            WKabeAtuY = 0
            WHutanHabaY = 0
            WSanteiY = 0
        End If

    End Sub

End Class
