Option Explicit On

Imports Microsoft.Win32
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Text
Imports System.IO
Imports System.Drawing.Printing
Imports System.Security.Cryptography

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '''''''''''''''''''''''''''''''''''''''''''''''''''''
    '耐震診断ﾃﾞｰﾀ倒壊解析用出力処理
    '''''''''''''''''''''''''''''''''''''''''''''''''''''

    Private Sub 倒壊解析用出力()
        ' Collects the diagnosis inputs, results, findings and plan data into three Object arrays
        ' and writes them one after another to a binary file. Every value has a fixed index, and
        ' those indexes are the file layout, so moving any assignment changes the format the
        ' reader expects. The licence state is checked before the data is collected and checked
        ' again before the file is written.
        Dim FileDate As Date
        ' Records which licence path succeeded. The first pass stores "取得" after a matching helper
        ' process, or "特定" on the registry path. Every field check accepts 859746220 and 859746225
        ' only with "取得", and 759746300 and 759746315 only with "特定". The second pass overwrites
        ' it with "壁量計算", and no field check runs after that.
        Dim Wpass As String
        ' Each array has 36001 slots, 0 to 36000, and every slot is written. Slots that are never
        ' assigned stay Nothing but still take their place in the file.
        Dim DiskOutPut(36000), DiskOutPut2(36000), DiskOutPut3(36000) As Object
        ' Full path of the output file. It is used to delete an existing file, for the direct
        ' write, and as the copy target on the Templates path.
        Dim StrF As String
        ' File-name part of the chosen path, left after the folder segments are stripped. It names
        ' the intermediate file in the Templates folder and stays empty unless FileChk is 200.
        Dim Sfile As String
        ' Scratch string reused for every settings and registry read in both passes. Each read
        ' replaces the previous value before its length test.
        Dim TASETSU As String

        ' Working copy of the dialog path. Each pass of the split loop removes one leading folder
        ' segment from it.
        Dim stry As String
        ' Holds the result of Dir on the target path. A non-empty result means a file is already
        ' there.
        Dim filedel As String
        Dim i As Integer
        Dim j As Integer

        Sfile = ""
        ' Starting empty matters. Before the second pass, an empty Wpass counts as a failed first
        ' pass, and the loop is left without writing.
        Wpass = ""
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' All ten values start at 0. Only the branches below set them, and the export continues
        ' past 202 only if every one holds the value set there.
        HozonkakuninChk1 = 0
        HozonkakuninChk2 = 0
        HozonkakuninChk3 = 0
        HozonkakuninChk4 = 0
        HozonkakuninChk5 = 0
        HozonkakuninChk6 = 0
        HozonkakuninChk7 = 0
        HozonkakuninChk8 = 0
        HozonkakuninChk9 = 0
        HozonkakuninChk0 = 0

        ' The loop body never repeats. Each pass leaves through Exit While at 194 or 1537, or
        ' through Exit Sub.
        While True
            ' When PTypeChk is already 1, the method does nothing. The loop is left at once and no
            ' file is written.
            If PTypeChk <> 1 Then

                ' If either helper executable sits in the startup folder, the work file and
                ' running processes are used. Otherwise the registry values are used.
                If Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" _
                                                                          Or Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then

                    ' The work file is read as three lines: the type, then USBID, then a date. A
                    ' third line that cannot convert to Date raises an exception at the
                    ' assignment.
                    If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                        ' Declared inside this If block, so it is separate from the variable of
                        ' the same name in the second pass.
                        Dim strTyp As String
                        ' fileNO is not declared in this method. The number FreeFile returns is
                        ' kept in shared state and replaced by the later FreeFile calls before
                        ' each read and write.
                        fileNO = FreeFile()
                        ' The Dir test just above keeps FileOpen from being reached when the work
                        ' file is missing, which would otherwise raise an exception.
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        ' LineInput raises an exception when the file ends early. A work file with
                        ' fewer than three lines therefore stops the method during these reads.
                        strTyp = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        FileDate = LineInput(fileNO)
                        ' The file is closed before the process checks, which need only the three
                        ' values already read.
                        FileClose(fileNO)
                        ' The type line is compared as a whole string. Extra spaces or different
                        ' wording fall through to the final Else branch.
                        If strTyp = "一般耐震診断" Then
                            Dim p As Process
                            ' GetProcesses lists every process on the local machine. ProcessName
                            ' carries no ".exe" suffix, so the bare helper name is compared.
                            For Each p In System.Diagnostics.Process.GetProcesses
                                ' Only the first process with the helper name counts. The GoTo
                                ' below leaves the loop, so later matches are never examined.
                                If (p.ProcessName = "Ta5HspCk1") Then
                                    ' Only a zero-day DateDiff between Datechk and the work-file
                                    ' date sets PTypeChk. Any other difference reaches Me.Close.
                                    If Math.Abs(DateDiff("d", Datechk, FileDate)) < 1 Then
                                        ' With this code, the field checks pass only while
                                        ' TaiShindan is 1. For example, with TaiShindan = 2 and
                                        ' Wpass = "取得", both halves of each check are False, so
                                        ' every check calls Me.Close.
                                        PTypeChk = 859746220
                                    Else
                                        ' This branch leaves PTypeChk at the non-1 value it had on
                                        ' entry. The assignments below still run, so the ten value
                                        ' checks that follow are passed.
                                        Me.Close()

                                    End If
                                    ' "取得" ties this path to the 859746220 and 859746225 codes in
                                    ' the field checks.
                                    Wpass = "取得"
                                    ' The values are assigned in a different order from the reset
                                    ' and from the checks. Only the final value of each one
                                    ' matters.
                                    HozonkakuninChk4 = 29
                                    HozonkakuninChk7 = 12
                                    HozonkakuninChk5 = 47
                                    HozonkakuninChk1 = 38
                                    HozonkakuninChk6 = 33
                                    HozonkakuninChk8 = 76
                                    HozonkakuninChk3 = 15
                                    HozonkakuninChk2 = 98
                                    HozonkakuninChk9 = 82
                                    HozonkakuninChk0 = 66
                                    ' The jump leaves the process loop at the first matching
                                    ' process. Without it, control would fall through to Me.Close
                                    ' at 88.
                                    GoTo NextSec
                                End If
                            Next
                            ' This line is reached only when no process of that name is running.
                            ' The check values then stay 0, so the method exits at 202.
                            Me.Close()
' Reached either through the GoTo after a matching process, or by falling through after the
' Me.Close for no match.
NextSec:
                        ElseIf strTyp = "精密耐震診断" Then
                            ' Block-scoped like the loop variable in the branch above, so the two
                            ' declarations do not clash.
                            Dim p As Process
                            For Each p In System.Diagnostics.Process.GetProcesses
                                ' Same steps as the other branch, but the stored type must go with
                                ' the other helper. A same-day date gives 859746225, which the
                                ' field checks accept for any TaiShindan value because that half
                                ' of the test does not read TaiShindan.
                                If (p.ProcessName = "Ta5HspCk2") Then
                                    If Math.Abs(DateDiff("d", Datechk, FileDate)) < 1 Then
                                        PTypeChk = 859746225
                                    Else
                                        Me.Close()

                                    End If
                                    Wpass = "取得"
                                    HozonkakuninChk4 = 29
                                    HozonkakuninChk7 = 12
                                    HozonkakuninChk5 = 47
                                    HozonkakuninChk1 = 38
                                    HozonkakuninChk6 = 33
                                    HozonkakuninChk8 = 76
                                    HozonkakuninChk3 = 15
                                    HozonkakuninChk2 = 98
                                    HozonkakuninChk9 = 82
                                    HozonkakuninChk0 = 66
                                    GoTo NextSec2
                                End If
                            Next
                            Me.Close()
NextSec2:
                        Else
                            ' A type line matching neither string sets PTypeChk to 1, which closes
                            ' the form at 198.
                            PTypeChk = 1
                        End If
                    Else
                        ' A helper exe is present but its work file is not. Wpass stays empty and
                        ' the check values stay 0, so the method ends at the value checks and
                        ' nothing is written.
                        PTypeChk = 1
                    End If
                Else
                    ' Registry key handle used only on this branch, to read the four ProNo values.
                    Dim regkey As RegistryKey
                    ' The stored value is Base64 text of UTF-8 bytes. An empty value is left as it
                    ' is, and text that is not valid Base64 raises FormatException.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                    Else
                        ' Declared inside the Else block, so it does not clash with the array of
                        ' the same name just below.
                        Dim decbase64 As Byte() = System.Convert.FromBase64String(PASSWORD1)
                        ' UTF8.GetString does not reject byte sequences that are not valid UTF-8.
                        ' It replaces them with the Unicode replacement character.
                        PASSWORD1 = System.Text.Encoding.UTF8.GetString(decbase64)
                    End If
                    'PASSWORD取得
                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    If PASSWORD3 = "" Then
                    Else
                        Dim decbase64 As Byte() = System.Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(decbase64)
                    End If
                    'PASSWORD取得
                    Time_PASSWORD(0) = ""
                    ' A missing setting returns the default "". Its length of 0 fails the
                    ' four-character test below, so that part is skipped.
                    TASETSU = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    ' Each of the four settings adds its part only when it is exactly four
                    ' characters long. A missing or other-length value is skipped, which leaves
                    ' the result shorter.
                    If Len(TASETSU) = 4 Then
                        ' Mid takes TegWbb for both the start and the length. If TegWbb were 2,
                        ' "ABCD" would give "BC". A start below 1 makes Mid raise an exception.
                        Time_PASSWORD(0) = Mid(TASETSU, TegWbb, TegWbb)
                    End If
                    TASETSU = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(TASETSU) = 4 Then
                        ' Later parts are appended, so the result follows the order Ktsc01 to
                        ' Ktsc04. Any skipped part is simply absent, with no filler in its place.
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(TASETSU, TegWbb, TegWbb)
                    End If
                    TASETSU = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(TASETSU) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(TASETSU, TegWbb, TegWbb)
                    End If
                    TASETSU = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(TASETSU) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(TASETSU, TegWbb, TegWbb)
                    End If

                    ' Cleared so that a missing subkey leaves it empty rather than holding parts
                    ' from an earlier call.
                    Time_PASSWORD(3) = ""
                    ' OpenSubKey with only a name opens the key read-only under the current user's
                    ' hive.
                    regkey = Registry.CurrentUser
                    regkey = regkey.OpenSubKey(abkTaPw)
                    ' Like the check values, Wpass is set on this path whether or not the subkey
                    ' exists.
                    Wpass = "特定"
                    ' If the subkey is missing, Time_PASSWORD(3) stays empty. The check values are
                    ' set regardless.
                    If regkey Is Nothing Then
                    Else
                        ' A missing value comes back as Nothing. Len(Nothing) is 0, so that part
                        ' is skipped.
                        TASETSU = regkey.GetValue("ProNo01")
                        ' TASETSU is a String, so a value stored as a number becomes its digit
                        ' text before the length test.
                        If Len(TASETSU) = 4 Then
                            ' Same start-and-length extraction as for Time_PASSWORD(0). Only
                            ' values of exactly four characters add a part.
                            Time_PASSWORD(3) = Mid(TASETSU, TegWbb, TegWbb)
                        End If
                        TASETSU = regkey.GetValue("ProNo02")
                        If Len(TASETSU) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TASETSU, TegWbb, TegWbb)
                        End If
                        TASETSU = regkey.GetValue("ProNo03")
                        If Len(TASETSU) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TASETSU, TegWbb, TegWbb)
                        End If
                        TASETSU = regkey.GetValue("ProNo04")
                        If Len(TASETSU) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TASETSU, TegWbb, TegWbb)
                        End If
                    End If
                    ' These match the values set on the helper path, so the value checks below
                    ' give the same result whichever path ran.
                    HozonkakuninChk4 = 29
                    HozonkakuninChk7 = 12
                    HozonkakuninChk5 = 47
                    HozonkakuninChk1 = 38
                    HozonkakuninChk6 = 33
                    HozonkakuninChk8 = 76
                    HozonkakuninChk3 = 15
                    HozonkakuninChk2 = 98
                    HozonkakuninChk9 = 82
                    HozonkakuninChk0 = 66

                    ' PTypeChk is set back to 1 here, so the form closes at 198 unless
                    ' PasswordCHK19 changes it. When PASSWORD1 is empty, PasswordCHK19 is not
                    ' called.
                    PTypeChk = 1
                    ' PTypeChk leaves this branch with whatever value PasswordCHK19 sets, or with
                    ' 1 if PasswordCHK19 is not called.
                    If PASSWORD1 <> "" Then PasswordCHK19()
                End If
            Else
                ' Reached only when PTypeChk was 1 on entry. Leaving the loop here skips the value
                ' checks, the data collection, the second pass and the write.
                Exit While
            End If

            ' Me.Close does not return from this method, so the statements after it still run in
            ' the same call.
            If PTypeChk = 1 Then
                Me.Close()
            End If


            ' If any single value differs, the method ends here and nothing is written.
            If HozonkakuninChk6 <> 33 Then
                ' The checks run in yet another order. A value still at 0 from the reset fails the
                ' first of them.
                Exit Sub
            End If
            If HozonkakuninChk3 <> 15 Then
                Exit Sub
            End If
            If HozonkakuninChk5 <> 47 Then
                Exit Sub
            End If
            If HozonkakuninChk7 <> 12 Then
                Exit Sub
            End If
            If HozonkakuninChk2 <> 98 Then
                Exit Sub
            End If
            If HozonkakuninChk4 <> 29 Then
                Exit Sub
            End If
            If HozonkakuninChk9 <> 82 Then
                Exit Sub
            End If
            If HozonkakuninChk8 <> 76 Then
                Exit Sub
            End If
            If HozonkakuninChk0 <> 66 Then
                Exit Sub
            End If
            If HozonkakuninChk1 <> 38 Then
                ' Only after all ten checks pass does the method start filling the arrays.
                Exit Sub
            End If

            ' Only FileChk = 200 fills the header slots 0, 1, 5 and 6. For other values those
            ' slots stay Nothing.
            If FileChk = 2 Then

            ElseIf FileChk = 10 Then
            ElseIf FileChk = 200 Then
                ' Header slots 0, 1, 5 and 6 hold fixed text and the program version. Slots 2 to 4
                ' and 7 to 19 stay Nothing.
                DiskOutPut(0) = "耐震Check5倒壊解析"
                DiskOutPut(1) = VERSION
                DiskOutPut(5) = "example_user"
                DiskOutPut(6) = "Copyright(C) Taro_Yamada"
            End If


            ' Komoku(0) to Komoku(19) go to slots 20 to 39.
            For i = 0 To 19
                ' Komoku needs at least 20 entries. A shorter array raises an
                ' IndexOutOfRangeException here.
                DiskOutPut(i + 20) = Komoku(i)
            Next i

            '入力項目部分
            DiskOutPut(100) = YaneSyurui
            ' In Visual Basic, And binds tighter than Or. The condition therefore reads (first
            ' pair of codes And Wpass = "取得") Or (second pair And Wpass = "特定"). TaiShindan = 1 is
            ' required only with the first code of each pair.
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                ' Worked case: PTypeChk = 759746315, Wpass = "特定", TaiShindan = 2. The first half
                ' is False because Wpass is not "取得". The second half is (False Or True) And True,
                ' so the check passes and Me.Close is not called.
                Me.Close()
            End If

            ' Slots 101 to 108 follow YaneSyurui at 100. Slots 40 to 99 stay Nothing.
            DiskOutPut(101) = Kaidate                                 '2階数
            DiskOutPut(102) = JibanSyurui                             '3地盤種類
            DiskOutPut(103) = JibanBairitu                            '4地盤種類倍率
            DiskOutPut(104) = JisinTiikiKeisu                         '5地震地域係数
            DiskOutPut(105) = TasetuTiku                              '6多雪１
            DiskOutPut(106) = SekisetuHukasa                          '7積雪区分表示用
            DiskOutPut(107) = JisinTiikiKeisuButton                   '5地震地域係数ボタン押下後
            DiskOutPut(108) = WYukaSiyoHukinuke                       '床面積(吹き抜け含む。)
            ' This repeats the check at 250. None of the assignments in between change PTypeChk,
            ' TaiShindan or Wpass, so every repeat gives the same result as the first.
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut(109) = YaneSyuruiKaju                          '8屋根の葺き土含むか
            ' TaiShindan is written as it stands, without the range correction that TaiShindanKOHO
            ' gets below.
            DiskOutPut(110) = TaiShindan                              '9耐震診断法
            ' An out-of-range method value is taken from the radio buttons. If none of the three
            ' is checked, the old value is written unchanged.
            If TaiShindanKOHO < 1 Or TaiShindanKOHO > 3 Then          '10耐震診断工法
                ' The radio buttons are tested in order, and the first checked one wins. The
                ' correction changes the shared TaiShindanKOHO field itself, not only the written
                ' value, so later code sees the corrected value too.
                If Radio在来軸組.Checked = True Then
                    TaiShindanKOHO = 1
                ElseIf Radio伝統構法.Checked = True Then
                    TaiShindanKOHO = 2
                ElseIf Radio枠組工法.Checked = True Then
                    TaiShindanKOHO = 3
                End If

            End If
            DiskOutPut(111) = TaiShindanKOHO
            ' Worked case: PTypeChk = 859746225, Wpass = "取得", TaiShindan = 2. The first half is
            ' (False Or True) And True, so the check passes even though TaiShindan is not 1.
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut(112) = WYukaSiyo                               '11床面積計算方法
            ' Slots 113 and 117 both hold WWSetugoNo(1).
            DiskOutPut(113) = WWSetugoNo(1)                           '12接合第１層
            DiskOutPut(114) = KonKozoWarimasi                         '13混構造割増し
            DiskOutPut(115) = TairyokuKeisan                          '14耐力計算方法
            DiskOutPut(116) = KakuMensekiKeisan                       '15各面積計算方法
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut(117) = WWSetugoNo(1)                           '16接合第１層
            ' WWSetugoNo(1) to WWSetugoNo(3) occupy slots 117 to 119, one per floor.
            DiskOutPut(118) = WWSetugoNo(2)                           '17接合第2層
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut(119) = WWSetugoNo(3)                           '18接合第3層

            ' For floors 1 to 3 this fills slots 121–123, 131–133, 141–143 and 151–153. Slots 120,
            ' 130, 140 and 150 stay Nothing.
            For i = 1 To 3
                ' Index 0 of these four arrays is not written. Each array needs entries 1 to 3.
                DiskOutPut(120 + i) = HituyoTairyoku(i)                   '19必要耐力１(X)
                DiskOutPut(130 + i) = SumKabeRyoXK(i)                     '20総壁量X方向
                DiskOutPut(140 + i) = SumKabeRyoYK(i)                     '21総壁量Y方向
                DiskOutPut(150 + i) = DfTanpenWarimasi(i)                 '22 壁バランス
            Next i

            ' Slot 155 follows the last balance entry at 153. Slot 154 stays Nothing.
            DiskOutPut(155) = SekisetuNoki                            '23積雪地域の区分No.
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut(156) = SekisetuJisin                           '24積雪時は地震力の組合せ
            DiskOutPut(157) = SekisetuTaniJ                           '25積雪時１m当りの重量
            DiskOutPut(158) = SekisetuYane                            '26屋根材重量と雪部の加算
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut(159) = SekisetuTuika                           '27積雪時追加重量
            ' Only columns 2 and 3 of rows 0 to 3 are written, as X and Y pairs: row r goes to 160
            ' + 2r and 161 + 2r. For example, row 3 column 3 goes to 167. Columns 0 and 1 are not
            ' written.
            DiskOutPut(160) = SyokiGoseiTeigen(0, 2)                  '28一般第一耐力不足(X)
            DiskOutPut(161) = SyokiGoseiTeigen(0, 3)                  '29一般第一耐力不足(Y)
            DiskOutPut(162) = SyokiGoseiTeigen(1, 2)                  '30一般第二耐力不足(X)
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut(163) = SyokiGoseiTeigen(1, 3)                  '31一般第二耐力不足(Y)
            DiskOutPut(164) = SyokiGoseiTeigen(2, 2)                  '32精密第一耐力不足(X)
            DiskOutPut(165) = SyokiGoseiTeigen(2, 3)                  '33精密第一耐力不足(Y)
            DiskOutPut(166) = SyokiGoseiTeigen(3, 2)                  '34精密第二耐力不足(X)
            DiskOutPut(167) = SyokiGoseiTeigen(3, 3)                  '35精密第二耐力不足(Y)
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If

            ' Slots 168 and 169 stay Nothing, and so do 171 to 199.
            DiskOutPut(170) = Kouzoutai                               '41構造体数

            '可変部分

            DiskOutPut(200) = LineCount                               '101配置ﾃｰﾌﾞﾙ線分行数
            DiskOutPut(201) = Kaku4Count                              'No用行数
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut(202) = DfGRID                                  'grid行数
            DiskOutPut(203) = YukaGoseiCount                          'Yuka行数
            DiskOutPut(204) = KyoyoHensinRitu                         '全体耐力等変曲率
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut(205) = Miman900Chk
            ' Check boxes are stored as the integers 1 and 0, while radio buttons elsewhere are
            ' stored as their Boolean Checked value. A reader must accept both forms.
            If Check形状割増.Checked = True Then
                DiskOutPut(206) = 1                                       '配置形状考慮チェック？
            Else
                DiskOutPut(206) = 0
            End If
            DiskOutPut(207) = DFRenkabe                               '連担壁変更
            DiskOutPut(208) = KabeCount                               '壁数
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            ' Slots 211 to 214 stay Nothing.
            DiskOutPut(210) = HokokusyoBango                          '耐震診断報告書の報告書番号
            ' The flag goes to slot 215. The three text boxes go to 216 to 218 as raw text,
            ' without being parsed as numbers.
            If Check制震壁付.Checked = True Then
                DiskOutPut(215) = 1
            Else
                DiskOutPut(215) = 0
            End If
            DiskOutPut(216) = Text制震壁付.Text
            DiskOutPut(217) = Text制震壁付耐力.Text
            DiskOutPut(218) = Text制震壁付剛性.Text
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            ' Same layout as slots 215 to 218, shifted to 220 to 223.
            If Check制震仕口.Checked = True Then
                DiskOutPut(220) = 1
            Else
                DiskOutPut(220) = 0
            End If
            DiskOutPut(221) = Text制震仕口.Text
            DiskOutPut(222) = Text制震仕口耐力.Text
            DiskOutPut(223) = Text制震仕口剛性.Text
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If

            ' Slots 224 to 229 stay Nothing. Slot 230 holds the value, and slots 231 and 232 hold
            ' the two radio states.
            DiskOutPut(230) = RyakuHituyoTairyoku                     '必要耐力
            ' These slots hold Booleans, not 1 and 0.
            DiskOutPut(231) = Radio略算必耐１.Checked
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut(232) = Radio略算必耐２.Checked
            ' Slots 233 to 238 hold flag fields copied as they stand. Slot 239 stays Nothing.
            DiskOutPut(233) = JokaiChk1
            DiskOutPut(234) = SindanNaiyoChk                          '診断内容数値での印刷
            DiskOutPut(235) = HituyouTairyokuChk
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If

            DiskOutPut(236) = RekkaHokyoChk                           '列架補強チェック
            DiskOutPut(237) = RekkaTeigenChk                          '列架低減チェック
            DiskOutPut(238) = Jusoku31Chk                             'V1-1とV1-3が1:2チェック

            ' Slot 240 is the last value in this range. Slots 241 to 299 stay Nothing.
            If Check偏心充足計算.Checked = True Then
                DiskOutPut(240) = 1                                       '偏心充足存在率チェック
            Else
                DiskOutPut(240) = 0
            End If


            ' KabeYoso needs at least 10 rows here. The loops further down read rows up to 39.
            For i = 0 To 9
                ' Walls 0 to 9 take 11 contiguous slots each, from 300 to 409. Field 7 is left out
                ' of each block and stored on its own at 410 to 419. For example, wall 9 field 0
                ' is at 300 + 99 = 399.
                DiskOutPut(300 + i * 11) = KabeYoso(i, 0)                 '壁 0:壁記号 
                DiskOutPut(301 + i * 11) = KabeYoso(i, 1)                 '壁 1:壁間隔名称 
                DiskOutPut(302 + i * 11) = KabeYoso(i, 2)                 '壁 2:仕様名称 
                DiskOutPut(303 + i * 11) = KabeYoso(i, 3)                 '壁 3:鉄骨寸法名称 
                DiskOutPut(304 + i * 11) = KabeYoso(i, 4)                 '壁 4:開口数名称
                DiskOutPut(305 + i * 11) = KabeYoso(i, 5)                 '壁 5:係数
                DiskOutPut(306 + i * 11) = KabeYoso(i, 6)                 '壁 6:劣化度
                DiskOutPut(307 + i * 11) = KabeYoso(i, 8)                 '壁 8:接合部積雪長さ（数値）
                DiskOutPut(308 + i * 11) = KabeYoso(i, 9)                 '壁 9:接合部積雪長さ（文字列）
                DiskOutPut(309 + i * 11) = KabeYoso(i, 10)                '壁10:接合部単位面積重量
                ' For wall 9 this block ends at 310 + 99 = 409, so the field-7 run starting at 410
                ' follows with no gap.
                DiskOutPut(310 + i * 11) = KabeYoso(i, 11)                '壁11:接合部積雪重量
                ' Field 7 goes to a separate run, so the 11-slot blocks hold fields 0 to 6 and 8
                ' to 11.
                DiskOutPut(410 + i) = KabeYoso(i, 7)                      '壁 7:地震地域係

            Next i

            ' Walls 10 to 39 go to DiskOutPut2 in groups of ten, with the same 11-slot layout. The
            ' groups start at 13700, 13900 and 14100, and field 7 of each group is at the group
            ' start plus 110.
            For i = 0 To 9
                ' Wall 10 field 0 lands at 13700, and wall 19 field 11 at 13710 + 99 = 13809, just
                ' before the field-7 run at 13810.
                DiskOutPut2(13700 + i * 11) = KabeYoso(i + 10, 0)
                DiskOutPut2(13701 + i * 11) = KabeYoso(i + 10, 1)
                DiskOutPut2(13702 + i * 11) = KabeYoso(i + 10, 2)
                DiskOutPut2(13703 + i * 11) = KabeYoso(i + 10, 3)
                DiskOutPut2(13704 + i * 11) = KabeYoso(i + 10, 4)
                DiskOutPut2(13705 + i * 11) = KabeYoso(i + 10, 5)
                DiskOutPut2(13706 + i * 11) = KabeYoso(i + 10, 6)
                DiskOutPut2(13707 + i * 11) = KabeYoso(i + 10, 8)
                DiskOutPut2(13708 + i * 11) = KabeYoso(i + 10, 9)
                DiskOutPut2(13709 + i * 11) = KabeYoso(i + 10, 10)
                DiskOutPut2(13710 + i * 11) = KabeYoso(i + 10, 11)
                ' For example, wall 15 field 7 goes to 13810 + 5 = 13815.
                DiskOutPut2(13810 + i) = KabeYoso(i + 10, 7)
            Next i

            For i = 0 To 9
                ' Slots 13820 to 13899, between the first two groups, stay Nothing. Wall 20 starts
                ' at 13900.
                DiskOutPut2(13900 + i * 11) = KabeYoso(i + 20, 0)
                DiskOutPut2(13901 + i * 11) = KabeYoso(i + 20, 1)
                DiskOutPut2(13902 + i * 11) = KabeYoso(i + 20, 2)
                DiskOutPut2(13903 + i * 11) = KabeYoso(i + 20, 3)
                DiskOutPut2(13904 + i * 11) = KabeYoso(i + 20, 4)
                DiskOutPut2(13905 + i * 11) = KabeYoso(i + 20, 5)
                DiskOutPut2(13906 + i * 11) = KabeYoso(i + 20, 6)
                DiskOutPut2(13907 + i * 11) = KabeYoso(i + 20, 8)
                DiskOutPut2(13908 + i * 11) = KabeYoso(i + 20, 9)
                DiskOutPut2(13909 + i * 11) = KabeYoso(i + 20, 10)
                DiskOutPut2(13910 + i * 11) = KabeYoso(i + 20, 11)
                DiskOutPut2(14010 + i) = KabeYoso(i + 20, 7)
            Next i

            For i = 0 To 9
                ' The last group ends with field 7 of wall 39 in slot 14219. DiskOutPut2 slots
                ' 14220 to 33019 are not written by this method.
                DiskOutPut2(14100 + i * 11) = KabeYoso(i + 30, 0)
                DiskOutPut2(14101 + i * 11) = KabeYoso(i + 30, 1)
                DiskOutPut2(14102 + i * 11) = KabeYoso(i + 30, 2)
                DiskOutPut2(14103 + i * 11) = KabeYoso(i + 30, 3)
                DiskOutPut2(14104 + i * 11) = KabeYoso(i + 30, 4)
                DiskOutPut2(14105 + i * 11) = KabeYoso(i + 30, 5)
                DiskOutPut2(14106 + i * 11) = KabeYoso(i + 30, 6)
                DiskOutPut2(14107 + i * 11) = KabeYoso(i + 30, 8)
                DiskOutPut2(14108 + i * 11) = KabeYoso(i + 30, 9)
                DiskOutPut2(14109 + i * 11) = KabeYoso(i + 30, 10)
                DiskOutPut2(14110 + i * 11) = KabeYoso(i + 30, 11)
                DiskOutPut2(14210 + i) = KabeYoso(i + 30, 7)
            Next i

            ' Field 12 of all 40 walls goes to slots 440 to 479.
            For i = 0 To 39
                ' Slots 420 to 439, between the field-7 run and this one, stay Nothing.
                DiskOutPut(440 + i) = KabeYoso(i, 12)
            Next i

            ' The flags are not in label order. 未満1–9 take 500–508, 以上1–13 take 509–521, 点数1–13
            ' take 522–534, and 未満10–13 take 535–538.
            If Check劣化１０未満１.Checked = True Then
                ' Each flag is written as the Integer 1 or 0, one slot per check box.
                DiskOutPut(500) = 1
            Else
                DiskOutPut(500) = 0
            End If
            If Check劣化１０未満２.Checked = True Then
                DiskOutPut(501) = 1
            Else
                DiskOutPut(501) = 0
            End If
            If Check劣化１０未満３.Checked = True Then
                DiskOutPut(502) = 1
            Else
                DiskOutPut(502) = 0
            End If
            If Check劣化１０未満４.Checked = True Then
                DiskOutPut(503) = 1
            Else
                DiskOutPut(503) = 0
            End If
            If Check劣化１０未満５.Checked = True Then
                DiskOutPut(504) = 1
            Else
                DiskOutPut(504) = 0
            End If
            If Check劣化１０未満６.Checked = True Then
                DiskOutPut(505) = 1
            Else
                DiskOutPut(505) = 0
            End If
            If Check劣化１０未満７.Checked = True Then
                DiskOutPut(506) = 1
            Else
                DiskOutPut(506) = 0
            End If
            If Check劣化１０未満８.Checked = True Then
                DiskOutPut(507) = 1
            Else
                DiskOutPut(507) = 0
            End If
            If Check劣化１０未満９.Checked = True Then
                DiskOutPut(508) = 1
            Else
                DiskOutPut(508) = 0
            End If
            If Check劣化１０以上１.Checked = True Then
                ' The 以上 flags use 508 plus their index. For example, 以上10 goes to 518.
                DiskOutPut(509) = 1
            Else
                DiskOutPut(509) = 0
            End If
            If Check劣化１０以上２.Checked = True Then
                DiskOutPut(510) = 1
            Else
                DiskOutPut(510) = 0
            End If
            If Check劣化１０以上３.Checked = True Then
                DiskOutPut(511) = 1
            Else
                DiskOutPut(511) = 0
            End If
            If Check劣化１０以上４.Checked = True Then
                DiskOutPut(512) = 1
            Else
                DiskOutPut(512) = 0
            End If
            If Check劣化１０以上５.Checked = True Then
                DiskOutPut(513) = 1
            Else
                DiskOutPut(513) = 0
            End If
            If Check劣化１０以上６.Checked = True Then
                DiskOutPut(514) = 1
            Else
                DiskOutPut(514) = 0
            End If
            If Check劣化１０以上７.Checked = True Then
                DiskOutPut(515) = 1
            Else
                DiskOutPut(515) = 0
            End If
            If Check劣化１０以上８.Checked = True Then
                DiskOutPut(516) = 1
            Else
                DiskOutPut(516) = 0
            End If
            If Check劣化１０以上９.Checked = True Then
                DiskOutPut(517) = 1
            Else
                DiskOutPut(517) = 0
            End If
            If Check劣化１０以上１０.Checked = True Then
                DiskOutPut(518) = 1
            Else
                DiskOutPut(518) = 0
            End If
            If Check劣化１０以上１１.Checked = True Then
                DiskOutPut(519) = 1
            Else
                DiskOutPut(519) = 0
            End If
            If Check劣化１０以上１２.Checked = True Then
                DiskOutPut(520) = 1
            Else
                DiskOutPut(520) = 0
            End If
            If Check劣化１０以上１３.Checked = True Then
                DiskOutPut(521) = 1
            Else
                DiskOutPut(521) = 0
            End If
            If Check劣化点数１.Checked = True Then
                ' The 点数 flags use 521 plus their index, so 点数13 goes to 534.
                DiskOutPut(522) = 1
            Else
                DiskOutPut(522) = 0
            End If
            If Check劣化点数２.Checked = True Then
                DiskOutPut(523) = 1
            Else
                DiskOutPut(523) = 0
            End If
            If Check劣化点数３.Checked = True Then
                DiskOutPut(524) = 1
            Else
                DiskOutPut(524) = 0
            End If
            If Check劣化点数４.Checked = True Then
                DiskOutPut(525) = 1
            Else
                DiskOutPut(525) = 0
            End If
            If Check劣化点数５.Checked = True Then
                DiskOutPut(526) = 1
            Else
                DiskOutPut(526) = 0
            End If
            If Check劣化点数６.Checked = True Then
                DiskOutPut(527) = 1
            Else
                DiskOutPut(527) = 0
            End If
            If Check劣化点数７.Checked = True Then
                DiskOutPut(528) = 1
            Else
                DiskOutPut(528) = 0
            End If
            If Check劣化点数８.Checked = True Then
                DiskOutPut(529) = 1
            Else
                DiskOutPut(529) = 0
            End If
            If Check劣化点数９.Checked = True Then
                DiskOutPut(530) = 1
            Else
                DiskOutPut(530) = 0
            End If
            If Check劣化点数１０.Checked = True Then
                DiskOutPut(531) = 1
            Else
                DiskOutPut(531) = 0
            End If
            If Check劣化点数１１.Checked = True Then
                DiskOutPut(532) = 1
            Else
                DiskOutPut(532) = 0
            End If
            If Check劣化点数１２.Checked = True Then
                DiskOutPut(533) = 1
            Else
                DiskOutPut(533) = 0
            End If
            If Check劣化点数１３.Checked = True Then
                DiskOutPut(534) = 1
            Else
                DiskOutPut(534) = 0
            End If
            If Check劣化１０未満１０.Checked = True Then
                ' 未満 flags 10 to 13 come after the 点数 run. 未満10 therefore sits at 535, not next to
                ' 未満9 at 508.
                DiskOutPut(535) = 1
            Else
                DiskOutPut(535) = 0
            End If
            If Check劣化１０未満１１.Checked = True Then
                DiskOutPut(536) = 1
            Else
                DiskOutPut(536) = 0
            End If
            If Check劣化１０未満１２.Checked = True Then
                DiskOutPut(537) = 1
            Else
                DiskOutPut(537) = 0
            End If
            If Check劣化１０未満１３.Checked = True Then
                DiskOutPut(538) = 1
            Else
                DiskOutPut(538) = 0
            End If
            ' Label texts are stored as displayed strings, not as numbers.
            DiskOutPut(550) = Label劣化計算.Text
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut(551) = Label劣化計算値.Text
            ' Slots 552 to 554 stay Nothing.
            DiskOutPut(555) = Label劣化１０未満計.Text
            DiskOutPut(556) = Label劣化１０以上計.Text
            DiskOutPut(557) = Label劣化点数.Text
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            ' Both radio states are stored, so a reader can tell which of the two was chosen
            ' without a separate code.
            DiskOutPut(560) = Radio劣化１０年未満.Checked
            DiskOutPut(561) = Radio劣化１０年以上.Checked

            ' The text boxes are stored as entered, including any line breaks.
            DiskOutPut(600) = Text地盤注意事項.Text
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut(601) = Text地形注意事項.Text
            DiskOutPut(602) = Text基礎注意事項.Text
            ' The radio states fill 610 to 625 as Booleans: 地盤 at 610 to 614, 地形 at 615 to 618,
            ' and 基礎 at 619 to 625.
            DiskOutPut(610) = Radio地盤良い.Checked
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut(611) = Radio地盤普通.Checked
            DiskOutPut(612) = Radio地盤悪い１.Checked
            DiskOutPut(613) = Radio地盤悪い２.Checked
            DiskOutPut(614) = Radio地盤悪い３.Checked
            DiskOutPut(615) = Radio地形平坦.Checked
            DiskOutPut(616) = Radio地形がけ１.Checked
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut(617) = Radio地形がけ２.Checked
            DiskOutPut(618) = Radio地形がけ３.Checked
            DiskOutPut(619) = Radio基礎鉄筋１.Checked
            DiskOutPut(620) = Radio基礎鉄筋２.Checked
            DiskOutPut(621) = Radio基礎無筋１.Checked
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut(622) = Radio基礎無筋２.Checked
            DiskOutPut(623) = Radio基礎玉石１.Checked
            DiskOutPut(624) = Radio基礎玉石２.Checked
            DiskOutPut(625) = Radio基礎その他.Checked
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            ' Four labels per row: 630 to 633, then 634 to 637, 638 to 641, and 642 to 645.
            DiskOutPut(630) = Label精１階面直１.Text
            DiskOutPut(631) = Label精１階面直２.Text
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut(632) = Label精１階面直３.Text
            DiskOutPut(633) = Label精１階面直４.Text
            DiskOutPut(634) = Label精１層面直１.Text
            DiskOutPut(635) = Label精１層面直２.Text
            DiskOutPut(636) = Label精１層面直３.Text
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut(637) = Label精１層面直４.Text
            DiskOutPut(638) = Label精２層面直１.Text
            DiskOutPut(639) = Label精２層面直２.Text
            DiskOutPut(640) = Label精２層面直３.Text
            DiskOutPut(641) = Label精２層面直４.Text
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut(642) = Label精３層面直１.Text
            DiskOutPut(643) = Label精３層面直２.Text
            DiskOutPut(644) = Label精３層面直３.Text
            DiskOutPut(645) = Label精３層面直４.Text
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            ' Sekoreikaju(3) to Sekoreikaju(43) go to slots 650 to 690. Entries 0 to 2 are not
            ' written.
            For i = 3 To 43
                ' Sekoreikaju needs at least 44 entries, since the highest index read is 43.
                DiskOutPut(650 + i - 3) = Sekoreikaju(i)
            Next i

            ' Five labels per floor: floor 1 at 700 to 704, floor 2 at 705 to 709, and floor 3 at
            ' 710 to 714.
            DiskOutPut(700) = Label必１階床面.Text
            DiskOutPut(701) = Label必１階必耐係.Text
            DiskOutPut(702) = Label必１階積耐係.Text
            DiskOutPut(703) = Label必１階形割.Text
            DiskOutPut(704) = Label必１階Qr.Text
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut(705) = Label必２階床面.Text
            DiskOutPut(706) = Label必２階必耐係.Text
            DiskOutPut(707) = Label必２階積耐係.Text
            DiskOutPut(708) = Label必２階形割.Text
            DiskOutPut(709) = Label必２階Qr.Text
            DiskOutPut(710) = Label必３階床面.Text
            DiskOutPut(711) = Label必３階必耐係.Text
            DiskOutPut(712) = Label必３階積耐係.Text
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut(713) = Label必３階形割.Text
            DiskOutPut(714) = Label必３階Qr.Text
            ' Slots 715 to 719 stay Nothing. The shared factors fill 720 to 730.
            DiskOutPut(720) = Label必耐地域.Text
            DiskOutPut(721) = Label必耐軟弱地.Text
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut(722) = Label必Rf1数値.Text
            DiskOutPut(723) = Label必Rf2数値.Text
            DiskOutPut(724) = Label必K1数値.Text
            DiskOutPut(725) = Label必K2数値.Text
            DiskOutPut(726) = Label必K3数値.Text
            DiskOutPut(727) = Label必K4数値.Text
            DiskOutPut(728) = Label必K5数値.Text
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut(729) = Label必K6数値.Text
            DiskOutPut(730) = Label必耐非木割.Text

            ' Each floor and direction takes seven labels. Floor n X starts at 740 + 20(n-1), and
            ' Y starts ten slots later, so floor 3 Y starts at 790. The last three slots of each
            ' ten stay Nothing.
            DiskOutPut(740) = Label評1階XP.Text
            DiskOutPut(741) = Label評1階XE.Text
            DiskOutPut(742) = Label評1階XD.Text
            DiskOutPut(743) = Label評1階XPd.Text
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut(744) = Label評1階XQr.Text
            DiskOutPut(745) = Label評1階X点.Text
            DiskOutPut(746) = Label評1階X判定.Text

            DiskOutPut(750) = Label評1階YP.Text
            DiskOutPut(751) = Label評1階YE.Text
            DiskOutPut(752) = Label評1階YD.Text
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut(753) = Label評1階YPd.Text
            DiskOutPut(754) = Label評1階YQr.Text
            DiskOutPut(755) = Label評1階Y点.Text
            DiskOutPut(756) = Label評1階Y判定.Text

            DiskOutPut(760) = Label評2階XP.Text
            DiskOutPut(761) = Label評2階XE.Text
            DiskOutPut(762) = Label評2階XD.Text
            DiskOutPut(763) = Label評2階XPd.Text
            DiskOutPut(764) = Label評2階XQr.Text
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut(765) = Label評2階X点.Text
            DiskOutPut(766) = Label評2階X判定.Text

            DiskOutPut(770) = Label評2階YP.Text
            DiskOutPut(771) = Label評2階YE.Text
            DiskOutPut(772) = Label評2階YD.Text
            DiskOutPut(773) = Label評2階YPd.Text
            DiskOutPut(774) = Label評2階YQr.Text
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut(775) = Label評2階Y点.Text
            DiskOutPut(776) = Label評2階Y判定.Text

            DiskOutPut(780) = Label評3階XP.Text
            DiskOutPut(781) = Label評3階XE.Text
            DiskOutPut(782) = Label評3階XD.Text
            DiskOutPut(783) = Label評3階XPd.Text
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut(784) = Label評3階XQr.Text
            DiskOutPut(785) = Label評3階X点.Text
            DiskOutPut(786) = Label評3階X判定.Text

            DiskOutPut(790) = Label評3階YP.Text
            DiskOutPut(791) = Label評3階YE.Text
            DiskOutPut(792) = Label評3階YD.Text
            DiskOutPut(793) = Label評3階YPd.Text
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut(794) = Label評3階YQr.Text
            DiskOutPut(795) = Label評3階Y点.Text
            DiskOutPut(796) = Label評3階Y判定.Text

            ' Six labels per floor, starting at 800, 810 and 820. Slots 826 and 827 hold the
            ' shared values after them.
            DiskOutPut(800) = Label精必１階床面.Text
            DiskOutPut(801) = Label精必１階支重.Text
            DiskOutPut(802) = Label精必１階α.Text
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut(803) = Label精必１階Ａ.Text
            DiskOutPut(804) = Label精必１階Ｃ.Text
            DiskOutPut(805) = Label精必１階Qr.Text
            DiskOutPut(810) = Label精必２階床面.Text
            DiskOutPut(811) = Label精必２階支重.Text
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut(812) = Label精必２階α.Text
            DiskOutPut(813) = Label精必２階Ａ.Text
            DiskOutPut(814) = Label精必２階Ｃ.Text
            DiskOutPut(815) = Label精必２階Qr.Text
            DiskOutPut(820) = Label精必３階床面.Text
            DiskOutPut(821) = Label精必３階支重.Text
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut(822) = Label精必３階α.Text
            DiskOutPut(823) = Label精必３階Ａ.Text
            DiskOutPut(824) = Label精必３階Ｃ.Text
            DiskOutPut(825) = Label精必３階Qr.Text
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If

            DiskOutPut(826) = Label精必耐Z.Text
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If

            DiskOutPut(827) = Label精必耐Rt.Text

            ' Same seven-per-direction layout as the 740 block, moved to start at 830, so floor 2
            ' Y starts at 860 and floor 3 Y at 880.
            DiskOutPut(830) = Label精評1階XQw.Text
            DiskOutPut(831) = Label精評1階XFs.Text
            DiskOutPut(832) = Label精評1階XFep.Text
            DiskOutPut(833) = Label精評1階XFef.Text
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut(834) = Label精評1階XQd.Text
            DiskOutPut(835) = Label精評1階X点.Text
            DiskOutPut(836) = Label精評1階X判定.Text

            DiskOutPut(840) = Label精評1階YQw.Text
            DiskOutPut(841) = Label精評1階YFs.Text
            DiskOutPut(842) = Label精評1階YFep.Text
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If

            DiskOutPut(843) = Label精評1階YFef.Text
            DiskOutPut(844) = Label精評1階YQd.Text
            DiskOutPut(845) = Label精評1階Y点.Text
            DiskOutPut(846) = Label精評1階Y判定.Text

            DiskOutPut(850) = Label精評2階XQw.Text
            DiskOutPut(851) = Label精評2階XFs.Text
            DiskOutPut(852) = Label精評2階XFep.Text
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If

            DiskOutPut(853) = Label精評2階XFef.Text
            DiskOutPut(854) = Label精評2階XQd.Text
            DiskOutPut(855) = Label精評2階X点.Text
            DiskOutPut(856) = Label精評2階X判定.Text

            DiskOutPut(860) = Label精評2階YQw.Text
            DiskOutPut(861) = Label精評2階YFs.Text
            DiskOutPut(862) = Label精評2階YFep.Text
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If

            DiskOutPut(863) = Label精評2階YFef.Text
            DiskOutPut(864) = Label精評2階YQd.Text
            DiskOutPut(865) = Label精評2階Y点.Text
            DiskOutPut(866) = Label精評2階Y判定.Text

            DiskOutPut(870) = Label精評3階XQw.Text
            DiskOutPut(871) = Label精評3階XFs.Text
            DiskOutPut(872) = Label精評3階XFep.Text
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If

            DiskOutPut(873) = Label精評3階XFef.Text
            DiskOutPut(874) = Label精評3階XQd.Text
            DiskOutPut(875) = Label精評3階X点.Text
            DiskOutPut(876) = Label精評3階X判定.Text
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If

            DiskOutPut(880) = Label精評3階YQw.Text
            DiskOutPut(881) = Label精評3階YFs.Text
            DiskOutPut(882) = Label精評3階YFep.Text
            DiskOutPut(883) = Label精評3階YFef.Text
            DiskOutPut(884) = Label精評3階YQd.Text
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut(885) = Label精評3階Y点.Text
            DiskOutPut(886) = Label精評3階Y判定.Text
            ' The 形割 labels for floors 1 to 3 go to 890 to 892, after the last evaluation block
            ' ends at 886.
            DiskOutPut(890) = Label精必１階形割.Text
            DiskOutPut(891) = Label精必２階形割.Text
            DiskOutPut(892) = Label精必３階形割.Text

            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            ' The precise-diagnosis finding flags fill 900 to 927 as 1 or 0 integers.
            If Check精密地盤１.Checked = True Then
                ' The flags run by group: 地盤 at 900 to 906, 構面 at 907 to 912, 横架材 at 913 to 916,
                ' 屋根落下 at 917 to 921, and 部位 at 922 to 927.
                DiskOutPut(900) = 1
            Else
                DiskOutPut(900) = 0
            End If
            If Check精密地盤２.Checked = True Then
                DiskOutPut(901) = 1
            Else
                DiskOutPut(901) = 0
            End If
            If Check精密地盤３.Checked = True Then
                DiskOutPut(902) = 1
            Else
                DiskOutPut(902) = 0
            End If
            If Check精密地盤４.Checked = True Then
                DiskOutPut(903) = 1
            Else
                DiskOutPut(903) = 0
            End If
            If Check精密地盤５.Checked = True Then
                DiskOutPut(904) = 1
            Else
                DiskOutPut(904) = 0
            End If
            If Check精密地盤６.Checked = True Then
                DiskOutPut(905) = 1
            Else
                DiskOutPut(905) = 0
            End If
            If Check精密地盤７.Checked = True Then
                DiskOutPut(906) = 1
            Else
                DiskOutPut(906) = 0
            End If
            If Check精密構面１.Checked = True Then
                DiskOutPut(907) = 1
            Else
                DiskOutPut(907) = 0
            End If
            If Check精密構面２.Checked = True Then
                DiskOutPut(908) = 1
            Else
                DiskOutPut(908) = 0
            End If
            If Check精密構面３.Checked = True Then
                DiskOutPut(909) = 1
            Else
                DiskOutPut(909) = 0
            End If
            If Check精密構面４.Checked = True Then
                DiskOutPut(910) = 1
            Else
                DiskOutPut(910) = 0
            End If
            If Check精密構面５.Checked = True Then
                DiskOutPut(911) = 1
            Else
                DiskOutPut(911) = 0
            End If
            If Check精密構面６.Checked = True Then
                DiskOutPut(912) = 1
            Else
                DiskOutPut(912) = 0
            End If
            If Check精密横架材１.Checked = True Then
                DiskOutPut(913) = 1
            Else
                DiskOutPut(913) = 0
            End If
            If Check精密横架材２.Checked = True Then
                DiskOutPut(914) = 1
            Else
                DiskOutPut(914) = 0
            End If
            If Check精密横架材３.Checked = True Then
                DiskOutPut(915) = 1
            Else
                DiskOutPut(915) = 0
            End If
            If Check精密横架材４.Checked = True Then
                DiskOutPut(916) = 1
            Else
                DiskOutPut(916) = 0
            End If
            If Check屋根落下棟瓦１.Checked = True Then
                DiskOutPut(917) = 1
            Else
                DiskOutPut(917) = 0
            End If
            If Check屋根落下棟瓦２.Checked = True Then
                DiskOutPut(918) = 1
            Else
                DiskOutPut(918) = 0
            End If
            If Check屋根落下平瓦１.Checked = True Then
                DiskOutPut(919) = 1
            Else
                DiskOutPut(919) = 0
            End If
            If Check屋根落下平瓦２.Checked = True Then
                DiskOutPut(920) = 1
            Else
                DiskOutPut(920) = 0
            End If
            If Check屋根落下平瓦３.Checked = True Then
                DiskOutPut(921) = 1
            Else
                DiskOutPut(921) = 0
            End If
            If Check精密部位１.Checked = True Then
                DiskOutPut(922) = 1
            Else
                DiskOutPut(922) = 0
            End If
            If Check精密部位２.Checked = True Then
                DiskOutPut(923) = 1
            Else
                DiskOutPut(923) = 0
            End If
            If Check精密部位３.Checked = True Then
                DiskOutPut(924) = 1
            Else
                DiskOutPut(924) = 0
            End If
            If Check精密部位４.Checked = True Then
                DiskOutPut(925) = 1
            Else
                DiskOutPut(925) = 0
            End If
            If Check精密部位５.Checked = True Then
                DiskOutPut(926) = 1
            Else
                DiskOutPut(926) = 0
            End If
            If Check精密部位６.Checked = True Then
                DiskOutPut(927) = 1
            Else
                DiskOutPut(927) = 0
            End If
            ' Slots 930 to 941 hold Booleans from the radio buttons.
            DiskOutPut(930) = Radio基礎良い１.Checked
            ' Three radio buttons per group fill 930 to 932, 933 to 935 and 936 to 938. The three
            ' 屋根落下 choices follow at 939 to 941.
            DiskOutPut(931) = Radio基礎やや悪１.Checked
            DiskOutPut(932) = Radio基礎非常悪１.Checked
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut(933) = Radio基礎良い２.Checked
            DiskOutPut(934) = Radio基礎やや悪２.Checked
            DiskOutPut(935) = Radio基礎非常悪２.Checked
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut(936) = Radio基礎良い３.Checked
            DiskOutPut(937) = Radio基礎やや悪３.Checked
            DiskOutPut(938) = Radio基礎非常悪３.Checked
            DiskOutPut(939) = Radio屋根落下瓦.Checked
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut(940) = Radio屋根落下金属.Checked
            DiskOutPut(941) = Radio屋根落下該当無.Checked

            ' Nine finding texts fill 950 to 958. Slots 959 to 999 stay Nothing.
            DiskOutPut(950) = Text精密地盤所見.Text
            DiskOutPut(951) = Text精密構面所見.Text
            DiskOutPut(952) = Text精密横架材所見.Text
            DiskOutPut(953) = Text精密部位所見１.Text
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut(954) = Text精密部位所見２.Text
            DiskOutPut(955) = Text精密部位所見３.Text
            DiskOutPut(956) = Text精密部位所見４.Text
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut(957) = Text精密部位所見５.Text
            DiskOutPut(958) = Text精密部位所見６.Text

            ' CadData rows 1 to 700 use a stride of 40 with columns 0 to 38, so column 39 of each
            ' row and slots 1000 to 1039 stay Nothing. The last slot is 1000 + 700*40 + 38 =
            ' 29038.
            For i = 1 To 700
                For j = 0 To 38
                    ' Row 1 column 0 lands at 1040. DiskOutPut slots 29039 to 36000 are not
                    ' written by this method.
                    DiskOutPut(1000 + i * 40 + j) = CadData(i, j)
                Next j
            Next i
            ' Rows 701 to 1000 go to DiskOutPut2 from slot 40. The last slot is 300*40 + 38 =
            ' 12038, which stays below the 13000 block.
            For i = 1 To 300
                For j = 0 To 38
                    ' Row 701 column 0 goes to slot 40, so DiskOutPut2 slots 0 to 39 stay Nothing.
                    ' CadData needs rows up to 1000.
                    DiskOutPut2((i * 40) + j) = CadData(i + 700, j)
                Next j
            Next i
            ' Entries 0 to 500 fill 13000 to 13500, which ends before the wall groups that start
            ' at 13700.
            For i = 0 To 500          '格納用　記号
                ' EhimeSyosiki needs at least 501 entries. Slots 13501 to 13699 stay Nothing.
                DiskOutPut2(13000 + i) = EhimeSyosiki(i)
            Next i
            ' SinData rows 1 to 100 use a stride of 20 with columns 0 to 18. The last slot is
            ' 33000 + 2000 + 18 = 35018, below 35099.
            For i = 1 To 100
                For j = 0 To 18          '格納用　真壁
                    ' Row 1 column 0 lands at 33020, so slots 33000 to 33019 stay Nothing. Column
                    ' 19 of each 20-slot row is never filled.
                    DiskOutPut2(33000 + i * 20 + j) = SinData(i, j)
                Next j
            Next i

            ' The diagonal-wall count sits just before that block.
            DiskOutPut2(35099) = NanameSinCount
            ' The base is 36000 - 900 = 35100. Rows 1 to 20 fill 35110 to 35309, so slots 35100 to
            ' 35109 stay Nothing and the block ends before 35320.
            For i = 1 To 20          '格納用　斜め壁
                For j = 0 To 9
                    ' NanameSinData needs rows 1 to 20 and columns 0 to 9. Each row fills ten
                    ' consecutive slots, starting at 35110 for row 1.
                    DiskOutPut2(36000 - 900 + (i * 10) + j) = NanameSinData(i, j)
                Next j
            Next i
            ' Slots 35320 to 35326 hold the axis-name and option settings as they stand.
            DiskOutPut2(35320) = XJikumei
            DiskOutPut2(35321) = YJikumei
            DiskOutPut2(35322) = SinGenten                                      '真壁開始座標調整
            DiskOutPut2(35323) = L1HasiraCHK
            DiskOutPut2(35324) = KanaKeisanCHK
            ' This slot holds a Boolean.
            DiskOutPut2(35325) = 任意軸名ToolStripMenuItem.Checked
            DiskOutPut2(35326) = SetugoSiyoChk

            ' Slots 35327 to 35329 stay Nothing.
            DiskOutPut2(35330) = SinCount
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut2(35331) = XSinCount
            DiskOutPut2(35332) = YSinCount
            ' Fields 16 and 17 of walls 0 to 39 go to 35400 to 35439 and 35440 to 35479.
            For i = 0 To 39
                ' KabeYoso needs at least 18 columns here. Field 14 is not written anywhere in
                ' this method.
                DiskOutPut2(35400 + i) = KabeYoso(i, 16)
                DiskOutPut2(35440 + i) = KabeYoso(i, 17)
            Next i
            ' Slot 35500 sits just before the ratio rows, which start at 35501.
            DiskOutPut2(35500) = SonotaTrykChk

            ' The ratios are stored row by row: row 0 at 35501 to 35503 and row 1 at 35504 to
            ' 35506.
            DiskOutPut2(35501) = MukaikoKabeRitu(0, 0)
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut2(35502) = MukaikoKabeRitu(0, 1)
            DiskOutPut2(35503) = MukaikoKabeRitu(0, 2)

            DiskOutPut2(35504) = MukaikoKabeRitu(1, 0)
            DiskOutPut2(35505) = MukaikoKabeRitu(1, 1)
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut2(35506) = MukaikoKabeRitu(1, 2)

            ' Lengths 0 to 5 go to 35510 to 35515 for row 0 and 35520 to 35525 for row 1.
            For i = 0 To 5
                ' MukaikoKabeYoNagasa needs two rows of six. Slots 35516 to 35519 stay Nothing.
                DiskOutPut2(35510 + i) = MukaikoKabeYoNagasa(0, i)
                DiskOutPut2(35520 + i) = MukaikoKabeYoNagasa(1, i)
            Next i

            If Checkαwx1.Checked = True Then
                ' X flags 1 to 3 take 35530 to 35532, and Y flags take 35533 to 35535, as the
                ' Integers 1 or 0.
                DiskOutPut2(35530) = 1
            Else
                DiskOutPut2(35530) = 0
            End If
            If Checkαwx2.Checked = True Then
                DiskOutPut2(35531) = 1
            Else
                DiskOutPut2(35531) = 0
            End If
            If Checkαwx3.Checked = True Then
                DiskOutPut2(35532) = 1
            Else
                DiskOutPut2(35532) = 0
            End If
            If Checkαwy1.Checked = True Then
                DiskOutPut2(35533) = 1
            Else
                DiskOutPut2(35533) = 0
            End If
            If Checkαwy2.Checked = True Then
                DiskOutPut2(35534) = 1
            Else
                DiskOutPut2(35534) = 0
            End If
            If Checkαwy3.Checked = True Then
                DiskOutPut2(35535) = 1
            Else
                DiskOutPut2(35535) = 0
            End If

            DiskOutPut2(35590) = TyokuYukaMensekiChk
            ' Only slot 35591 comes from a check box. Slots 35590 and 35592 hold fields as they
            ' stand.
            If CheckＤＦ床面積.Checked = True Then
                DiskOutPut2(35591) = 1
            Else
                DiskOutPut2(35591) = 0
            End If
            DiskOutPut2(35592) = YukamensekiKoryoChk
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            ' Each floor takes a block of 10 slots using offsets 0 to 8. Floor 2, for example,
            ' starts at 35610.
            For i = 1 To 3
                ' Floor 3 fills 35620 to 35628. Offset 9 of each block stays Nothing.
                DiskOutPut2(35600 + (i - 1) * 10) = TyokuYukaMenseki(i)             '耐震診断本体
                DiskOutPut2(35601 + (i - 1) * 10) = TyokuBalMenseki(i)              '耐震診断本体
                DiskOutPut2(35602 + (i - 1) * 10) = TyokuKoyaMenseki(i)             '耐震診断本体
                DiskOutPut2(35603 + (i - 1) * 10) = TyokuOHMenseki(i)               '耐震診断本体
                DiskOutPut2(35604 + (i - 1) * 10) = TyokuPochMenseki(i)             '耐震診断本体
                DiskOutPut2(35605 + (i - 1) * 10) = TyokuHukiMenseki(i)             '耐震診断本体
                DiskOutPut2(35606 + (i - 1) * 10) = TyokuKoryoMenseki(i)            '耐震診断本体
                DiskOutPut2(35607 + (i - 1) * 10) = TyokuSinseiMenseki(i)           '耐震診断本体
                DiskOutPut2(35608 + (i - 1) * 10) = TyokuKoryoHoseiMenseki(i)       '耐震診断本体
            Next i
            DiskOutPut2(35700) = KaisyuHyojiChk
            DiskOutPut2(35701) = KaisyuHyojiNO
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            ' Fields 13 and 15 of walls 0 to 39 go to 35710 to 35749 and 35750 to 35789.
            For i = 0 To 39
                DiskOutPut2(35710 + i) = KabeYoso(i, 13)
                DiskOutPut2(35750 + i) = KabeYoso(i, 15)
                ' This check sits inside the loop, so it runs once per wall, 40 times, with the
                ' same result each time.
                If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
                ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
                Else
                    Me.Close()
                End If

            Next i
            ' The pairs are stored row by row from 35800 to 35809.
            DiskOutPut2(35800) = TokuYukaSiyo(0, 0)
            ' TokuYukaSiyo needs five rows of two. Row r goes to 35800 + 2r and 35801 + 2r.
            DiskOutPut2(35801) = TokuYukaSiyo(0, 1)
            DiskOutPut2(35802) = TokuYukaSiyo(1, 0)
            DiskOutPut2(35803) = TokuYukaSiyo(1, 1)
            DiskOutPut2(35804) = TokuYukaSiyo(2, 0)
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut2(35805) = TokuYukaSiyo(2, 1)
            DiskOutPut2(35806) = TokuYukaSiyo(3, 0)
            DiskOutPut2(35807) = TokuYukaSiyo(3, 1)
            DiskOutPut2(35808) = TokuYukaSiyo(4, 0)
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And Wpass = "取得" Or _
            ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And Wpass = "特定" Then
            Else
                Me.Close()
            End If
            DiskOutPut2(35809) = TokuYukaSiyo(4, 1)

            ' Each table is 53 by 53 with a row stride of 60. One table reaches 52*60 + 52 = 3172,
            ' below the 3200 offset, so the four tables do not overlap. The last slot is 9600 +
            ' 3172 = 12772.
            For i = 0 To 52
                For j = 0 To 52
                    ' Example: SetugoKekka2(1, 2) goes to 3200 + 60 + 2 = 3262. Slots 53 to 59 of
                    ' each 60-slot row stay Nothing, as do DiskOutPut3 slots above 12772.
                    DiskOutPut3((i * 60) + j) = SetugoKekka1(i, j)
                    DiskOutPut3(3200 + (i * 60) + j) = SetugoKekka2(i, j)
                    DiskOutPut3(6400 + (i * 60) + j) = Hyo3Kekka1(i, j)
                    DiskOutPut3(9600 + (i * 60) + j) = Hyo3Kekka2(i, j)
                Next j
            Next i

            ' This is the second licence pass. It runs only when the first pass left PTypeChk
            ' other than 1 and Wpass not empty. Otherwise the loop ends and nothing is written.
            If Not (PTypeChk = 1 Or Wpass = "") Then
                ' Wpass is rebuilt by this pass. Nothing after it in the method reads the value.
                Wpass = ""

                ' The branch is chosen again from the startup folder. The second pass can
                ' therefore take a different path from the first if a helper file appears or
                ' disappears in between.
                If Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" _
                Or Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                    If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                        Dim strTyp As String
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        strTyp = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        ' As in the first pass, a third line that is not a date raises an
                        ' exception here. That happens after the arrays are filled, so nothing is
                        ' written.
                        FileDate = LineInput(fileNO)
                        FileClose(fileNO)
                        ' The stored type decides which helper must be running: "一般耐震診断" needs
                        ' Ta5HspCk1 and "精密耐震診断" needs Ta5HspCk2.
                        If strTyp = "一般耐震診断" Then
                            Dim p As Process
                            For Each p In System.Diagnostics.Process.GetProcesses
                                If (p.ProcessName = "Ta5HspCk1") Then
                                    If Math.Abs(DateDiff("d", Datechk, FileDate)) < 1 Then
                                        PTypeChk = 859746220
                                    Else
                                        ' As in the first pass, this branch keeps PTypeChk at its
                                        ' earlier value.
                                        Me.Close()
                                    End If
                                    ' "壁量計算" is set for a matching process whether or not the date
                                    ' test passed.
                                    Wpass = "壁量計算"
                                    GoTo NextSec4
                                End If
                            Next
                            ' Here a missing process sets PTypeChk to 1 instead of closing right
                            ' away. The form then closes at 1540.
                            PTypeChk = 1
' Reached through the GoTo after a matching process, or after PTypeChk is set to 1 when none
' matched.
NextSec4:
                        ElseIf strTyp = "精密耐震診断" Then
                            Dim p As Process
                            For Each p In System.Diagnostics.Process.GetProcesses
                                If (p.ProcessName = "Ta5HspCk2") Then
                                    If Math.Abs(DateDiff("d", Datechk, FileDate)) < 1 Then
                                        PTypeChk = 859746225
                                    Else
                                        Me.Close()
                                    End If
                                    Wpass = "壁量計算"
                                    GoTo NextSec5
                                End If
                            Next
                            ' A missing Ta5HspCk2 process sets PTypeChk to 1, so the test after
                            ' this pass asks the form to close.
                            PTypeChk = 1
NextSec5:
                        Else
                            ' A type line matching neither string closes the form. Unlike the
                            ' first pass, PTypeChk is not changed here.
                            Me.Close()
                        End If
                    Else
                        ' The work file is missing. PTypeChk is not changed, so the test after
                        ' this pass sees 1 only if it already held 1.
                        Me.Close()
                    End If
                Else
                    ' Separate handle from the first pass's regkey, since each is declared in its
                    ' own block.
                    Dim regkey As RegistryKey
                    'PASSWORD取得
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                    Else
                        ' Same Base64 and UTF-8 decoding as the first pass. A value that is not
                        ' Base64 raises FormatException after the arrays are already filled.
                        Dim decbase64 As Byte() = System.Convert.FromBase64String(PASSWORD1)
                        PASSWORD1 = System.Text.Encoding.UTF8.GetString(decbase64)
                    End If
                    'PASSWORD取得
                    Wpass = ""
                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    If PASSWORD3 = "" Then
                    Else
                        Dim decbase64 As Byte() = System.Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(decbase64)
                    End If
                    'PASSWORD取得
                    Time_PASSWORD(0) = ""
                    ' The parts are rebuilt from the same settings as in the first pass, so the
                    ' result matches unless the settings changed in between.
                    TASETSU = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(TASETSU) = 4 Then
                        Time_PASSWORD(0) = Mid(TASETSU, TegWbb, TegWbb)
                    End If
                    TASETSU = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(TASETSU) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(TASETSU, TegWbb, TegWbb)
                    End If
                    TASETSU = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(TASETSU) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(TASETSU, TegWbb, TegWbb)
                    End If
                    TASETSU = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(TASETSU) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(TASETSU, TegWbb, TegWbb)
                    End If

                    Time_PASSWORD(3) = ""
                    regkey = Registry.CurrentUser
                    regkey = regkey.OpenSubKey(abkTaPw)
                    ' Wpass is set the same way whether or not the subkey exists.
                    Wpass = "壁量計算"
                    ' A missing subkey again leaves Time_PASSWORD(3) empty, while Wpass is already
                    ' set.
                    If regkey Is Nothing Then
                    Else
                        TASETSU = regkey.GetValue("ProNo01")
                        If Len(TASETSU) = 4 Then
                            Time_PASSWORD(3) = Mid(TASETSU, TegWbb, TegWbb)
                        End If
                        TASETSU = regkey.GetValue("ProNo02")
                        If Len(TASETSU) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TASETSU, TegWbb, TegWbb)
                        End If
                        TASETSU = regkey.GetValue("ProNo03")
                        If Len(TASETSU) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TASETSU, TegWbb, TegWbb)
                        End If
                        TASETSU = regkey.GetValue("ProNo04")
                        If Len(TASETSU) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(TASETSU, TegWbb, TegWbb)
                        End If
                    End If
                    ' As in the first pass, PTypeChk stays 1 unless PasswordCHK10 changes it.
                    ' PasswordCHK10 is called only when PASSWORD1 is not empty.
                    PTypeChk = 1
                    ' This pass calls PasswordCHK10, where the first pass called PasswordCHK19.
                    ' Afterwards only the value it leaves in PTypeChk is used.
                    If PASSWORD1 <> "" Then PasswordCHK10()

                End If
            Else
                ' Reached when the first pass left PTypeChk at 1 or Wpass empty. The filled arrays
                ' are dropped and no file is written.
                Exit While
            End If
            If PTypeChk = 1 Then
                Me.Close()
            End If

            ' StrF is set only when FileChk = 200. For every other value it stays empty.
            StrF = ""

            ' FileChk values 2, 3 and 10 have empty branches, so StrF and Sfile stay empty for
            ' them.
            If FileChk = 2 Then

            ElseIf FileChk = 200 Then
                ' The dialog is not shown here. Its FileName is whatever an earlier call left in
                ' it.
                StrF = SaveFileDialog1.FileName

                WallstatDRIVE = ""
                stry = SaveFileDialog1.FileName
                ' Each pass moves one leading path segment, with its backslash, into
                ' WallstatDRIVE, until no backslash is left. The text left in stry is the file name.
                For i = 0 To Len(stry)
                    If InStr(stry, "\") > 0 Then
                        ' Left up to InStr keeps the backslash with the segment. That is why one
                        ' character is cut off after the loop.
                        WallstatDRIVE = WallstatDRIVE & Microsoft.VisualBasic.Left(stry, InStr(stry, "\"))
                        ' Mid from the position after the backslash keeps everything to the end of
                        ' the string.
                        stry = Mid(stry, InStr(stry, "\") + 1)
                    Else
                        Exit For
                    End If
                Next i
                ' This drops the trailing backslash. For example, "C:\a\b.dat" gives WallstatDRIVE
                ' = "C:\a" and Sfile = "b.dat".
                WallstatDRIVE = Microsoft.VisualBasic.Left(WallstatDRIVE, Len(WallstatDRIVE) - 1)

                ' stry now holds only the text after the last backslash.
                Sfile = stry
            ElseIf FileChk = 3 Then
            ElseIf FileChk = 10 Then
            End If

            ' An existing file at the target path is deleted before anything is written.
            filedel = Dir(StrF, FileAttribute.Normal)
            If filedel <> "" Then
                ' The write below then creates the file from scratch, not over older content.
                File.Delete(StrF)
            End If

            Dim TemplatesPath As String
            ' GetFolderPath returns an empty string when the folder does not exist.
            ' Directory.Exists then gives False, so the direct write is used.
            TemplatesPath = System.Environment.GetFolderPath(Environment.SpecialFolder.Templates)
            ' When the Templates folder exists and this condition holds, the file is first written
            ' under the same name in the Templates folder and then copied to the chosen path.
            ' Otherwise it is written straight to the chosen path.
            If System.IO.Directory.Exists(TemplatesPath) And (FozonHenkoChk2 And Not FozonHenkoChk) Then
                ' Only the file name is taken from the chosen path, so the intermediate file sits
                ' directly in the Templates folder.
                TemplatesPath = System.Environment.GetFolderPath(Environment.SpecialFolder.Templates) & "\" & Sfile
                ' Any earlier file of that name in the Templates folder is removed first, so the
                ' binary write starts from an empty file.
                If Dir(TemplatesPath, FileAttribute.Normal) <> "" Then
                    File.Delete(TemplatesPath)
                End If
                ' A fresh file number is taken for each write, because fileNO is shared with the
                ' reads above.
                fileNO = FreeFile()
                ' The order is DiskOutPut, then DiskOutPut2, then DiskOutPut3. The reader has to
                ' take the three arrays back in this order and at these sizes.
                WriteKazouFile(fileNO, TemplatesPath, DiskOutPut, DiskOutPut2, DiskOutPut3)

                ' The target is removed again just before the copy.
                If Dir(StrF, FileAttribute.Normal) <> "" Then
                    ' The delete is repeated here because the first delete ran before the
                    ' intermediate write.
                    File.Delete(StrF)
                End If

                ' File.Copy with True overwrites the target, and the intermediate file is deleted
                ' afterwards. The other branch uses FileCopy and Kill for the same steps.
                If FozonHenkoChk2 Then
                    File.Copy(TemplatesPath, StrF, True)
                    File.Delete(TemplatesPath)
                Else
                    FileCopy(TemplatesPath, StrF)
                    Kill(TemplatesPath)
                End If
            Else
                ' The direct write takes its own file number from FreeFile, just as the Templates
                ' path does.
                fileNO = FreeFile()
                ' This path writes the same three arrays in the same order as the Templates path,
                ' so both produce the same file layout.
                WriteKazouFile(fileNO, StrF, DiskOutPut, DiskOutPut2, DiskOutPut3)
            End If
            ' The wait cursor set at 37 is put back only on this path.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Exit Sub

        End While
    End Sub

End Class
