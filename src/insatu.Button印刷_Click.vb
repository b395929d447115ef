' Checks the choices on the print form, sets up three PrintDocument objects for the chosen
' printer, paper, tray and copy count, and then prints or opens a preview. The sender's Tag picks
' the path: 0 prints, 1 previews the A4 set, 2 stops after setup, and 3 previews the A3 plan set.
' Settings reach the page-drawing code only through shared class-level variables such as
' PrOffsetX, PrWidth, HeimenBairitu, XTori, YTori, NTori, MMkai and INSATUNO. They must all be
' assigned before Print or ShowDialog starts the page events. A print only goes ahead after a gate
' leaves ten check variables at fixed values, and after a real print the form closes.
Imports Microsoft.Win32
Imports System.Drawing.Printing

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler serves all four buttons. sender is typed as Object, so sender.tag is read
    ''' late-bound and compared as a number, and each button's Tag must hold a numeric value.
    ''' </summary>
    Private Sub Button印刷_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button印刷.Click, Buttonプレビュー.Click, ButtonプレビューＡ３.Click, Buttonプレビュー床.Click
        Dim i As Integer
        Dim プリンタ名 As String
        Dim 用紙名 As String

        プリンタ名 = Trim(Comboプリンター.Text)
        用紙名 = Combo給紙.Text

        ' Until Resume Next is switched on inside the Tag ≤ 3 block, any run-time error jumps to
        ' e_Renamed, which reports a printer-selection problem.
        On Error GoTo e_Renamed

        ' Resets the saved starting axes and per-run state. YYTori and XXTori stay 0 unless an
        ' axis line is found below, and they are copied back into YTori and XTori just before
        ' output.
        YYTori = 0
        XXTori = 0
        PrintMaisu = 1
        SetugoKekkaKeisanCHK = False

        ' Only tags 0 and 1 clear PageKiroku entries 0 to 30. The A3 tags keep whatever a previous
        ' run recorded.
        If sender.tag <= 1 Then
            For i = 0 To 30
                PageKiroku(i) = 0
            Next
        End If

        ' Tags above 3 skip all setup and fall through to the end of the handler.
        If sender.tag <= 3 Then

            ' From here on, a failing statement is skipped and execution continues with the next
            ' one. Later errors, such as a failed paper assignment, never reach e_Renamed and
            ' produce no message.
            On Error Resume Next

            Dim faFile As String

            Dim 用紙 As PaperSize

            Dim hexenc() As Byte
            Dim RegKey As RegistryKey
            Dim S00 As String

            Dim 変数１ As System.Diagnostics.Process, 変数２ As System.Diagnostics.Process
            Dim NowDate As Date

            ' Axis-frame selection is skipped entirely when Check直下率 is ticked.
            If Check直下率.Checked = False Then
                If Check軸組Ｘ方向.Checked Then
                    If Text軸組Ｘ方向Ｙ名.Text <> "" Then  'X番目方向に垂直の 通りが入力された場合
                        ' Names longer than two characters are refused before parsing. Val then
                        ' reads the leading number, so "12" gives 12, while a name with no leading
                        ' digits gives 0 and normally fails the search below.
                        If Len(Text軸組Ｘ方向Ｙ名.Text) > 2 Then
                            MessageBox.Show("通りの文字数が、３文字以上です。" & vbCr & vbCr & _
                            "変更してください。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If
                        P2T = Val(Text軸組Ｘ方向Ｙ名.Text)
                        For i = 1 To SinCount
                            W = SinData(i, 9)
                            ' A row matches when column 0 is 2, column 7 is 2 and column 9 equals
                            ' the entered number. The first such row among 1..SinCount sets YTori
                            ' and YYTori and jumps past the default search.
                            If SinData(i, 0) = 2 And SinData(i, 7) = 2 And W = P2T Then
                                YTori = P2T
                                YYTori = P2T
                                PrintChk = True
                                PrintSetugoChk = 0
                                PrinterEndChk = False
                                GoTo 先に軸組み印刷1
                            End If
                        Next
                        ' Reached only when no row in 1..SinCount matched, so nothing is printed
                        ' and the user must change the entry.
                        MessageBox.Show("入力された Y" & P2T & "通り が、確認できません。" & vbCr & "" & vbCr & "変更してください。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If
                    ' With no name typed, this search takes the smallest column-9 value among rows
                    ' with column 0 = 2 and column 7 = 2, restarting whenever the running value is
                    ' 0. For example, matching rows holding 3, 1 and 5 go 3 → 1 → 1, giving YTori
                    ' = 1.
                    YTori = 0
                    For i = 1 To SinCount
                        If SinData(i, 0) = 2 And SinData(i, 7) = 2 Then
                            If YTori = 0 Then
                                YTori = SinData(i, 9)
                            ElseIf YTori > SinData(i, 9) Then
                                YTori = SinData(i, 9)
                            End If
                        End If
                    Next
                    ' Only a positive result is kept as the starting line. If no row matched,
                    ' YTori stays 0 and YYTori keeps its reset value of 0.
                    If YTori > 0 Then
                        YYTori = YTori
                        PrintChk = True
                        PrintSetugoChk = 0
                        PrinterEndChk = False
                    End If
                End If

先に軸組み印刷1:
                ' Mirrors the X-direction branch but matches rows whose column 0 is 1, and stores
                ' the result in XTori and XXTori.
                If Check軸組Ｙ方向.Checked Then
                    If Text軸組Ｙ方向Ｘ名.Text <> "" Then
                        If Len(Text軸組Ｙ方向Ｘ名.Text) > 2 Then
                            MessageBox.Show("通りの文字数が、３文字以上です。" & vbCr & vbCr & _
                            "変更してください。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If

                        P2T = Val(Text軸組Ｙ方向Ｘ名.Text)
                        For i = 1 To SinCount
                            W = SinData(i, 9)
                            If SinData(i, 0) = 1 And SinData(i, 7) = 2 And W = P2T Then
                                XTori = P2T
                                XXTori = P2T
                                PrintSetugoChk = 0
                                PrinterEndChk = False
                                GoTo 先に軸組み印刷2
                            End If
                        Next
                        MessageBox.Show("入力された X" & P2T & "通り が、確認できません。" & vbCr & "" & vbCr & "変更してください。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If

                    ' Uses the same running-minimum search as for YTori, over rows with column 0 =
                    ' 1 and column 7 = 2.
                    XTori = 0
                    For i = 1 To SinCount
                        If SinData(i, 0) = 1 And SinData(i, 7) = 2 Then
                            If XTori = 0 Then
                                XTori = SinData(i, 9)
                            ElseIf XTori > SinData(i, 9) Then
                                XTori = SinData(i, 9)
                            End If
                        End If
                    Next
                    If XTori > 0 Then
                        XXTori = XTori
                        PrintSetugoChk = 0
                        PrinterEndChk = False
                    End If
                End If
先に軸組み印刷2:
                If Check軸組斜め方向.Checked Then
                    If Text軸組斜め軸.Text <> "" Then
                        If Len(Text軸組斜め軸.Text) > 2 Then
                            MessageBox.Show("通りの文字数が、３文字以上です。" & vbCr & vbCr & _
                            "変更してください。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If
                        ' The diagonal entry is checked by range only. With NanameSinCount = 3,
                        ' entries "1" to "3" are accepted and "0" or "4" are refused.
                        P2T = Val(Text軸組斜め軸.Text)
                        If P2T > 0 And P2T <= NanameSinCount Then '斜め軸の 数に 入力値がある場合
                            NTori = P2T
                            PrintSetugoChk = 0
                            PrinterEndChk = False
                        Else
                            MsgBox("入力された 斜" & P2T & "通り が、確認できません。" & vbCrLf & vbCrLf & "変更してください。", MsgBoxStyle.Information, "確認")
                            Exit Sub
                        End If
                    End If
                End If

                ' SmollPrint is set from the checkbox on every run, so it never carries over from
                ' an earlier click.
                If Check縮小印刷.Checked Then
                    SmollPrint = 1
                Else
                    SmollPrint = 0
                End If

                ' The shrink confirmation appears only when an axis-frame drawing is selected. Its
                ' default button is No, so pressing Enter cancels.
                If SmollPrint = 1 Then
                    If Check軸組Ｘ方向.Checked Or Check軸組Ｙ方向.Checked Or Check軸組斜め方向.Checked Then
                        If MessageBox.Show("軸組図を縮小印刷します。" & vbCr & vbCr & _
                                          "よろしいですか？", "印刷確認", MessageBoxButtons.YesNo, _
                                          MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                            Exit Sub
                        End If
                    End If
                End If

                ' DATEprint gets the current date and time when DATEinsatu is 0, the date alone
                ' otherwise, and an empty string when DATEinsatuCHK is not 1.
                If DATEinsatuCHK = 1 Then
                    If DATEinsatu = 0 Then
                        DATEprint = Now            '現在
                    Else
                        DATEprint = Today       '当日
                    End If
                Else
                    DATEprint = ""
                End If
            End If

            プリンタ名 = Trim(Comboプリンター.Text)
            用紙名 = Combo給紙.Text

            ' Each run starts at scale 1. The A3 paths raise HeimenBairitu to 1.4 later.
            HeimenBairitu = 1
            A3siyoChk = False

            If プリンタ名 = "" Then  '選択されているものが 無い場合
                MessageBox.Show("プリンターが選択されていません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' The printer name only has to appear somewhere inside one list entry, because InStr
            ' does a substring match. A partial name therefore passes if some entry contains it.
            For i = 0 To Comboプリンター.Items.Count - 1
                If InStr(Comboプリンター.Items(i).ToString, プリンタ名) > 0 Then GoTo Next1
            Next
            MessageBox.Show("選択されているプリンターがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
Next1:
            ' The tray loop succeeds only when Combo給紙 has a selection, because it compares each
            ' index with SelectedIndex. The same index is then selected in 給紙SUBList, so both
            ' lists must hold the trays in the same order. Tray text typed with no selection
            ' (SelectedIndex -1) ends with the warning.
            If Check給紙方法.Checked And 用紙名 <> "" Then
                For i = 0 To Combo給紙.Items.Count - 1
                    If i = Combo給紙.SelectedIndex Then
                        給紙SUBList.SelectedIndex = i
                        GoTo Next2
                    End If
                Next
                MessageBox.Show("選択されている給紙が出来ません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
Next2:
            '選択されたプリンタに設定変更
            PrintDocument1.PrinterSettings.PrinterName = プリンタ名
            PrintDocument2.PrinterSettings.PrinterName = プリンタ名
            PrintDocument3.PrinterSettings.PrinterName = プリンタ名

            '選択されたプリンタから設定可能な用紙を取得
            用紙選択List.Items.Clear()
            For Each 用紙 In PrintDocument1.PrinterSettings.PaperSizes
                用紙選択List.Items.Add(用紙)
            Next
            'ヒント：次に使用可能な用紙サイズを検索し、自動的に選択する。
            For i = 0 To 用紙選択List.Items.Count - 1
                If InStr(用紙選択List.Items(i).ToString, "A4") > 0 Then
                    用紙選択List.SelectedIndex = i
                    Exit For
                End If
            Next

            PrOffsetX = 0 'オフセット用の変数にX軸オフセットを設定(配列で設定した場合は"PrOffsetX(0)"など)
            PrOffsetY = 0 'オフセット用の変数にY軸オフセットを設定
            ' PrintableArea is in hundredths of an inch, and ×0.254 turns it into millimetres. For
            ' example, 800 becomes 203.2, which rounds to 203. These values come from the page
            ' settings after the selected paper size is assigned.
            PrintDocument1.DefaultPageSettings.PaperSize = 用紙選択List.SelectedItem
            PrOffsetX = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.X * 0.254, 0)
            PrOffsetY = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.Y * 0.254, 0)
            PrWidth = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.Width * 0.254, 0) 'プリント幅をPrWidthに代入
            PrHeight = Math.Round(PrintDocument1.DefaultPageSettings.PrintableArea.Height * 0.254, 0) 'プリント高さをPrHeightに代入

            ' With Checkズレ修正 ticked, the measured printable area is replaced by fixed millimetre
            ' values. A printer whose name contains "PDF" or "pdf" gets the full 210 × 297 sheet
            ' with no offset; any other printer gets a 5 mm offset and 200 × 287, trimming 5 mm
            ' from each edge.
            If Checkズレ修正.Checked Then
                If InStr(プリンタ名, "PDF") > 0 Or InStr(プリンタ名, "pdf") > 0 Then
                    PrOffsetX = 0
                    PrOffsetY = 0
                    PrWidth = 210
                    PrHeight = 297
                Else
                    PrOffsetX = 5
                    PrOffsetY = 5
                    PrWidth = 200
                    PrHeight = 287
                End If
            End If

            ' A copy count below 1 is rewritten to "1" before being read back. This includes text
            ' Val reads as 0, such as "abc". For example, "0" becomes 1 and "3" stays 3.
            If Val(Text印刷部数.Text) < 1 Then
                Text印刷部数.Text = "1"
                PrinBusu = 1
            End If

            PrinBusu = Val(Text印刷部数.Text)

            ' The same copy count goes to all three documents, so the A3 job repeats it as well.
            PrintDocument1.PrinterSettings.Copies = PrinBusu
            PrintDocument2.PrinterSettings.Copies = PrinBusu
            PrintDocument3.PrinterSettings.Copies = PrinBusu

            PrintDocument1.DefaultPageSettings.PaperSize = 用紙選択List.SelectedItem
            PrintDocument2.DefaultPageSettings.PaperSize = 用紙選択List.SelectedItem
            PrintDocument3.DefaultPageSettings.PaperSize = 用紙選択List.SelectedItem
            ' PrintDocument1 prints portrait, while 2 and 3 print landscape. The A3 paths set
            ' Landscape on PrintDocument3 again after changing its paper.
            PrintDocument1.DefaultPageSettings.Landscape = False
            PrintDocument2.DefaultPageSettings.Landscape = True
            PrintDocument3.DefaultPageSettings.Landscape = True
            ' The tray is applied only when the earlier tray loop found a selected index.
            If Check給紙方法.Checked And 用紙名 <> "" Then  '指定された給紙が有る場合
                PrintDocument1.DefaultPageSettings.PaperSource = 給紙SUBList.SelectedItem
                PrintDocument2.DefaultPageSettings.PaperSource = 給紙SUBList.SelectedItem
                PrintDocument3.DefaultPageSettings.PaperSource = 給紙SUBList.SelectedItem
            End If

            ' Resets the page and flow state the drawing code reads, so each run starts from its
            ' first page and section.
            PageChk = False
            ' KabeSujiHoseiTyusyutu runs only when KabeSujiHoseiChk is True, and always before any
            ' document is printed or previewed.
            If KabeSujiHoseiChk = True Then
                Call KabeSujiHoseiTyusyutu()
            End If
            HutatabiChk = False
            HDprint = 1
            INSATUNO = 1
            INSATUHOKO = 1
            INSATUKURUKAESI = 1
            MMkai = 1
            SyuturyokuHoko = 1

            YukaKukakuHoko = 1
            If Check直下率.Checked Or Not Check軸組斜め方向.Checked Or Text軸組斜め軸.Text = "" Then
                NTori = 1
            End If
            ' Copies the starting axis lines chosen above into YTori and XTori. Each is 0 when its
            ' direction was not chosen.
            YTori = YYTori
            XTori = XXTori
            Pcount = 0
            HoulDownChk = False

            ' The ten check variables are zeroed on every run. Printing can proceed only if the
            ' gate below assigns them again in this same call.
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

            If sender.tag = 0 Then '印刷
                ' The gate runs only while PTypeChk is not 1. If PTypeChk is already 1, nothing
                ' reassigns the ten variables, and the checks after this block exit without
                ' printing.
                If PTypeChk <> 1 Then
                    ' When either helper executable sits in the application's startup folder, the
                    ' gate reads a three-line work file from TempPath instead of the stored
                    ' settings. The three lines are a label, USBID and a date.
                    If Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                        If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then '「Ta5work.DAT」ワークファイルが、ある場合
                            fileNO = FreeFile()
                            FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                            faFile = LineInput(fileNO)
                            USBID = LineInput(fileNO)
                            NowDate = LineInput(fileNO)
                            FileClose(fileNO)
                            ' For each of the two labels, the matching helper process must be
                            ' running. PTypeChk takes a label-specific value only when DateDiff in
                            ' days between Datechk and the file date is 0, meaning the same
                            ' calendar day; otherwise it takes 1. With no matching process,
                            ' PTypeChk ends as 1.
                            If faFile = "一般耐震診断" Then
                                For Each 変数１ In System.Diagnostics.Process.GetProcesses
                                    If 変数１.ProcessName = "Ta5HspCk1" Then
                                        If System.Math.Abs(DateDiff("d", Datechk, NowDate)) < 1 Then
                                            PTypeChk = 859746220
                                        Else
                                            PTypeChk = 1
                                        End If
                                        ' These ten values are exactly what the checks after the
                                        ' gate compare against, and the order of assignment does
                                        ' not matter.
                                        PrintkakuninChk2 = 75
                                        PrintkakuninChk8 = 35
                                        PrintkakuninChk3 = 91
                                        PrintkakuninChk7 = 78
                                        PrintkakuninChk5 = 24
                                        PrintkakuninChk0 = 69
                                        PrintkakuninChk6 = 46
                                        PrintkakuninChk1 = 31
                                        PrintkakuninChk9 = 51
                                        PrintkakuninChk4 = 13
                                        GoTo Print_OK
                                    End If
                                Next
                                PTypeChk = 1
Print_OK:
                            ElseIf faFile = "精密耐震診断" Then
                                For Each 変数２ In System.Diagnostics.Process.GetProcesses
                                    If 変数２.ProcessName = "Ta5HspCk2" Then
                                        If System.Math.Abs(DateDiff("d", Datechk, NowDate)) < 1 Then
                                            PTypeChk = 859746225
                                        Else
                                            PTypeChk = 1
                                        End If
                                        PrintkakuninChk2 = 75
                                        PrintkakuninChk8 = 35
                                        PrintkakuninChk3 = 91
                                        PrintkakuninChk7 = 78
                                        PrintkakuninChk5 = 24
                                        PrintkakuninChk0 = 69
                                        PrintkakuninChk6 = 46
                                        PrintkakuninChk1 = 31
                                        PrintkakuninChk9 = 51
                                        PrintkakuninChk4 = 13
                                        GoTo Print_OK1
                                    End If
                                Next
                                PTypeChk = 1
Print_OK1:
                            Else
                                ' Any other label, or a missing work file, leaves PTypeChk at 1
                                ' and the ten variables at 0.
                                PTypeChk = 1
                            End If
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        ' Without the helper files, the stored settings are read and
                        ' Base64-decoded as UTF-8 text. An empty first setting calls Me.Close, but
                        ' that does not end this handler, so the steps below still run.
                        PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                        If PASSWORD1 = "" Then Me.Close()
                        hexenc = Convert.FromBase64String(PASSWORD1)
                        PASSWORD1 = System.Text.Encoding.UTF8.GetString(hexenc)

                        PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                        If PASSWORD3 = "" Then
                        Else
                            hexenc = Convert.FromBase64String(PASSWORD3)
                            PASSWORD3 = System.Text.Encoding.UTF8.GetString(hexenc)
                        End If

                        ' Time_PASSWORD(0) is built from four settings. Each one adds Mid(S00,
                        ' TegWbb, TegWbb) only when it is exactly four characters long; a setting
                        ' of any other length adds nothing.
                        Time_PASSWORD(0) = ""
                        S00 = GetSetting("MineLix", "Settei", "Ktsc01", "")
                        If Len(S00) = 4 Then
                            Time_PASSWORD(0) = Mid(S00, TegWbb, TegWbb)
                        End If
                        S00 = GetSetting("MineLix", "Settei", "Ktsc02", "")
                        If Len(S00) = 4 Then
                            Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(S00, TegWbb, TegWbb)
                        End If
                        S00 = GetSetting("MineLix", "Settei", "Ktsc03", "")
                        If Len(S00) = 4 Then
                            Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(S00, TegWbb, TegWbb)
                        End If
                        S00 = GetSetting("MineLix", "Settei", "Ktsc04", "")
                        If Len(S00) = 4 Then
                            Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(S00, TegWbb, TegWbb)
                        End If

                        ' Time_PASSWORD(3) is built the same way from four values under the
                        ' current-user key abkTaPw, and stays empty when that key does not exist.
                        Time_PASSWORD(3) = ""
                        RegKey = Registry.CurrentUser
                        RegKey = RegKey.OpenSubKey(abkTaPw)
                        If RegKey Is Nothing Then
                        Else
                            S00 = RegKey.GetValue("ProNo01")
                            If Len(S00) = 4 Then
                                Time_PASSWORD(3) = Mid(S00, TegWbb, TegWbb)
                            End If
                            S00 = RegKey.GetValue("ProNo02")
                            If Len(S00) = 4 Then
                                Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(S00, TegWbb, TegWbb)
                            End If
                            S00 = RegKey.GetValue("ProNo03")
                            If Len(S00) = 4 Then
                                Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(S00, TegWbb, TegWbb)
                            End If
                            S00 = RegKey.GetValue("ProNo04")
                            If Len(S00) = 4 Then
                                Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(S00, TegWbb, TegWbb)
                            End If
                        End If

                        PrintkakuninChk2 = 75
                        PrintkakuninChk8 = 35
                        PrintkakuninChk3 = 91
                        PrintkakuninChk7 = 78
                        PrintkakuninChk5 = 24
                        PrintkakuninChk0 = 69
                        PrintkakuninChk6 = 46
                        PrintkakuninChk1 = 31
                        PrintkakuninChk9 = 51
                        PrintkakuninChk4 = 13
                        ' PTypeChk is set to 1 before PasswordCHK10 runs, so the close below
                        ' happens unless that call assigns another value.
                        PTypeChk = 1

                        If PASSWORD1 <> "" Then
                            Call PasswordCHK10()
                        End If

                    End If
                    ' Me.Close does not end this handler, so execution still reaches the checks
                    ' and, if they pass, the confirmation and printing.
                    If PTypeChk = 1 Then
                        Me.Close()
                    End If
                End If
                ' Each of the ten variables must hold the value the gate assigned. Any mismatch
                ' ends the handler silently, with no message and no output.
                If PrintkakuninChk5 <> 24 Then Exit Sub
                If PrintkakuninChk2 <> 75 Then Exit Sub
                If PrintkakuninChk6 <> 46 Then Exit Sub
                If PrintkakuninChk1 <> 31 Then Exit Sub
                If PrintkakuninChk9 <> 51 Then Exit Sub
                If PrintkakuninChk0 <> 69 Then Exit Sub
                If PrintkakuninChk7 <> 78 Then Exit Sub
                If PrintkakuninChk3 <> 91 Then Exit Sub
                If PrintkakuninChk8 <> 35 Then Exit Sub
                If PrintkakuninChk4 <> 13 Then Exit Sub
                If PTypeChk = 1 Then
                    Me.Close()
                End If

                ' The default button is Yes here, unlike the shrink prompt.
                If MessageBox.Show("プリンターに出力します。" & vbCr & vbCr & _
                                       "準備はよろしいですか？", "印刷の確認", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If

                ' When A3 plan output is on and the plan, or the N-value list with hardware, is
                ' chosen, the A4 job is skipped if no other section is ticked. Check平面図 is not in
                ' this list, so a plan-only selection prints nothing on A4 while A3 is on.
                If Check平面図Ａ３.Checked Then
                    If Check平面図.Checked Or (CheckＮ値一覧.Checked And Check平面図金物.Checked) Then
                        If Not Check表紙.Checked And Not Check総合評価.Checked And Not Check建物概要調査.Checked And Not Check聞取調査.Checked And Not Check伝統老朽度.Checked And Not Check水平構面.Checked And _
                        Not Check建物概要.Checked And Not Check壁仕様一覧.Checked And Not Check床面積.Checked And Not Check耐力要素.Checked And _
                        Not Check劣化度低減.Checked And Not Check必要保有耐力.Checked And Not Check注意事項.Checked And Not Check軸組Ｘ方向.Checked And _
                        Not Check軸組Ｙ方向.Checked And Not Check軸組斜め方向.Checked And Not CheckＮ値一覧.Checked And Not Check補足説明.Checked Then
                            GoTo Next5
                        End If
                    End If
                End If

                ' The A4 document prints when at least one section is ticked. The empty Then
                ' branch covers the no-section case, which prints nothing and shows no message.
                If Not (Check表紙.Checked Or Check総合評価.Checked Or Check建物概要調査.Checked Or Check聞取調査.Checked Or Check伝統老朽度.Checked Or Check平面図.Checked Or Check水平構面.Checked Or _
                Check建物概要.Checked Or Check壁仕様一覧.Checked Or Check床面積.Checked Or Check耐力要素.Checked Or _
                Check劣化度低減.Checked Or Check必要保有耐力.Checked Or Check注意事項.Checked Or Check軸組Ｘ方向.Checked Or _
                Check軸組Ｙ方向.Checked Or Check軸組斜め方向.Checked Or CheckＮ値一覧.Checked Or Check補足説明.Checked) Then
                Else
                    HeimenBairitu = 1
                    PrintDocument1.DocumentName = EhimeSyosiki(3) & "様"
                    PrintDocument1.Print()
                    PrintMaisu = 1
                End If
Next5:
                ' The A3 job runs when Check平面図 is ticked, or when both CheckＮ値一覧 and Check平面図金物
                ' are ticked. For example, with the plan off, N-value on and hardware on, the
                ' inner test is False and control reaches the Else.
                If Check平面図Ａ３.Checked Then
                    If Not Check平面図.Checked And (Not CheckＮ値一覧.Checked Or CheckＮ値一覧.Checked And Not Check平面図金物.Checked) Then
                    Else
                        HDprint = 1
                        INSATUNO = 31
                        MMkai = 1
                        ' Selects the first paper whose text contains "A3". Without one, the A3
                        ' job is abandoned with a warning, but any A4 job already sent has still
                        ' been printed.
                        For i = 0 To 用紙選択List.Items.Count - 1
                            If InStr(用紙選択List.Items(i).ToString, "A3") > 0 Then
                                用紙選択List.SelectedIndex = i
                                GoTo Next3
                            End If
                        Next
                        MessageBox.Show("平面図関連のＡ３版出力が出来ませんので、印刷を中止します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        GoTo Shuuryou
Next3:
                        ' The A3 pages use HeimenBairitu 1.4. The printable area's Height is
                        ' stored in PrWidth and its Width in PrHeight, matching the landscape
                        ' fixed values below, which are 420 wide and 297 high.
                        HeimenBairitu = 1.4
                        PrintDocument3.DefaultPageSettings.PaperSize = 用紙選択List.SelectedItem
                        PrintDocument3.DefaultPageSettings.Landscape = True

                        PrOffsetX = Math.Round(PrintDocument3.DefaultPageSettings.PrintableArea.X * 0.254, 0)
                        PrOffsetY = Math.Round(PrintDocument3.DefaultPageSettings.PrintableArea.Y * 0.254, 0)
                        PrWidth = Math.Round(PrintDocument3.DefaultPageSettings.PrintableArea.Height * 0.254, 0) 'プリント幅をPrWidthに代入
                        PrHeight = Math.Round(PrintDocument3.DefaultPageSettings.PrintableArea.Width * 0.254, 0) 'プリント高さをPrHeightに代入

                        ' These are the fixed A3 landscape values: the full 420 × 297 sheet for
                        ' PDF printers, otherwise a 5 mm offset and 410 × 287.
                        If Checkズレ修正.Checked Then
                            If InStr(プリンタ名, "PDF") > 0 Or InStr(プリンタ名, "pdf") > 0 Then
                                PrOffsetX = 0
                                PrOffsetY = 0
                                PrWidth = 420
                                PrHeight = 297
                            Else
                                PrOffsetX = 5
                                PrOffsetY = 5
                                PrWidth = 410
                                PrHeight = 287
                            End If
                        End If
                        ' PrintDocument3 uses Komoku(0) as its job name, while the A4 job uses
                        ' EhimeSyosiki(3) followed by "様".
                        PrintDocument3.DocumentName = Komoku(0)
                        PrintDocument3.Print()
                    End If
Shuuryou:
                End If

            ElseIf sender.tag = 1 Then 'プレビュー

                ' With Check直下率 ticked, the A4 preview skips the section checks and previews
                ' PrintDocument1 with MMkai = 2.
                If Check直下率.Checked Then
                    MMkai = 2

                    ' StartPage 0 makes the preview open on its first page even when the dialog
                    ' was shown before.
                    PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
                    HeimenBairitu = 1
                    PrintPreviewDialog1.WindowState = FormWindowState.Maximized
                    PrintDocument1.DefaultPageSettings.Landscape = False
                    PrintDocument1.DocumentName = Komoku(0)
                    PrintPreviewDialog1.Document = PrintDocument1
                    PrintPreviewDialog1.UseAntiAlias = True
                    PrintPreviewDialog1.ShowDialog()
                Else

                    ' Unlike printing, an empty selection in the preview shows a message before
                    ' returning.
                    If Not (Check表紙.Checked Or Check総合評価.Checked Or Check建物概要調査.Checked Or Check聞取調査.Checked Or Check伝統老朽度.Checked Or Check平面図.Checked Or Check水平構面.Checked Or _
                    Check建物概要.Checked Or Check壁仕様一覧.Checked Or Check床面積.Checked Or Check耐力要素.Checked Or _
                    Check劣化度低減.Checked Or Check必要保有耐力.Checked Or Check注意事項.Checked Or Check軸組Ｘ方向.Checked Or _
                    Check軸組Ｙ方向.Checked Or Check軸組斜め方向.Checked Or CheckＮ値一覧.Checked Or Check補足説明.Checked) Then
                        MessageBox.Show("表示する内容が、１つも選択されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If

                    ' With A3 plan output on, the A4 preview needs a section other than the plan
                    ' itself, matching the skip rule used for printing.
                    If Check平面図Ａ３.Checked Then
                        If Not Check表紙.Checked And Not Check総合評価.Checked And Not Check建物概要調査.Checked And Not Check聞取調査.Checked And Not Check伝統老朽度.Checked And Not Check水平構面.Checked And _
                        Not Check建物概要.Checked And Not Check壁仕様一覧.Checked And Not Check床面積.Checked And Not Check耐力要素.Checked And _
                        Not Check劣化度低減.Checked And Not Check必要保有耐力.Checked And Not Check注意事項.Checked And Not Check軸組Ｘ方向.Checked And _
                        Not Check軸組Ｙ方向.Checked And Not Check軸組斜め方向.Checked And Not CheckＮ値一覧.Checked And Not Check補足説明.Checked Then
                            MessageBox.Show("Ａ４版で表示する内容が、１つも選択されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If
                    End If

                    PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
                    HeimenBairitu = 1
                    PrintPreviewDialog1.WindowState = FormWindowState.Maximized
                    PrintDocument1.DefaultPageSettings.Landscape = False
                    PrintDocument1.DocumentName = EhimeSyosiki(3) & "様"
                    PrintPreviewDialog1.Document = PrintDocument1
                    PrintPreviewDialog1.UseAntiAlias = True
                    PrintPreviewDialog1.ShowInTaskbar = True
                    PrintPreviewDialog1.ShowDialog()
                End If
            ElseIf sender.tag = 2 Then '床下配置図A3
            ElseIf sender.tag = 3 Then 'プレビュー床下配置図A3

                ' Tag 3 with Check直下率 previews PrintDocument3 on A3 with MMkai = 2. The paper
                ' lookup and sizing follow the same steps as the A3 print.
                If Check直下率.Checked Then
                    HDprint = 1
                    INSATUHOKO = 1
                    INSATUKURUKAESI = 1
                    MMkai = 2
                    SyuturyokuHoko = 1
                    YukaKukakuHoko = 1
                    INSATUNO = 31

                    For i = 0 To 用紙選択List.Items.Count - 1
                        If InStr(用紙選択List.Items(i).ToString, "A3") > 0 Then
                            用紙選択List.SelectedIndex = i
                            GoTo Next4
                        End If
                    Next
                    MessageBox.Show("平面図関連のＡ３版出力が出来ませんので、印刷を中止します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
Next4:

                    PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
                    HeimenBairitu = 1.4
                    PrintDocument3.DefaultPageSettings.PaperSize = 用紙選択List.SelectedItem
                    PrintDocument3.DefaultPageSettings.Landscape = True

                    PrOffsetX = Math.Round(PrintDocument3.DefaultPageSettings.PrintableArea.X * 0.254, 0)
                    PrOffsetY = Math.Round(PrintDocument3.DefaultPageSettings.PrintableArea.Y * 0.254, 0)
                    PrWidth = Math.Round(PrintDocument3.DefaultPageSettings.PrintableArea.Height * 0.254, 0) 'プリント幅をPrWidthに代入
                    PrHeight = Math.Round(PrintDocument3.DefaultPageSettings.PrintableArea.Width * 0.254, 0) 'プリント高さをPrHeightに代入

                    If Checkズレ修正.Checked Then
                        If InStr(プリンタ名, "PDF") > 0 Or InStr(プリンタ名, "pdf") > 0 Then
                            PrOffsetX = 0
                            PrOffsetY = 0
                            PrWidth = 420
                            PrHeight = 297
                        Else
                            PrOffsetX = 5
                            PrOffsetY = 5
                            PrWidth = 410
                            PrHeight = 287
                        End If
                    End If

                    PrintPreviewDialog1.WindowState = FormWindowState.Maximized
                    PrintDocument3.DocumentName = Komoku(0)
                    PrintPreviewDialog1.Document = PrintDocument3
                    PrintPreviewDialog1.UseAntiAlias = True
                    PrintPreviewDialog1.ShowDialog()
                Else

                    ' Without Check直下率, the A3 preview requires the same condition that triggers
                    ' the A3 print: the plan, or the N-value list with hardware.
                    If Not (Check平面図.Checked Or (CheckＮ値一覧.Checked And Check平面図金物.Checked)) Then
                        MessageBox.Show("表示する内容が、１つも選択されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    End If

                    HDprint = 1
                    INSATUNO = 31
                    MMkai = 1

                    For i = 0 To 用紙選択List.Items.Count - 1
                        If InStr(用紙選択List.Items(i).ToString, "A3") > 0 Then
                            用紙選択List.SelectedIndex = i
                            GoTo Next6
                        End If
                    Next
                    MessageBox.Show("平面図関連のＡ３版出力が出来ませんので、印刷を中止します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub

Next6:

                    PrintPreviewDialog1.PrintPreviewControl.StartPage = 0
                    HeimenBairitu = 1.4
                    PrintDocument3.DefaultPageSettings.PaperSize = 用紙選択List.SelectedItem
                    PrintDocument3.DefaultPageSettings.Landscape = True

                    PrOffsetX = Math.Round(PrintDocument3.DefaultPageSettings.PrintableArea.X * 0.254, 0)
                    PrOffsetY = Math.Round(PrintDocument3.DefaultPageSettings.PrintableArea.Y * 0.254, 0)
                    PrWidth = Math.Round(PrintDocument3.DefaultPageSettings.PrintableArea.Height * 0.254, 0) 'プリント幅をPrWidthに代入
                    PrHeight = Math.Round(PrintDocument3.DefaultPageSettings.PrintableArea.Width * 0.254, 0) 'プリント高さをPrHeightに代入

                    If Checkズレ修正.Checked Then
                        If InStr(プリンタ名, "PDF") > 0 Or InStr(プリンタ名, "pdf") > 0 Then
                            PrOffsetX = 0
                            PrOffsetY = 0
                            PrWidth = 420
                            PrHeight = 297
                        Else
                            PrOffsetX = 5
                            PrOffsetY = 5
                            PrWidth = 410
                            PrHeight = 287
                        End If
                    End If

                    'プレビュー
                    PrintPreviewDialog1.WindowState = FormWindowState.Maximized
                    ' The A3 preview here takes the A4 job-name pattern rather than Komoku(0).
                    PrintDocument3.DocumentName = EhimeSyosiki(3) & "様"
                    PrintPreviewDialog1.Document = PrintDocument3
                    PrintPreviewDialog1.UseAntiAlias = True
                    PrintPreviewDialog1.ShowInTaskbar = True
                    PrintPreviewDialog1.ShowDialog()
                End If
            End If

        End If

        ' Only a real print closes the form afterwards; previews and tag 2 leave it open.
        If sender.tag = 0 Then
            Me.Close()
        End If

        Exit Sub
' Reached only by errors raised before Resume Next takes over, such as a failed Tag comparison at
' the start. The Exit Sub above keeps normal runs out of this handler.
e_Renamed:
        MessageBox.Show("プリンターの選択が、できません。" & vbCr & vbCr & _
        "このＰＣに接続されているプリンターを" & vbCr & _
        "見直して下さい。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)

    End Sub


End Class
