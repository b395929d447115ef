' Handles the main form's joint-hardware list button, the folder and file menu commands,
' duplicate-wall cleanup, and loading, saving or discarding background drawing data. Before the
' joint list opens, the product type is checked again, either from a work file written by helper
' executables or from registry settings, and then both an X and a Y grid line must exist.
' Background data is an Object array written to and read from WorkBack.Datn in KihonFolder at
' fixed offsets, so load and save must use the same layout. The auto-save Timer2 is stopped during
' file commands and restarted only when JidoHozonChk is True.
Option Strict Off
Option Explicit On
Imports Microsoft.Win32
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Dim TimerHozonChk As Boolean
    ''' <summary>
    ''' True only while the duplicate-wall handler runs DataSeiri through GamenSaihyoji, and reset
    ''' to False straight afterwards.
    ''' </summary>
    Dim KabeJuhukuChk As Boolean
    ''' <summary>
    ''' Set to 0 at the start of the background-data save handler and not read anywhere in this
    ''' code.
    ''' </summary>
    Dim CkHASP As Object
    ''' <summary>
    ''' Holds the Tag of the folder menu item that was clicked (1 or 2), and is set before 確認読込操作
    ''' runs.
    ''' </summary>
    Dim SelectKabeNo As Integer

    Private Sub Button接合金物一覧_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button接合金物一覧.Click
        ' Stops when the data was changed while PTypeChk is 1.
        If HozonCHK And PTypeChk = 1 Then
            MessageBox.Show("体験版で、内容を変更したので、計算を取り止めます。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
TASP_START1:
        ' For other values of PTypeChk the type is worked out again. The work file is read only
        ' when either helper executable exists in the startup folder. Its three lines are a mode
        ' string, the USBID and a date.
        If PTypeChk <> 1 Then
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then
                If Dir(TempPath & "Ta5work.DAT") <> "" Then
                    Dim chk_gene As String
                    Dim chk_datetime As Date
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    chk_gene = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    ' Option Strict Off converts the line to Date implicitly, so a line that
                    ' cannot be parsed throws here.
                    chk_datetime = LineInput(fileNO)
                    FileClose(fileNO)
                    ' For each mode, a matching process must be running, and the file date must
                    ' fall on the same calendar day as Datechk. DateDiff with "d" counts day
                    ' boundaries, so 23:59 on one day against 00:01 on the next gives 1 and falls
                    ' back to PTypeChk = 1.
                    If chk_gene = "一般耐震診断" Then
                        For Each p1 As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                            If p1.ProcessName = "Ta5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, chk_datetime)) < 1 Then
                                    PTypeChk = 859746220
                                    GoTo PTYPE_CHK1
                                Else
                                    PTypeChk = 1
                                    GoTo PTYPE_CHK1
                                End If
                            End If
                        Next
                        ' Reached only when no process with the matching name was found.
                        PTypeChk = 1
PTYPE_CHK1:
                    ElseIf chk_gene = "精密耐震診断" Then
                        For Each p1 As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                            If p1.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, chk_datetime)) < 1 Then
                                    PTypeChk = 859746225
                                    GoTo PTYPE_CHK2
                                Else
                                    PTypeChk = 1
                                    GoTo PTYPE_CHK2
                                End If
                            End If
                        Next
                        PTypeChk = 1
PTYPE_CHK2:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' Without the helper executables, two stored settings are read. Each non-empty
                ' value is decoded from Base64 to UTF-8 text, and text that is not valid Base64
                ' throws FormatException.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
TASP_START2:
                If PASSWORD1 = "" Then GoTo TASP_START3
                Dim byt As Byte() = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(byt)
TASP_START3:
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
TASP_START4:
                If PASSWORD3 = "" Then GoTo TASP_START5
                byt = System.Convert.FromBase64String(PASSWORD3)
                PASSWORD3 = System.Text.Encoding.UTF8.GetString(byt)
TASP_START5:
                ' Mid(s, TegWbb, TegWbb) takes TegWbb characters starting at position TegWbb. For
                ' example, Mid("abcd", 2, 2) gives "bc". A setting is used only when it is exactly
                ' 4 characters long, so a missing or different-length setting simply leaves
                ' Time_PASSWORD(0) shorter.
                Time_PASSWORD(0) = ""
                Dim cka_PASSWORD As String
                cka_PASSWORD = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(cka_PASSWORD) = 4 Then
                    Time_PASSWORD(0) = Mid(cka_PASSWORD, TegWbb, TegWbb)
                End If
                cka_PASSWORD = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(cka_PASSWORD) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(cka_PASSWORD, TegWbb, TegWbb)
                End If
                cka_PASSWORD = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(cka_PASSWORD) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(cka_PASSWORD, TegWbb, TegWbb)
                End If
                cka_PASSWORD = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(cka_PASSWORD) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(cka_PASSWORD, TegWbb, TegWbb)
                End If
                ' Time_PASSWORD(3) is built the same way from the CurrentUser subkey abkTaPw. A
                ' missing subkey leaves it empty, and CStr of a missing value gives an empty
                ' string, which fails the length test.
                Time_PASSWORD(3) = ""
                Dim regKey As RegistryKey = Microsoft.Win32.Registry.CurrentUser
                regKey = regKey.OpenSubKey(abkTaPw)
                If regKey Is Nothing Then GoTo TASP_START6
                Dim ccc = CStr(regKey.GetValue("ProNo01"))
                If Len(ccc) = 4 Then
                    Time_PASSWORD(3) = Mid(ccc, TegWbb, TegWbb)
                End If
                ccc = CStr(regKey.GetValue("ProNo02"))
                If Len(ccc) = 4 Then
                    Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(ccc, TegWbb, TegWbb)
                End If
                ccc = CStr(regKey.GetValue("ProNo03"))
                If Len(ccc) = 4 Then
                    Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(ccc, TegWbb, TegWbb)
                End If
                ccc = CStr(regKey.GetValue("ProNo04"))
                If Len(ccc) = 4 Then
                    Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(ccc, TegWbb, TegWbb)
                End If
TASP_START6:
                ' PTypeChk is set to 1 first. It can change only through PasswordCHK13, which runs
                ' only when PASSWORD1 is non-empty.
                PTypeChk = 1
                If PASSWORD1 <> "" Then PasswordCHK13()
            End If
            If PTypeChk = 1 Then Me.Close()
        End If

        ' For KanaKeisanCHK values 0 and 2 the handler returns without any message.
        If KanaKeisanCHK = 0 Or KanaKeisanCHK = 2 Then
            Exit Sub
        End If
        ' Takes column 9 of the first SinData row with kind 2 and flag 2 as the Y grid line. The X
        ' search runs only after a Y line is found, and a missing line of either kind ends at the
        ' TORI_NASI message.
        For I = 1 To SinCount
            If SinData(I, 0) = 2 And SinData(I, 7) = 2 Then
                YTori = SinData(I, 9)
                GoTo TORI_Y
            End If
        Next
        GoTo TORI_NASI
TORI_Y:
        For I = 1 To SinCount
            If SinData(I, 0) = 1 And SinData(I, 7) = 2 Then
                XTori = SinData(I, 9)
                GoTo TORI_X
            End If
        Next
TORI_NASI:
        MessageBox.Show("通り芯が、入力されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Exit Sub
TORI_X:

        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        表示２ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        ' Lets the disabled menus repaint before the rest of the form is locked.
        System.Windows.Forms.Application.DoEvents()

        Panel入力状態.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        Panel上下階枠.Enabled = False
        Button接合金物一覧.Enabled = False
        ToolStrip1.Enabled = False
        Panel座標面積.Enabled = False
        main_bord.Enabled = False
        TabControl1.Enabled = False

        DXF_HyojiChk = False

        ToolStrip概要.Checked = 0
        ToolStrip１階.Checked = 0
        ToolStrip２階.Checked = 0
        ToolStrip３階.Checked = 0
        ToolStrip計算結果.Checked = 0
        ToolStripＸ方向軸組.Checked = 0
        ToolStripＹ方向軸組.Checked = 0
        ToolStrip斜め軸組.Checked = 0
        KekkaFormChk = 0

        ' Because the flag is cleared just before the test, the jump to DXFHYO is never taken and
        ' the progress panel is always shown. The controls disabled above stay disabled when this
        ' method ends.
        SetugoKekkaKeisanCHK = False

        If SetugoKekkaKeisanCHK Then
            GoTo DXFHYO
        End If
        Panel進捗.BringToFront()
        Panel進捗.Visible = True
        Label進捗.Text = "座標計算"
        ProgressBar進捗.Value = 0
        System.Windows.Forms.Application.DoEvents()
DXFHYO:
        SetugoKekka.Show()
    End Sub
    ''' <summary>
    ''' Both folder menu items share this handler. The sender is late-bound, so Tag is read at run
    ''' time. A Tag other than 1 or 2 shows no message but is still stored in SelectKabeNo.
    ''' </summary>
    Private Sub フォルダ確認ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles フォルダ確認１ToolStripMenuItem.Click, フォルダ確認２ToolStripMenuItem.Click
        Select Case sender.tag
            Case 1
                MessageBox.Show("耐震Check5の起動フォルダの内容を表示します。" & vbCr & vbCr &
                                "他のことはできません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Case 2
                MessageBox.Show("デフォルトＤＡＴＡフォルダの内容を表示します。" & vbCr & vbCr &
                                "他のことはできません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select
        SelectKabeNo = sender.tag
        ' Keeps the auto-save timer off while the read runs, then restores it from JidoHozonChk
        ' and restarts the save countdown from zero.
        Timer2.Enabled = False
        確認読込操作()
        If JidoHozonChk = True Then
            Timer2.Enabled = True
        Else
            Timer2.Enabled = False
        End If
        TimerHozonChk = False
        HozonTime = 0
        Panel設計概要.Select()
    End Sub
    Private Sub 終了ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了ToolStripMenuItem.Click
        Me.Close()
    End Sub
    Private Sub 壁重複整理ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 壁重複整理ToolStripMenuItem.Click
        ' No is the default button, so pressing Enter cancels the cleanup.
        If MessageBox.Show("壁が重複している場合、ＤＡＴＡを整理します。" & vbCr & vbCr &
                           "方法は、後から入力した壁が、削除されます。" & vbCr & vbCr &
                           "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' The order matters: duplicates are removed first, then floor areas and wall amounts are
        ' recalculated and the screen is redrawn. Only after that are the per-floor counts
        ' JuhukukabeMaisu1 to JuhukukabeMaisu3 reported, with one message for each floor whose
        ' count is above 0.
        KabeJuhukuChk = True
        DataSeiri()
        YukaMensekiSantei()
        KabeRyoSantei()
        GamenSaihyoji()
        KabeJuhukuChk = False
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        If JuhukukabeMaisu1 = 0 And JuhukukabeMaisu2 = 0 And JuhukukabeMaisu3 = 0 Then
            MessageBox.Show("耐力壁は、重複していません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Else
            If JuhukukabeMaisu1 > 0 Then
                MessageBox.Show("１階耐力壁が、重複していましたので、" & vbCr & CStr(JuhukukabeMaisu1) & "　箇所、削除しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End If
            If JuhukukabeMaisu2 > 0 Then
                MessageBox.Show("２階耐力壁が、重複していましたので、" & vbCr & CStr(JuhukukabeMaisu2) & "　箇所、削除しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End If
            If JuhukukabeMaisu3 > 0 Then
                MessageBox.Show("３階耐力壁が、重複していましたので、" & vbCr & CStr(JuhukukabeMaisu3) & "　箇所、削除しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End If
        End If
    End Sub
    Private Sub 開くToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 開くToolStripMenuItem.Click
        Timer2.Enabled = False
        ListBox7.Visible = False
        ' FileChk is set to 1 before 読込操作 runs.
        FileChk = 1
        読込操作()
        If JidoHozonChk = True Then
            Timer2.Enabled = True
        Else
            Timer2.Enabled = False
        End If
        TimerHozonChk = False
        HozonTime = 0
        Panel設計概要.Select()
    End Sub
    Private Sub 保存ＤＡＴＡ読込ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 保存ＤＡＴＡ読込ToolStripMenuItem.Click
        ' The array has 36001 slots. Counts are stored at 20 to 22. Rows I = 1 to 1000 with
        ' columns j = 0 to 9 go to 100+I*10+j, 10200+I*10+j and 20300+I*10+j. For example, I=1,
        ' j=0 gives 110, 10210 and 20310, and I=1000, j=9 gives 10109, 20209 and 30309, so the
        ' three blocks never overlap.
        Dim datas(36000) As Object
        Dim fileTitle1 As String = ""
        Dim fileTitle3 As String = ""
        fileTitle1 = KihonFolder & "\WorkBack.Datn"
        fileTitle3 = Dir(fileTitle1)
        If fileTitle3 = "" Then
            MessageBox.Show("保存されているバックデータが、ありません。", "読込エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Timer2.Enabled = False

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        fileNO = FreeFile()
        FileOpen(fileNO, fileTitle1, OpenMode.Binary, OpenAccess.Read)
        Try
            ' If the read fails, the timer is restarted when auto-save is on and the exception is
            ' rethrown. Finally closes the file in both cases.
            FileGet(fileNO, datas)
        Catch
            If JidoHozonChk = True Then
                Timer2.Enabled = True
            End If
            Throw
        Finally
            FileClose(fileNO)
        End Try

        ' All 1000 rows are copied regardless of the counts, so rows beyond a count still receive
        ' whatever the file holds.
        DxfData1count = datas(20)
        DxfData2count = datas(21)
        DxfData3count = datas(22)

        For I = 1 To 1000
            For j = 0 To 9
                DxfData1(I, j) = datas(100 + I * 10 + j)
                DxfData2(I, j) = datas(10200 + I * 10 + j)
                DxfData3(I, j) = datas(20300 + I * 10 + j)
            Next
        Next

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        一般表示ToolStripMenuItem.Checked = False
        一般バックデータ表示ToolStripMenuItem.Checked = False
        バックデータ表示ToolStripMenuItem.Checked = True
        ' Shows the three view choices and their separator, with the background-only view checked.
        ToolStripSeparator27.Visible = True
        一般表示ToolStripMenuItem.Visible = True
        一般バックデータ表示ToolStripMenuItem.Visible = True
        バックデータ表示ToolStripMenuItem.Visible = True

        System.Windows.Forms.Application.DoEvents()
TASP_START35:
        ' The floor panel is enabled only when Kaidate is above 0.
        If Kaidate > 0 Then
            Panel上下階枠.Enabled = True
        End If
TASP_START36:
        データ２点移動ToolStripMenuItem.Enabled = True
        If JidoHozonChk = True Then
            Timer2.Enabled = True
        Else
            Timer2.Enabled = False
        End If
        GamenSaihyoji()

    End Sub
    Private Sub 読込バックデータ破棄ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 読込バックデータ破棄ToolStripMenuItem.Click
        ' Only the three counts are reset; the DxfData arrays keep their contents. The view
        ' choices are then hidden and the general view is checked.
        If DxfData1count = 0 And DxfData2count = 0 And DxfData3count = 0 Then
            MessageBox.Show("破棄するバックデータが、ありません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If MessageBox.Show("読み込んだバックデータを、破棄します。" & vbCr & vbCr &
                           "よろしいですか？", "読込バックデータ破棄", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        DxfData1count = 0
        DxfData2count = 0
        DxfData3count = 0

        一般表示ToolStripMenuItem.Checked = True
        一般バックデータ表示ToolStripMenuItem.Checked = False
        バックデータ表示ToolStripMenuItem.Checked = False
        ToolStripSeparator27.Visible = False
        一般表示ToolStripMenuItem.Visible = False
        一般バックデータ表示ToolStripMenuItem.Visible = False
        バックデータ表示ToolStripMenuItem.Visible = False
        GamenSaihyoji()
    End Sub
    Private Sub 読込バックデータ保存ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 読込バックデータ保存ToolStripMenuItem.Click
        Dim datas(36000) As Object
        Dim fileTitle1 As String = ""
        Dim fileTitle3 As String = ""
        ' Reset before any other step of this handler.
        CkHASP = 0
TASPEND:
        If DxfData1count = 0 And DxfData2count = 0 And DxfData3count = 0 Then
            MessageBox.Show("保存するバックデータが、ありません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Header strings go in slots 0, 1, 5 and 6. Slots 20 onward use the same layout that the
        ' load handler reads.
        datas(0) = "耐震Check5 BackData"
        datas(1) = VERSION
        datas(5) = "sample_maker"
        datas(6) = "Copyright(C) Sample_Author"

        datas(20) = DxfData1count
        datas(21) = DxfData2count
        datas(22) = DxfData3count

        For I = 1 To 1000
            For j = 0 To 9
                datas(100 + I * 10 + j) = DxfData1(I, j)
                datas(10200 + I * 10 + j) = DxfData2(I, j)
                datas(20300 + I * 10 + j) = DxfData3(I, j)
            Next
        Next

        fileTitle1 = KihonFolder & "\WorkBack.Datn"
        fileTitle3 = Dir(fileTitle1)
        ' An existing file is deleted first, by either call depending on FozonHenkoChk2. Binary
        ' mode opens an existing file without truncating it, so a smaller write would otherwise
        ' leave old trailing bytes.
        If fileTitle3 <> "" Then
            If FozonHenkoChk2 = True Then
                System.IO.File.Delete(fileTitle1)
            Else
                Kill(fileTitle1)
            End If
        End If

        fileNO = FreeFile()
        FileOpen(fileNO, fileTitle1, OpenMode.Binary, OpenAccess.Write)
        FilePut(fileNO, datas)
        FileClose(fileNO)

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        MessageBox.Show("バックデータの保存が、完了しました。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
End Class
