' Turns dependent inputs on this form on and off according to the check boxes and radio buttons
' that govern them. When a governing control is switched off, its dependents are emptied or
' unchecked and then disabled, so no value stays behind in a field that cannot be edited. Each
' handler first sets the shared HozonCHK flag, so any state change is recorded there, whether the
' user or code made it. Handlers decide from the current Checked values rather than from sender,
' which lets one handler serve several buttons. The clear button relies on this chain: it unchecks
' only the governing boxes and lets their handlers reset the rest.
Partial Public Class SankozuSansyo
    Inherits System.Windows.Forms.Form

    '調査項目チェックイベント
    '部材寸法等
    Private Sub Check調査屋根材５_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check調査屋根材５.CheckedChanged
        ' Set before the branch, so the flag is raised both when the box is checked and when it is
        ' cleared, including when code rather than the user changes it.
        HozonCHK = True
        ' The handler runs only when the checked state actually changes, so nothing here sets the
        ' text box's state before the first change.
        If Check調査屋根材５.Checked = True Then
            Text調査屋根材.Enabled = True
        Else
            ' The text is emptied before the box is disabled, so unchecking discards what was
            ' typed. Checking the box again re-enables an empty field, not the old value.
            Text調査屋根材.Text = ""
            Text調査屋根材.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the handler above, with Text調査外壁材 governed by Check調査外壁材７.
    ''' </summary>
    Private Sub Check調査外壁材７_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check調査外壁材７.CheckedChanged
        HozonCHK = True
        If Check調査外壁材７.Checked = True Then
            Text調査外壁材.Enabled = True
        Else
            Text調査外壁材.Text = ""
            Text調査外壁材.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same pattern again, with Text調査樋材 governed by Check調査樋材３.
    ''' </summary>
    Private Sub Check調査樋材３_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check調査樋材３.CheckedChanged
        HozonCHK = True
        If Check調査樋材３.Checked = True Then
            Text調査樋材.Enabled = True
        Else
            Text調査樋材.Text = ""
            Text調査樋材.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Wired to all three top-level buttons, so switching from one to another raises CheckedChanged
    ''' twice: once for the button going off and once for the one coming on. Because the branches
    ''' read Checked directly instead of sender, both runs lead to the same end state.
    ''' </summary>
    Private Sub Radio調査軸接合_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio調査軸接合１３.CheckedChanged, Radio調査軸接合１２.CheckedChanged, Radio調査軸接合１１.CheckedChanged
        HozonCHK = True
        ' Choosing 11 opens GroupBox29 and selects 24, so the sub-question has an answer as soon
        ' as it becomes available.
        If Radio調査軸接合１１.Checked = True Then
            GroupBox29.Enabled = True
            ' This runs on each entry into 11, so the sub-answer is reset to 24 whatever was
            ' picked in that group before.
            Radio調査軸接合２４.Checked = True
        ElseIf Radio調査軸接合１２.Checked = True Or Radio調査軸接合１３.Checked = True Then
            GroupBox29.Enabled = False
            ' All four sub-buttons are set off one by one. This leaves the group with no answer at
            ' all, which checking any one of them could not do.
            Radio調査軸接合２１.Checked = False
            Radio調査軸接合２２.Checked = False
            Radio調査軸接合２３.Checked = False
            Radio調査軸接合２４.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Wired only to Radio調査火打１１'s event, so this runs only when that button changes state. The
    ''' disable branch is reached when 11 turns off while 12 or 13 is checked.
    ''' </summary>
    Private Sub Radio調査火打_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio調査火打１１.CheckedChanged
        HozonCHK = True
        If Radio調査火打１１.Checked = True Then
            GroupBox34.Enabled = True
            ' When the group opens, 22 is selected rather than 21.
            Radio調査火打２２.Checked = True
        ElseIf Radio調査火打１２.Checked = True Or Radio調査火打１３.Checked = True Then
            ' This sub-group has only two options, 21 and 22, and both are turned off so no answer
            ' remains.
            GroupBox34.Enabled = False
            Radio調査火打２１.Checked = False
            Radio調査火打２２.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Both buttons are wired, so one switch runs this twice. Reading Checked directly gives the
    ''' same outcome on each run.
    ''' </summary>
    Private Sub Radio調査吹抜_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio調査吹抜２.CheckedChanged, Radio調査吹抜１.CheckedChanged
        HozonCHK = True
        ' The four labels are enabled and disabled together with the two text boxes.
        If Radio調査吹抜１.Checked = True Then
            Text調査吹抜縦.Enabled = True
            Text調査吹抜横.Enabled = True
            Label89.Enabled = True
            Label90.Enabled = True
            Label91.Enabled = True
            Label92.Enabled = True
        ElseIf Radio調査吹抜２.Checked = True Then
            ' Both values are emptied before the boxes are disabled, so choosing 2 discards any
            ' figures already entered.
            Text調査吹抜縦.Text = ""
            Text調査吹抜横.Text = ""
            Text調査吹抜縦.Enabled = False
            Text調査吹抜横.Enabled = False
            Label89.Enabled = False
            Label90.Enabled = False
            Label91.Enabled = False
            Label92.Enabled = False
        End If
    End Sub

    '聞取り調査
    '筋かい有無
    Private Sub Radio聞取筋かい有無_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio聞取筋３.CheckedChanged, Radio聞取筋２.CheckedChanged, Radio聞取筋１.CheckedChanged
        ' Option 1 enables the two text boxes and three labels, and options 2 and 3 both clear
        ' them. All three buttons are wired, so as above a switch runs this twice with the same
        ' result.
        HozonCHK = True
        If Radio聞取筋１.Checked = True Then
            Text聞取筋１.Enabled = True
            Text聞取筋２.Enabled = True
            Label99.Enabled = True
            Label100.Enabled = True
            Label102.Enabled = True
        ElseIf Radio聞取筋２.Checked = True Or Radio聞取筋３.Checked = True Then
            ' Both boxes are emptied before they are disabled, so selecting 1 again gives empty
            ' fields.
            Text聞取筋１.Text = ""
            Text聞取筋２.Text = ""
            Text聞取筋１.Enabled = False
            Text聞取筋２.Enabled = False
            Label99.Enabled = False
            Label100.Enabled = False
            Label102.Enabled = False
        End If
    End Sub

    '土塗壁有無
    Private Sub Radio聞取土塗壁有無_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio聞取土塗３.CheckedChanged, Radio聞取土塗２.CheckedChanged, Radio聞取土塗１.CheckedChanged
        ' Same rule as the handler above, but with one text box, Text聞取土塗厚, and two labels.
        HozonCHK = True
        If Radio聞取土塗１.Checked = True Then
            Text聞取土塗厚.Enabled = True
            Label101.Enabled = True
            Label104.Enabled = True
        ElseIf Radio聞取土塗２.Checked = True Or Radio聞取土塗３.Checked = True Then
            ' Choosing 2 or 3 empties the field, so a value from an earlier choice of 1 is not
            ' kept.
            Text聞取土塗厚.Text = ""
            Text聞取土塗厚.Enabled = False
            Label101.Enabled = False
            Label104.Enabled = False
        End If
    End Sub

    '聞取他
    Private Sub Check聞取他７_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check聞取他７.CheckedChanged
        ' A check box, so Else covers every unchecked case and each change runs exactly one of the
        ' two branches.
        HozonCHK = True
        If Check聞取他７.Checked = True Then
            Text聞取他.Enabled = True
            Label103.Enabled = True
            Label105.Enabled = True
        Else
            ' Cleared before it is disabled, so checking the box again starts from an empty field.
            Text聞取他.Text = ""
            Text聞取他.Enabled = False
            Label103.Enabled = False
            Label105.Enabled = False
        End If
    End Sub

    '老朽外存
    Private Sub Check老朽外存１０_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check老朽外存１０.CheckedChanged
        ' Parent box for children 11 to 15. Turning it on only enables the children. Turning it
        ' off removes every child check and then disables the children, so no child stays checked
        ' under an unchecked parent.
        HozonCHK = True
        If Check老朽外存１０.Checked = True Then
            Check老朽外存１１.Enabled = True
            Check老朽外存１２.Enabled = True
            Check老朽外存１３.Enabled = True
            Check老朽外存１４.Enabled = True
            Check老朽外存１５.Enabled = True
        Else
            ' A disabled check box still reports its old Checked value. The children are therefore
            ' unchecked explicitly, or their stale state would remain on the form.
            Check老朽外存１１.Checked = False
            Check老朽外存１２.Checked = False
            Check老朽外存１３.Checked = False
            Check老朽外存１４.Checked = False
            Check老朽外存１５.Checked = False
            Check老朽外存１１.Enabled = False
            Check老朽外存１２.Enabled = False
            Check老朽外存１３.Enabled = False
            Check老朽外存１４.Enabled = False
            Check老朽外存１５.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same parent and child rule for 20, with four children, 21 to 24.
    ''' </summary>
    Private Sub Check老朽外存２０_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check老朽外存２０.CheckedChanged
        HozonCHK = True
        If Check老朽外存２０.Checked = True Then
            Check老朽外存２１.Enabled = True
            Check老朽外存２２.Enabled = True
            Check老朽外存２３.Enabled = True
            Check老朽外存２４.Enabled = True
        Else
            Check老朽外存２１.Checked = False
            Check老朽外存２２.Checked = False
            Check老朽外存２３.Checked = False
            Check老朽外存２４.Checked = False
            Check老朽外存２１.Enabled = False
            Check老朽外存２２.Enabled = False
            Check老朽外存２３.Enabled = False
            Check老朽外存２４.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same rule for 30, with children 31 to 35.
    ''' </summary>
    Private Sub Check老朽外存３０_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check老朽外存３０.CheckedChanged
        HozonCHK = True
        If Check老朽外存３０.Checked = True Then
            Check老朽外存３１.Enabled = True
            Check老朽外存３２.Enabled = True
            Check老朽外存３３.Enabled = True
            Check老朽外存３４.Enabled = True
            Check老朽外存３５.Enabled = True
        Else
            Check老朽外存３１.Checked = False
            Check老朽外存３２.Checked = False
            Check老朽外存３３.Checked = False
            Check老朽外存３４.Checked = False
            Check老朽外存３５.Checked = False
            Check老朽外存３１.Enabled = False
            Check老朽外存３２.Enabled = False
            Check老朽外存３３.Enabled = False
            Check老朽外存３４.Enabled = False
            Check老朽外存３５.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same rule for 40, with children 41 to 45.
    ''' </summary>
    Private Sub Check老朽外存４０_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check老朽外存４０.CheckedChanged
        HozonCHK = True
        If Check老朽外存４０.Checked = True Then
            Check老朽外存４１.Enabled = True
            Check老朽外存４２.Enabled = True
            Check老朽外存４３.Enabled = True
            Check老朽外存４４.Enabled = True
            Check老朽外存４５.Enabled = True
        Else
            Check老朽外存４１.Checked = False
            Check老朽外存４２.Checked = False
            Check老朽外存４３.Checked = False
            Check老朽外存４４.Checked = False
            Check老朽外存４５.Checked = False
            Check老朽外存４１.Enabled = False
            Check老朽外存４２.Enabled = False
            Check老朽外存４３.Enabled = False
            Check老朽外存４４.Enabled = False
            Check老朽外存４５.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same rule for 50, with six children, 51 to 56.
    ''' </summary>
    Private Sub Check老朽外存５０_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check老朽外存５０.CheckedChanged
        HozonCHK = True
        If Check老朽外存５０.Checked = True Then
            Check老朽外存５１.Enabled = True
            Check老朽外存５２.Enabled = True
            Check老朽外存５３.Enabled = True
            Check老朽外存５４.Enabled = True
            Check老朽外存５５.Enabled = True
            Check老朽外存５６.Enabled = True
        Else
            Check老朽外存５１.Checked = False
            Check老朽外存５２.Checked = False
            Check老朽外存５３.Checked = False
            Check老朽外存５４.Checked = False
            Check老朽外存５５.Checked = False
            Check老朽外存５６.Checked = False
            Check老朽外存５１.Enabled = False
            Check老朽外存５２.Enabled = False
            Check老朽外存５３.Enabled = False
            Check老朽外存５４.Enabled = False
            Check老朽外存５５.Enabled = False
            Check老朽外存５６.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same rule for 60, with children 61 to 65.
    ''' </summary>
    Private Sub Check老朽外存６０_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check老朽外存６０.CheckedChanged
        HozonCHK = True
        If Check老朽外存６０.Checked = True Then
            Check老朽外存６１.Enabled = True
            Check老朽外存６２.Enabled = True
            Check老朽外存６３.Enabled = True
            Check老朽外存６４.Enabled = True
            Check老朽外存６５.Enabled = True
        Else
            Check老朽外存６１.Checked = False
            Check老朽外存６２.Checked = False
            Check老朽外存６３.Checked = False
            Check老朽外存６４.Checked = False
            Check老朽外存６５.Checked = False
            Check老朽外存６１.Enabled = False
            Check老朽外存６２.Enabled = False
            Check老朽外存６３.Enabled = False
            Check老朽外存６４.Enabled = False
            Check老朽外存６５.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same rule for 70, with the largest set in this group, seven children, 71 to 77.
    ''' </summary>
    Private Sub Check老朽外存７０_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check老朽外存７０.CheckedChanged
        HozonCHK = True
        If Check老朽外存７０.Checked = True Then
            Check老朽外存７１.Enabled = True
            Check老朽外存７２.Enabled = True
            Check老朽外存７３.Enabled = True
            Check老朽外存７４.Enabled = True
            Check老朽外存７５.Enabled = True
            Check老朽外存７６.Enabled = True
            Check老朽外存７７.Enabled = True
        Else
            Check老朽外存７１.Checked = False
            Check老朽外存７２.Checked = False
            Check老朽外存７３.Checked = False
            Check老朽外存７４.Checked = False
            Check老朽外存７５.Checked = False
            Check老朽外存７６.Checked = False
            Check老朽外存７７.Checked = False
            Check老朽外存７１.Enabled = False
            Check老朽外存７２.Enabled = False
            Check老朽外存７３.Enabled = False
            Check老朽外存７４.Enabled = False
            Check老朽外存７５.Enabled = False
            Check老朽外存７６.Enabled = False
            Check老朽外存７７.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same rule for 80, with three children, 81 to 83.
    ''' </summary>
    Private Sub Check老朽外存８０_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check老朽外存８０.CheckedChanged
        HozonCHK = True
        If Check老朽外存８０.Checked = True Then
            Check老朽外存８１.Enabled = True
            Check老朽外存８２.Enabled = True
            Check老朽外存８３.Enabled = True
        Else
            Check老朽外存８１.Checked = False
            Check老朽外存８２.Checked = False
            Check老朽外存８３.Checked = False
            Check老朽外存８１.Enabled = False
            Check老朽外存８２.Enabled = False
            Check老朽外存８３.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same rule for 90, with children 91 to 95, the last parent in the 外存 group.
    ''' </summary>
    Private Sub Check老朽外存９０_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check老朽外存９０.CheckedChanged
        HozonCHK = True
        If Check老朽外存９０.Checked = True Then
            Check老朽外存９１.Enabled = True
            Check老朽外存９２.Enabled = True
            Check老朽外存９３.Enabled = True
            Check老朽外存９４.Enabled = True
            Check老朽外存９５.Enabled = True
        Else
            Check老朽外存９１.Checked = False
            Check老朽外存９２.Checked = False
            Check老朽外存９３.Checked = False
            Check老朽外存９４.Checked = False
            Check老朽外存９５.Checked = False
            Check老朽外存９１.Enabled = False
            Check老朽外存９２.Enabled = False
            Check老朽外存９３.Enabled = False
            Check老朽外存９４.Enabled = False
            Check老朽外存９５.Enabled = False
        End If
    End Sub

    '老朽Ｂ存
    Private Sub Check老朽Ｂ存１０_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check老朽Ｂ存１０.CheckedChanged
        ' The Ｂ存 group follows the same parent and child rule. Here 10 governs six children, 11 to
        ' 16.
        HozonCHK = True
        If Check老朽Ｂ存１０.Checked = True Then
            Check老朽Ｂ存１１.Enabled = True
            Check老朽Ｂ存１２.Enabled = True
            Check老朽Ｂ存１３.Enabled = True
            Check老朽Ｂ存１４.Enabled = True
            Check老朽Ｂ存１５.Enabled = True
            Check老朽Ｂ存１６.Enabled = True
        Else
            Check老朽Ｂ存１１.Checked = False
            Check老朽Ｂ存１２.Checked = False
            Check老朽Ｂ存１３.Checked = False
            Check老朽Ｂ存１４.Checked = False
            Check老朽Ｂ存１５.Checked = False
            Check老朽Ｂ存１６.Checked = False
            Check老朽Ｂ存１１.Enabled = False
            Check老朽Ｂ存１２.Enabled = False
            Check老朽Ｂ存１３.Enabled = False
            Check老朽Ｂ存１４.Enabled = False
            Check老朽Ｂ存１５.Enabled = False
            Check老朽Ｂ存１６.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Parent 20 governs children 21 to 25.
    ''' </summary>
    Private Sub Check老朽Ｂ存２０_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check老朽Ｂ存２０.CheckedChanged
        HozonCHK = True
        If Check老朽Ｂ存２０.Checked = True Then
            Check老朽Ｂ存２１.Enabled = True
            Check老朽Ｂ存２２.Enabled = True
            Check老朽Ｂ存２３.Enabled = True
            Check老朽Ｂ存２４.Enabled = True
            Check老朽Ｂ存２５.Enabled = True
        Else
            Check老朽Ｂ存２１.Checked = False
            Check老朽Ｂ存２２.Checked = False
            Check老朽Ｂ存２３.Checked = False
            Check老朽Ｂ存２４.Checked = False
            Check老朽Ｂ存２５.Checked = False
            Check老朽Ｂ存２１.Enabled = False
            Check老朽Ｂ存２２.Enabled = False
            Check老朽Ｂ存２３.Enabled = False
            Check老朽Ｂ存２４.Enabled = False
            Check老朽Ｂ存２５.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Parent 30 governs seven children, 31 to 37.
    ''' </summary>
    Private Sub Check老朽Ｂ存３０_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check老朽Ｂ存３０.CheckedChanged
        HozonCHK = True
        If Check老朽Ｂ存３０.Checked = True Then
            Check老朽Ｂ存３１.Enabled = True
            Check老朽Ｂ存３２.Enabled = True
            Check老朽Ｂ存３３.Enabled = True
            Check老朽Ｂ存３４.Enabled = True
            Check老朽Ｂ存３５.Enabled = True
            Check老朽Ｂ存３６.Enabled = True
            Check老朽Ｂ存３７.Enabled = True
        Else
            Check老朽Ｂ存３１.Checked = False
            Check老朽Ｂ存３２.Checked = False
            Check老朽Ｂ存３３.Checked = False
            Check老朽Ｂ存３４.Checked = False
            Check老朽Ｂ存３５.Checked = False
            Check老朽Ｂ存３６.Checked = False
            Check老朽Ｂ存３７.Checked = False
            Check老朽Ｂ存３１.Enabled = False
            Check老朽Ｂ存３２.Enabled = False
            Check老朽Ｂ存３３.Enabled = False
            Check老朽Ｂ存３４.Enabled = False
            Check老朽Ｂ存３５.Enabled = False
            Check老朽Ｂ存３６.Enabled = False
            Check老朽Ｂ存３７.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Parent 40 governs four children, 41 to 44.
    ''' </summary>
    Private Sub Check老朽Ｂ存４０_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check老朽Ｂ存４０.CheckedChanged
        HozonCHK = True
        If Check老朽Ｂ存４０.Checked = True Then
            Check老朽Ｂ存４１.Enabled = True
            Check老朽Ｂ存４２.Enabled = True
            Check老朽Ｂ存４３.Enabled = True
            Check老朽Ｂ存４４.Enabled = True
        Else
            Check老朽Ｂ存４１.Checked = False
            Check老朽Ｂ存４２.Checked = False
            Check老朽Ｂ存４３.Checked = False
            Check老朽Ｂ存４４.Checked = False
            Check老朽Ｂ存４１.Enabled = False
            Check老朽Ｂ存４２.Enabled = False
            Check老朽Ｂ存４３.Enabled = False
            Check老朽Ｂ存４４.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Parent 50 governs only two children, 51 and 52.
    ''' </summary>
    Private Sub Check老朽Ｂ存５０_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check老朽Ｂ存５０.CheckedChanged
        HozonCHK = True
        If Check老朽Ｂ存５０.Checked = True Then
            Check老朽Ｂ存５１.Enabled = True
            Check老朽Ｂ存５２.Enabled = True
        Else
            Check老朽Ｂ存５１.Checked = False
            Check老朽Ｂ存５２.Checked = False
            Check老朽Ｂ存５１.Enabled = False
            Check老朽Ｂ存５２.Enabled = False
        End If
    End Sub

    '老朽内存
    Private Sub Check老朽内存１０_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check老朽内存１０.CheckedChanged
        ' The 内存 group follows the same rule. Here 10 governs children 11 to 14.
        HozonCHK = True
        If Check老朽内存１０.Checked = True Then
            Check老朽内存１１.Enabled = True
            Check老朽内存１２.Enabled = True
            Check老朽内存１３.Enabled = True
            Check老朽内存１４.Enabled = True
        Else
            Check老朽内存１１.Checked = False
            Check老朽内存１２.Checked = False
            Check老朽内存１３.Checked = False
            Check老朽内存１４.Checked = False
            Check老朽内存１１.Enabled = False
            Check老朽内存１２.Enabled = False
            Check老朽内存１３.Enabled = False
            Check老朽内存１４.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Parent 20 governs two children, 21 and 22.
    ''' </summary>
    Private Sub Check老朽内存２０_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check老朽内存２０.CheckedChanged
        HozonCHK = True
        If Check老朽内存２０.Checked = True Then
            Check老朽内存２１.Enabled = True
            Check老朽内存２２.Enabled = True
        Else
            Check老朽内存２１.Checked = False
            Check老朽内存２２.Checked = False
            Check老朽内存２１.Enabled = False
            Check老朽内存２２.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Parent 30 governs six children, 31 to 36.
    ''' </summary>
    Private Sub Check老朽内存３０_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check老朽内存３０.CheckedChanged
        HozonCHK = True
        If Check老朽内存３０.Checked = True Then
            Check老朽内存３１.Enabled = True
            Check老朽内存３２.Enabled = True
            Check老朽内存３３.Enabled = True
            Check老朽内存３４.Enabled = True
            Check老朽内存３５.Enabled = True
            Check老朽内存３６.Enabled = True
        Else
            Check老朽内存３１.Checked = False
            Check老朽内存３２.Checked = False
            Check老朽内存３３.Checked = False
            Check老朽内存３４.Checked = False
            Check老朽内存３５.Checked = False
            Check老朽内存３６.Checked = False
            Check老朽内存３１.Enabled = False
            Check老朽内存３２.Enabled = False
            Check老朽内存３３.Enabled = False
            Check老朽内存３４.Enabled = False
            Check老朽内存３５.Enabled = False
            Check老朽内存３６.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Parent 40 governs children 41 to 43.
    ''' </summary>
    Private Sub Check老朽内存４０_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check老朽内存４０.CheckedChanged
        HozonCHK = True
        If Check老朽内存４０.Checked = True Then
            Check老朽内存４１.Enabled = True
            Check老朽内存４２.Enabled = True
            Check老朽内存４３.Enabled = True
        Else
            Check老朽内存４１.Checked = False
            Check老朽内存４２.Checked = False
            Check老朽内存４３.Checked = False
            Check老朽内存４１.Enabled = False
            Check老朽内存４２.Enabled = False
            Check老朽内存４３.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Parent 50 governs children 51 to 53.
    ''' </summary>
    Private Sub Check老朽内存５０_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check老朽内存５０.CheckedChanged
        HozonCHK = True
        If Check老朽内存５０.Checked = True Then
            Check老朽内存５１.Enabled = True
            Check老朽内存５２.Enabled = True
            Check老朽内存５３.Enabled = True
        Else
            Check老朽内存５１.Checked = False
            Check老朽内存５２.Checked = False
            Check老朽内存５３.Checked = False
            Check老朽内存５１.Enabled = False
            Check老朽内存５２.Enabled = False
            Check老朽内存５３.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Parent 60 governs a single child, 61, so there is one uncheck and one disable.
    ''' </summary>
    Private Sub Check老朽内存６０_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check老朽内存６０.CheckedChanged
        HozonCHK = True
        If Check老朽内存６０.Checked = True Then
            Check老朽内存６１.Enabled = True
        Else
            Check老朽内存６１.Checked = False
            Check老朽内存６１.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Parent 70 governs children 71 to 73, the last set in this group.
    ''' </summary>
    Private Sub Check老朽内存７０_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check老朽内存７０.CheckedChanged
        HozonCHK = True
        If Check老朽内存７０.Checked = True Then
            Check老朽内存７１.Enabled = True
            Check老朽内存７２.Enabled = True
            Check老朽内存７３.Enabled = True
        Else
            Check老朽内存７１.Checked = False
            Check老朽内存７２.Checked = False
            Check老朽内存７３.Checked = False
            Check老朽内存７１.Enabled = False
            Check老朽内存７２.Enabled = False
            Check老朽内存７３.Enabled = False
        End If
    End Sub

    '存在部位のチェックを外す（各部位の事象は、部位のCheckedChangedで外れる）
    Private Sub Button存在部位クリア_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button存在部位クリア.Click
        ' Setting Checked to False raises CheckedChanged only when the box was checked, so only
        ' the parents that were on run their handlers. Those handlers clear and disable their
        ' children and set HozonCHK. For example, with only 外存１０ and 内存３０ checked, a click runs
        ' two handlers and resets 11 to 15 and 31 to 36. If no parent is checked, nothing changes
        ' and HozonCHK is not set. This works because the handlers keep every child unchecked
        ' while its parent is off.
        Check老朽外存１０.Checked = False
        Check老朽外存２０.Checked = False
        Check老朽外存３０.Checked = False
        Check老朽外存４０.Checked = False
        Check老朽外存５０.Checked = False
        Check老朽外存６０.Checked = False
        Check老朽外存７０.Checked = False
        Check老朽外存８０.Checked = False
        Check老朽外存９０.Checked = False
        ' The five parents of the Ｂ存 group, 10 through 50.
        Check老朽Ｂ存１０.Checked = False
        Check老朽Ｂ存２０.Checked = False
        Check老朽Ｂ存３０.Checked = False
        Check老朽Ｂ存４０.Checked = False
        Check老朽Ｂ存５０.Checked = False
        ' The seven parents of the 内存 group, 10 through 70. With the nine 外存 and five Ｂ存 parents,
        ' this covers all 21 parents handled in this file.
        Check老朽内存１０.Checked = False
        Check老朽内存２０.Checked = False
        Check老朽内存３０.Checked = False
        Check老朽内存４０.Checked = False
        Check老朽内存５０.Checked = False
        Check老朽内存６０.Checked = False
        Check老朽内存７０.Checked = False
    End Sub

End Class
