' Handles closing of the main form: it asks for confirmation and, on Yes, saves load records,
' clears temporary CAD files and updates a shared instance-count file in the temp folder. If that
' count shows other instances still running, it lowers the count and jumps straight to closing
' child forms, skipping work-file deletion, helper-process shutdown and settings persistence. For
' the last instance, it deletes the count and work files, calls objProcess.Kill when a helper
' process name matches, copies window bounds, drive paths and form settings into KankyoSettei,
' writes them out if KankyoDataChk is set, removes the autosave file, then closes open child
' forms.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "Fields"

    ''' <summary>
    ''' When True at close, KankyoSettei is written to the settings file in KihonFolder; when False
    ''' that file is left as it is.
    ''' </summary>
    Dim KankyoDataChk As Boolean '下部情報バー表示フラグ：True 情報バー表示中／False 情報バー非表示中
    ''' <summary>
    ''' Instance count read from the first line of Ta5KidoPCdai.DAT; a value of 1 means this is the
    ''' last running instance.
    ''' </summary>
    Dim KidoPCdai As Integer '起動PC台数
    ''' <summary>
    ''' Cumulative count from the file's second line, written back unchanged when the count is
    ''' decremented.
    ''' </summary>
    Dim KidoPCdaiTotalNo As Integer '起動PC累計台数
#End Region

#Region "Form Close Event"
    Private Sub maincad_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim p As System.Diagnostics.Process
        Dim hpKankyoDataPath As String = ""
        Dim hKankyoDataPath As String = ""
        Dim Kanri As String = ""
        Dim intFreeFile As Integer

        intFreeFile = 0

        ' Button2 (No) is the default, so pressing Enter keeps the program open; any answer other
        ' than Yes sets e.Cancel.
        If MessageBox.Show("終了します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then
            e.Cancel = True
        Else
            GamenHyojiChk = True

            '読込済記録の保存　※2018.04.01
            If KOJIFOLDACount > 0 Then
                読込記録保存()
            End If


            TempCad削除()

            'ＰＣ台数ファイル確認
            If Dir(TempPath & "Ta5KidoPCdai.DAT", FileAttribute.Normal) <> "" Then
                ' The file holds two lines, current count then cumulative count; CInt throws if
                ' either line is not numeric.
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath & "Ta5KidoPCdai.DAT", OpenMode.Input)
                KidoPCdai = CInt(LineInput(fileNO)) '起動台数
                KidoPCdaiTotalNo = CInt(LineInput(fileNO)) '起動台数累計
                FileClose(fileNO)
            Else
                ' With no count file, this is treated as the only running instance, so the full
                ' shutdown path runs.
                KidoPCdai = 1 '起動台数
            End If

            '「Ta5KidoPCdai.DAT」ファイル削除または書込み
            If KidoPCdai = 1 Then
                'テンポラリーフォルダー内の解析計算終了残しファイルを消去　※2018.12.17 消去
                If Dir(TempPath & "Ta5KidoPCdai.DAT", FileAttribute.Normal) <> "" Then
                    ' Both branches delete the file; FozonHenkoChk2 only chooses between
                    ' File.Delete and the VB Kill statement, a pattern repeated for every deletion
                    ' below.
                    If FozonHenkoChk2 = True Then
                        System.IO.File.Delete(TempPath & "Ta5KidoPCdai.DAT")
                    Else
                        Kill(TempPath & "Ta5KidoPCdai.DAT")
                    End If
                End If
            Else
                ' Example: a file holding 3 and 10 is rewritten as 2 and 10, and the GoTo skips
                ' the work file, helper shutdown and settings save because other instances still
                ' depend on them.
                KidoPCdai = KidoPCdai - 1
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath & "Ta5KidoPCdai.DAT", OpenMode.Output)
                PrintLine(fileNO, KidoPCdai)
                PrintLine(fileNO, KidoPCdaiTotalNo)
                FileClose(fileNO)
                GoTo ProjectClose
            End If


            ''Ta5HspCk2 Wクリック防止用キャラクタホストアプリケーション
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" Then
                '２重起動防止用ワーク削除
                If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                    If FozonHenkoChk2 = True Then
                        System.IO.File.Delete(TempPath & "Ta5work.DAT")
                    Else
                        Kill(TempPath & "Ta5work.DAT") '２重起動防止用ワーク削除
                    End If
                End If
                ' On the first process named Ta5HspCk2 it calls objProcess.Kill and jumps past the
                ' Ta5HspCk1 block, so at most one Kill call is made per close.
                For Each p In System.Diagnostics.Process.GetProcesses()
                    'キャラクタホストアプリケーション プロセス
                    If p.ProcessName = "Ta5HspCk2" Then
                        'キャラクタホストアプリケーション終了
                        objProcess.Kill() 'HSP

                        GoTo 再CH2後ProjectClose
                    End If
                Next p
            End If
            '簡易版用 最新版と2種ある(""は空)
            ''Ta5HspCk1 Wクリック防止用キャラクタホストアプリケーション
            If Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                '２重起動防止用ワーク削除
                If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                    If FozonHenkoChk2 = True Then
                        System.IO.File.Delete(TempPath & "Ta5work.DAT")
                    Else
                        Kill(TempPath & "Ta5work.DAT") '２重起動防止用ワーク削除
                    End If
                End If
                ' Reached only when Ta5HspCk2.exe is absent or no process with that name is
                ' running.
                For Each p In System.Diagnostics.Process.GetProcesses()
                    'キャラクタホストアプリケーション プロセス
                    If p.ProcessName = "Ta5HspCk1" Then
                        'キャラクタホストアプリケーション終了
                        objProcess.Kill() 'HSP

                        GoTo 再CH1後ProjectClose
                    End If
                Next p
            End If

再CH1後ProjectClose:
再CH2後ProjectClose:
            ' Bounds are captured only in the Normal state ("0"), so closing while maximized keeps
            ' the previously saved restore bounds while still recording the maximized state in
            ' slot 4.
            If Me.WindowState <> FormWindowState.Minimized Then
                KankyoSettei(4) = CStr(Me.WindowState)
                If KankyoSettei(4) = "0" Then
                    '実行時は、「 元に戻す( 縮小表示 ) 」の時の座標値とする　※2015.10.09
                    KankyoSettei(0) = CStr(Me.Left)
                    KankyoSettei(1) = CStr(Me.Top)
                    KankyoSettei(2) = CStr(Me.Width)
                    KankyoSettei(3) = CStr(Me.Height)
                End If
            End If

            ' Drive settings go into fixed slots 39 and 45 to 49 of the array that is written out
            ' below.
            KankyoSettei(39) = WallstatDRIVE 'パス作成時使用ドライブ情報
            KankyoSettei(45) = DATADRIVE 'パス作成時使用ドライブ情報
            KankyoSettei(46) = DXFDRIVE 'パス作成時使用ドライブ情報
            KankyoSettei(47) = WEEDRIVE 'パス作成時使用ドライブ情報
            KankyoSettei(48) = T3DATADRIVE 'パス作成時使用ドライブ情報
            KankyoSettei(49) = TaihiDRIVE 'パス作成時使用ドライブ情報

            '楕円形状による変形を検討 配列にデータを保存する
            KankyoSettei(420) = CStr(KoFormSettei(0, 0))
            ' Each KoFormSettei row's two columns fill consecutive slots: rows 0 to 6 map to slots
            ' 420 to 433 and rows 8 to 12 to slots 434 to 443.
            KankyoSettei(421) = CStr(KoFormSettei(0, 1))
            KankyoSettei(422) = CStr(KoFormSettei(1, 0))
            KankyoSettei(423) = CStr(KoFormSettei(1, 1))
            KankyoSettei(424) = CStr(KoFormSettei(2, 0))
            KankyoSettei(425) = CStr(KoFormSettei(2, 1))
            KankyoSettei(426) = CStr(KoFormSettei(3, 0))
            KankyoSettei(427) = CStr(KoFormSettei(3, 1))
            KankyoSettei(428) = CStr(KoFormSettei(4, 0))
            KankyoSettei(429) = CStr(KoFormSettei(4, 1))
            KankyoSettei(430) = CStr(KoFormSettei(5, 0))
            KankyoSettei(431) = CStr(KoFormSettei(5, 1))
            KankyoSettei(432) = CStr(KoFormSettei(6, 0))
            KankyoSettei(433) = CStr(KoFormSettei(6, 1))
            KankyoSettei(434) = CStr(KoFormSettei(8, 0))
            KankyoSettei(435) = CStr(KoFormSettei(8, 1))
            KankyoSettei(436) = CStr(KoFormSettei(9, 0))
            KankyoSettei(437) = CStr(KoFormSettei(9, 1))
            KankyoSettei(438) = CStr(KoFormSettei(10, 0))
            KankyoSettei(439) = CStr(KoFormSettei(10, 1))
            KankyoSettei(440) = CStr(KoFormSettei(11, 0))
            KankyoSettei(441) = CStr(KoFormSettei(11, 1))
            KankyoSettei(442) = CStr(KoFormSettei(12, 0))
            KankyoSettei(443) = CStr(KoFormSettei(12, 1))

            'KankyoSetteiの保存
            '-変更が有る場合  保存
            If KankyoDataChk = True Then
                hKankyoDataPath = KihonFolder & "\" & "耐震環境設定.dat"

                Kanri = Dir(hKankyoDataPath, FileAttribute.Normal)
                ' The old file is deleted first because opening in Binary mode does not truncate,
                ' so a shorter write would otherwise leave stale trailing bytes.
                If Kanri <> "" Then
                    If FozonHenkoChk2 = True Then
                        System.IO.File.Delete(hKankyoDataPath)
                    Else
                        Kill(hKankyoDataPath)
                    End If
                End If

                fileNO = FreeFile()
                FileOpen(fileNO, hKankyoDataPath, OpenMode.Binary, OpenAccess.Write)
                FilePut(fileNO, KankyoSettei)
                FileClose(fileNO)
            End If

            'キャラクタＣＡＤの自動保存ファイルの保存前に削除　※2015.10.08
            hKankyoDataPath = KihonFolder & "\" & "AUTOSAVE.ta5n"
            ' The autosave file is removed on every last-instance close that gets this far, so it
            ' remains only when the program ended without reaching this point.
            Kanri = Dir(hKankyoDataPath, FileAttribute.Normal)
            If Kanri <> "" Then
                If FozonHenkoChk2 = True Then
                    System.IO.File.Delete(hKankyoDataPath)
                Else
                    Kill(hKankyoDataPath)
                End If
            End If

' Both the last-instance path and the other-instances path arrive here; each child form is closed
' only when its open flag is True.
ProjectClose:
            If SankoFormChk = True Then SankozuSansyo.Close()
            If ZokuseiHensyuFormChk = True Then zokuseihensyu.Close()
            If ZokuseiHensyu1FormChk = True Then zokuseihensyu1.Close()
            If KeisanKekkaFormChk = True Then keisan_kekka.Close()
            If KankyoFormChk = True Then kankyo.Close()
            If InsatuFormChk = True Then insatu.Close()
            If HeikoHukusyaChk = True Then OffsetBord.Close()
            If SekeiFormChk = True Then sekeisya.Close()
            If SetugoKekkaFormChk = True Then SetugoKekka.Close()

            If HAYAIMONOGATI = True Then
                ' KanriPCname is searched for as a hidden file, and its attributes are reset to
                ' Normal before deletion so that a read-only attribute cannot make File.Delete
                ' fail.
                Kanri = Dir(KanriPCname, FileAttribute.Hidden)
                If Kanri <> "" Then
                    SetAttr(KanriPCname, FileAttribute.Normal)
                    System.IO.File.Delete(KanriPCname)
                End If
            End If
        End If

    End Sub
#End Region

End Class
