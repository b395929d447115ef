Imports Microsoft.Win32
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label劣化点数 As System.Windows.Forms.Label
    Friend WithEvents Label劣化１０以上計 As System.Windows.Forms.Label
    Friend WithEvents Label劣化１０未満計 As System.Windows.Forms.Label

#Region "耐震診断"

    ''' <summary>
    ''' Handles the save command and runs in stages: it gates on the license state in PTypeChk,
    ''' re-validates that state against running helper processes or registry values, checks the
    ''' diagnosis preconditions, saves through 名前保存操作, restarts autosave, and moves focus to the
    ''' panel of the selected tab. Each early Exit Sub leaves the autosave timer in whatever state
    ''' it had at that point.
    ''' </summary>
    Private Sub 倒壊解析用ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 倒壊解析用ToolStripMenuItem.Click
        Dim ss As String
        Dim ss2 As DateTime
        Dim p As System.Diagnostics.Process
        Dim GUID As String

        'デモ版の処理
        If PTypeChk = 1 Then
            MessageBox.Show("体験版なので、保存できません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' PTypeChk = 1 is the trial state, so the handler stops before anything is saved or
            ' re-validated.
            Exit Sub
        End If
        '正規版の処理

        If PTypeChk = 759746300 Or PTypeChk = 759746315 Then
            ' In this group only 759746300 combined with TaiShindan = 2 is refused; 759746315
            ' always goes on to HASPCHK0.
            If (PTypeChk = 759746300) And (TaiShindan = 2) Then
                MessageBox.Show("ユーザー登録内容より、精密診断は、保存できません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Else
            If (PTypeChk = 859746220) And (TaiShindan = 2) Then
                MessageBox.Show("ユーザー登録内容より、精密診断は、保存できません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' Dir returns an empty string when the file is absent, so the process list is searched
            ' only when the helper executable sits beside the application. Finding a running
            ' process with that name skips the failure message.
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Then
                Dim pp As System.Diagnostics.Process
                Dim pps() As System.Diagnostics.Process
                pps = System.Diagnostics.Process.GetProcesses()
                For Each pp In pps
                    If pp.ProcessName = "Ta5HspCk2" Then

                        GoTo HASPCHK0
                    End If
                Next
            End If


            ' Same test for the second helper; either helper running is enough.
            If Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then
                Dim pp As System.Diagnostics.Process
                Dim pps() As System.Diagnostics.Process
                pps = System.Diagnostics.Process.GetProcesses()
                For Each pp In pps
                    If pp.ProcessName = "Ta5HspCk1" Then

                        GoTo HASPCHK0
                    End If
                Next
            End If

            MessageBox.Show("HASP(USB)キーが、確認出来なくなりました。", "HASP確認不可", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Dropping to the trial state means later calls stop at the first check.
            PTypeChk = 1
            Exit Sub
        End If
HASPCHK0:

        ' When JikuHyoji = 4, the overview settings are applied before the save path continues.
        If JikuHyoji = 4 Then
            概要設定()

        End If
        ' Autosave is paused during validation and saving, and re-enabled further down according
        ' to JidoHozonChk.
        Timer2.Enabled = False

        If PTypeChk <> 1 Then
            ' A helper executable on disk selects the work-file check; otherwise the license is
            ' rebuilt from registry values.
            If (Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "") Or (Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "") Then

                ' The work file is read as three lines: a diagnosis-mode name, the USB identifier,
                ' and a date parsed into a DateTime. A file with fewer lines makes LineInput
                ' throw.
                If Dir(TempPath & "Ta5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    ss = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    ss2 = LineInput(fileNO)
                    FileClose(fileNO)

                    If ss = "一般耐震診断" Then
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ta5HspCk1" Then
                                ' Only a date within one day of Datechk, as DateDiff counts days,
                                ' keeps the licensed value; a difference of 2 days gives 2, which
                                ' fails the test and yields the trial state.
                                If Math.Abs(DateDiff("d", Datechk, ss2)) < 1 Then

                                    PTypeChk = 859746220

                                Else
                                    PTypeChk = 1
                                End If
                                ' The first matching process decides, and the jump skips the
                                ' fallback below.
                                GoTo HASPCHK2
                            End If
                        Next
                        ' Reached only when no process of that name is running.
                        PTypeChk = 1
HASPCHK2:
                    ElseIf ss = "精密耐震診断" Then
                        ' Precise-diagnosis mode is checked against the other helper and receives
                        ' its own licensed value.
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, ss2)) < 1 Then

                                    PTypeChk = 859746225

                                Else
                                    PTypeChk = 1
                                End If
                                GoTo HASPCHK3
                            End If
                        Next
                        PTypeChk = 1
HASPCHK3:
                    Else
                        ' Any other first line in the work file counts as unlicensed.
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1

                End If
            Else
                'キーチェック



                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)

                ' An empty setting skips decoding; a non-empty one must be valid Base64 or
                ' FromBase64String throws, and the decoded bytes are read as UTF-8.
                If PASSWORD1 = "" Then
                    GoTo KEYCHK0
                Else
                    Dim bytDec() As Byte
                    bytDec = System.Convert.FromBase64String(PASSWORD1)

                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytDec)
                End If
KEYCHK0:
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)


                If PASSWORD3 = "" Then

                    GoTo KEYCHK1

                Else
                    Dim bytDec() As Byte

                    bytDec = System.Convert.FromBase64String(PASSWORD3)

                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(bytDec)
                End If

KEYCHK1:
                ' Time_PASSWORD(0) is built from four settings in order, each contributing its
                ' slice only when the stored value is exactly four characters long, so missing or
                ' malformed values simply shorten the result.
                Time_PASSWORD(0) = ""
                GUID = GetSetting("MineLix", "Settei", "Ktsc01")

                If Len(GUID) = 4 Then
                    Time_PASSWORD(0) = Mid(GUID, TegWbb, TegWbb)
                End If

                GUID = GetSetting("MineLix", "Settei", "Ktsc02")

                If Len(GUID) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(GUID, TegWbb, TegWbb)
                End If
                GUID = GetSetting("MineLix", "Settei", "Ktsc03")

                If Len(GUID) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(GUID, TegWbb, TegWbb)
                End If
                GUID = GetSetting("MineLix", "Settei", "Ktsc04")

                If Len(GUID) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(GUID, TegWbb, TegWbb)
                End If


                'プロダクトキー

                Time_PASSWORD(3) = ""

                Dim regkeyNo As RegistryKey
                regkeyNo = Microsoft.Win32.Registry.CurrentUser
                ' A missing subkey leaves Time_PASSWORD(3) empty. A missing value makes GetValue
                ' return Nothing, whose length is 0, so it is skipped like any value that is not
                ' four characters long.
                regkeyNo = regkeyNo.OpenSubKey(abkTaPw)

                If regkeyNo Is Nothing Then
                    GoTo KEYCHK4
                ElseIf Not (regkeyNo Is Nothing) Then

                    GUID = CType(regkeyNo.GetValue("ProNo01"), String)

                    If Len(GUID) = 4 Then
                        Time_PASSWORD(3) = Mid(GUID, TegWbb, TegWbb)
                    End If

                    GUID = CType(regkeyNo.GetValue("ProNo02"), String)

                    If Len(GUID) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(GUID, TegWbb, TegWbb)
                    End If
                    GUID = CType(regkeyNo.GetValue("ProNo03"), String)

                    If Len(GUID) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(GUID, TegWbb, TegWbb)
                    End If
                    GUID = CType(regkeyNo.GetValue("ProNo04"), String)

                    If Len(GUID) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(GUID, TegWbb, TegWbb)
                    End If
                End If

KEYCHK4:

                ' The state is reset to trial first, so it can only leave trial through
                ' PasswordCHK18, which runs only when PASSWORD1 is non-empty.
                PTypeChk = 1

                If PASSWORD1 <> "" Then
                    PasswordCHK18()

                End If
            End If


            ' A failed re-validation closes the main form.
            If PTypeChk = 1 Then

                Me.Close()
            End If


            '正規品処理
        End If
        '正規品処理

        階上ＤＡＴＡ削除()
        開口壁耐力の検討()
        FileChk = 200
        ' Frame-wall construction (TaiShindanKOHO = 3) cannot be output from this command.
        If TaiShindanKOHO = 3 Then
            MessageBox.Show("枠組壁工法なので、" & vbCr & "ここから出力できません。" & vbCr, "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Saving requires the joint-hardware results to have been calculated and the
        ' joint-specification option to be off.
        If SetugoKekkaKeisanCHK = False Then
            MessageBox.Show("「接合金物結果一覧」の計算がされていませんので、" & vbCr & "ここから出力できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If SetugoSiyoChk = True Then
            MessageBox.Show("「建物概要」で「接合金物」の「接合部仕様」が" & vbCr & "チェックされていますので、出力できません。" & vbCr & vbCr & "再度、「接合部仕様」のチェックを外し、" & vbCr & "「接合部一覧」で、計算した後であれば、操作できます。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        名前保存操作()
        ' Clearing TimerHozonChk and HozonTime restarts the autosave interval from this manual
        ' save.
        If Module1.JidoHozonChk = True Then
            Timer2.Enabled = True
        Else
            Timer2.Enabled = False

        End If
        TimerHozonChk = False
        HozonTime = 0

        ' Tab indices shift with TaiShindan and TaiShindanKOHO. For example, TaiShindan 1 with
        ' KOHO 1 on tab 3 and KOHO 2 on tab 2 both focus Panel2. Branches without a statement
        ' leave focus unchanged.
        If ToolStrip概要.Checked Then
            If TabControl1.SelectedIndex = 0 Then
                Panel設計概要.Select()
            ElseIf TabControl1.SelectedIndex = 1 Then
                Panel特殊壁.Select()
            ElseIf (TaiShindan = 1) And (TabControl1.SelectedIndex = 2) Then
            ElseIf ((TaiShindan = 1) And ((TaiShindanKOHO = 1) Or (TaiShindanKOHO = 3)) And (TabControl1.SelectedIndex = 3)) Or ((TaiShindanKOHO = 2) And (TabControl1.SelectedIndex = 2)) Then
                Panel2.Select()
            ElseIf ((TaiShindan = 1) And ((((TaiShindanKOHO = 1) Or (TaiShindanKOHO = 3)) And (TabControl1.SelectedIndex = 4)) Or ((TaiShindanKOHO = 2) And (TabControl1.SelectedIndex = 3)))) Or ((TaiShindan = 2) And (TabControl1.SelectedIndex = 2)) Then
                Panel3.Select()
            ElseIf (TaiShindan = 2) And (TabControl1.SelectedIndex = 3) Then
                Panel4.Select()
            ElseIf ((TaiShindan = 1) And ((TaiShindanKOHO = 1) Or (TaiShindanKOHO = 3)) And (TabControl1.SelectedIndex = 5)) Or ((TaiShindanKOHO = 2) And (TabControl1.SelectedIndex = 4)) Or ((TaiShindan = 2) And (TabControl1.SelectedIndex = 4)) Then
            ElseIf ((TaiShindan = 1) And ((TaiShindanKOHO = 1) Or (TaiShindanKOHO = 3)) And (TabControl1.SelectedIndex = 6)) Or ((TaiShindanKOHO = 2) And (TabControl1.SelectedIndex = 5)) Or ((TaiShindan = 2) And (TabControl1.SelectedIndex = 5)) Then
                Panel7.Select()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Converts the typed X and Y offsets into drawing coordinates while WorkStyle is 19, scaling
    ''' by scaleFactor and the zoom multiplier and negating Y. For example, X "100" and Y "40" with
    ''' scaleFactor 0.5 at zoom level 3 (1.5) give X = 75 and Y = -30.
    ''' </summary>
    Private Sub Text属性移動_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text属性移動Ｙ.TextChanged, Text属性移動Ｘ.TextChanged
        Dim i As Single
        ' A zoom level outside 1 to 5 leaves the multiplier at 0, so both coordinates become 0.
        i = 0

        If Module1.HyojiKakudairitu = 1 Then
            i = 1
        ElseIf Module1.HyojiKakudairitu = 2 Then
            i = 1.25
        ElseIf Module1.HyojiKakudairitu = 3 Then
            i = 1.5
        ElseIf Module1.HyojiKakudairitu = 4 Then
            i = 1.75
        ElseIf Module1.HyojiKakudairitu = 5 Then
            i = 2
        End If

        If Module1.WorkStyle = 19 Then
            Module1.ptSakuzu(0).X = Int(Val(Me.Text属性移動Ｘ.Text) * Module1.scaleFactor * i)
            Module1.ptSakuzu(0).Y = -Int(Val(Me.Text属性移動Ｙ.Text) * Module1.scaleFactor * i)
            ' Setting drawFlag marks the preview for redrawing at the new offset.
            Module1.drawFlag = True
            Module1.ptEnd.X = -500000
            Module1.ptEnd.Y = -500000

        End If
    End Sub

#End Region

    ''' <summary>
    ''' Computes the deterioration reduction factor as 1 - score / total for the selected age band,
    ''' floored at 0.70, and then recalculates wall strength with it. With truncation, score 7 and
    ''' total 30 give Fix(76.67) / 100 = 0.76; without it, Format rounds to 0.77.
    ''' </summary>
    Private Sub Check劣化切捨_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check劣化切捨.CheckedChanged
        ' Nothing happens until SaisyoChk is True.
        If SaisyoChk = False Then Exit Sub
        If Radio劣化１０年未満.Checked Then
            ' A zero or blank total skips the division; the value label keeps its previous text,
            ' but the recalculation below still runs.
            If Val(Label劣化１０未満計.Text) > 0 Then
                If Check劣化切捨.Checked Then
                    Label劣化計算値.Text = Format(Fix((1 - (Val(Label劣化点数.Text) / Val(Label劣化１０未満計.Text))) * 100) / 100, "0.00")
                Else
                    Label劣化計算値.Text = Format(1 - (Val(Label劣化点数.Text) / Val(Label劣化１０未満計.Text)), "0.00")

                End If
                ' Below the floor, the formula label shows the raw result (score 10, total 25
                ' gives "= 0.60") while the value label is forced to 0.70.
                If Val(Label劣化計算値.Text) < 0.7 Then
                    Label劣化計算.Text = "1 - ( " & Label劣化点数.Text & " / " & Label劣化１０未満計.Text & " ) = " & Label劣化計算値.Text
                    Label劣化計算値.Text = "0.70"
                Else
                    Label劣化計算.Text = "1 - ( " & Label劣化点数.Text & " / " & Label劣化１０未満計.Text & " )"
                End If
            End If

        ElseIf Radio劣化１０年以上.Checked Then
            ' Same calculation for the ten-years-or-more band, using its own total.
            If Val(Label劣化１０以上計.Text) > 0 Then
                If Check劣化切捨.Checked Then
                    Label劣化計算値.Text = Format(Fix((1 - (Val(Label劣化点数.Text) / Val(Label劣化１０以上計.Text))) * 100) / 100, "0.00")
                Else
                    Label劣化計算値.Text = Format(1 - (Val(Label劣化点数.Text) / Val(Label劣化１０以上計.Text)), "0.00")
                End If
                If Val(Label劣化計算値.Text) < 0.7 Then
                    Label劣化計算.Text = "1 - ( " & Label劣化点数.Text & " / " & Label劣化１０以上計.Text & " ) = " & Label劣化計算値.Text
                    Label劣化計算値.Text = "0.70"
                Else
                    Label劣化計算.Text = "1 - ( " & Label劣化点数.Text & " / " & Label劣化１０以上計.Text & " )"
                End If
            End If
        End If

        Cursor.Current = Cursors.WaitCursor
        SaiKeisanCHK = True
        ' The factor is read back from the label, so the 0.70 floor and the two-decimal formatting
        ' are what KabeRyoSantei uses.
        WWWRekaTeigen = Val(Label劣化計算値.Text)
        ' SaiKeisanCHK is True only for the duration of this call.
        KabeRyoSantei()
        SaiKeisanCHK = False
        Cursor.Current = Cursors.Default
    End Sub

End Class
