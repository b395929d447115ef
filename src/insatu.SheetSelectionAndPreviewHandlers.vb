' Governs which report sheets the user can pick and whether the print-preview dialog may print.
' The checkbox handlers cascade: a master box sets, enables or disables its dependent boxes, and
' `SinCount` or `NanameSinCount` of zero locks out the frame-elevation options. When the preview
' dialog loads, it first zeroes ten check fields. Unless `PTypeChk` is already 1, it then sets
' `PTypeChk` either from registry values (through `PasswordCHK10`) or from a work file plus a
' running helper process, closing the form when the result is 1. Only if all ten fields then hold
' their expected values does it switch the dialog's print button on or off from `PTypeChk` and
' `TaiShindan`. `PasswordCHK11` sets `PTypeChk` by comparing strings built from `PASSWORD1`,
' `PASSWORD3` and the `Time_PASSWORD` entries, all of which are module-level state shared with the
' rest of the program.
Imports System.Text
Imports Microsoft.Win32
Imports MineLix.Module1

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps the four sub-options tied to their parent: checking the parent enables and ticks all
    ''' four, and unchecking disables and clears them, so no sub-option can stay selected while the
    ''' parent is off.
    ''' </summary>
    Private Sub Check平面図金物_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check平面図金物.CheckedChanged
        If Check平面図金物.Checked = True Then
            Check金物数量.Enabled = True
            Check壁倍率表示.Enabled = True
            CheckＮ値表示.Enabled = True
            Check室名表示.Enabled = True
            Check金物数量.Checked = True
            Check壁倍率表示.Checked = True
            CheckＮ値表示.Checked = True
            Check室名表示.Checked = True
        Else
            Check金物数量.Enabled = False
            Check壁倍率表示.Enabled = False
            CheckＮ値表示.Enabled = False
            Check室名表示.Enabled = False
            Check金物数量.Checked = False
            Check壁倍率表示.Checked = False
            CheckＮ値表示.Checked = False
            Check室名表示.Checked = False
        End If

        ' The A3 preview button is switched on only when this box and `Check平面図Ａ３` are both
        ' checked, and switched off whenever this box is unchecked. If this box is checked but the
        ' A3 box is not, the button keeps whatever state it already had.
        If Check平面図金物.Checked = True Then
            If Check平面図Ａ３.Checked = True Then
                ButtonプレビューＡ３.Enabled = True
            End If

        ElseIf Check平面図金物.Checked = False Or (CheckＮ値一覧.Checked = False And Check平面図金物.Checked = True) Then
            ButtonプレビューＡ３.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Toggles the plan-drawing group as a whole, but only when every box in the group is enabled.
    ''' The current state of `Check平面接合` decides the direction: if it is unchecked the group is
    ''' selected, and if it is checked the whole group is cleared.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' With `TaiShindan = 1` the group is three boxes; any other value adds `Check平面劣化` as a
        ' fourth box, which must also be enabled.
        If TaiShindan = 1 Then
            If Check平面改修.Enabled = True And _
               Check平面接合.Enabled = True And _
               Check平面基礎.Enabled = True Then
                If Check平面接合.Checked = False Then
                    ' Even when the group is being selected, `Check平面改修` is ticked only for
                    ' `SindanNaiyoChk` values 2, 4 or 5. For example, `SindanNaiyoChk = 3` ticks
                    ' `Check平面接合` and `Check平面基礎` but leaves `Check平面改修` clear.
                    If SindanNaiyoChk = 2 Or SindanNaiyoChk = 4 Or SindanNaiyoChk = 5 Then
                        Check平面改修.Checked = True
                    Else
                        Check平面改修.Checked = False
                    End If
                    Check平面接合.Checked = True
                    Check平面基礎.Checked = True
                Else
                    Check平面改修.Checked = False
                    Check平面接合.Checked = False
                    Check平面基礎.Checked = False
                End If
            End If
        Else
            If Check平面改修.Enabled = True And _
               Check平面接合.Enabled = True And _
               Check平面基礎.Enabled = True And _
               Check平面劣化.Enabled = True Then
                If Check平面接合.Checked = False Then
                    ' This applies the same `SindanNaiyoChk` rule as the three-box branch;
                    ' `Check平面劣化` is ticked together with `Check平面接合` and `Check平面基礎`.
                    If SindanNaiyoChk = 2 Or SindanNaiyoChk = 4 Or SindanNaiyoChk = 5 Then
                        Check平面改修.Checked = True
                    Else
                        Check平面改修.Checked = False
                    End If
                    Check平面接合.Checked = True
                    Check平面基礎.Checked = True
                    Check平面劣化.Checked = True
                Else
                    Check平面改修.Checked = False
                    Check平面接合.Checked = False
                    Check平面基礎.Checked = False
                    Check平面劣化.Checked = False
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Checking selects each frame-direction box only if it is enabled, and selects the N-value
    ''' group only while `CheckＮ値一覧` is enabled. Unchecking clears every listed box whether it is
    ''' enabled or not. The caption and background colour show the toggle state.
    ''' </summary>
    Private Sub Check全頁選択_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check全頁選択.CheckedChanged
        If Check全頁選択.Checked = True Then
            Check全頁選択.Text = "全頁選択有"
            Check全頁選択.BackColor = Color.FromArgb(192, 255, 255)
            If Check軸組Ｘ方向.Enabled = True Then
                Check軸組Ｘ方向.Checked = True
            End If
            If Check軸組Ｙ方向.Enabled = True Then
                Check軸組Ｙ方向.Checked = True
            End If
            If Check軸組斜め方向.Enabled = True Then
                Check軸組斜め方向.Checked = True
            End If
            If CheckＮ値一覧.Enabled = True Then
                CheckＮ値一覧.Checked = True
                ' When this changes `Check平面図金物`, that box's own `CheckedChanged` handler also
                ' runs. It re-enables the four sub-options and ticks `Check室名表示`, which this block
                ' does not set itself.
                Check平面図金物.Checked = True
                Check金物一覧表.Checked = True
                Check金物数量.Checked = True
                Check壁倍率表示.Checked = True
                CheckＮ値表示.Checked = True
            End If
            Check補足説明.Checked = True
        Else
            Check全頁選択.Text = "全頁選択無"
            Check全頁選択.BackColor = Color.FromKnownColor(KnownColor.Control)
            Check軸組Ｘ方向.Checked = False
            Check軸組Ｙ方向.Checked = False
            Check軸組斜め方向.Checked = False
            CheckＮ値一覧.Checked = False
            Check金物一覧表.Checked = False
            ' Clearing `Check平面図金物` here also disables its four sub-options through that box's
            ' handler.
            Check平面図金物.Checked = False
            Check金物数量.Checked = False
            Check壁倍率表示.Checked = False
            CheckＮ値表示.Checked = False
            Check補足説明.Checked = False
        End If

        '平面図情報の存在チェック。なければ軸組み非印刷
        If SinCount = 0 Then
            Check軸組Ｘ方向.Checked = False
            Check軸組Ｘ方向.Enabled = False
            Label1.Enabled = False
            Label2.Enabled = False
            Text軸組Ｘ方向Ｙ名.Enabled = False
            Check軸組Ｙ方向.Checked = False
            Check軸組Ｙ方向.Enabled = False
            Label3.Enabled = False
            Label5.Enabled = False
            Text軸組Ｙ方向Ｘ名.Enabled = False
        End If
        ' This applies the same rule to the diagonal frame option, keyed on `NanameSinCount`.
        If NanameSinCount = 0 Then
            Check軸組斜め方向.Checked = False
            Check軸組斜め方向.Enabled = False
            Label4.Enabled = False
            Label6.Enabled = False
            Text軸組斜め軸.Enabled = False
        End If

    End Sub

    Private Sub Buttonキャンセル_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonキャンセル.Click
        Me.Close()
    End Sub

    Private Sub PrintPreviewDialog1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintPreviewDialog1.Load

        ' The ten check fields are zeroed first, so the final checks pass only if a branch below
        ' assigns them again during this same load.
        PrintkakuninChk1 = 0
        PrintkakuninChk2 = 0
        PrintkakuninChk3 = 0
        PrintkakuninChk4 = 0
        PrintkakuninChk5 = 0
        PrintkakuninChk6 = 0
        PrintkakuninChk7 = 0
        PrintkakuninChk8 = 0
        PrintkakuninChk9 = 0
        PrintkakuninChk0 = 0

        ' When `PTypeChk` is already 1, the whole lookup is skipped. The fields then stay zero,
        ' the first check below exits, and the print button is left untouched.
        If PTypeChk <> 1 Then
            Dim Ariaws As String
            Dim datetimews As DateTime = Nothing
            Dim Appss As Process
            Dim Appdk As Process
            ' The source of `PTypeChk` depends on the helper executables in the startup folder. If
            ' neither is present, registry data is used; if either exists, the work file and
            ' running processes are used instead.
            If (Dir(Application.StartupPath & "\Ta5HspCk2.exe") = "") And (Dir(Application.StartupPath & "\Ta5HspCk1.exe") = "") Then
                ' These assignments are the values that the chain of checks at the end of this
                ' method compares against.
                PrintkakuninChk2 = &H4B
                PrintkakuninChk8 = &H23
                PrintkakuninChk3 = &H5B
                PrintkakuninChk7 = &H4E
                PrintkakuninChk5 = &H18
                PrintkakuninChk0 = &H45
                PrintkakuninChk6 = &H2E
                PrintkakuninChk1 = &H1F
                PrintkakuninChk9 = &H33
                PrintkakuninChk4 = &HD

                ' An empty `PASSWORD1` asks the form to close, but execution continues. An empty
                ' string decodes to an empty byte array, so `PASSWORD1` stays empty and
                ' `PasswordCHK10` is skipped below. A stored value that is not valid Base64 throws
                ' `FormatException`.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                Dim b() As Byte = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(b)

                ' `PASSWORD3` is optional: it stays empty when no value is stored and is decoded
                ' only when one exists.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then

                Else
                    b = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(b)
                End If

                '海山情報取得
                Time_PASSWORD(0) = ""
                ' `Time_PASSWORD(0)` is assembled from four application settings. Each value that
                ' is exactly four characters long contributes `Mid(Ariaws, TegWbb, TegWbb)`; any
                ' other length contributes nothing, so the result can be shorter or empty.
                Ariaws = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(Ariaws) = 4 Then
                    Time_PASSWORD(0) = Mid(Ariaws, TegWbb, TegWbb)
                End If
                Ariaws = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(Ariaws) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Ariaws, TegWbb, TegWbb)
                End If
                Ariaws = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(Ariaws) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Ariaws, TegWbb, TegWbb)
                End If
                Ariaws = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(Ariaws) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Ariaws, TegWbb, TegWbb)
                End If

                '起動情報取得
                Time_PASSWORD(3) = ""
                ' `Time_PASSWORD(3)` is built the same way from `ProNo01` to `ProNo04` under the
                ' current-user key `abkTaPw`. A missing subkey leaves it empty. A missing value
                ' converts to `Nothing`, whose `Len` is 0, so it is skipped.
                Dim ky1 As RegistryKey
                ky1 = Registry.CurrentUser
                ky1 = ky1.OpenSubKey(abkTaPw)
                If IsNothing(ky1) Then
                Else
                    Ariaws = CType(ky1.GetValue("ProNo01"), String)
                    If Len(Ariaws) = 4 Then
                        Time_PASSWORD(3) = Mid(Ariaws, TegWbb, TegWbb)
                    End If
                    Ariaws = CType(ky1.GetValue("ProNo02"), String)
                    If Len(Ariaws) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Ariaws, TegWbb, TegWbb)
                    End If
                    Ariaws = CType(ky1.GetValue("ProNo03"), String)
                    If Len(Ariaws) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Ariaws, TegWbb, TegWbb)
                    End If
                    Ariaws = CType(ky1.GetValue("ProNo04"), String)
                    If Len(Ariaws) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Ariaws, TegWbb, TegWbb)
                    End If
                End If

                ' `PTypeChk` is preset to 1 before `PasswordCHK10`, which runs only for a
                ' non-empty `PASSWORD1`. Whatever value is left afterwards decides whether the
                ' form closes below.
                PTypeChk = 1
                If Not PASSWORD1 = "" Then
                    PasswordCHK10()
                End If
            Else
                ' A missing work file in `TempPath` yields 1. Otherwise the file must supply three
                ' lines: a kind, `USBID`, and a timestamp that is converted to `DateTime` on
                ' assignment.
                If Dir(TempPath & "Ta5work.DAT") = "" Then
                    PTypeChk = 1
                Else

                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    Ariaws = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    datetimews = LineInput(fileNO)
                    FileClose(fileNO)

                    ' For the general kind, the matching process is `Ta5HspCk1`; the precise kind
                    ' below looks for `Ta5HspCk2`. If the process is found, the check fields are
                    ' assigned whatever the date result is, and `GoTo` skips the fallback that
                    ' sets 1. If no process matches, `PTypeChk` becomes 1.
                    If Ariaws = "一般耐震診断" Then

                        For Each Appdk In Process.GetProcesses
                            If Appdk.ProcessName = "Ta5HspCk1" Then
                                ' `DateDiff("d")` counts calendar-day boundaries crossed, so a
                                ' difference below 1 means the same day. For example, `Datechk` at
                                ' 23:59 and a file time of 00:01 the next day gives 1, which sets
                                ' `PTypeChk` to 1.
                                If Math.Abs(DateDiff("d", Datechk, datetimews)) < 1 Then
                                    PTypeChk = 859746220 '859746220　診断
                                Else
                                    PTypeChk = 1
                                End If
                                PrintkakuninChk2 = &H4B
                                PrintkakuninChk8 = &H23
                                PrintkakuninChk3 = &H5B
                                PrintkakuninChk7 = &H4E
                                PrintkakuninChk5 = &H18
                                PrintkakuninChk0 = &H45
                                PrintkakuninChk6 = &H2E
                                PrintkakuninChk1 = &H1F
                                PrintkakuninChk9 = &H33
                                PrintkakuninChk4 = &HD
                                GoTo IppanFound
                            End If
                        Next
                        PTypeChk = 1
IppanFound:

                    ElseIf Ariaws = "精密耐震診断" Then

                        For Each Appss In Process.GetProcesses
                            If Appss.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, datetimews)) < 1 Then
                                    PTypeChk = 859746225 '859746225　診断
                                Else
                                    PTypeChk = 1
                                End If
                                PrintkakuninChk2 = &H4B
                                PrintkakuninChk8 = &H23
                                PrintkakuninChk3 = &H5B
                                PrintkakuninChk7 = &H4E
                                PrintkakuninChk5 = &H18
                                PrintkakuninChk0 = &H45
                                PrintkakuninChk6 = &H2E
                                PrintkakuninChk1 = &H1F
                                PrintkakuninChk9 = &H33
                                PrintkakuninChk4 = &HD
                                GoTo SeimitsuFound
                            End If

                        Next
                        PTypeChk = 1
SeimitsuFound:
                    Else
                        PTypeChk = 1
                    End If
                End If
            End If
            ' Every path that ends with `PTypeChk = 1` closes the form.
            If PTypeChk = 1 Then
                Me.Close()
            End If

        End If

        ' All ten fields must hold the values assigned above, and the order of the checks does not
        ' matter. Any mismatch, including the zeros left when no branch assigned them, exits
        ' before the toolbar is touched.
        If PrintkakuninChk5 <> &H18 Then
            Exit Sub
        End If
        If PrintkakuninChk2 <> &H4B Then
            Exit Sub
        End If
        If PrintkakuninChk6 <> &H2E Then
            Exit Sub
        End If
        If PrintkakuninChk1 <> &H1F Then
            Exit Sub
        End If
        If PrintkakuninChk9 <> &H33 Then
            Exit Sub
        End If
        If PrintkakuninChk0 <> &H45 Then
            Exit Sub
        End If
        If PrintkakuninChk7 <> &H4E Then
            Exit Sub
        End If
        If PrintkakuninChk3 <> &H5B Then
            Exit Sub
        End If
        If PrintkakuninChk8 <> &H23 Then
            Exit Sub
        End If
        If PrintkakuninChk4 <> &HD Then
            Exit Sub
        End If
        ' This relies on the standard `PrintPreviewDialog` naming its toolbar `toolStrip1` and its
        ' print button `printToolStripButton`. `TryCast` yields `Nothing` if the control is not a
        ' `ToolStrip`.
        Dim ts As ToolStrip = TryCast(Me.PrintPreviewDialog1.Controls("toolStrip1"), ToolStrip)

        If ts IsNot Nothing Then

            '30日印刷用優先
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Then
                ts.Items("printToolStripButton").Enabled = True
            ElseIf (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then
                ts.Items("printToolStripButton").Enabled = True
            Else
                ts.Items("printToolStripButton").Enabled = False
            End If


        End If
        If ts Is Nothing Then
            Exit Sub
        End If
        '30日印刷用優先
        If PTypeChk = 859746225 Or PTypeChk = 759746315 Then
            ts.Items("printToolStripButton").Enabled = True
        ElseIf (PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1 Then
            ts.Items("printToolStripButton").Enabled = True
        Else
            ts.Items("printToolStripButton").Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Ticking the table-of-contents box forces page printing on, locks it, and resets the start
    ''' number to 1. Unticking clears page printing and unlocks the field but leaves whatever number
    ''' it holds.
    ''' </summary>
    Private Sub Check目次印刷_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check目次印刷.CheckedChanged

        If Check目次印刷.Checked = True Then
            Checkページ印刷.Checked = True
            Checkページ印刷.Enabled = False
            Label11.Enabled = False
            Text印刷開始番号.Enabled = False
            Text印刷開始番号.Text = 1
        Else
            Checkページ印刷.Checked = False
            Checkページ印刷.Enabled = True
            Label11.Enabled = True
            Text印刷開始番号.Enabled = True
        End If

    End Sub
    Private Sub PasswordCHK11()
        '   使用期限チェック
        Dim Arimai As String
        Dim Arimain As String
        Dim Arimais As String
        Dim AriSplit() As String
        Dim zai As Integer

        ' The two registry-built strings must match before anything else is examined; any
        ' difference sets 1 and returns.
        If Not Time_PASSWORD(0) = Time_PASSWORD(3) Then
            PTypeChk = 1
            Exit Sub
        End If

        Arimai = ""   '期限のみデータ
        Arimain = ""  '期限のみデータ
        Arimais = ""  '期限のみデータ

        ' If the prefix or suffix marker of `PASSWORD1` differs, the method returns without
        ' changing `PTypeChk`.
        If Not Microsoft.VisualBasic.Left(PASSWORD1, TcgWbb) = (abcTaPw) Then    '始めの頭のパスが異なっているとき
            Exit Sub
        End If

        If Not Microsoft.VisualBasic.Right(PASSWORD1, TdgWbb) = (abdTaPw) Then    '終わりのあたまのパスが異なっているとき
            Exit Sub
        End If

        ' The text from the sixth character on is cut at the first occurrence of `abdTaPw`, and
        ' hyphens are then dropped so that only the remaining characters are processed.
        Arimain = Mid$(PASSWORD1, 6)           '判定に使用する
        If Microsoft.VisualBasic.Right(Arimain, TdgWbb) = (abdTaPw) Then
            If Microsoft.VisualBasic.Right(Arimain, TdgWbb) = (abdTaPw) Then   '終わりのあたまのパスが正しいとき
                Arimai = Microsoft.VisualBasic.Left(Arimain, InStr(Arimain, (abdTaPw)) - 1)
                Arimain = Arimai
                Arimai = ""
            End If
        End If
        '数字部分のみにする
        For zai = 1 To Len(Arimain)
            Arimais = Mid$(Arimain, zai, 1)
            If Not Arimais = "-" Then
                Arimai = Arimai & Arimais
            End If
        Next
        Arimain = ""
        Arimais = ""
        '機械日付復元
        For zai = 1 To Len(Arimai) Step 2
            Arimain = Arimain & ChrW(Microsoft.VisualBasic.Mid$(Arimai, zai, TegWbb))
        Next
        Arimain = Trim(Str(Val(Arimain) / TegWbb))

        ' Parts of the result are reordered by the `Tc`/`Tb`/`Td` offsets, `TagWbb` is subtracted,
        ' and the value is left-padded to eight digits; for example, "1234567" becomes "01234567".
        Arimais = Arimais & Microsoft.VisualBasic.Mid$(Arimain, 1, TegWbb)
        Arimais = Arimais & Microsoft.VisualBasic.Mid$(Arimain, TcgWbb, TegWbb)
        Arimais = Arimais & Microsoft.VisualBasic.Mid$(Arimain, TbgWbb, TegWbb)
        Arimais = Arimais & Microsoft.VisualBasic.Mid$(Arimain, TdgWbb, TegWbb)
        If Microsoft.VisualBasic.Right(PASSWORD1, TdgWbb) = (abdTaPw) Then   '終わりのあたまのパスが正しいとき
            Arimai = Trim(Str(Val(Arimais) - TagWbb))
        End If

        If Len(Arimai) < 8 Then
            For zai = 1 To 8 - Len(Arimai)
                Arimai = "0" & Arimai  '手前に0を入れておく
            Next
        End If

        ' The digits are reordered again, multiplied by `TdgWbb`, and padded to eight digits,
        ' giving the value that is compared with both `Time_PASSWORD` entries.
        Arimain = ""
        Arimain = Arimain & Microsoft.VisualBasic.Mid$(Arimai, 1, TegWbb)
        Arimain = Arimain & Microsoft.VisualBasic.Mid$(Arimai, TbgWbb, TegWbb)
        Arimain = Arimain & Microsoft.VisualBasic.Mid$(Arimai, TcgWbb, TegWbb)
        Arimain = Arimain & Microsoft.VisualBasic.Mid$(Arimai, TdgWbb, TegWbb)

        Arimain = Trim(Str(Val(Arimain) * TdgWbb))

        If Len(Arimain) < 8 Then
            For zai = 1 To 8 - Len(Arimain)
                Arimain = "0" & Arimain  '手前に0を入れておく
            Next
        End If

        ' On a match, 759746300 is set only when the last three characters of `PASSWORD1` equal
        ' `abdTaPw`; otherwise `PTypeChk` keeps its earlier value. On a mismatch it is set to 1.
        If Arimain = Time_PASSWORD(0) And Arimain = Time_PASSWORD(3) Then
            If Microsoft.VisualBasic.Right(PASSWORD1, 3) = (abdTaPw) Then  'user正式or試用版
                PTypeChk = 759746300
            End If
        Else

            PTypeChk = 1
        End If

        'パスワード第二段階
        Time_PASSWORD(2) = ""  '海山＋起動
        ' `Time_PASSWORD(2)` concatenates the decimal character code of each character of
        ' `Time_PASSWORD(0)`; for example, "A" adds "65". The first eight digits are scaled by
        ' `TbgWbb` and the rest by `TcgWbb`, and `Val` of an empty part gives 0. The pieces are
        ' then wrapped in the `abg`/`abh`/`abi` markers.
        AriSplit = New String(2) {}
        For zai = 1 To Len(Time_PASSWORD(0))
            Time_PASSWORD(2) = Time_PASSWORD(2) & Trim(Str(Microsoft.VisualBasic.AscW(Microsoft.VisualBasic.Mid$(CStr(Time_PASSWORD(0)), zai, 1))))
        Next
        AriSplit(0) = Trim(Str(Val(Microsoft.VisualBasic.Left(CStr(Time_PASSWORD(2)), 8)) * TbgWbb))                 '海山
        AriSplit(1) = Trim(Str(Val(Microsoft.VisualBasic.Mid$(CStr(Time_PASSWORD(2)), 9)) * TcgWbb))                  '初期起動

        Time_PASSWORD(2) = "" & (abgTaPw) & AriSplit(0) & (abhTaPw) & AriSplit(1) & (abiTaPw) & ""
        '２段階目処理
        If Not PTypeChk = 1 Then
            '使用期限日付チェック
            If PASSWORD3 = "" Then
            Else
                ' `PASSWORD3` must carry both markers. Its body is split at the first `abhTaPw`,
                ' and each side is rescaled and rebuilt in swapped order. A rebuilt string equal
                ' to `Time_PASSWORD(2)` gives 759746315; any other result, including a missing
                ' marker, gives 759746300.
                If (Microsoft.VisualBasic.Left(PASSWORD3, TcgWbb) = (abeTaPw)) And (Microsoft.VisualBasic.Right(PASSWORD3, TdgWbb) = (abfTaPw)) Then  '合格
                    AriSplit(0) = Mid$(PASSWORD3, 6)
                    AriSplit(0) = Microsoft.VisualBasic.Left(AriSplit(0), Len(AriSplit(0)) - TdgWbb)
                    AriSplit(1) = Trim(Str(Val(Microsoft.VisualBasic.Left(AriSplit(0), InStr(AriSplit(0), (abhTaPw)) - 1)) / TdgWbb * TcgWbb))
                    AriSplit(2) = Trim(Str(Val(Mid$(AriSplit(0), InStr(AriSplit(0), (abhTaPw)) + 1)) / TegWbb * TbgWbb))
                    If Time_PASSWORD(2) = "" & (abgTaPw) & AriSplit(2) & (abhTaPw) & AriSplit(1) & (abiTaPw) & "" Then
                        PTypeChk = 759746315 '759746315
                    Else
                        PTypeChk = 759746300 '759746300
                    End If
                Else
                    PTypeChk = 759746300  '759746300
                End If
            End If

        End If

    End Sub

End Class
