' Exports the plan of each storey to a DXF file and handles several menu commands on the main CAD
' form. Before exporting, the routine checks the licence mode in PTypeChk and may refresh it,
' either from a work file written by a companion checker process or from values stored in the
' registry. It then tidies the drawing data, locks the menus and panels, and repeats the save
' dialog and SaveFileDXF once per storey, with MMKai counting the storeys. At the end it unlocks
' everything and restores the autosave timer. The remaining handlers reset the document, show help
' or fixed information text, or lock parts of the UI and set shared flags before handing control
' to a dialog or to mouse input for moving data.
Imports Microsoft.VisualBasic
Imports System
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports System.Text


Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole export: licence check, data cleanup, UI lock, a per-storey save loop, then UI
    ''' unlock. It uses GoTo labels: 5 follows a successful process check, 1 starts a storey, 2
    ''' shows the dialog, 3 writes the file, and 4 is the common exit that restores the UI.
    ''' </summary>
    Private Sub 平面図ＤＸＦ出力()
        Dim xd, Wb As String
        Dim fwb As Date
        Dim Wfile1, Wfile2, Wfile3 As String
        Dim Wfilename As String
        Dim Wsyu As Integer
        Dim SpfileCheckAll As String()
        Dim WTaHasp As Integer
        Dim WHASPID As String
        Dim Wprocess As System.Diagnostics.Process
        Dim MyButton As DialogResult

        Wfile1 = ""
        Wfile2 = ""
        Wfile3 = ""
        Wsyu = 0
        WTaHasp = 0

        ' A mode of 1 means trial, as the message says, so nothing is exported.
        If PTypeChk = 1 Then
            MessageBox.Show("体験版なので、出力できません。", "確認", _
               MessageBoxButtons.OK, _
               MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' The two listed modes skip the process check. Any other mode needs one of the two checker
        ' executables to exist in the startup folder and be running. Otherwise the user is told
        ' the USB key can no longer be confirmed, the mode drops to 1, and the routine leaves.
        If PTypeChk = 759746300 Or PTypeChk = 759746315 Then
        Else
            ' Dir returns an empty string when the file is absent, so the process list is scanned
            ' only when that executable is installed. The first name match jumps straight to label
            ' 5.
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Then
                For Each Wprocess In System.Diagnostics.Process.GetProcesses()
                    If Wprocess.ProcessName = "Ta5HspCk2" Then
                        GoTo 5
                    End If
                Next
            End If
            If Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then
                For Each Wprocess In System.Diagnostics.Process.GetProcesses()
                    If Wprocess.ProcessName = "Ta5HspCk1" Then
                        GoTo 5
                    End If
                Next
            End If
            MessageBox.Show("HASP(USB)キーが、確認出来なくなりました。", "HASP確認不可", MessageBoxButtons.OK, MessageBoxIcon.Error)
            PTypeChk = 1
            Exit Sub
        End If

5:      If LineCount = 0 Then
            ' With nothing drawn there is nothing to export. The routine leaves before the timer
            ' or the UI is touched, so nothing needs restoring.
            Exit Sub
        End If

        ' Autosave is stopped for the whole export and is turned back on at the end only if
        ' JidoHozonChk is set.
        Timer2.Enabled = False

        If PTypeChk <> 1 Then

            ' Refreshes the mode. If a checker executable is installed, its work file decides the
            ' mode; otherwise registry-stored values are read and PasswordCHK16 decides.
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then
                If Dir(TempPath & "Ta5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    ' The work file is read as three lines in order: a product name, the USB id
                    ' (stored in USBID), and a date.
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    Wfilename = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    fwb = LineInput(fileNO)
                    FileClose(fileNO)
                    If Wfilename = "一般耐震診断" Then
                        For Each Wprocess In System.Diagnostics.Process.GetProcesses()
                            If Wprocess.ProcessName = "Ta5HspCk1" Then
                                ' DateDiff with "d" counts whole calendar-day boundaries, so the
                                ' mode is granted only when the file date and Datechk fall on the
                                ' same day. A date one day off gives 1 and falls back to trial.
                                If Math.Abs(DateDiff("d", Datechk, fwb)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo 6
                            End If
                        Next
                        ' Reached only when no checker process with the matching name is running.
                        ' The same rule applies for the second product below.
                        PTypeChk = 1
6:
                    ElseIf Wfilename = "精密耐震診断" Then
                        For Each Wprocess In System.Diagnostics.Process.GetProcesses()
                            If Wprocess.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, fwb)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo 7
                            End If
                        Next
                        PTypeChk = 1
7:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' Neither checker is installed. The two stored passwords are read and, when not
                ' empty, decoded from Base64 into UTF-8 text.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then
                Else
                    Dim bytBuf() As Byte
                    ' FromBase64String throws a FormatException if the stored value is not valid
                    ' Base64.
                    bytBuf = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytBuf)
                End If
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                If PASSWORD3 = "" Then
                Else
                    Dim bytBuf() As Byte
                    bytBuf = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(bytBuf)
                End If

                ' Time_PASSWORD(0) is built from four settings entries. Each entry adds TegWbb
                ' characters starting at position TegWbb, but only if the entry is exactly four
                ' characters long; entries of any other length add nothing.
                Time_PASSWORD(0) = ""
                xd = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(xd) = 4 Then
                    Time_PASSWORD(0) = Mid(xd, TegWbb, TegWbb)
                End If
                xd = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(xd) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(xd, TegWbb, TegWbb)
                End If
                xd = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(xd) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(xd, TegWbb, TegWbb)
                End If
                xd = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(xd) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(xd, TegWbb, TegWbb)
                End If
                Time_PASSWORD(3) = ""
                Dim regKey As Microsoft.Win32.RegistryKey

                'レジストリキーを開く
                regKey = Microsoft.Win32.Registry.CurrentUser
                ' OpenSubKey returns Nothing for a missing key, and in that case Time_PASSWORD(3)
                ' stays empty.
                regKey = regKey.OpenSubKey(abkTaPw)

                If regKey Is Nothing Then
                    'キーが存在しない
                Else
                    '値を取得する
                    xd = CStr(regKey.GetValue("ProNo01"))
                    If Len(xd) = 4 Then
                        Time_PASSWORD(3) = Mid(xd, TegWbb, TegWbb)
                    End If
                    xd = CStr(regKey.GetValue("ProNo02"))
                    If Len(xd) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(xd, TegWbb, TegWbb)
                    End If
                    xd = CStr(regKey.GetValue("ProNo03"))
                    If Len(xd) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(xd, TegWbb, TegWbb)
                    End If
                    xd = CStr(regKey.GetValue("ProNo04"))
                    If Len(xd) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(xd, TegWbb, TegWbb)
                    End If

                End If
                ' The mode is set to trial first, so it stays at 1 unless PasswordCHK16 changes
                ' it. With no PASSWORD1 stored, PasswordCHK16 is never called.
                PTypeChk = 1

                If PASSWORD1 = "" Then
                Else
                    PasswordCHK16()
                End If

            End If
            ' If the refresh leaves the mode at trial, the form is asked to close.
            If PTypeChk = 1 Then
                Close()
            End If
        End If

        ' Data cleanup runs before the export: items outside the building are removed, then walls
        ' with openings and bracing are checked.
        TatemonogaiDataChk()    '建物外を削除
        有開口壁筋かいChk()

        Cursor.Current = Cursors.WaitCursor

        ' DXF_HyojiChk stays raised for the whole export and is cleared at label 4.
        DXF_HyojiChk = True
        StatusStrip1.Visible = False

        FileChk = 2
        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        ' DoEvents lets the disabled menus repaint before the panels are disabled and the slow
        ' DataSeiri step runs.
        Application.DoEvents()
        Panel入力状態.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ToolStrip1.Enabled = False
        main_bord.Enabled = False

        DataSeiri()

        Cursor.Current = Cursors.Default

1:      If MMKai = 1 Then
            ' MMKai is the storey being exported. Control comes back to label 1 for each later
            ' storey when multi-storey output is on.
            MessageBox.Show("１階を出力します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
        If MMKai = 2 Then
            MessageBox.Show("２階を出力します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
        If MMKai = 3 Then
            MessageBox.Show("３階を出力します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If

        SaveFileDialog1.OverwritePrompt = True
        ' The starting folder is chosen in this order: DXFDRIVE if set, then KihonFolder if it
        ' exists, then My Documents.
        If DXFDRIVE = "" Then
            If Directory.Exists(KihonFolder) Then
                SaveFileDialog1.InitialDirectory = KihonFolder
            Else
                SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            End If
        Else
            SaveFileDialog1.InitialDirectory = DXFDRIVE
        End If
        SaveFileDialog1.Filter = "ＤＸＦファイル(*.dxf)|*.dxf"
        If FileName = "" Then
            SaveFileDialog1.FileName = ""
        Else
            Wfile2 = FileName
            ' The suggested name is the current file name cut at its first dot. For example,
            ' "house.dat" becomes "house", and "a.b.c" becomes "a".
            Wfile2 = Microsoft.VisualBasic.Left$(Wfile2, InStr(Wfile2, ".") - 1)
            SaveFileDialog1.FileName = Wfile2
        End If

2:      MyButton = SaveFileDialog1.ShowDialog()
        If MyButton = Windows.Forms.DialogResult.OK Then
            ' Forward slashes are changed to backslashes so the depth count below sees every
            ' separator.
            SaveFileDialog1.FileName = Replace(SaveFileDialog1.FileName, "/", "\")
            Wfile2 = SaveFileDialog1.FileName
            Wsyu = 1
            ' Counts path separators. Wsyu starts at 1 and grows by one per stripped backslash, so
            ' a path with up to 10 backslashes reaches label 3. At 11 backslashes Wsyu hits 12 and
            ' the loop ends with a warning.
            Do Until Wsyu > 11
                If InStr(Wfile2, "\") > 0 Then
                    WTaHasp = InStr(Wfile2, "\")
                    Wfile2 = Mid(Wfile2, (WTaHasp + 1))
                    Wsyu = Wsyu + 1
                Else
                    GoTo 3
                End If
            Loop
            MessageBox.Show("フォルダの階層が深すぎて、保存できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' A path that is too deep jumps to label 4, which ends the export and skips any
            ' storeys not yet written.
            GoTo 4
3:          Cursor.Current = Cursors.WaitCursor

            ' SaveFileDXF writes the file to the name chosen in SaveFileDialog1.
            SaveFileDXF()
        End If
        ' A completion message is shown only after OK and only for storeys 1 to 3. Cancel skips
        ' both the write and the message, but the loop below still moves on.
        If MyButton = Windows.Forms.DialogResult.OK Then
            If MMKai = 1 Then
                MessageBox.Show("１階平面図ＤＸＦ出力が、完了しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                If MMKai = 2 Then
                    MessageBox.Show("２階平面図ＤＸＦ出力が、完了しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    If MMKai = 3 Then
                        MessageBox.Show("３階平面図ＤＸＦ出力が、完了しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            End If
        End If

        MMKai = MMKai + 1
        ' When MMSyuturyokuChk is set, the loop repeats until MMKai goes past Kaidate + 1. For
        ' example, with Kaidate 1, storeys 1 and 2 are offered; cancelling one storey just moves
        ' to the next.
        If MMSyuturyokuChk And MMKai <= (Kaidate + 1) Then
            GoTo 1
        End If

4:      DXF_HyojiChk = False
        ' UI state is restored here in the reverse order of the lock above.
        StatusStrip1.Visible = True
        ファイルToolStripMenuItem.Enabled = True
        ' The reading-history menu is re-enabled only if there are history entries.
        If KOJIFOLDACount > 0 Then
            読込履歴ToolStripMenuItem.Enabled = True
        End If
        編集ToolStripMenuItem.Enabled = True
        表示ToolStripMenuItem.Enabled = True
        印刷ToolStripMenuItem.Enabled = True
        環境設定ToolStripMenuItem.Enabled = True
        ヘルプToolStripMenuItem.Enabled = True
        Application.DoEvents()

        Panel入力状態.Enabled = True
        GroupBox1.Enabled = True
        GroupBox2.Enabled = True
        ToolStrip1.Enabled = True
        main_bord.Enabled = True

        Cursor.Current = Cursors.Default

        ' The autosave timer follows the saved setting rather than its state before the export.
        If JidoHozonChk = True Then
            Timer2.Enabled = True
        Else
            Timer2.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Handles both the menu item and the toolbar button. It does nothing while HojoHensyu is above
    ''' 0.
    ''' </summary>
    Private Sub 新規作成ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 新規作成ToolStripMenuItem.Click, ToolStrip新規作成.Click
        Dim Myb As DialogResult

        If HojoHensyu > 0 Then
            Exit Sub
        End If

        ' The default button is No, so pressing Enter keeps the current data.
        Myb = MessageBox.Show("新規にＤＡＴＡを作成できるように、" & Chr(13) & _
           "デフォルト状態にします。" & Chr(13) & Chr(13) & _
           "よろしいですか？", "情報", MessageBoxButtons.YesNo, _
           MessageBoxIcon.Question, _
           MessageBoxDefaultButton.Button2)
        If Myb = DialogResult.No Then
            Exit Sub
        End If

        ' The reference-drawing window is closed only when Sankozu is 100 and its form flag is
        ' set.
        If Sankozu = 100 And SankoFormChk = True Then
            SankozuSansyo.Close()
        End If
        ' Autosave is paused while the reset runs. TimerHozonChk and HozonTime are then cleared so
        ' the autosave countdown starts from zero for the new data.
        Timer2.Enabled = False
        FileName = ""
        新規作成操作()
        Me.Text = "耐震Check5"

        ListBox7.Visible = False

        If JidoHozonChk = True Then
            Timer2.Enabled = True
        Else
            Timer2.Enabled = False
        End If
        TimerHozonChk = False
        HozonTime = 0

        Panel設計概要.Select()
    End Sub

    Private Sub ヘルプ参照_Click(sender As Object, e As EventArgs) Handles ヘルプToolStripMenuItem1.Click
        ' Show is modeless, so the main form is disabled to keep input away from it while help is
        ' open.
        Me.Enabled = False
        HelpForm.Show()
    End Sub

    Private Sub 小屋裏物置の関係法令ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 小屋裏物置の関係法令ToolStripMenuItem.Click
        ' Shows an excerpt of the rule on attic storage: the added floor area is a = (h/2.1) × A.
        ' For example, h = 1.4 m and A = 6 m² give 4 m² added to the storey's floor area.
        MessageBox.Show("「施行令第４６条第４項抜粋」" & Chr(13) & Chr(13) & _
           "・・その階の床面積（その階又は上の階の小屋裏、天井裏その他" & Chr(13) & _
           "これらに類する部分に物置等を設ける場合にあっては、当該物置等の" & Chr(13) & _
           "床面積及び高さに応じて国土交通大臣が定める面積をその階の床面積" & Chr(13) & _
           "に加えた面積）・・" & Chr(13) & Chr(13) & _
           "よって、１階の床面積に、１階の小屋裏物置面積と２階の小屋裏物置" & Chr(13) & _
           "面積及びその上の小屋裏物置面積を加算します。" & Chr(13) & _
           "２・３階も同じように加算します。" & Chr(13) & Chr(13) & Chr(13) & _
           "「平１２建告第１３５１号抜粋」" & Chr(13) & Chr(13) & _
           "木造の建築物に物置等を設ける場合に階の床面積に加える面積は、" & Chr(13) & _
           "次の式によって計算した値とする。" & Chr(13) & _
           "ただし、当該物置等の水平投影面積がその存する階の床面積の" & Chr(13) & _
           "1/8以下である場合は、零とすることができる。" & Chr(13) & Chr(13) & _
           "ａ＝（ｈ/2.1）×Ａ" & Chr(13) & Chr(13) & _
           "　　ａ：階の床面積に加える面積" & Chr(13) & _
           "　　ｈ：当該物置等の内法高さの平均値" & Chr(13) & _
           "　　　　（ただし、同一階に物置等を複数個設ける場合にあっては、" & Chr(13) & _
           "　　　　　それぞれのｈのうち最大の値をとるものとする）" & Chr(13) & _
           "　　Ａ：当該物置等の水平投影面積" & Chr(13) & Chr(13) & _
           "法令の解釈については、関係検査機関等に確認すること。", "小屋裏物置の関係法令", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Friend Sub 柱金物補正１階ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 柱金物補正１階ToolStripMenuItem.Click
        ' Explains that first-floor column joints must match the second-floor joint above them,
        ' and that the first-floor N value is hidden when the second floor governs.
        MessageBox.Show("「２階建ての１階部分の柱については、" & Chr(13) & _
           "その直上にある２階部分の柱の引張力を" & Chr(13) & _
           "土台又は基礎へと伝達する必要があるため、" & Chr(13) & _
           "２階部分の柱の仕口の仕様と同等以上の" & Chr(13) & _
           "仕様とする必要がある。」" & Chr(13) & Chr(13) & _
           "２０１５年版「建築物の構造関係技術基準解説書」" & Chr(13) & _
           "１２７頁１０行あたり参照" & Chr(13) & Chr(13) & _
           "よって、２階が不利な場合は、＊付の符号で表示し、" & Chr(13) & _
           "１階のＮ値は表示しません。", "１階柱金物補正", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub 軸組と一覧ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 軸組と一覧ToolStripMenuItem.Click
        ' Explains why one-direction frame views can show different hardware from the list, which
        ' takes the worst result over the X, Y and diagonal frames.
        MessageBox.Show("軸組図の金物と接合金物一覧表の内容が違う場合" & Chr(13) & Chr(13) & _
           "一方向の軸組計算では、その方向の値しか表示され" & Chr(13) & _
           "ません。" & Chr(13) & Chr(13) & _
           "一覧表では、Ｘ・Ｙ及び斜め軸の軸組計算の結果で、" & Chr(13) & _
           "不利な内容を表示します。" & Chr(13) & Chr(13) & _
           "よって、一方向の軸組に表示される金物と違っている" & Chr(13) & _
           "場合が有りますが、別方向の軸組でその内容が確認" & Chr(13) & _
           "できます。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub 起動不具合ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 起動不具合ToolStripMenuItem.Click
        ' Tells the user how to delete the environment settings to return to the defaults.
        MessageBox.Show("・起動時に、今までと違う画面や、読込・保存ができない等、" & Chr(13) & _
           "　不具合を感じ場合" & Chr(13) & _
           "・環境設定の内容で、変更できないような内容になった場合" & Chr(13) & Chr(13) & _
           "「ファイル」「環境設定削除」より、現在の環境設定を削除し" & Chr(13) & _
           "て、起動し直すと、デフォルトに戻りますが、それまで設定し" & Chr(13) & _
           "た内容は、なくなりますので、再度、設定が必要となります。" & Chr(13) & Chr(13) & _
           "この現象が出る場合は、ＨＤＤに不具合が生じているかもし" & Chr(13) & _
           "れませんので、スキャンディスク等を考慮された方が、" & Chr(13) & _
           "良いかもしれません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub 赤枠異常ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 赤枠異常ToolStripMenuItem.Click
        ' Explains display-scaling offsets at 125% or more and the setting that corrects them.
        MessageBox.Show("Windows10で画面表示を、125%以上に設定している場合、" & Chr(13) & _
           "床・壁等の入力で、マウスの指示が予定外に表示されます。" & Chr(13) & Chr(13) & _
           "「環境設定」「グリッド・画面」「Windows画面表示」で" & Chr(13) & _
           "変更すると、予定の位置に表示されます。" & Chr(13) & _
           "ディスプレイの種類により、この補正ができない場合もあります。" & Chr(13) & Chr(13) & _
           "その他のWindowsでは、有効でないと思われます。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub 免責ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 免責ToolStripMenuItem.Click
        MessageBox.Show("このプログラムを使って生じた金銭的なトラブルまでは" & Chr(13) & _
           "関知しませんのでご了承下さい。" & Chr(13) & Chr(13) & _
           "このプログラムをインストール等した際に、Ｗｉｎｄｏｗｓ" & Chr(13) & _
           "自体が動かなくなったり、その他のプログラムが動かなく" & Chr(13) & _
           "なっても、当方には責任はありませんので、" & Chr(13) & _
           "各自で修復して下さい。" & Chr(13) & Chr(13) & _
           "当方の責任は、プログラム上のバグの修正のみ" & Chr(13) & _
           "とさせていただきます。", "プログラム使用上の免責", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub バージョン情報ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles バージョン情報ToolStripMenuItem.Click
        ' The same modeless pattern as help: the main form is disabled while the version window is
        ' open.
        Me.Enabled = False
        Versionaa.Show()
    End Sub

    Private Sub 戻るToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 戻るToolStripMenuItem.Click
        Call 前に戻る()
    End Sub

    Private Sub 選択解除ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 選択解除ToolStripMenuItem.Click
        属性編集ToolStripMenuItem.Enabled = False

        ' Clears the selected single lines and redraws the screen, then resets the drawing,
        ' deletion and area-search flags so the next click starts fresh.
        TansenSentakuKaijo()
        GamenSaihyoji()

        drawFlag = False

        TansenSakujoChk = False
        EriaSerchChk = False

    End Sub

    Private Sub 属性編集ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 属性編集ToolStripMenuItem.Click

        属性編集()

    End Sub

    ''' <summary>
    ''' Origin move for both menu items. The sender's Tag picks the scope: 1 means all data
    ''' (GenTenIDO_AllCHK True) and 2 means the displayed storey only. Any other tag only disables
    ''' undo.
    ''' </summary>
    Private Sub 原点移動ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 全ＤＡＴＡToolStripMenuItem.Click, 表示階ToolStripMenuItem.Click

        Dim W1 As Object

        ' W1 is Object and sender is late-bound, so the Tag is compared without a type check.
        W1 = sender.tag

        If W1 = 1 Then
            ファイルToolStripMenuItem.Enabled = False
            読込履歴ToolStripMenuItem.Enabled = False
            編集ToolStripMenuItem.Enabled = False
            表示ToolStripMenuItem.Enabled = False
            印刷ToolStripMenuItem.Enabled = False
            環境設定ToolStripMenuItem.Enabled = False
            ヘルプToolStripMenuItem.Enabled = False
            Application.DoEvents()
            Panel入力状態.Enabled = False
            GroupBox1.Enabled = False
            GroupBox2.Enabled = False
            ToolStrip1.Enabled = False
            main_bord.Enabled = False

            ' The move state is reset before the dialog opens: no operation pending, zero X/Y
            ' offset, and FromZokuseiHensyu1 set to 1.
            GenTenSousaCHK = False

            GenTenIDO_AllCHK = True

            FromZokuseiHensyu1 = 1

            GenTenSousaX = 0
            GenTenSousaY = 0

            ' The dialog is modeless, so this handler returns with the whole UI still locked.
            zokuseihensyu1.Show()
        ElseIf W1 = 2 Then
            ファイルToolStripMenuItem.Enabled = False
            読込履歴ToolStripMenuItem.Enabled = False
            編集ToolStripMenuItem.Enabled = False
            表示ToolStripMenuItem.Enabled = False
            印刷ToolStripMenuItem.Enabled = False
            環境設定ToolStripMenuItem.Enabled = False
            ヘルプToolStripMenuItem.Enabled = False
            Application.DoEvents()
            Panel入力状態.Enabled = False
            GroupBox1.Enabled = False
            GroupBox2.Enabled = False
            ToolStrip1.Enabled = False
            main_bord.Enabled = False

            GenTenSousaCHK = False

            GenTenIDO_AllCHK = False

            FromZokuseiHensyu1 = 1

            GenTenSousaX = 0
            GenTenSousaY = 0

            zokuseihensyu1.Show()
        End If

        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False

    End Sub

    ''' <summary>
    ''' Two-point move. There is no dialog; the user clicks on the board instead. Tag 1 moves all
    ''' data and tag 2 the displayed storey, as in the origin move.
    ''' </summary>
    Private Sub データ２点移動ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 全ＤＡＴＡ２ToolStripMenuItem.Click, 表示階２ToolStripMenuItem.Click

        Dim W1 As Object

        W1 = sender.tag

        If W1 = 1 Then
            ファイルToolStripMenuItem.Enabled = False
            読込履歴ToolStripMenuItem.Enabled = False
            編集ToolStripMenuItem.Enabled = False
            表示ToolStripMenuItem.Enabled = False
            印刷ToolStripMenuItem.Enabled = False
            環境設定ToolStripMenuItem.Enabled = False
            ' Unlike the origin move, the help menu, the input panel and the board stay enabled
            ' because the clicks land on the board. Only individual toolbar buttons are disabled.
            GroupBox1.Enabled = False
            GroupBox2.Enabled = False
            ToolStrip新規作成.Enabled = False
            ToolStrip開く.Enabled = False
            ToolStrip保存.Enabled = False
            ToolStrip印刷.Enabled = False
            ToolStrip概要.Enabled = False
            ToolStrip計算結果.Enabled = False
            ToolStripＸ方向軸組.Enabled = False
            ToolStripＹ方向軸組.Enabled = False
            ToolStrip斜め軸組.Enabled = False

            GenTenSousaCHK = False

            GenTenIDO_AllCHK = True

            ' DXF_IdoChk marks the two-point move as active for the mouse handlers, and drawFlag
            ' is cleared so no drawing is in progress.
            DXF_IdoChk = True

            drawFlag = False

            ' The status texts are saved in Word1 and Word2 so they can be put back after the
            ' prompt is replaced.
            Word1 = ToolStripStatusLabel1.Text
            Word2 = ToolStripStatusLabel2.Text

            ' The prompt asks for a left click on the start point; a right click ends the move.
            ToolStripStatusLabel1.Text = "　始点を左クリック　　***終了の場合は、右クリック***"
            ToolStripStatusLabel2.Text = "２点移動"

        ElseIf W1 = 2 Then
            ファイルToolStripMenuItem.Enabled = False
            読込履歴ToolStripMenuItem.Enabled = False
            編集ToolStripMenuItem.Enabled = False
            表示ToolStripMenuItem.Enabled = False
            印刷ToolStripMenuItem.Enabled = False
            環境設定ToolStripMenuItem.Enabled = False
            GroupBox1.Enabled = False
            GroupBox2.Enabled = False
            ToolStrip新規作成.Enabled = False
            ToolStrip開く.Enabled = False
            ToolStrip保存.Enabled = False
            ToolStrip印刷.Enabled = False
            ToolStrip概要.Enabled = False
            ToolStrip計算結果.Enabled = False
            ToolStripＸ方向軸組.Enabled = False
            ToolStripＹ方向軸組.Enabled = False
            ToolStrip斜め軸組.Enabled = False

            GenTenSousaCHK = False

            GenTenIDO_AllCHK = False

            DXF_IdoChk = True

            drawFlag = False

            Word1 = ToolStripStatusLabel1.Text
            Word2 = ToolStripStatusLabel2.Text

            ToolStripStatusLabel1.Text = "　始点を左クリック　　***終了の場合は、右クリック***"
            ToolStripStatusLabel2.Text = "２点移動"
        End If

        戻るToolStripMenuItem.Enabled = False
        ' Undo is disabled on both the menu and the toolbar whatever the tag, including tags that
        ' start no move.
        ToolStrip戻る.Enabled = False

    End Sub


End Class
