' Hides the bracing table on double click, checks and creates a time-based code, copies floor-area
' figures into editable fields, removes damper entries, and updates File-menu items on hover.
' PasswordSakusei1 builds an 8-digit code from the clock. It puts the code in both
' Time_PASSWORD(0) and Time_PASSWORD(3), and writes it in slices to paired application settings
' and to values under an HKCU subkey named by abkTaPw. PasswordCHK4 expects those two copies to be
' equal. It decodes PASSWORD1 back to an 8-digit value, compares it with both copies, and reports
' the result only through PTypeChk. The damper handlers and the area copy act on shared form
' state: CadData with LineCount rows, and the storey count in Kaidate.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Double-clicking the panel, its group box or any of its floor and count labels closes the
    ''' table and unchecks the sub-panel menu item, so the menu check mark keeps matching whether
    ''' the panel is visible.
    ''' </summary>
    Private Sub Panel筋かい表_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel筋かい表.DoubleClick, GroupBox54.DoubleClick, Label筋かい階４.DoubleClick, Label筋かい階３.DoubleClick, Label筋かい階１.DoubleClick, Label筋かい階２.DoubleClick, Label筋かい数４.DoubleClick, Label筋かい数３.DoubleClick, Label筋かい数２.DoubleClick, Label筋かい数１.DoubleClick
        サブパネルToolStripMenuItem.Checked = False
        Panel筋かい表.Visible = False
    End Sub
    '================================================================================================================
    Private Sub PasswordCHK4()
        ' Decodes PASSWORD1 in several steps: check its prefix and suffix, drop the first five
        ' characters and the suffix, remove hyphens, turn fixed-width digit groups into
        ' characters, then divide, slice, offset, reorder and multiply. The resulting 8-digit
        ' string must equal both stored Time_PASSWORD copies. The Tag/Tbg/Tcg/Tdg/TegWbb values
        ' act as lengths, positions, divisors and multipliers, so changing any of them changes
        ' every step at once.
        Dim i As Integer
        Dim cTerm_PASS1 As String
        Dim cTerm_PASS2 As String
        Dim workstr As String
        '２００８年９月３日
        Dim regkey As Microsoft.Win32.RegistryKey
        '-----------------------------------------------------------------------------
        If Time_PASSWORD(0) <> Time_PASSWORD(3) Then
            MessageBox.Show("特定ＰＣ解除キーの照合で、" & vbCr & _
                            "不具合が生じました。" & vbCr & vbCr & _
                            "不適当な操作が行われた" & vbCr & _
                            "可能性があります。" & vbCr & vbCr & _
                            "特定ＰＣ請求キーを変更します。", _
                            "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Time_PASSWORD(0) = ""
            Time_PASSWORD(3) = ""
            PASSWORD1 = ""
            SaveSetting("MineLix", "Settei", "Ktsc01", "")
            SaveSetting("MineLix", "Settei", "Ktsc06", "")
            SaveSetting("MineLix", "Settei", "Ktsc02", "")
            SaveSetting("MineLix", "Settei", "Ktsc05", "")
            SaveSetting("MineLix", "Settei", "Ktsc03", "")
            SaveSetting("MineLix", "Settei", "Ktsc08", "")
            SaveSetting("MineLix", "Settei", "Ktsc04", "")
            SaveSetting("MineLix", "Settei", "Ktsc07", "")
            SaveSetting("MineLix", "User", "Password1", "")
            SaveSetting("MineLix", "User", "Password3", "")
            '２００８年９月３日
            regkey = Microsoft.Win32.Registry.CurrentUser
            regkey = regkey.CreateSubKey(abkTaPw)
            regkey.SetValue("ProNo01", "")
            regkey.SetValue("ProNo06", "")
            regkey.SetValue("ProNo02", "")
            regkey.SetValue("ProNo05", "")
            regkey.SetValue("ProNo03", "")
            regkey.SetValue("ProNo08", "")
            regkey.SetValue("ProNo04", "")
            regkey.SetValue("ProNo07", "")
            '２００８年９月３日
        End If
        '-----------------------------------------------------------------------------
        cTerm_PASS2 = ""
        cTerm_PASS1 = ""
        workstr = ""
        '-----------------------------------------------------------------------------
        If Microsoft.VisualBasic.Left(PASSWORD1, TcgWbb) <> abcTaPw Then Exit Sub
        '-----------------------------------------------------------------------------
        If Microsoft.VisualBasic.Right(PASSWORD1, TdgWbb) <> abdTaPw Then Exit Sub
        ' Mid from position 6 drops the first five characters of PASSWORD1. The suffix is still
        ' attached at this point.
        cTerm_PASS1 = Mid(PASSWORD1, 6)
        '-----------------------------------------------------------------------------線用---
        If Microsoft.VisualBasic.Right(cTerm_PASS1, TdgWbb) = abdTaPw Then
            If Microsoft.VisualBasic.Right(cTerm_PASS1, TdgWbb) = abdTaPw Then
               ' InStr finds the first occurrence of abdTaPw, so if that text also appears earlier
               ' in the string, everything from that earlier point on is dropped, not just the
               ' trailing suffix.
               cTerm_PASS2 = Microsoft.VisualBasic.Left(cTerm_PASS1, InStr(cTerm_PASS1, abdTaPw) - 1)
               cTerm_PASS1 = cTerm_PASS2
               cTerm_PASS2 = ""
           End If
        End If
        '-----------------------------------------------------------------------------
        For i = 1 To Len(cTerm_PASS1)
            workstr = Mid(cTerm_PASS1, i, 1)
            If workstr <> "-" Then
                cTerm_PASS2 = cTerm_PASS2 & workstr
            End If
        Next i

        cTerm_PASS1 = ""
        workstr = ""

        ' Reads groups of TegWbb characters starting at every second position. Each group goes
        ' through CInt and becomes one character via ChrW, so this loop turns the digit groups
        ' into text. A group that is not numeric makes CInt throw, and nothing here catches it.
        For i = 1 To Len(cTerm_PASS2) Step 2
            cTerm_PASS1 = cTerm_PASS1 & (ChrW(CInt(Microsoft.VisualBasic.Mid(cTerm_PASS2, i, TegWbb))))
        Next i

        ' Val reads only the leading numeric part of the decoded text. Str puts a leading space
        ' before non-negative numbers, and Trim removes it.
        cTerm_PASS1 = Trim(Str(Val(cTerm_PASS1) / TegWbb))

        ' Takes slices at positions 1, TcgWbb, TbgWbb and TdgWbb, in that order. The rebuild
        ' further down uses TbgWbb before TcgWbb, so these two orders must stay matched to each
        ' other.
        workstr = workstr & Microsoft.VisualBasic.Mid(cTerm_PASS1, 1, TegWbb)
        workstr = workstr & Microsoft.VisualBasic.Mid(cTerm_PASS1, TcgWbb, TegWbb)
        workstr = workstr & Microsoft.VisualBasic.Mid(cTerm_PASS1, TbgWbb, TegWbb)
        workstr = workstr & Microsoft.VisualBasic.Mid(cTerm_PASS1, TdgWbb, TegWbb)

        ' Subtracting TagWbb gives the value that is padded and reordered below. The hyphen-free
        ' text left in cTerm_PASS2 is overwritten here.
        If Microsoft.VisualBasic.Right(PASSWORD1, TdgWbb) = abdTaPw Then
            cTerm_PASS2 = Trim(Str(Val(workstr) - TagWbb))
        End If

        ' Left-pads with zeros to at least 8 characters. A longer value is kept whole, not cut
        ' down.
        If Len(cTerm_PASS2) < 8 Then
            For i = 1 To (8 - Len(cTerm_PASS2))
                cTerm_PASS2 = "0" & cTerm_PASS2
            Next i
        End If

        cTerm_PASS1 = ""
        ' Rebuilds the string from slices of the padded value, then the result is multiplied by
        ' TdgWbb and padded to 8 characters again to form the candidate code.
        cTerm_PASS1 = cTerm_PASS1 & Microsoft.VisualBasic.Mid(cTerm_PASS2, 1, TegWbb)
        cTerm_PASS1 = cTerm_PASS1 & Microsoft.VisualBasic.Mid(cTerm_PASS2, TbgWbb, TegWbb)
        cTerm_PASS1 = cTerm_PASS1 & Microsoft.VisualBasic.Mid(cTerm_PASS2, TcgWbb, TegWbb)
        cTerm_PASS1 = cTerm_PASS1 & Microsoft.VisualBasic.Mid(cTerm_PASS2, TdgWbb, TegWbb)

        cTerm_PASS1 = Trim(Str(Val(cTerm_PASS1) * TdgWbb))

        If Len(cTerm_PASS1) < 8 Then
            For i = 1 To (8 - Len(cTerm_PASS1))
                cTerm_PASS1 = "0" & cTerm_PASS1
            Next i
        End If

        ' The candidate must equal both stored copies. Because padding makes it at least 8
        ' characters long, it can never match copies that were blanked above. So a run that
        ' reaches this point after the reset ends with PTypeChk = 1.
        If cTerm_PASS1 = Time_PASSWORD(0) And cTerm_PASS1 = Time_PASSWORD(3) Then
        Else
            PTypeChk = 1   '２００８年１０月１６日
            Exit Sub
        End If

        ' The suffix was already checked at the top, so success always reaches the final
        ' assignment. PTypeChk then takes a fixed success value, which callers compare against.
        If Microsoft.VisualBasic.Right(PASSWORD1, TdgWbb) <> abdTaPw Then Exit Sub
        PTypeChk = 759746300  '２００８年１０月１６日

    End Sub
    '================================================================================================================
    Private Sub PasswordSakusei1()
        ' Makes a new code from the current clock. Now is turned into a string using the current
        ' culture's date and time format. The first 10 characters are taken as the date part, and
        ' the text after position 10, trimmed, as the time part.
        Dim i As Integer
        Dim cTime_PASS1 As Object
        Dim cTime_PASS2 As Object
        Dim cTime_PASS3 As Object
        Dim cTime_PASS4 As Object
        Dim Target As String
        Dim regkey As Microsoft.Win32.RegistryKey
        '----------------------------------------------------------------------------------------------------------------
        cTime_PASS4 = Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Now, 10)
        cTime_PASS1 = Microsoft.VisualBasic.Trim(Mid(Now, 11))
        cTime_PASS2 = ""
        ' Removes the colons from the time and left-pads it to 6 digits. For example, 9:05:07
        ' becomes "90507" and then "090507".
        For i = 1 To Len(cTime_PASS1)
            Target = Mid$(cTime_PASS1, i, 1)
            If Target <> ":" Then
                cTime_PASS2 = cTime_PASS2 + Target
            End If
        Next i
        If Len(cTime_PASS2) < 6 Then
            For i = 1 To (6 - Len(cTime_PASS2))
                cTime_PASS2 = "0" & cTime_PASS2
            Next i
        End If

        ' Puts the last two characters of the date part in front of the time digits. If the date
        ' part ends in "03", the example above gives "03090507".
        cTime_PASS3 = Microsoft.VisualBasic.Right(cTime_PASS4, 2) & cTime_PASS2

        ' Reorders the four 2-character pairs as 1st, 4th, 3rd, 2nd. The example "03090507"
        ' becomes "03070509".
        cTime_PASS1 = ""
        cTime_PASS1 = cTime_PASS1 + Microsoft.VisualBasic.Mid(cTime_PASS3, 1, 2)
        cTime_PASS1 = cTime_PASS1 + Microsoft.VisualBasic.Mid(cTime_PASS3, 7, 2)
        cTime_PASS1 = cTime_PASS1 + Microsoft.VisualBasic.Mid(cTime_PASS3, 5, 2)
        cTime_PASS1 = cTime_PASS1 + Microsoft.VisualBasic.Mid(cTime_PASS3, 3, 2)

        ' Multiplies by 3 and pads to 8 digits. Example: 3070509 × 3 = 9211527, which is padded to
        ' "09211527".
        cTime_PASS1 = Trim(Str(Val(cTime_PASS1) * 3))
        If Len(cTime_PASS1) < 8 Then
            For i = 1 To (8 - Len(cTime_PASS1))
                cTime_PASS1 = "0" & cTime_PASS1
            Next i
        End If

        ' Both copies must hold the same value, because PasswordCHK4 treats any difference between
        ' them as a fault.
        Time_PASSWORD(0) = cTime_PASS1
        Time_PASSWORD(3) = cTime_PASS1
        ' Each 2-digit pair is stored with a leading 1, 2, 3 or 4 and a trailing 0. The example
        ' gives "1090", "2210", "3150" and "4270". Each piece goes into two setting names: 01/06,
        ' 02/05, 03/08 and 04/07.
        cTime_PASS4 = "1" & (Mid$(Time_PASSWORD(0), 1, 2)) & "0"
        SaveSetting("MineLix", "Settei", "Ktsc01", cTime_PASS4)
        SaveSetting("MineLix", "Settei", "Ktsc06", cTime_PASS4)
        cTime_PASS4 = "2" & (Mid$(Time_PASSWORD(0), 3, 2)) & "0"
        SaveSetting("MineLix", "Settei", "Ktsc02", cTime_PASS4)
        SaveSetting("MineLix", "Settei", "Ktsc05", cTime_PASS4)
        cTime_PASS4 = "3" & (Mid$(Time_PASSWORD(0), 5, 2)) & "0"
        SaveSetting("MineLix", "Settei", "Ktsc03", cTime_PASS4)
        SaveSetting("MineLix", "Settei", "Ktsc08", cTime_PASS4)
        cTime_PASS4 = "4" & (Mid$(Time_PASSWORD(0), 7, 2)) & "0"
        SaveSetting("MineLix", "Settei", "Ktsc04", cTime_PASS4)
        SaveSetting("MineLix", "Settei", "Ktsc07", cTime_PASS4)
        '２００８年９月３日
        regkey = Microsoft.Win32.Registry.CurrentUser
        regkey = regkey.CreateSubKey(abkTaPw)
        cTime_PASS4 = "1" & (Mid$(Time_PASSWORD(0), 1, 2)) & "0"
        regkey.SetValue("ProNo01", cTime_PASS4)
        regkey.SetValue("ProNo06", cTime_PASS4)
        cTime_PASS4 = "2" & (Mid$(Time_PASSWORD(0), 3, 2)) & "0"
        regkey.SetValue("ProNo02", cTime_PASS4)
        regkey.SetValue("ProNo05", cTime_PASS4)
        cTime_PASS4 = "3" & (Mid$(Time_PASSWORD(0), 5, 2)) & "0"
        regkey.SetValue("ProNo03", cTime_PASS4)
        regkey.SetValue("ProNo08", cTime_PASS4)
        cTime_PASS4 = "4" & (Mid$(Time_PASSWORD(0), 7, 2)) & "0"
        regkey.SetValue("ProNo04", cTime_PASS4)
        regkey.SetValue("ProNo07", cTime_PASS4)
        '２００８年９月３日

    End Sub
    '================================================================================================================
    Private Sub Button床面積内訳転写_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button床面積内訳転写.Click
        ' A positive first-floor value from the floor-area breakdown comes first: all 13 breakdown
        ' labels are copied into the fields as they are, including blank or zero ones.
        If Val(Label支持１階面1.Text) > 0 Then
            Text精１階面直１.Text = Label支持１階面1.Text
            Text精１層面直１.Text = Label支持１層面1.Text
            Text精１層面直２.Text = Label支持１層面2.Text
            Text精１層面直３.Text = Label支持１層面3.Text
            Text精１層面直４.Text = Label支持１層面4.Text
            Text精２層面直１.Text = Label支持２層面1.Text
            Text精２層面直２.Text = Label支持２層面2.Text
            Text精２層面直３.Text = Label支持２層面3.Text
            Text精２層面直４.Text = Label支持２層面4.Text
            Text精３層面直１.Text = Label支持３層面1.Text
            Text精３層面直２.Text = Label支持３層面2.Text
            Text精３層面直３.Text = Label支持３層面3.Text
            Text精３層面直４.Text = Label支持３層面4.Text
        ElseIf Val(Label精必１階床面.Text) > 0 Then
            MessageBox.Show("「床面積内訳」が、実行されていません。" & vbCr & vbCr & _
                            "参考面積を、複写します。" & vbCr, "床面積内訳", MessageBoxButtons.OK, MessageBoxIcon.Information)
            If Val(Label精１階面直１.Text) = 0 Then
                Call YukaMensekiSantei()
            End If
            Text精１階面直１.Text = Label精必１階床面.Text
            If Val(Label精１層面直１.Text) > 0 Then
                Text精１層面直１.Text = Label精１層面直１.Text
            End If
            If Val(Label精１層面直２.Text) > 0 Then
                Text精１層面直２.Text = Label精１層面直２.Text
            End If
            If Val(Label精１層面直３.Text) > 0 Then
                Text精１層面直３.Text = Label精１層面直３.Text
            End If
            If Val(Label精１層面直４.Text) > 0 Then
                Text精１層面直４.Text = Label精１層面直４.Text
            End If
            If Val(Label精２層面直１.Text) > 0 Then
                Text精２層面直１.Text = Label精２層面直１.Text
            End If
            If Val(Label精２層面直２.Text) > 0 Then
                Text精２層面直２.Text = Label精２層面直２.Text
            End If
            If Val(Label精２層面直３.Text) > 0 Then
                Text精２層面直３.Text = Label精２層面直３.Text
            End If
            If Val(Label精２層面直４.Text) > 0 Then
                Text精２層面直４.Text = Label精２層面直４.Text
            End If
            If Val(Label精３層面直１.Text) > 0 Then
                Text精３層面直１.Text = Label精３層面直１.Text
            End If
            If Val(Label精３層面直２.Text) > 0 Then
                Text精３層面直２.Text = Label精３層面直２.Text
            End If
            If Val(Label精３層面直３.Text) > 0 Then
                Text精３層面直３.Text = Label精３層面直３.Text
            End If
            If Val(Label精３層面直４.Text) > 0 Then
                Text精３層面直４.Text = Label精３層面直４.Text
            End If
        End If
        ' ２００４年２月８日 --------------------------------------------------
        If Kaidate = 0 Then
            ' The enabling below runs after the copy, so values just copied into fields for
            ' storeys the building lacks are blanked again. With Kaidate 0, the second and third
            ' storeys are cleared and disabled, and the third column of the first storey is
            ' cleared and disabled. Kaidate values other than 0, 1 or 2 leave every field as it
            ' was.
            Text精１階面直１.Enabled = True
            Text精１層面直２.Enabled = True
            Text精１層面直３.Text = ""
            Text精１層面直３.Enabled = False
            Text精１層面直４.Enabled = True
            '2階
            Text精２層面直１.Text = ""
            Text精２層面直２.Text = ""
            Text精２層面直３.Text = ""
            Text精２層面直４.Text = ""
            '3階
            Text精３層面直１.Text = ""
            Text精３層面直２.Text = ""
            Text精３層面直３.Text = ""
            Text精３層面直４.Text = ""

            'Ver.17-変更
            Text精２層面直１.Enabled = False
            Text精２層面直２.Enabled = False
            Text精２層面直３.Enabled = False
            Text精２層面直４.Enabled = False
            Text精３層面直１.Enabled = False
            Text精３層面直２.Enabled = False
            Text精３層面直３.Enabled = False
            Text精３層面直４.Enabled = False

        ElseIf Kaidate = 1 Then
            ' With Kaidate 1, the first storey is fully enabled. The second storey keeps only
            ' columns 2 and 4 open, and columns 1 and 3 are blanked. The third storey is cleared
            ' and disabled.
            Text精１階面直１.Enabled = True
            Text精１層面直１.Enabled = True
            Text精１層面直２.Enabled = True
            Text精１層面直３.Enabled = True
            Text精１層面直４.Enabled = True
            '2階
            Text精２層面直１.Text = ""
            Text精２層面直１.Enabled = False
            Text精２層面直２.Enabled = True
            Text精２層面直３.Text = ""
            Text精２層面直３.Enabled = False
            Text精２層面直４.Enabled = True
            '3階
            Text精３層面直１.Text = ""
            Text精３層面直２.Text = ""
            Text精３層面直３.Text = ""
            Text精３層面直４.Text = ""
            'Ver.17-変更
            Text精３層面直１.Enabled = False
            Text精３層面直２.Enabled = False
            Text精３層面直３.Enabled = False
            Text精３層面直４.Enabled = False

        ElseIf Kaidate = 2 Then
            ' With Kaidate 2, the first and second storeys are fully enabled. The third storey
            ' follows the same top-storey rule as the second does for Kaidate 1: columns 1 and 3
            ' are blanked and disabled, and columns 2 and 4 are open.
            Text精１階面直１.Enabled = True
            Text精１層面直１.Enabled = True
            Text精１層面直２.Enabled = True
            Text精１層面直３.Enabled = True
            Text精１層面直４.Enabled = True
            '2階
            Text精２層面直１.Enabled = True
            Text精２層面直２.Enabled = True
            Text精２層面直３.Enabled = True
            Text精２層面直４.Enabled = True
            '3階
            'Ver.17-変更
            Text精３層面直１.Text = ""
            Text精３層面直１.Enabled = False
            Text精３層面直２.Enabled = True
            Text精３層面直３.Text = ""
            Text精３層面直３.Enabled = False
            Text精３層面直４.Enabled = True

        End If
        '----------------------------------------------------------------------
    End Sub
    '============================================================================================
    Private Sub Check制震壁付_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check制震壁付.CheckedChanged

        'Ver.19.
        Dim ctr As Integer = 0
        Dim ctr2 As Integer = 0
        Dim ctr3 As Integer

        ' Unchecking blanks the four inputs, disables them and the combo, and gives them the
        ' control background colour. The checkbox stays unchecked whether or not the user agrees
        ' to delete the entered data.
        If Check制震壁付.Checked = False Then
            Text制震壁付.Text = ""
            Text制震壁付耐力.Text = ""
            Text制震壁付剛性.Text = ""
            Text制震壁付間隔.Text = ""
            Combo制震壁付.Enabled = False
            Text制震壁付.Enabled = False
            Text制震壁付耐力.Enabled = False
            Text制震壁付剛性.Enabled = False
            Text制震壁付間隔.Enabled = False
            Combo制震壁付.BackColor = Color.FromKnownColor(KnownColor.Control)
            Text制震壁付.BackColor = Color.FromKnownColor(KnownColor.Control)
            Text制震壁付耐力.BackColor = Color.FromKnownColor(KnownColor.Control)
            Text制震壁付剛性.BackColor = Color.FromKnownColor(KnownColor.Control)
            Text制震壁付間隔.BackColor = Color.FromKnownColor(KnownColor.Control)
            Label制震壁1.Enabled = False
            Label制震壁2.Enabled = False
            Label制震壁4.Enabled = False

            'Ver.19
            For ctr = 1 To LineCount
                ' Rows whose column 0 holds 201 are the entries the prompt calls wall-mounted
                ' damper fittings. The scan covers rows 1 to LineCount.
                If CadData(ctr, 0) = 201 Then

                    If MessageBox.Show("既に入力された制震金具（壁付タイプ）があります。" & vbCr & "内容を削除します。" & vbCr & vbCr & "よろしいですか？", "確認", _
                                       MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then

                        For ctr2 = 1 To LineCount
                            If CadData(ctr2, 0) = 201 Then

                                ' Zeroing columns 0 to 38 also clears the 201 marker, so the
                                ' cleared rows no longer count as damper entries. DataSeiri then
                                ' runs once, after every matching row is cleared.
                                For ctr3 = 0 To 38
                                    CadData(ctr2, ctr3) = 0
                                Next ctr3

                            End If
                        Next ctr2
                        Call DataSeiri()

                    End If

                    ' Leaves after the first match whatever the answer. The outer loop only finds
                    ' out whether a matching row exists, so the question is asked at most once.
                    Exit Sub

                End If
            Next ctr

        Else
            ' Re-checking enables the combo, name and strength fields with the window background
            ' colour. The stiffness field and its label open only in the precise-diagnosis mode.
            ' The spacing field stays disabled here.
            Combo制震壁付.Enabled = True
            Text制震壁付.Enabled = True
            Text制震壁付耐力.Enabled = True
            Combo制震壁付.BackColor = Color.FromKnownColor(KnownColor.Window)
            Text制震壁付.BackColor = Color.FromKnownColor(KnownColor.Window)
            Text制震壁付耐力.BackColor = Color.FromKnownColor(KnownColor.Window)
            Label制震壁1.Enabled = True
            Label制震壁4.Enabled = True
            If Radio精密診断.Checked = True Then
                Text制震壁付剛性.Enabled = True
                Text制震壁付剛性.BackColor = Color.FromKnownColor(KnownColor.Window)
                Label制震壁2.Enabled = True
            End If
        End If
    End Sub
    '----------------------------------------------------------------------------------------------

    Private Sub Check制震仕口_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check制震仕口.CheckedChanged
        'Ver.19.
        Dim ctr As Integer = 0
        Dim ctr2 As Integer = 0
        Dim ctr3 As Integer
        ' Works like the wall-type handler but for the joint-type damper. It uses code 200, clears
        ' three inputs instead of four, and has no combo or spacing field.
        If Check制震仕口.Checked = False Then
            Text制震仕口.Text = ""
            Text制震仕口耐力.Text = ""
            Text制震仕口剛性.Text = ""
            Text制震仕口.Enabled = False
            Text制震仕口耐力.Enabled = False
            Text制震仕口剛性.Enabled = False
            Text制震仕口.BackColor = Color.FromKnownColor(KnownColor.Control)
            Text制震仕口耐力.BackColor = Color.FromKnownColor(KnownColor.Control)
            Text制震仕口剛性.BackColor = Color.FromKnownColor(KnownColor.Control)
            Label制震仕1.Enabled = False
            Label制震仕2.Enabled = False
            Label制震仕3.Enabled = False

            'Ver.19
            For ctr = 1 To LineCount
                If CadData(ctr, 0) = 200 Then

                    If MessageBox.Show("既に入力された制震金具（仕口タイプ）があります。" & vbCr & "内容を削除します。" & vbCr & vbCr & "よろしいですか？", "確認", _
                                       MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then

                        For ctr2 = 1 To LineCount
                            If CadData(ctr2, 0) = 200 Then

                                For ctr3 = 0 To 38
                                    CadData(ctr2, ctr3) = 0
                                Next ctr3

                            End If
                        Next ctr2
                        Call DataSeiri()

                    End If

                    Exit Sub

                End If
            Next ctr
        Else
            ' The name and strength inputs and their two labels are enabled on every check. The
            ' stiffness input and Label制震仕3 depend on the precise-diagnosis radio button.
            Text制震仕口.Enabled = True
            Text制震仕口耐力.Enabled = True
            Text制震仕口.BackColor = Color.FromKnownColor(KnownColor.Window)
            Text制震仕口耐力.BackColor = Color.FromKnownColor(KnownColor.Window)
            Label制震仕1.Enabled = True
            Label制震仕2.Enabled = True
            If Radio精密診断.Checked = True Then
                Text制震仕口剛性.Enabled = True
                Text制震仕口剛性.BackColor = Color.FromKnownColor(KnownColor.Window)
                Label制震仕3.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Updates the two back-data menu items each time the pointer enters the File menu. They change
    ''' only while a floor button is checked; otherwise they keep their earlier state.
    ''' </summary>
    Private Sub ファイルToolStripMenuItem_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ファイルToolStripMenuItem.MouseEnter

        'Ver.21.
        If ToolStrip１階.Checked = True Or ToolStrip２階.Checked = True Or ToolStrip３階.Checked = True Then

            ' Both items are disabled only when all three DXF data counts are zero. Any nonzero
            ' count enables both.
            If DxfData1count = 0 And DxfData2count = 0 And DxfData3count = 0 Then
                読込バックデータ破棄ToolStripMenuItem.Enabled = False
                読込バックデータ保存ToolStripMenuItem.Enabled = False
            Else
                読込バックデータ破棄ToolStripMenuItem.Enabled = True
                読込バックデータ保存ToolStripMenuItem.Enabled = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' The backup-folder item is available only once a backup drive has been set in TaihiDRIVE.
    ''' </summary>
    Private Sub フォルダ変更ToolStripMenuItem_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles フォルダ変更ToolStripMenuItem.MouseEnter
        If TaihiDRIVE = "" Then
            退避フォルダToolStripMenuItem.Enabled = False
        Else
            退避フォルダToolStripMenuItem.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Checks whether WorkBack.Datn exists in the base folder each time the pointer enters the
    ''' menu. The item this enables is the saved-data load item, not the item being hovered.
    ''' </summary>
    Private Sub バックＤＡＴＡ読込ToolStripMenuItem_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles バックＤＡＴＡ読込ToolStripMenuItem.MouseEnter

        Dim Target As String
        Dim wkstr1 As String

        Target = KihonFolder & "\" & "WorkBack.Datn"
        wkstr1 = Dir$(Target, FileAttribute.Normal)

        ' Dir$ returns an empty string when no file matches, so the item is disabled until the
        ' file is present.
        If wkstr1 = "" Then
            保存ＤＡＴＡ読込ToolStripMenuItem.Enabled = False
        Else
            保存ＤＡＴＡ読込ToolStripMenuItem.Enabled = True
        End If
    End Sub


End Class
