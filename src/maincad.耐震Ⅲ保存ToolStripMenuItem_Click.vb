' Handles main-form menu commands: saving the diagnosis data after a registration and USB key
' check, deleting the environment settings file, removing leftover work files after an abnormal
' exit, and starting floor-plan DXF export for the current floor or from floor 1. The save handler
' works through form-level state: PTypeChk holds the registration state, Timer2 is stopped while a
' handler runs and restarted only when JidoHozonChk is True, and Ta5work.DAT in TempPath supplies
' the helper-process details. Both delete handlers close the form afterwards, so the user must
' restart. The DXF handlers only set MMSyuturyokuChk and MMKai before calling the shared export
' routine.
Option Explicit On
Imports Microsoft.VisualBasic
Imports System.IO
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports System.Math
Imports Microsoft.Win32
Imports System.IO.Directory   'ディレクトリー名を取得するため

Imports System.Drawing       'フォントの取得に使用

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '保存フォルダー

    'Hasp関連
    '耐震環境設定.datが作成されていない場合、押された転出及びCloseボタンでForm_Queryunloadイベントが発生しないように対処する

    'Hasp関連

    '' 2013/04/09
    '' 全部平面Ｄｘｆの出力用事前処理

    Private Sub 耐震Ⅲ保存ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 耐震Ⅲ保存ToolStripMenuItem.Click
        Dim BUF1 As String              'バッファー
        Dim BUF2 As Date                'バッファー
        Dim Pc As Process               'プロセス変数

        ''2013/02/22
        ''3階建ての伏図･軸組図･立面図チェック画面を閉じる
        If Sankozu = 100 And SankoFormChk = True Then
            ' The check-drawing window is closed only when both conditions hold: Sankozu is 100
            ' and SankoFormChk is True.
            SankozuSansyo.Close()
        End If

        '' 体験版ならこれ以上進めないようにする
        If PTypeChk = 1 Then
            ' PTypeChk = 1 is the trial state, so nothing below runs and nothing is saved.
            MessageBox.Show("体験版なので、保存できません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' For these two PTypeChk values only the detailed-diagnosis restriction is applied. Every
        ' other value needs one of the Ta5HspCk helper processes to be running.
        If PTypeChk = 759746300 Or PTypeChk = 759746315 Then

            ''2013/02/07
            ''ユーザー登録内容により制限　追加
            '' 精密診断禁止コード
            If PTypeChk = 759746300 And TaiShindan = 2 Then
                MessageBox.Show("ユーザー登録内容より、精密診断は、保存できません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Else

            ' TaiShindan = 2 is the detailed diagnosis, which this registration value may not
            ' save.
            If PTypeChk = 859746220 And TaiShindan = 2 Then
                MessageBox.Show("ユーザー登録内容より、精密診断は、保存できません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            '' 耐震診断キーが有る場合
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" Then
                '' 確認可能
                For Each Pc In Process.GetProcesses() '実行中の全プロセスについて繰り返し
                    ' A helper counts only if its exe is in the startup folder and a process with
                    ' the same name is running. Finding it jumps to FM1 and skips the failure
                    ' branch below.
                    If Pc.ProcessName = "Ta5HspCk2" Then
                        GoTo FM1
                    End If
                Next
            End If

            '' 設計施工キーが有る場合
            If Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                '' 確認可能
                For Each Pc In Process.GetProcesses() '実行中の全プロセスについて繰り返し
                    If Pc.ProcessName = "Ta5HspCk1" Then
                        GoTo FM1
                    End If
                Next
            End If

            '' 確認不可
            MessageBox.Show("HASP(USB)キーが、確認出来なくなりました。", "HASP確認不可", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            ' If neither helper is found, PTypeChk drops to the trial value, so later saves stop
            ' at the first check.
            PTypeChk = 1
            Exit Sub
FM1:
        End If

        ' Timer2 stays off for the whole save and is switched back on near the end only when
        ' JidoHozonChk is True.
        Timer2.Enabled = False

        ''HASPのチェック
        If PTypeChk <> 1 Then

            ''END PROの後に耐震診断プログラムが終わる直前に計算書をするとＢＵＧ って事もあるから
            ''またＨＡＳＰ終了後エラーも有り そのため診断プログラムの存在を探す
            ''2012/08/27
            If Not Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) = "" Or _
                Not Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) = "" Then

                ''2012/05/30
                ''診断プログラムが動いていればHASP処理をする
                If Dir(TempPath & "Ta5work.DAT") <> "" Then

                    ' Ta5work.DAT is read as three lines in a fixed order: the diagnosis kind, the
                    ' USB ID and a date. Reading the third line into a Date converts the text, so
                    ' text that is not a date raises an error here.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input, OpenAccess.Default)

                    '診断種類 
                    BUF1 = LineInput(fileNO)

                    ''2011/06/18
                    '' USBIDも保存している
                    USBID = LineInput(fileNO)

                    '' 日付データ
                    BUF2 = LineInput(fileNO)

                    ''ファイルクローズ
                    FileClose(fileNO)

                    ' The diagnosis kind must match the running helper: 一般耐震診断 needs Ta5HspCk1 and
                    ' 精密耐震診断 needs Ta5HspCk2. Any other text sets the trial value.
                    Select Case BUF1
                        Case "一般耐震診断"
                            '' プロセスの起動を確認する
                            For Each Pc In Process.GetProcesses() '実行中の全プロセスについて繰り返し
                                If Pc.ProcessName = "Ta5HspCk1" Then
                                    '' 再度保管日時をチェックする
                                    If Abs(DateDiff("d", Datechk, BUF2)) < 1 Then       '日付
                                        PTypeChk = 859746220
                                    Else
                                        PTypeChk = 1
                                    End If
                                    ' The jump to FM2 skips the PTypeChk = 1 line that runs when
                                    ' the loop finds no matching process.
                                    GoTo FM2
                                End If
                            Next
                            '_Ta5work.DATがあるが、診断プロセスがない場合
                            PTypeChk = 1
FM2:
                        Case "精密耐震診断"
                            '' プロセスの起動を確認する
                            For Each Pc In Process.GetProcesses() '実行中の全プロセスについて繰り返し
                                If Pc.ProcessName = "Ta5HspCk2" Then
                                    '' 再度保管日時をチェックする
                                    If Abs(DateDiff("d", Datechk, BUF2)) < 1 Then       '日付
                                        PTypeChk = 859746225
                                    Else
                                        PTypeChk = 1
                                    End If
                                    GoTo FM3
                                End If
                            Next
                            '_Ta5work.DATがあるが、診断プロセスがない場合
                            PTypeChk = 1
FM3:
                        Case Else
                            '他の化け物
                            PTypeChk = 1

                    End Select
                Else
                    ' If a helper exe exists but Ta5work.DAT does not, the state falls back to
                    ' trial.
                    PTypeChk = 1      '耐震診断プログラムが稼働していない場合の処理
                End If
            Else

                ' With no helper exe installed, the registration data is read from the registry
                ' instead. Each stored value is Base64 text decoded as UTF-8, and an empty value
                ' is left as an empty string.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    '' レジストリがない場合
                Else
                    Dim DEC As Byte() = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(DEC)
                End If
                ' ''2015/9/7 PCIDB
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                    '' レジストリがない場合
                Else
                    Dim DEC As Byte() = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(DEC)
                End If

                ' Time_PASSWORD(0) is built from four 4-character settings in Ktsc01 to Ktsc04
                ' order. A value of any other length adds nothing. Each piece is TegWbb characters
                ' taken from position TegWbb.
                Time_PASSWORD(0) = ""
                BUF1 = GetSetting("MineLix", "Settei", "Ktsc01", "")      ' 4ケタ
                If Len(BUF1) = 4 Then
                    'abkに保存ｎ西暦入っている年月日を取得する
                    Time_PASSWORD(0) = Mid(BUF1, TegWbb, TegWbb)
                End If
                BUF1 = GetSetting("MineLix", "Settei", "Ktsc02", "")      ' 4ケタ
                If Len(BUF1) = 4 Then
                    'abkに保存ｎ西暦入っている年月日を取得する
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(BUF1, TegWbb, TegWbb)
                End If
                BUF1 = GetSetting("MineLix", "Settei", "Ktsc03", "")      ' 4ケタ
                If Len(BUF1) = 4 Then
                    'abkに保存ｎ西暦入っている年月日を取得する
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(BUF1, TegWbb, TegWbb)
                End If
                BUF1 = GetSetting("MineLix", "Settei", "Ktsc04", "")      ' 4ケタ
                If Len(BUF1) = 4 Then
                    'abkに保存ｎ西暦入っている年月日を取得する
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(BUF1, TegWbb, TegWbb)
                End If

                Time_PASSWORD(3) = ""
                Dim regKey As Microsoft.Win32.RegistryKey
                ' The key under HKEY_CURRENT_USER is opened read-only. If it is missing, the code
                ' jumps to GoHoutei and Time_PASSWORD(3) stays empty.
                regKey = Registry.CurrentUser
                regKey = regKey.OpenSubKey(abkTaPw)
                If regKey Is Nothing Then
                    GoTo GoHoutei
                End If
                ' CStr of a missing value gives an empty string, whose length of 0 fails the
                ' 4-character test, so an absent ProNo entry is simply skipped.
                BUF1 = CStr(regKey.GetValue("ProNo01"))      ' 4ケタ
                If Len(BUF1) = 4 Then
                    'abkに保存ｎ西暦入っている年月日を取得する
                    Time_PASSWORD(3) = Mid(BUF1, TegWbb, TegWbb)
                End If
                BUF1 = CStr(regKey.GetValue("ProNo02"))      ' 4ケタ
                If Len(BUF1) = 4 Then
                    'abkに保存ｎ西暦入っている年月日を取得する
                    Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(BUF1, TegWbb, TegWbb)
                End If
                BUF1 = CStr(regKey.GetValue("ProNo03"))      ' 4ケタ
                If Len(BUF1) = 4 Then
                    'abkに保存ｎ西暦入っている年月日を取得する
                    Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(BUF1, TegWbb, TegWbb)
                End If
                BUF1 = CStr(regKey.GetValue("ProNo04"))      ' 4ケタ
                If Len(BUF1) = 4 Then
                    'abkに保存ｎ西暦入っている年月日を取得する
                    Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(BUF1, TegWbb, TegWbb)
                End If


' The state is reset to trial first, so any change to PTypeChk on this path has to come from
' PasswordCHK17. That routine is called only when PASSWORD1 was found.
GoHoutei:
                ''あえてBASIC版と同じにする
                PTypeChk = 1
                ''**************************
                ''確認不具で終了のため 追加
                ''**************************
                If PASSWORD1 <> "" Then
                    PasswordCHK17()
                End If

            End If

            'レジストリに書きに漏れに対処する
            If PTypeChk = 1 Then
                ' Close() is requested whenever the check above ended in the trial state.
                Close()
            End If

        End If


        階上ＤＡＴＡ削除()

        開口壁耐力の検討()

        ' FileChk is set to 10 just before 名前保存操作 runs.
        FileChk = 10          'ファイルチェッシュ用　ＮＯ  入力がそのまま　ＮＯ　９まで

        名前保存操作()
        ' The timer is restored the same way in every handler in this file, following
        ' JidoHozonChk.
        If JidoHozonChk = True Then
            Timer2.Enabled = True
        Else
            Timer2.Enabled = False
        End If


        ' The flag is cleared and HozonTime is reset to 0 after every save, so counting starts
        ' again from this save.
        TimerHozonChk = False               '追加筋、面材のフラグをクリヤー

        'カウンタークリヤー
        HozonTime = 0
        '概要の検討段階の保存処理の場合

        If ToolStrip概要.Checked = True Then
            ' While the summary view is checked, focus is moved to the panel for the open tab. The
            ' tab-to-panel mapping depends on TaiShindan and TaiShindanKOHO. VB evaluates And
            ' before Or, so each condition reads as alternatives of And groups. Example:
            ' TaiShindan = 1, TaiShindanKOHO = 1 and tab 3 select Panel2.
            If TabControl1.SelectedIndex = 0 Then
                Panel設計概要.Select()
            ElseIf TabControl1.SelectedIndex = 1 Then
                Panel特殊壁.Select()
            ElseIf TaiShindan = 1 And TabControl1.SelectedIndex = 2 Then
                '一般診断で壁開口の場合
            ElseIf TaiShindan = 1 And (TaiShindanKOHO = 1 Or TaiShindanKOHO = 3) And TabControl1.SelectedIndex = 3 Or _
                TaiShindan = 1 And TaiShindanKOHO = 2 And TabControl1.SelectedIndex = 2 Then
                Panel2.Select()
            ElseIf TaiShindan = 1 And ((TaiShindanKOHO = 1 Or TaiShindanKOHO = 3) And TabControl1.SelectedIndex = 4 Or _
                TaiShindanKOHO = 2 And TabControl1.SelectedIndex = 3) Or _
                TaiShindan = 2 And TabControl1.SelectedIndex = 2 Then
                ' For example, TaiShindan = 2 with tab 2 lands here and selects Panel3.
                Panel3.Select()
            ElseIf TaiShindan = 2 And TabControl1.SelectedIndex = 3 Then
                Panel4.Select()
            ElseIf TaiShindan = 1 And (TaiShindanKOHO = 1 Or TaiShindanKOHO = 3) And TabControl1.SelectedIndex = 5 Or _
                TaiShindanKOHO = 2 And TabControl1.SelectedIndex = 4 Or _
                TaiShindan = 2 And TabControl1.SelectedIndex = 4 Then
            ElseIf TaiShindan = 1 And (TaiShindanKOHO = 1 Or TaiShindanKOHO = 3) And TabControl1.SelectedIndex = 6 Or _
                TaiShindanKOHO = 2 And TabControl1.SelectedIndex = 5 Or _
                TaiShindan = 2 And TabControl1.SelectedIndex = 5 Then
                ' The branch just above has no body, so its tabs get no panel focus.
                Panel7.Select()
            End If
        End If

    End Sub
    ''' <summary>
    ''' The delete handlers default to the No button, so pressing Enter cancels.
    ''' </summary>
    Private Sub 環境設定削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 環境設定削除ToolStripMenuItem.Click

        Timer2.Enabled = False
        If MessageBox.Show("環境設定ファイル「耐震環境設定.dat」を削除します。" & vbCr & vbCr & _
           "尚、今まで保存しているDATAは削除しません。" & vbCr & vbCr & "よろしいですか？", "確認", _
           MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then

            ' An empty Dir result means the file is absent. In that case nothing is deleted and
            ' the form stays open.
            If Dir(KihonFolder & "\耐震環境設定.dat", FileAttribute.Normal) = "" Then
            Else
                ''Ver14.12変更                        
                If FozonHenkoChk2 = True Then
                    ' FozonHenkoChk2 chooses between File.Delete and the VB Kill statement for
                    ' removing the file.
                    File.Delete(KihonFolder & "\耐震環境設定.dat")
                Else
                    Kill(KihonFolder & "\耐震環境設定.dat")
                End If
                MessageBox.Show("削除が完了しました。" & vbCr & vbCr & _
                                "耐震Ｃｈｅｃｋを終了します。" & vbCr & "再度起動してください。" & vbCr & vbCr & _
                                "デフォルトの状態で起動します。" & vbCr & _
                                "今まで保存しているDATAは、削除していません。" & vbCr & "デフォルトのフォルダ以外に保存されている場合は、" & vbCr & "そのフォルダに合わせると、読み込みできます。", _
                                  "削除完了", MessageBoxButtons.OK, MessageBoxIcon.Information)
                '' 耐震環境設定.datファイル無し
                KankyoDataChk = False
                ' KankyoDataChk is set to False before Close() is called, recording that the
                ' settings file is gone.
                Close()
            End If
        End If
        If JidoHozonChk = True Then
            Timer2.Enabled = True
        Else
            Timer2.Enabled = False
        End If

    End Sub
    Private Sub 回避措置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 回避措置ToolStripMenuItem.Click

        Timer2.Enabled = False
        If MessageBox.Show("プログラムが異常終了した場合、次回起動時に不具合が" & vbCr & _
                           "生じることがあります。" & vbCr & vbCr & _
                           "不具合を回避する作業をしますが、よろしいでしょうか？" & vbCr & vbCr & _
                           "作業終了後、プログラムを終了しますので、DATAは保存" & vbCr & _
                           "して於いて下さい。", "異常終了後の回避措置", MessageBoxButtons.YesNo, _
                           MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then

            ' Each work file is deleted only if Dir finds it. Once Ta5work.DAT is gone, a later
            ' save where a helper exe exists takes the no-work-file path and falls to the trial
            ' value.
            If Dir(TempPath & "Ta5KidoPCdai.DAT") = "" Then
            Else
                ''Ver14.12変更                        
                If FozonHenkoChk2 = True Then
                    File.Delete(TempPath & "Ta5KidoPCdai.DAT")
                Else
                    Kill(TempPath & "Ta5KidoPCdai.DAT")
                End If
            End If

            If Dir(TempPath & "Ta5work.DAT") = "" Then
            Else
                ''Ver14.12変更                        
                If FozonHenkoChk2 = True Then
                    File.Delete(TempPath & "Ta5work.DAT")
                Else
                    Kill(TempPath & "Ta5work.DAT")
                End If

            End If

            MessageBox.Show("作業が完了しました。" & vbCr & vbCr & _
                            "耐震Ｃｈｅｃｋを終了します。" & vbCr & _
                            "再度起動してください。", "作業完了", MessageBoxButtons.OK, MessageBoxIcon.Information)
            '' 耐震環境設定.datファイル無し
            KankyoDataChk = False
            ' The form closes after the cleanup whether or not either file existed.
            Close()
        End If
        If JidoHozonChk = True Then
            Timer2.Enabled = True
        Else
            Timer2.Enabled = False
        End If

    End Sub
    '' 2013/04/09
    '' 全部平面Ｄｘｆの出力用　事前処理
    Private Sub ＤＸＦ出力当階ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ＤＸＦ出力当階ToolStripMenuItem.Click

        ' Current-floor export: MMKai starts at the floor shown in Kaisu and MMSyuturyokuChk is
        ' False.
        MMSyuturyokuChk = False
        MMKai = Kaisu
        Call 平面図ＤＸＦ出力()

    End Sub
    Private Sub ＤＸＦ出力全階ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ＤＸＦ出力全階ToolStripMenuItem.Click

        ' All-floor export: MMSyuturyokuChk is True and MMKai starts from floor 1.
        MMSyuturyokuChk = True
        MMKai = 1
        Call 平面図ＤＸＦ出力()

    End Sub
End Class
