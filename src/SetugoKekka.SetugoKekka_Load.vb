Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.IO.MemoryMappedFiles
Imports Microsoft.Win32
Imports System.Windows.Forms.Keys
Partial Public Class SetugoKekka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' KekkaFormChk chooses the layout. 0 builds the joint result table, 3 shows the input list,
    ''' and 4 or 5 show the height correction list. With any other value, only the final
    ''' PictureBox1.Select runs after the common setup at the top.
    ''' </summary>
    Private Sub SetugoKekka_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' On Error Resume Next skips any failing statement and runs the next one with whatever
        ' values are current. Failing statements include a missing file, a registry value that is
        ' not valid Base64, and a line that will not convert to Date.
        On Error Resume Next

        ' Timer2 on the main form is stopped before anything else runs, and nothing in this
        ' handler turns it back on.
        maincad.Timer2.Enabled = False
        SetugoKekkaFormChk = True
        PictureBox1.BackColor = Color.White
        ' Mode 0 moves the check box to 63 further down, so 78 stays in force only for the other
        ' modes.
        Check接合.Top = 78
        If KekkaFormChk = 0 Then
      
            ' When PTypeChk already holds 1, the whole block is skipped, and so is the Close call
            ' at its end.
            If PTypeChk <> 1 Then '一般及び精密は読み込み済み
                '段階接合かソフトが入っていない場合は接合部仕様は見ない
                If Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" _
                    Or Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                    '簡単評価の確認
                    '1:有効　1以外：無効（機能を使えない）
                    If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) = "" Then
                        ' Without Ta5work.DAT in TempPath, PTypeChk falls to 1 and the form is
                        ' closed by the test below.
                        PTypeChk = 1
                    Else
                        ' FreeFile returns an unused file number. The file is read as three lines
                        ' in a fixed order: a title, USBID, and a value converted to Date. It is
                        ' closed before any test.
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        Dim TITLECHK As String = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        ' The text is converted to Date implicitly. If conversion fails, the
                        ' skipped statement leaves har at its default value, which then goes into
                        ' the day comparison below.
                        Dim har As Date = LineInput(fileNO)
                        FileClose(fileNO)
                        ' The title decides which process name is searched for: the first title
                        ' looks for Ta5HspCk1 and the second for Ta5HspCk2. Any other title gives
                        ' 1.
                        If TITLECHK = "一般耐震診断" Then

                            ' PTypeChk starts at 1, so it stays 1 when no running process has the
                            ' wanted name.
                            Dim processes1 As Process() = Process.GetProcesses
                            PTypeChk = 1
                            For Each pr1 As Process In processes1
                                If pr1.ProcessName = "Ta5HspCk1" Then
                                    ' DateDiff with "d" counts calendar day boundaries, so
                                    ' Abs(...) < 1 holds only when Datechk and har fall on the
                                    ' same day. Example: two times on one day give 0 and pass,
                                    ' while one day apart gives 1 and fails.
                                    If Math.Abs(DateDiff("d", Datechk, har)) < 1 Then
                                        PTypeChk = 859746220
                                    Else
                                        PTypeChk = 1
                                    End If
                                    ' The search stops at the first process with the name; later
                                    ' processes of the same name are not looked at.
                                    Exit For
                                End If
                            Next pr1

                        ElseIf TITLECHK = "精密耐震診断" Then
                            Dim processes1 As Process() = Process.GetProcesses
                            PTypeChk = 1
                            For Each pr1 As Process In processes1
                                If pr1.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, har)) < 1 Then
                                        PTypeChk = 859746225
                                    Else
                                        PTypeChk = 1
                                    End If
                                    Exit For
                                End If
                            Next pr1
                        Else
                            PTypeChk = 1
                        End If
                    End If
                Else
                    ' This branch runs when neither helper executable sits in the startup folder.
                    ' It reads stored settings instead.
                    Dim SeCal As String
                    ' With "" as the default, a missing setting returns "", and the Base64
                    ' decoding below is skipped for it.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then

                    Else
                        ' The stored text is Base64 decoded, and the bytes are read as UTF-8 to
                        ' give the plain string.
                        Dim buf As Byte() = System.Convert.FromBase64String(PASSWORD1)
                        PASSWORD1 = System.Text.Encoding.UTF8.GetString(buf)
                    End If
                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    If PASSWORD3 = "" Then

                    Else
                        Dim buf As Byte() = System.Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(buf)
                    End If

                    ' Time_PASSWORD(0) is built from the settings Ktsc01 to Ktsc04 in that order.
                    ' Each one adds Mid(value, TegWbb, TegWbb) only when it is exactly four
                    ' characters long; any other length adds nothing. Example: with TegWbb = 2,
                    ' "ABCD" adds "BC".
                    Time_PASSWORD(0) = ""
                    SeCal = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(SeCal) = 4 Then
                        Time_PASSWORD(0) = Mid(SeCal, TegWbb, TegWbb)
                    End If
                    SeCal = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(SeCal) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(SeCal, TegWbb, TegWbb)
                    End If
                    SeCal = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(SeCal) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(SeCal, TegWbb, TegWbb)
                    End If
                    SeCal = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(SeCal) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(SeCal, TegWbb, TegWbb)
                    End If
                    ' Time_PASSWORD(3) is built the same way from ProNo01 to ProNo04 under the
                    ' current-user key abkTaPw. It stays "" when that key is absent.
                    Time_PASSWORD(3) = ""
                    Dim regkey As RegistryKey
                    regkey = Registry.CurrentUser
                    ' OpenSubKey returns Nothing for a missing key, which the If below checks
                    ' before any GetValue call.
                    regkey = regkey.OpenSubKey(abkTaPw)
                    If regkey Is Nothing Then

                    Else
                        'レジストリから値読み込み
                        SeCal = regkey.GetValue("ProNo01")
                        ' A missing value comes back as Nothing, and Len of it is 0, so that part
                        ' is skipped.
                        If Len(SeCal) = 4 Then
                            Time_PASSWORD(3) = Mid(SeCal, TegWbb, TegWbb)
                        End If
                        SeCal = regkey.GetValue("ProNo02")
                        If Len(SeCal) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(SeCal, TegWbb, TegWbb)
                        End If
                        SeCal = regkey.GetValue("ProNo03")
                        If Len(SeCal) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(SeCal, TegWbb, TegWbb)
                        End If
                        SeCal = regkey.GetValue("ProNo04")
                        If Len(SeCal) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(SeCal, TegWbb, TegWbb)
                        End If
                    End If
                    ' PTypeChk is set to 1 before the call. If PASSWORD1 is empty, PasswordCHK10
                    ' is not called, the value stays 1 and the form closes.
                    PTypeChk = 1 '有効
                    If PASSWORD1 <> "" Then
                        PasswordCHK10()
                    End If
 
                End If
                ' Close returns to this handler, so the mode 0 setup below still runs after it.
                If PTypeChk = 1 Then
                    Close()
                End If
            End If
            'E-0001E【仕様耐力】一覧表示
            Me.Text = "接合結果一覧"
            ' In mode 0 the third-floor option is hidden outright. The second floor is disabled
            ' when Kaidate is 0.
            If Kaidate = 0 Then Radio２階.Enabled = False
            GroupBox16.Height = 59

            Radio３階.Visible = False
            Check接合.Visible = True
            Check接合.Top = 63
            ' The correction button is shown only when Kaidate is 1. Its position is set either
            ' way.
            If Kaidate = 1 Then Button２階からの補正.Visible = True
            Button２階からの補正.Top = 117
            ' SetugoSiyoChk sets the starting state of the check box. The tint and the tooltip are
            ' changed together, so each state has its own look.
            If SetugoSiyoChk = True Then
                Check接合.Checked = True
                Check接合.BackColor = Color.FromArgb(192, 255, 255)
                ToolTip1.SetToolTip(Check接合, "接合部仕様で表示")
            Else
                Check接合.Checked = False
                Check接合.BackColor = Color.FromKnownColor(KnownColor.Control)
                ToolTip1.SetToolTip(Check接合, "接合計算結果で表示")
            End If
            ' The wait cursor covers the recalculation and is reset to the default after the
            ' window is sized.
            Cursor.Current = Cursors.WaitCursor

            ' SetugoKekkaKeisanCHK is set True at the end of this mode, so later loads skip the
            ' calculation and reuse the tables. SudoriChk records which path ran: False after a
            ' fresh calculation, True when reusing.
            If SetugoKekkaKeisanCHK = False Then

                ' All nine result tables are cleared over indices 0 to 52 in both dimensions, so
                ' nothing from an earlier calculation survives.
                For ij As Integer = 0 To 52
                    For ji As Integer = 0 To 52
                        SetugoKekka1(ij, ji) = ""
                        SetugoKekka2(ij, ji) = ""
                        Hyo3Kekka1(ij, ji) = ""
                        Hyo3Kekka2(ij, ji) = ""
                        ToshiHasira(ij, ji) = ""
                        SumiHashira1(ij, ji) = ""
                        SumiHashira2(ij, ji) = ""
                        SetugoSiyo1(ij, ji) = ""
                        SetugoSiyo2(ij, ji) = ""
                    Next
                Next

                maincad.ProgressBar進捗.Value = 10
                ' The steps run in a fixed order: coordinates first, then the X, Y and diagonal
                ' axes. DoEvents after each label change lets the progress display repaint, and it
                ' also handles any other pending window events mid-calculation.
                Call ZahyoSantei()
                maincad.Label進捗.Text = "Ｘ方向接合金物Ｎ値計算" : maincad.ProgressBar進捗.Value = 20 : System.Windows.Forms.Application.DoEvents()
                Call XhokoJiku()
                maincad.Label進捗.Text = "Ｙ方向接合金物Ｎ値計算" : maincad.ProgressBar進捗.Value = 40 : System.Windows.Forms.Application.DoEvents()
                Call YhokoJiku()
                maincad.Label進捗.Text = "斜め軸接合金物Ｎ値計算" : maincad.ProgressBar進捗.Value = 60 : System.Windows.Forms.Application.DoEvents()
                Call NhokoJiku()
                maincad.Label進捗.Text = "接合金物の決定" : maincad.ProgressBar進捗.Value = 80 : System.Windows.Forms.Application.DoEvents()
                ' The bar jumps from 80 to 100 with no call between the two steps.
                maincad.ProgressBar進捗.Value = 100

                SudoriChk = False
            Else
                SudoriChk = True
            End If

            '接合部仕様表のリストの文字数でPictureBox1.Widthを設定する
            If HyoList1Count < 16 Then
                ' Fewer than 16 list entries give a fixed 780. Otherwise the width is (count + 2)
                ' * 40 + 100; for example, 20 entries give 22 * 40 + 100 = 980.
                PictureBox1.Width = 780
            Else
                PictureBox1.Width = (HyoList1Count + 2) * 40 + 100
            End If
            ' The height grows 34 per row. Example: HyoList2Count = 10 gives 11 * 34 + 67 + 17 +
            ' 40 = 498.
            PictureBox1.Height = ((HyoList2Count + 1) * 34) + 67 + 17 + 40

            ' A non-zero SetugoKekkaGamen(0) restores only a window state. Otherwise each stored
            ' size or position is used when non-zero. When it is zero, the code fits the picture
            ' plus a margin, capped at the main form minus 10. Example: a width of 980 inside a
            ' 1200-wide main form gives 1045.
            If SetugoKekkaGamen(0) = 0 Then
                If SetugoKekkaGamen(1) = 0 Then
                    If PictureBox1.Width + 65 < maincad.Width Then
                        Me.Width = PictureBox1.Width + 65
                    Else
                        Me.Width = maincad.Width - 10
                    End If
                Else
                    Me.Width = SetugoKekkaGamen(1)
                End If
                If SetugoKekkaGamen(2) = 0 Then
                    If PictureBox1.Height + 60 < maincad.Height Then
                        Me.Height = PictureBox1.Height + 60
                    Else
                        Me.Height = maincad.Height - 10
                    End If
                Else
                    Me.Height = SetugoKekkaGamen(2)
                End If
                If SetugoKekkaGamen(3) = 0 Then
                    ' The default placement is offset 10 from the main form's left and top edges.
                    Me.Left = maincad.Left + 10
                Else
                    Me.Left = SetugoKekkaGamen(3)
                End If
                If SetugoKekkaGamen(4) = 0 Then
                    Me.Top = maincad.Top + 10
                Else
                    Me.Top = SetugoKekkaGamen(4)
                End If
            Else
                ' The stored number is assigned directly as the window state.
                WindowState = SetugoKekkaGamen(0)
            End If
            maincad.Panel進捗.Visible = False
            ' This marks the tables as computed, so the next load of this mode takes the reuse
            ' path.
            SetugoKekkaKeisanCHK = True
            Cursor.Current = Cursors.Default
            ' Floor 1 is always selected first in this mode, with KaiHyoji 0, before the counts
            ' and the table are built.
            Radio１階.Checked = True
            Radio１階.FlatStyle = FlatStyle.Popup
            KaiHyoji = 0
            Call KanamonoKAZU()
            Call HyoIchiran()
        ElseIf KekkaFormChk = 3 Then
            ' The fixed-size window is centred across the main form. Int drops the fraction; for
            ' example, left 100 and width 1200 give 100 + 297.5 = 397.
            Me.Width = 605
            Me.Height = 555
            Panel1.Width = Me.Width - 28
            Me.Left = Int(maincad.Left + (maincad.Width - Me.Width) / 2)
            Me.Top = maincad.Top + 70
            Me.Text = "入力内容一覧"
            ' The floor selector is hidden because this list has no per-floor view here.
            GroupBox16.Visible = False
            Call NyuryokuKekkaIchiran()
        ElseIf KekkaFormChk = 4 Or KekkaFormChk = 5 Then
            Me.Width = 826
            Me.Height = maincad.Height - 20
            Me.Left = maincad.Left + 15
            Me.Top = maincad.Top + 10
            Me.Text = "筋かい高さ補正及び面材高さ補正一覧"
            GroupBox1.Visible = True
            ' Kaisu picks the starting floor and KaiHyoji gets the matching 0, 1 or 2. For any
            ' other Kaisu, both the radios and KaiHyoji keep their previous state.
            If Kaisu = 1 Then
                Radio１階.Checked = True
                Radio１階.FlatStyle = FlatStyle.Popup
                KaiHyoji = 0
            ElseIf Kaisu = 2 Then
                Radio２階.Checked = True
                Radio２階.FlatStyle = FlatStyle.Popup
                KaiHyoji = 1
            ElseIf Kaisu = 3 Then
                Radio３階.Checked = True
                Radio３階.FlatStyle = FlatStyle.Popup
                KaiHyoji = 2
            End If

            Panel1.HorizontalScroll.Value = 0
            Panel1.VerticalScroll.Value = 0
            Pcount = 1
            ' Pcount is reset to 1 before insatu.KabeSujiHoseiTyusyutu fills insatu.ListBox4. Its
            ' items are then copied into this form's ListBox4.
            Call insatu.KabeSujiHoseiTyusyutu() : ListBox4.Items.Clear() : ListBox4.Items.AddRange(insatu.ListBox4.Items.Cast(Of Object).ToArray())
            ' The page buttons are enabled only beyond 20 items: 20 items disable both, and 21
            ' enable both.
            If ListBox4.Items.Count <= 20 Then
                Button前頁.Enabled = False
                Button次頁.Enabled = False
            Else
                Button前頁.Enabled = True
                Button次頁.Enabled = True
            End If
            Panel1.AutoScrollPosition = New Point(0, 0)

            Call 補正壁一覧()
            ' Kaidate first sets which floors may be chosen. The floor-area checks below run
            ' afterwards, so a floor with zero total area is disabled even when Kaidate allowed
            ' it.
            Select Case Kaidate
                Case 0
                    Radio２階.Enabled = False
                    Radio３階.Enabled = False
                Case 1
                    Radio２階.Enabled = True
                    Radio３階.Enabled = False
                Case 2
                    Radio２階.Enabled = True
                    Radio３階.Enabled = True
            End Select
            
            If SumYukaMenseki(1) = 0 Then
                Radio１階.Enabled = False
            End If
            If SumYukaMenseki(2) = 0 Then
                Radio２階.Enabled = False
            End If
            If SumYukaMenseki(3) = 0 Then
                Radio３階.Enabled = False
            End If
        End If
        ' Focus goes to the picture box at the end of every mode.
        PictureBox1.Select()

    End Sub
End Class
