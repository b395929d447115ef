' Packs the form's whole diagnostic state into two object arrays of 36001 slots each and writes
' them in binary to the file that FileChk selects. The state comes from shared fields, control
' values and the CAD tables, and each value goes to a fixed slot. The first half of savefileALL is
' a gate. It reads a work file and the running processes, or several registry settings, and sets
' PTypeChk, DATASET1 and ten HozonkakuninChk fields. Packing starts only when all ten fields hold
' their expected values. A second, similar gate runs after packing and must leave DATASET1
' non-empty, or the method returns before writing. The chosen path is then resolved, and
' WriteKazouFile puts KazouData followed by KazouData0, either straight to the target or through a
' copy staged in the Templates folder.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' FileChk picks the target. With 2 the path comes from SaveFileDialog1 and is split into
    ''' DATADRIVE and FileName. With 3 it is either the automatic save file, when KidoPCdai is 1 and
    ''' TimerHozonChk is True, or the last DATADRIVE\FileName. With 10 the dialog path is split into
    ''' T3DATADRIVE and FileName. Packing must finish before the path is resolved, because the
    ''' automatic branch writes and returns at once.
    ''' </summary>
    Private Sub savefileALL()

        ' AA has two uses. During the gates it holds the first line of the work file, which names
        ' the diagnosis mode. From the path step on it holds the full target path.
        Dim AA As String
        ' Parsed from the third line of the work file and compared in whole days with Datechk.
        Dim INPUTDAY As Date
        Dim PROGRAMKidou As Process 'プロセス
        ' DATASET1 is a tag set by the gates: "取得" from the work-file route and "特定" from the
        ' registry route in the first gate, and "壁量計算" in the second. The repeated condition below
        ' accepts only the first two.
        Dim OPENFILE1, OPENFILE2, DATASET1 As String
        ' Untyped, so slots hold strings, numbers and Booleans side by side. Slots that are never
        ' assigned stay Nothing. This array is written first, so any reader must take it first.
        Dim KazouData(36000)
        ' Second block, written after KazouData. It holds CAD rows 701 to 1000, wall groups 10 to
        ' 39, the survey format table, the centre-line data and the later settings.
        Dim KazouData0(36000)

        ' Starts empty so that the second gate runs only when a branch of the first gate has set a
        ' tag in this call.
        DATASET1 = ""
        ' When FileHozonChk is False, On Error Resume Next skips any failing statement and carries
        ' on. That includes file reads, registry reads and the automatic save to AUTOSAVE.ta5n, so
        ' a failed step there leaves no trace; a failed delete, write or copy of the save file
        ' itself shows a message at HozonErr. When it is True, errors go to the caller.
        If FileHozonChk = True Then 'ファイル保存 ↓
        Else
            On Error Resume Next 'エラー処理
        End If

        ' Restored to the default cursor on both write paths and in HozonErr.
        Cursor.Current = Cursors.WaitCursor
        Dim i As Integer
        ' All ten fields are zeroed first. The packing checks can then pass only if a branch below
        ' assigns them again during this same call.
        HozonkakuninChk1 = 0 : HozonkakuninChk2 = 0 : HozonkakuninChk3 = 0 : HozonkakuninChk4 = 0 : HozonkakuninChk5 = 0
        HozonkakuninChk6 = 0 : HozonkakuninChk7 = 0 : HozonkakuninChk8 = 0 : HozonkakuninChk9 = 0 : HozonkakuninChk0 = 0

        ' A PTypeChk of 1 left by an earlier call makes the method return at once, with nothing
        ' packed or written.
        If PTypeChk = 1 Then
            Exit Sub
        ElseIf (Not Dir(Application.StartupPath & "\Ta5HspCk2.exe") = "") Or (Not Dir(Application.StartupPath & "\Ta5HspCk1.exe") = "") Then
            ' A missing work file sets PTypeChk to 1. The check fields then stay 0 and the first
            ' packing check exits.
            If Not Dir(TempPath & "Ta5work.DAT") = "" Then
                ' fileNO is a shared field. FreeFile hands out an unused VB file number for the
                ' short read.
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                ' The work file must have three lines in this order: the mode label, the USBID
                ' value and a date that converts to Date.
                AA = LineInput(fileNO)
                USBID = LineInput(fileNO)
                INPUTDAY = LineInput(fileNO)
                Dim tmparry2(0) As Integer
                tmparry2(0) = fileNO
                ' FileClose takes a ParamArray of file numbers, so the number is wrapped in a
                ' one-element array.
                FileClose(tmparry2)
                ' The mode label picks which helper process must be running. Any other label falls
                ' through to PTypeChk = 1.
                If AA = "一般耐震診断" Then
                    Dim KidouChk As Boolean = False
                    ' Every running process is scanned by name, and the first match ends the loop
                    ' through Exit For.
                    For Each PROGRAMKidou In Process.GetProcesses
                        If PROGRAMKidou.ProcessName = "Ta5HspCk1" Then
                            ' DateDiff with "d" counts calendar-day boundaries between Datechk and
                            ' INPUTDAY, and Abs makes the order irrelevant. The same day gives 0
                            ' and passes; one day apart in either direction gives 1 and fails.
                            If Math.Abs(DateDiff("d", Datechk, INPUTDAY)) < 1 Then
                                ' This constant is one of the PTypeChk values that the repeated
                                ' condition accepts. For this one the condition also needs
                                ' TaiShindan = 1.
                                PTypeChk = 859746220
                            Else
                                ' Close is only requested. The tag and the check fields below are
                                ' still set in this call.
                                Me.Close()
                            End If
                            DATASET1 = "取得"
                            ' These ten values are exactly the ones the ten If checks before
                            ' packing test for, so changing one means changing its check too.
                            HozonkakuninChk4 = 29 : HozonkakuninChk7 = 12 : HozonkakuninChk5 = 47
                            HozonkakuninChk1 = 38 : HozonkakuninChk6 = 33 : HozonkakuninChk8 = 76
                            HozonkakuninChk3 = 15 : HozonkakuninChk2 = 98 : HozonkakuninChk9 = 82
                            HozonkakuninChk0 = 66
                            KidouChk = True
                            Exit For
                        End If
                    Next
                    ' With no matching process the form is asked to close, and the check fields
                    ' stay 0, so packing stops at the first check.
                    If Not KidouChk Then
                        Me.Close()
                    End If
                ElseIf AA = "精密耐震診断" Then
                    Dim KidouChk As Boolean = False
                    For Each PROGRAMKidou In Process.GetProcesses
                        If PROGRAMKidou.ProcessName = "Ta5HspCk2" Then
                            If Math.Abs(DateDiff("d", Datechk, INPUTDAY)) < 1 Then
                                PTypeChk = 859746225
                            Else
                                Me.Close()
                            End If
                            DATASET1 = "取得"
                            HozonkakuninChk4 = 29 : HozonkakuninChk7 = 12 : HozonkakuninChk5 = 47
                            HozonkakuninChk1 = 38 : HozonkakuninChk6 = 33 : HozonkakuninChk8 = 76
                            HozonkakuninChk3 = 15 : HozonkakuninChk2 = 98 : HozonkakuninChk9 = 82
                            HozonkakuninChk0 = 66
                            KidouChk = True
                            Exit For
                        End If
                    Next
                    If Not KidouChk Then
                        Me.Close()
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                PTypeChk = 1
            End If
        Else 'Start.exe以外からの起動
            ' GetSetting reads the application, section and key named by the RG*REED fields, and
            ' returns "" when the entry is missing.
            PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
            If PASSWORD1 = "" Then
            Else
                Dim byt() As Byte
                ' A non-empty setting is treated as Base64 text of UTF-8 bytes. Malformed Base64
                ' makes FromBase64String throw, and under Resume Next PASSWORD1 then keeps the raw
                ' setting.
                byt = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(byt)
            End If
            PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
            If PASSWORD3 = "" Then
            Else
                Dim byt() As Byte
                byt = System.Convert.FromBase64String(PASSWORD3)
                PASSWORD3 = System.Text.Encoding.UTF8.GetString(byt)
            End If
            'チェックデイト取得------->
            Dim mojiretu As String
            ' Four settings are read in turn. Each adds Mid(s, TegWbb, TegWbb) only when it is
            ' exactly four characters long. With TegWbb = 2, "abcd" gives "bc", and a value of any
            ' other length adds nothing.
            Time_PASSWORD(0) = "" : mojiretu = GetSetting("MineLix", "Settei", "Ktsc01", "")
            If Len(mojiretu) = 4 Then Time_PASSWORD(0) = Mid(mojiretu, TegWbb, TegWbb)
            mojiretu = GetSetting("MineLix", "Settei", "Ktsc02", "")
            If Len(mojiretu) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(mojiretu, TegWbb, TegWbb)
            mojiretu = GetSetting("MineLix", "Settei", "Ktsc03", "")
            If Len(mojiretu) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(mojiretu, TegWbb, TegWbb)
            mojiretu = GetSetting("MineLix", "Settei", "Ktsc04", "")
            If Len(mojiretu) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(mojiretu, TegWbb, TegWbb)
            Time_PASSWORD(3) = ""
            ' OpenSubKey on HKEY_CURRENT_USER returns Nothing when the key is absent. In that case
            ' Time_PASSWORD(3) stays "".
            Dim regkey As Microsoft.Win32.RegistryKey
            regkey = Microsoft.Win32.Registry.CurrentUser
            regkey = regkey.OpenSubKey(abkTaPw)
            ' The tag is set before the key is read, so it is "特定" even when the key is missing.
            DATASET1 = "特定"
            If regkey Is Nothing Then
            Else
                ' A missing value comes back as Nothing. Len of a Nothing string is 0, so that
                ' value adds nothing.
                mojiretu = regkey.GetValue("ProNo01")
                If Len(mojiretu) = 4 Then Time_PASSWORD(3) = Mid(mojiretu, TegWbb, TegWbb)
                mojiretu = regkey.GetValue("ProNo02")
                If Len(mojiretu) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(mojiretu, TegWbb, TegWbb)
                mojiretu = regkey.GetValue("ProNo03")
                If Len(mojiretu) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(mojiretu, TegWbb, TegWbb)
                mojiretu = regkey.GetValue("ProNo04")
                If Len(mojiretu) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(mojiretu, TegWbb, TegWbb)
            End If
            'チェックデイト取得<-------
            HozonkakuninChk4 = 29 : HozonkakuninChk7 = 12 : HozonkakuninChk5 = 47
            HozonkakuninChk1 = 38 : HozonkakuninChk6 = 33 : HozonkakuninChk8 = 76
            HozonkakuninChk3 = 15 : HozonkakuninChk2 = 98 : HozonkakuninChk9 = 82
            HozonkakuninChk0 = 66
            PTypeChk = 1
            If Not PASSWORD1 = "" Then
                PasswordCHK19()
            End If
        End If
        If PTypeChk = 1 Then
            ' This is the form's Close. The method keeps running after it, and the check fields
            ' decide whether packing goes ahead.
            Close()
        End If
        '------------------------------------------ファイルの保存 ↓
        If HozonkakuninChk6 = 33 Then
        Else : Exit Sub
        End If
        ' Each of these checks returns without saving unless its field holds the value both gate
        ' branches assign. With the work-file route failing, all fields are 0 and the method
        ' returns at the first check.
        If HozonkakuninChk3 = 15 Then
        Else : Exit Sub
        End If
        If HozonkakuninChk5 = 47 Then
        Else : Exit Sub
        End If
        If HozonkakuninChk7 = 12 Then
        Else : Exit Sub
        End If
        If HozonkakuninChk2 = 98 Then
        Else : Exit Sub
        End If
        If HozonkakuninChk4 = 29 Then
        Else : Exit Sub
        End If
        If HozonkakuninChk9 = 82 Then
        Else : Exit Sub
        End If
        If HozonkakuninChk8 = 76 Then
        Else : Exit Sub
        End If
        If HozonkakuninChk0 = 66 Then
        Else : Exit Sub
        End If
        If HozonkakuninChk1 = 38 Then
        Else : Exit Sub
        End If
        ' The header slots 0, 1, 5 and 6 are filled for FileChk 2 and 10, and for an overwrite or
        ' automatic save (FileChk 3) to the last manual location. AUTOSAVE.ta5n gets them as Nothing.
        If FileChk = 2 Or (FileChk = 3 And Not (KidoPCdai = 1 And TimerHozonChk = True)) Then
            KazouData(0) = "耐震Check5"
            KazouData(1) = VERSION
            KazouData(5) = "tallavel_a_d_o" '暗号化チェック
            KazouData(6) = "Copyright(C) Fendetec_Lorritec" '所有権の表示
        ElseIf FileChk = 10 Then
            ' Same header as for FileChk 2, so a file saved through this route carries the same
            ' identifying slots 0, 1, 5 and 6.
            KazouData(0) = "耐震Check5"
            KazouData(1) = VERSION
            KazouData(5) = "tallavel_a_d_o" '暗号化チェック
            KazouData(6) = "Copyright(C) Fendetec_Lorritec" '所有権の表示
        End If
        ' Komoku(0..19) fills slots 20 to 39.
        For i = 0 To 19
            KazouData(i + 20) = Komoku(i)
        Next i
        KazouData(100) = YaneSyurui
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            ' Like every Close in this stretch, this only asks the form to close, and the packing
            ' below continues.
            Close()
        End If
        ' Slots 101 to 108 hold scalar site and structure settings: storey height, ground type and
        ' factor, seismic zone factor, snow area and depth, and two further settings.
        KazouData(101) = Kaidate                    '階高
        KazouData(102) = JibanSyurui                '地盤種別
        KazouData(103) = JibanBairitu               '地盤割増
        KazouData(104) = JisinTiikiKeisu            '地震地域係数
        KazouData(105) = TasetuTiku                 '多雪区域
        KazouData(106) = SekisetuHukasa             '積雪深さ
        KazouData(107) = JisinTiikiKeisuButton
        KazouData(108) = WYukaSiyoHukinuke
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(109) = YaneSyuruiKaju             '屋根重量
        ' A TaiShindan outside 1 and 2 is taken from the two radio buttons. If neither is checked
        ' it keeps its old value, and slot 110 stores that value.
        If TaiShindan = 1 Or TaiShindan = 2 Then
        Else
            If Radio一般診断.Checked Then
                TaiShindan = 1
            ElseIf Radio精密診断.Checked Then
                TaiShindan = 2
            End If
        End If                             '一般診断精密診断
        KazouData(110) = TaiShindan
        ' A TaiShindanKOHO outside 1 to 3 is taken from the radio buttons. For example, 0 with
        ' Radio伝統構法 checked becomes 2; with no button checked the old value is saved.
        If TaiShindanKOHO < 1 Or TaiShindanKOHO > 3 Then
            If Radio在来軸組.Checked Then
                TaiShindanKOHO = 1
            ElseIf Radio伝統構法.Checked Then
                TaiShindanKOHO = 2
            ElseIf Radio枠組工法.Checked Then
                TaiShindanKOHO = 3
            End If
        End If                             '工法種別
        KazouData(111) = TaiShindanKOHO
        '耐震診断と特定である場合      111〜
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(112) = WYukaSiyo               '標準床仕様
        KazouData(113) = WWSetugoNo(1)
        KazouData(114) = KonKozoWarimasi
        KazouData(115) = TairyokuKeisan
        KazouData(116) = KakuMensekiKeisan          '各面積計算法の使用
        '耐震診断と特定である場合      116〜
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(117) = WWSetugoNo(1)    '接合部の仕様
        KazouData(118) = WWSetugoNo(2)
        '耐震診断と特定である場合      118〜
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(119) = WWSetugoNo(3)
        ' For i = 1 to 3 the four per-type arrays land in 121–123, 131–133, 141–143 and 151–153,
        ' leaving gaps between the groups.
        For i = 1 To 3
            KazouData(120 + i) = HituyoTairyoku(i)           '必要耐力  Ｑr（第１,第２ ,第３種構造）
            KazouData(130 + i) = SumKabeRyoXK(i)
            KazouData(140 + i) = SumKabeRyoYK(i)
            KazouData(150 + i) = DfTanpenWarimasi(i)
        Next i
        KazouData(155) = SekisetuNoki                        '積雪時の軒の出
        '耐震診断と特定である場合      155〜
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(156) = SekisetuJisin
        KazouData(157) = SekisetuTaniJ
        KazouData(158) = SekisetuYane
        '耐震診断と特定である場合      158〜
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(159) = SekisetuTuika
        KazouData(160) = SyokiGoseiTeigen(0, 2)
        KazouData(161) = SyokiGoseiTeigen(0, 3)
        KazouData(162) = SyokiGoseiTeigen(1, 2)
        '耐震診断と特定である場合      162〜
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(163) = SyokiGoseiTeigen(1, 3)
        KazouData(164) = SyokiGoseiTeigen(2, 2)
        KazouData(165) = SyokiGoseiTeigen(2, 3)
        KazouData(166) = SyokiGoseiTeigen(3, 2)
        KazouData(167) = SyokiGoseiTeigen(3, 3)
        '耐震診断と特定である場合      167〜
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        ' Slot 170 stands alone. Slots 200 to 208 then hold counts and grid settings, and
        ' LineCount and KabeCount let a reader size the CAD and wall tables.
        KazouData(170) = Kouzoutai
        KazouData(200) = LineCount                      'Lineの個数
        KazouData(201) = Kaku4Count
        '耐震診断と特定である場合      201〜
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(202) = DfGRID
        KazouData(203) = YukaGoseiCount
        KazouData(204) = KyoyoHensinRitu
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(205) = Miman900Chk
        ' Some check boxes are stored as 1 or 0, while other controls, such as those at 231 and
        ' 232, are stored as Boolean Checked values. A reader must expect both forms.
        If Check形状割増.Checked Then
            KazouData(206) = 1
        Else
            KazouData(206) = 0
        End If '必耐か保耐（形割計算）
        KazouData(207) = DFRenkabe
        KazouData(208) = KabeCount
        '耐震診断と特定である場合      208〜
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        ' Slots 215 to 223 hold two damper groups, each with an on/off flag stored as 1 or 0
        ' followed by three raw TextBox strings. The strings are not converted to numbers.
        KazouData(210) = HokokusyoBango
        If Check制震壁付.Checked Then
            KazouData(215) = 1
        Else
            KazouData(215) = 0
        End If
        KazouData(216) = Text制震壁付.Text
        KazouData(217) = Text制震壁付耐力.Text
        KazouData(218) = Text制震壁付剛性.Text
        '耐震診断と特定である場合      218〜
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        If Check制震仕口.Checked Then
            KazouData(220) = 1
        Else
            KazouData(220) = 0
        End If
        KazouData(221) = Text制震仕口.Text
        KazouData(222) = Text制震仕口耐力.Text
        KazouData(223) = Text制震仕口剛性.Text
        '耐震診断と特定である場合      223〜
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(230) = RyakuHituyoTairyoku
        KazouData(231) = Radio略算必耐１.Checked                     '略算の計算求め方
        '耐震診断と特定である場合      231〜
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(232) = Radio略算必耐２.Checked
        KazouData(233) = JokaiChk1
        KazouData(234) = SindanNaiyoChk
        KazouData(235) = HituyouTairyokuChk
        '耐震診断と特定である場合      235〜
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(236) = RekkaHokyoChk
        KazouData(237) = RekkaTeigenChk
        KazouData(238) = Jusoku31Chk
        If Check偏心充足計算.Checked Then
            KazouData(240) = 1
        Else
            KazouData(240) = 0
        End If
        KazouData(250) = TSBairitudataChk
        KazouData(251) = TSdataChk1
        KazouData(252) = TSdataChk2
        KazouData(253) = TSdataChk3
        ' Wall groups 0 to 9 take 11 slots each from 300: columns 0–6, then 8–11, with column 7
        ' moved to 410+Y. Y = 2 uses 322 to 332, and Y = 9 ends at 409, just below the column-7
        ' block at 410 to 419.
        For Y = 0 To 9
            KazouData(300 + Y * 11) = KabeYoso(Y, 0)         '壁種類、記号番号、確認面
            KazouData(301 + Y * 11) = KabeYoso(Y, 1)
            KazouData(302 + Y * 11) = KabeYoso(Y, 2)
            KazouData(303 + Y * 11) = KabeYoso(Y, 3)
            KazouData(304 + Y * 11) = KabeYoso(Y, 4)
            KazouData(305 + Y * 11) = KabeYoso(Y, 5)
            KazouData(306 + Y * 11) = KabeYoso(Y, 6)
            KazouData(307 + Y * 11) = KabeYoso(Y, 8)
            KazouData(308 + Y * 11) = KabeYoso(Y, 9)
            KazouData(309 + Y * 11) = KabeYoso(Y, 10)
            KazouData(310 + Y * 11) = KabeYoso(Y, 11)
            KazouData(410 + Y) = KabeYoso(Y, 7)
        Next Y
        ' Groups 10 to 19 use the same 11-slot layout in KazouData0 from 13700, with column 7 at
        ' 13810 to 13819.
        For Y = 0 To 9
            KazouData0(13700 + Y * 11) = KabeYoso(Y + 10, 0)         '壁種類、記号番号、確認面
            KazouData0(13701 + Y * 11) = KabeYoso(Y + 10, 1)
            KazouData0(13702 + Y * 11) = KabeYoso(Y + 10, 2)
            KazouData0(13703 + Y * 11) = KabeYoso(Y + 10, 3)
            KazouData0(13704 + Y * 11) = KabeYoso(Y + 10, 4)
            KazouData0(13705 + Y * 11) = KabeYoso(Y + 10, 5)
            KazouData0(13706 + Y * 11) = KabeYoso(Y + 10, 6)
            KazouData0(13707 + Y * 11) = KabeYoso(Y + 10, 8)
            KazouData0(13708 + Y * 11) = KabeYoso(Y + 10, 9)
            KazouData0(13709 + Y * 11) = KabeYoso(Y + 10, 10)
            KazouData0(13710 + Y * 11) = KabeYoso(Y + 10, 11)
            KazouData0(13810 + Y) = KabeYoso(Y + 10, 7)
        Next Y
        ' Groups 20 to 29 start at 13900, with column 7 at 14010 to 14019.
        For Y = 0 To 9
            KazouData0(13900 + Y * 11) = KabeYoso(Y + 20, 0)         '壁種類、記号番号、確認面
            KazouData0(13901 + Y * 11) = KabeYoso(Y + 20, 1)
            KazouData0(13902 + Y * 11) = KabeYoso(Y + 20, 2)
            KazouData0(13903 + Y * 11) = KabeYoso(Y + 20, 3)
            KazouData0(13904 + Y * 11) = KabeYoso(Y + 20, 4)
            KazouData0(13905 + Y * 11) = KabeYoso(Y + 20, 5)
            KazouData0(13906 + Y * 11) = KabeYoso(Y + 20, 6)
            KazouData0(13907 + Y * 11) = KabeYoso(Y + 20, 8)
            KazouData0(13908 + Y * 11) = KabeYoso(Y + 20, 9)
            KazouData0(13909 + Y * 11) = KabeYoso(Y + 20, 10)
            KazouData0(13910 + Y * 11) = KabeYoso(Y + 20, 11)
            KazouData0(14010 + Y) = KabeYoso(Y + 20, 7)
        Next Y
        ' Groups 30 to 39 start at 14100, with column 7 at 14210 to 14219.
        For Y = 0 To 9
            KazouData0(14100 + Y * 11) = KabeYoso(Y + 30, 0)         '壁種類、記号番号、確認面
            KazouData0(14101 + Y * 11) = KabeYoso(Y + 30, 1)
            KazouData0(14102 + Y * 11) = KabeYoso(Y + 30, 2)
            KazouData0(14103 + Y * 11) = KabeYoso(Y + 30, 3)
            KazouData0(14104 + Y * 11) = KabeYoso(Y + 30, 4)
            KazouData0(14105 + Y * 11) = KabeYoso(Y + 30, 5)
            KazouData0(14106 + Y * 11) = KabeYoso(Y + 30, 6)
            KazouData0(14107 + Y * 11) = KabeYoso(Y + 30, 8)
            KazouData0(14108 + Y * 11) = KabeYoso(Y + 30, 9)
            KazouData0(14109 + Y * 11) = KabeYoso(Y + 30, 10)
            KazouData0(14110 + Y * 11) = KabeYoso(Y + 30, 11)
            KazouData0(14210 + Y) = KabeYoso(Y + 30, 7)
        Next Y
        ' Column 12 of all 40 groups goes to slots 440 to 479 of the first array.
        For Y = 0 To 39
            KazouData(440 + Y) = KabeYoso(Y, 12) '施工仕様記号
        Next Y
        ' Slots 500 to 538 hold the deterioration check boxes as 1 or 0. Boxes 1–9 of the first
        ' set come first, the second set of 13 and the scoring set of 13 follow, and boxes 10–13
        ' of the first set sit last, at 535 to 538.
        If Check劣化１０未満１.Checked Then
            KazouData(500) = 1
        Else
            KazouData(500) = 0
        End If
        If Check劣化１０未満２.Checked Then
            KazouData(501) = 1
        Else
            KazouData(501) = 0
        End If
        If Check劣化１０未満３.Checked Then
            KazouData(502) = 1
        Else
            KazouData(502) = 0
        End If
        If Check劣化１０未満４.Checked Then
            KazouData(503) = 1
        Else
            KazouData(503) = 0
        End If
        If Check劣化１０未満５.Checked Then
            KazouData(504) = 1
        Else
            KazouData(504) = 0
        End If
        If Check劣化１０未満６.Checked Then
            KazouData(505) = 1
        Else
            KazouData(505) = 0
        End If
        If Check劣化１０未満７.Checked Then
            KazouData(506) = 1
        Else
            KazouData(506) = 0
        End If
        If Check劣化１０未満８.Checked Then
            KazouData(507) = 1
        Else
            KazouData(507) = 0
        End If
        If Check劣化１０未満９.Checked Then
            KazouData(508) = 1
        Else
            KazouData(508) = 0
        End If
        If Check劣化１０以上１.Checked Then
            KazouData(509) = 1
        Else
            KazouData(509) = 0
        End If
        If Check劣化１０以上２.Checked Then
            KazouData(510) = 1
        Else
            KazouData(510) = 0
        End If
        If Check劣化１０以上３.Checked Then
            KazouData(511) = 1
        Else
            KazouData(511) = 0
        End If
        If Check劣化１０以上４.Checked Then
            KazouData(512) = 1
        Else
            KazouData(512) = 0
        End If
        If Check劣化１０以上５.Checked Then
            KazouData(513) = 1
        Else
            KazouData(513) = 0
        End If
        If Check劣化１０以上６.Checked Then
            KazouData(514) = 1
        Else
            KazouData(514) = 0
        End If
        If Check劣化１０以上７.Checked Then
            KazouData(515) = 1
        Else
            KazouData(515) = 0
        End If
        If Check劣化１０以上８.Checked Then
            KazouData(516) = 1
        Else
            KazouData(516) = 0
        End If
        If Check劣化１０以上９.Checked Then
            KazouData(517) = 1
        Else
            KazouData(517) = 0
        End If
        If Check劣化１０以上１０.Checked Then
            KazouData(518) = 1
        Else
            KazouData(518) = 0
        End If
        If Check劣化１０以上１１.Checked Then
            KazouData(519) = 1
        Else
            KazouData(519) = 0
        End If
        If Check劣化１０以上１２.Checked Then
            KazouData(520) = 1
        Else
            KazouData(520) = 0
        End If
        If Check劣化１０以上１３.Checked Then
            KazouData(521) = 1
        Else
            KazouData(521) = 0
        End If
        If Check劣化点数１.Checked Then
            KazouData(522) = 1
        Else
            KazouData(522) = 0
        End If
        If Check劣化点数２.Checked Then
            KazouData(523) = 1
        Else
            KazouData(523) = 0
        End If
        If Check劣化点数３.Checked Then
            KazouData(524) = 1
        Else
            KazouData(524) = 0
        End If
        If Check劣化点数４.Checked Then
            KazouData(525) = 1
        Else
            KazouData(525) = 0
        End If
        If Check劣化点数５.Checked Then
            KazouData(526) = 1
        Else
            KazouData(526) = 0
        End If
        If Check劣化点数６.Checked Then
            KazouData(527) = 1
        Else
            KazouData(527) = 0
        End If
        If Check劣化点数７.Checked Then
            KazouData(528) = 1
        Else
            KazouData(528) = 0
        End If
        If Check劣化点数８.Checked Then
            KazouData(529) = 1
        Else
            KazouData(529) = 0
        End If
        If Check劣化点数９.Checked Then
            KazouData(530) = 1
        Else
            KazouData(530) = 0
        End If
        If Check劣化点数１０.Checked Then
            KazouData(531) = 1
        Else
            KazouData(531) = 0
        End If
        If Check劣化点数１１.Checked Then
            KazouData(532) = 1
        Else
            KazouData(532) = 0
        End If
        If Check劣化点数１２.Checked Then
            KazouData(533) = 1
        Else
            KazouData(533) = 0
        End If
        If Check劣化点数１３.Checked Then
            KazouData(534) = 1
        Else
            KazouData(534) = 0
        End If
        If Check劣化１０未満１０.Checked Then
            KazouData(535) = 1
        Else
            KazouData(535) = 0
        End If
        If Check劣化１０未満１１.Checked Then
            KazouData(536) = 1
        Else
            KazouData(536) = 0
        End If
        If Check劣化１０未満１２.Checked Then
            KazouData(537) = 1
        Else
            KazouData(537) = 0
        End If
        If Check劣化１０未満１３.Checked Then
            KazouData(538) = 1
        Else
            KazouData(538) = 0
        End If
        ' Result labels are saved as their displayed text, not recomputed, so a load restores
        ' exactly what was on screen.
        KazouData(550) = Label劣化計算.Text
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(551) = Label劣化計算値.Text
        KazouData(555) = Label劣化１０未満計.Text
        KazouData(556) = Label劣化１０以上計.Text
        KazouData(557) = Label劣化点数.Text
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        ' Slots 560 to 562 are Boolean Checked values, and 600 to 625 hold the ground, terrain and
        ' foundation notes and radio states.
        KazouData(560) = Radio劣化１０年未満.Checked
        KazouData(561) = Radio劣化１０年以上.Checked
        KazouData(562) = Check劣化切捨.Checked
        KazouData(600) = Text地盤注意事項.Text
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(601) = Text地形注意事項.Text
        KazouData(602) = Text基礎注意事項.Text
        KazouData(610) = Radio地盤良い.Checked
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(611) = Radio地盤普通.Checked
        KazouData(612) = Radio地盤悪い１.Checked
        KazouData(613) = Radio地盤悪い２.Checked
        KazouData(614) = Radio地盤悪い３.Checked
        KazouData(615) = Radio地形平坦.Checked
        KazouData(616) = Radio地形がけ１.Checked
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(617) = Radio地形がけ２.Checked
        KazouData(618) = Radio地形がけ３.Checked
        KazouData(619) = Radio基礎鉄筋１.Checked
        KazouData(620) = Radio基礎鉄筋２.Checked
        KazouData(621) = Radio基礎無筋１.Checked
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(622) = Radio基礎無筋２.Checked
        KazouData(623) = Radio基礎玉石１.Checked
        KazouData(624) = Radio基礎玉石２.Checked
        KazouData(625) = Radio基礎その他.Checked
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        ' Slots 630 to 645 hold the precise-mode storey labels, in groups of four per storey.
        KazouData(630) = Label精１階面直１.Text
        KazouData(631) = Label精１階面直２.Text
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(632) = Label精１階面直３.Text
        KazouData(633) = Label精１階面直４.Text
        KazouData(634) = Label精１層面直１.Text
        KazouData(635) = Label精１層面直２.Text
        KazouData(636) = Label精１層面直３.Text
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(637) = Label精１層面直４.Text
        KazouData(638) = Label精２層面直１.Text
        KazouData(639) = Label精２層面直２.Text
        KazouData(640) = Label精２層面直３.Text
        KazouData(641) = Label精２層面直４.Text
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(642) = Label精３層面直１.Text
        KazouData(643) = Label精３層面直２.Text
        KazouData(644) = Label精３層面直３.Text
        KazouData(645) = Label精３層面直４.Text
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        ' Sekoreikaju(3..43) goes to slots 650 to 690; Y = 3 lands at 650 and Y = 43 at 690.
        For Y = 3 To 43
            KazouData(Y + 647) = Sekoreikaju(Y)
        Next Y
        ' Required-strength labels use five slots per storey: 700–704 for the first storey,
        ' 705–709 for the second and 710–714 for the third. The area factors follow at 720 to 730.
        KazouData(700) = Label必１階床面.Text
        KazouData(701) = Label必１階必耐係.Text
        KazouData(702) = Label必１階積耐係.Text
        KazouData(703) = Label必１階形割.Text
        KazouData(704) = Label必１階Qr.Text
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(705) = Label必２階床面.Text
        KazouData(706) = Label必２階必耐係.Text
        KazouData(707) = Label必２階積耐係.Text
        KazouData(708) = Label必２階形割.Text
        KazouData(709) = Label必２階Qr.Text
        KazouData(710) = Label必３階床面.Text
        KazouData(711) = Label必３階必耐係.Text
        KazouData(712) = Label必３階積耐係.Text
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(713) = Label必３階形割.Text
        KazouData(714) = Label必３階Qr.Text
        KazouData(720) = Label必耐地域.Text
        KazouData(721) = Label必耐軟弱地.Text
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(722) = Label必Rf1数値.Text
        KazouData(723) = Label必Rf2数値.Text
        KazouData(724) = Label必K1数値.Text
        KazouData(725) = Label必K2数値.Text
        KazouData(726) = Label必K3数値.Text
        KazouData(727) = Label必K4数値.Text
        KazouData(728) = Label必K5数値.Text
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(729) = Label必K6数値.Text
        KazouData(730) = Label必耐非木割.Text
        ' Evaluation labels take ten-slot blocks per storey and direction: first-storey X at 740
        ' and Y at 750, second storey at 760 and 770, third storey at 780 and 790. Only the first
        ' seven slots of each block are used.
        KazouData(740) = Label評1階XP.Text
        KazouData(741) = Label評1階XE.Text
        KazouData(742) = Label評1階XD.Text
        KazouData(743) = Label評1階XPd.Text
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(744) = Label評1階XQr.Text
        KazouData(745) = Label評1階X点.Text
        KazouData(746) = Label評1階X判定.Text
        KazouData(750) = Label評1階YP.Text
        KazouData(751) = Label評1階YE.Text
        KazouData(752) = Label評1階YD.Text
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(753) = Label評1階YPd.Text
        KazouData(754) = Label評1階YQr.Text
        KazouData(755) = Label評1階Y点.Text
        KazouData(756) = Label評1階Y判定.Text
        KazouData(760) = Label評2階XP.Text
        KazouData(761) = Label評2階XE.Text
        KazouData(762) = Label評2階XD.Text
        KazouData(763) = Label評2階XPd.Text
        KazouData(764) = Label評2階XQr.Text
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(765) = Label評2階X点.Text
        KazouData(766) = Label評2階X判定.Text
        KazouData(770) = Label評2階YP.Text
        KazouData(771) = Label評2階YE.Text
        KazouData(772) = Label評2階YD.Text
        KazouData(773) = Label評2階YPd.Text
        KazouData(774) = Label評2階YQr.Text
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(775) = Label評2階Y点.Text
        KazouData(776) = Label評2階Y判定.Text
        KazouData(780) = Label評3階XP.Text
        KazouData(781) = Label評3階XE.Text
        KazouData(782) = Label評3階XD.Text
        KazouData(783) = Label評3階XPd.Text
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(784) = Label評3階XQr.Text
        KazouData(785) = Label評3階X点.Text
        KazouData(786) = Label評3階X判定.Text
        KazouData(790) = Label評3階YP.Text
        KazouData(791) = Label評3階YE.Text
        KazouData(792) = Label評3階YD.Text
        KazouData(793) = Label評3階YPd.Text
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(794) = Label評3階YQr.Text
        KazouData(795) = Label評3階Y点.Text
        KazouData(796) = Label評3階Y判定.Text
        ' Precise required-strength labels take ten-slot blocks from 800 per storey, with the zone
        ' and Rt labels at 826 and 827.
        KazouData(800) = Label精必１階床面.Text
        KazouData(801) = Label精必１階支重.Text
        KazouData(802) = Label精必１階α.Text
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(803) = Label精必１階Ａ.Text
        KazouData(804) = Label精必１階Ｃ.Text
        KazouData(805) = Label精必１階Qr.Text
        KazouData(810) = Label精必２階床面.Text
        KazouData(811) = Label精必２階支重.Text
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(812) = Label精必２階α.Text
        KazouData(813) = Label精必２階Ａ.Text
        KazouData(814) = Label精必２階Ｃ.Text
        KazouData(815) = Label精必２階Qr.Text
        KazouData(820) = Label精必３階床面.Text
        KazouData(821) = Label精必３階支重.Text
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(822) = Label精必３階α.Text
        KazouData(823) = Label精必３階Ａ.Text
        KazouData(824) = Label精必３階Ｃ.Text
        KazouData(825) = Label精必３階Qr.Text
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(826) = Label精必耐Z.Text
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(827) = Label精必耐Rt.Text
        ' Precise evaluation labels follow the same ten-slot pattern from 830, X then Y for each
        ' storey, up to 886. The shape factors are at 890 to 892.
        KazouData(830) = Label精評1階XQw.Text
        KazouData(831) = Label精評1階XFs.Text
        KazouData(832) = Label精評1階XFep.Text
        KazouData(833) = Label精評1階XFef.Text
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(834) = Label精評1階XQd.Text
        KazouData(835) = Label精評1階X点.Text
        KazouData(836) = Label精評1階X判定.Text
        KazouData(840) = Label精評1階YQw.Text
        KazouData(841) = Label精評1階YFs.Text
        KazouData(842) = Label精評1階YFep.Text
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(843) = Label精評1階YFef.Text
        KazouData(844) = Label精評1階YQd.Text
        KazouData(845) = Label精評1階Y点.Text
        KazouData(846) = Label精評1階Y判定.Text
        KazouData(850) = Label精評2階XQw.Text
        KazouData(851) = Label精評2階XFs.Text
        KazouData(852) = Label精評2階XFep.Text
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(853) = Label精評2階XFef.Text
        KazouData(854) = Label精評2階XQd.Text
        KazouData(855) = Label精評2階X点.Text
        KazouData(856) = Label精評2階X判定.Text
        KazouData(860) = Label精評2階YQw.Text
        KazouData(861) = Label精評2階YFs.Text
        KazouData(862) = Label精評2階YFep.Text
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(863) = Label精評2階YFef.Text
        KazouData(864) = Label精評2階YQd.Text
        KazouData(865) = Label精評2階Y点.Text
        KazouData(866) = Label精評2階Y判定.Text
        KazouData(870) = Label精評3階XQw.Text
        KazouData(871) = Label精評3階XFs.Text
        KazouData(872) = Label精評3階XFep.Text
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(873) = Label精評3階XFef.Text
        KazouData(874) = Label精評3階XQd.Text
        KazouData(875) = Label精評3階X点.Text
        KazouData(876) = Label精評3階X判定.Text
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(880) = Label精評3階YQw.Text
        KazouData(881) = Label精評3階YFs.Text
        KazouData(882) = Label精評3階YFep.Text
        KazouData(883) = Label精評3階YFef.Text
        KazouData(884) = Label精評3階YQd.Text
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(885) = Label精評3階Y点.Text
        KazouData(886) = Label精評3階Y判定.Text
        KazouData(890) = Label精必１階形割.Text
        KazouData(891) = Label精必２階形割.Text
        KazouData(892) = Label精必３階形割.Text
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        ' Slots 900 to 927 store the precise-mode survey check boxes as 1 or 0, in the order
        ' ground, frames, horizontal members, roof fall and parts.
        If Check精密地盤１.Checked Then
            KazouData(900) = 1
        Else
            KazouData(900) = 0
        End If
        If Check精密地盤２.Checked Then
            KazouData(901) = 1
        Else
            KazouData(901) = 0
        End If
        If Check精密地盤３.Checked Then
            KazouData(902) = 1
        Else
            KazouData(902) = 0
        End If
        If Check精密地盤４.Checked Then
            KazouData(903) = 1
        Else
            KazouData(903) = 0
        End If
        If Check精密地盤５.Checked Then
            KazouData(904) = 1
        Else
            KazouData(904) = 0
        End If
        If Check精密地盤６.Checked Then
            KazouData(905) = 1
        Else
            KazouData(905) = 0
        End If
        If Check精密地盤７.Checked Then
            KazouData(906) = 1
        Else
            KazouData(906) = 0
        End If
        If Check精密構面１.Checked Then
            KazouData(907) = 1
        Else
            KazouData(907) = 0
        End If
        If Check精密構面２.Checked Then
            KazouData(908) = 1
        Else
            KazouData(908) = 0
        End If
        If Check精密構面３.Checked Then
            KazouData(909) = 1
        Else
            KazouData(909) = 0
        End If
        If Check精密構面４.Checked Then
            KazouData(910) = 1
        Else
            KazouData(910) = 0
        End If
        If Check精密構面５.Checked Then
            KazouData(911) = 1
        Else
            KazouData(911) = 0
        End If
        If Check精密構面６.Checked Then
            KazouData(912) = 1
        Else
            KazouData(912) = 0
        End If
        If Check精密横架材１.Checked Then
            KazouData(913) = 1
        Else
            KazouData(913) = 0
        End If
        If Check精密横架材２.Checked Then
            KazouData(914) = 1
        Else
            KazouData(914) = 0
        End If
        If Check精密横架材３.Checked Then
            KazouData(915) = 1
        Else
            KazouData(915) = 0
        End If
        If Check精密横架材４.Checked Then
            KazouData(916) = 1
        Else
            KazouData(916) = 0
        End If
        If Check屋根落下棟瓦１.Checked Then
            KazouData(917) = 1
        Else
            KazouData(917) = 0
        End If
        If Check屋根落下棟瓦２.Checked Then
            KazouData(918) = 1
        Else
            KazouData(918) = 0
        End If
        If Check屋根落下平瓦１.Checked Then
            KazouData(919) = 1
        Else
            KazouData(919) = 0
        End If
        If Check屋根落下平瓦２.Checked Then
            KazouData(920) = 1
        Else
            KazouData(920) = 0
        End If
        If Check屋根落下平瓦３.Checked Then
            KazouData(921) = 1
        Else
            KazouData(921) = 0
        End If
        If Check精密部位１.Checked Then
            KazouData(922) = 1
        Else
            KazouData(922) = 0
        End If
        If Check精密部位２.Checked Then
            KazouData(923) = 1
        Else
            KazouData(923) = 0
        End If
        If Check精密部位３.Checked Then
            KazouData(924) = 1
        Else
            KazouData(924) = 0
        End If
        If Check精密部位４.Checked Then
            KazouData(925) = 1
        Else
            KazouData(925) = 0
        End If
        If Check精密部位５.Checked Then
            KazouData(926) = 1
        Else
            KazouData(926) = 0
        End If
        If Check精密部位６.Checked Then
            KazouData(927) = 1
        Else
            KazouData(927) = 0
        End If
        ' Slots 930 to 941 are Boolean radio states. The notes text boxes go to 950 to 958.
        KazouData(930) = Radio基礎良い１.Checked
        KazouData(931) = Radio基礎やや悪１.Checked
        KazouData(932) = Radio基礎非常悪１.Checked
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(933) = Radio基礎良い２.Checked
        KazouData(934) = Radio基礎やや悪２.Checked
        KazouData(935) = Radio基礎非常悪２.Checked
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(936) = Radio基礎良い３.Checked
        KazouData(937) = Radio基礎やや悪３.Checked
        KazouData(938) = Radio基礎非常悪３.Checked
        KazouData(939) = Radio屋根落下瓦.Checked
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(940) = Radio屋根落下金属.Checked
        KazouData(941) = Radio屋根落下該当無.Checked
        KazouData(950) = Text精密地盤所見.Text
        KazouData(951) = Text精密構面所見.Text
        KazouData(952) = Text精密横架材所見.Text
        KazouData(953) = Text精密部位所見１.Text
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(954) = Text精密部位所見２.Text
        KazouData(955) = Text精密部位所見３.Text
        KazouData(956) = Text精密部位所見４.Text
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData(957) = Text精密部位所見５.Text
        KazouData(958) = Text精密部位所見６.Text
        ' CAD rows 1 to 700, with 39 columns each, take 40-slot strides from 1000+Y*40. Row 1
        ' starts at 1040, so 1000 to 1039 stay Nothing, and row 700 ends at 29038. The 40th slot
        ' of each stride is unused.
        For Y = 1 To 700
            For X = 0 To 38
                KazouData(1000 + Y * 40 + X) = CadData(Y, X)
            Next X
        Next Y
        ' CAD rows 701 to 1000 continue in KazouData0 at Y*40+X. Row 701 starts at slot 40 and row
        ' 1000 ends at 12038, below the format table at 13000.
        For Y = 1 To 300
            For X = 0 To 38
                KazouData0(Y * 40 + X) = CadData(Y + 700, X)
            Next X
        Next Y
        ' EhimeSyosiki(0..500) fills 13000 to 13500, which stays clear of the wall groups starting
        ' at 13700.
        For i = 0 To 500
            KazouData0(13000 + i) = EhimeSyosiki(i)
        Next i
        ' SinData rows 1 to 100, with 19 columns each, take 20-slot strides from 33000. Y = 100
        ' and X = 18 reach 35018, below the count at 35099.
        For Y = 1 To 100
            For X = 0 To 18
                KazouData0(33000 + Y * 20 + X) = SinData(Y, X)
            Next X
        Next Y
        KazouData0(35099) = NanameSinCount
        ' NanameSinData rows 1 to 20 take ten-slot strides: 35110 to 35309, just before the axis
        ' settings at 35320.
        For Y = 1 To 20
            For X = 0 To 9
                KazouData0(35100 + Y * 10 + X) = NanameSinData(Y, X)
            Next X
        Next Y

        ' Axis naming, origin and option flags take 35320 to 35326. The menu item is saved as a
        ' Boolean. The centre-line counts follow at 35330 to 35332.
        KazouData0(35320) = XJikumei
        KazouData0(35321) = YJikumei
        KazouData0(35322) = SinGenten
        KazouData0(35323) = L1HasiraCHK
        KazouData0(35324) = KanaKeisanCHK
        KazouData0(35325) = 任意軸名ToolStripMenuItem.Checked
        KazouData0(35326) = SetugoSiyoChk
        KazouData0(35330) = SinCount
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData0(35331) = XSinCount
        KazouData0(35332) = YSinCount
        ' Columns 16 and 17 of all 40 wall groups go to 35400–35439 and 35440–35479.
        For i = 0 To 39
            KazouData0(35400 + i) = KabeYoso(i, 16)
            KazouData0(35440 + i) = KabeYoso(i, 17)
        Next i
        KazouData0(35500) = SonotaTrykChk
        ' MukaikoKabeRitu is stored row-major in 35501 to 35506: row 0 first, then row 1.
        KazouData0(35501) = MukaikoKabeRitu(0, 0)
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData0(35502) = MukaikoKabeRitu(0, 1)
        KazouData0(35503) = MukaikoKabeRitu(0, 2)
        KazouData0(35504) = MukaikoKabeRitu(1, 0)
        KazouData0(35505) = MukaikoKabeRitu(1, 1)
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData0(35506) = MukaikoKabeRitu(1, 2)
        ' The two rows of MukaikoKabeYoNagasa take 35510–35515 and 35520–35525.
        For i = 0 To 5
            KazouData0(35510 + i) = MukaikoKabeYoNagasa(0, i)  '向い壁の長さについてのデータ
            KazouData0(35520 + i) = MukaikoKabeYoNagasa(1, i)
        Next i
        ' The six αw check boxes are stored as 1 or 0 in 35530 to 35535: X for storeys 1 to 3,
        ' then Y for storeys 1 to 3.
        If Checkαwx1.Checked Then
            KazouData0(35530) = 1  'αwについて
        Else
            KazouData0(35530) = 0
        End If
        If Checkαwx2.Checked Then
            KazouData0(35531) = 1  'αwについて
        Else
            KazouData0(35531) = 0
        End If
        If Checkαwx3.Checked Then
            KazouData0(35532) = 1  'αwについて
        Else
            KazouData0(35532) = 0
        End If
        If Checkαwy1.Checked Then
            KazouData0(35533) = 1  'αwについて
        Else
            KazouData0(35533) = 0
        End If
        If Checkαwy2.Checked Then
            KazouData0(35534) = 1  'αwについて
        Else
            KazouData0(35534) = 0
        End If
        If Checkαwy3.Checked Then
            KazouData0(35535) = 1  'αwについて
        Else
            KazouData0(35535) = 0
        End If
        KazouData0(35539) = TyokuKaberituMensekiChk
        ' The 4×4 MaxKaberituMenseki table goes to 35540+i*10+j, so row i = 3 and column j = 3
        ' lands at 35573.
        For i = 0 To 3
            For j = 0 To 3
                KazouData0(35540 + i * 10 + j) = MaxKaberituMenseki(i, j)  'データーを保存する
            Next j
        Next i

        '直接面積のデータを記録する
        KazouData0(35590) = TyokuYukaMensekiChk
        ' The direct-area flags take 35590 to 35592, and the check box is stored as 1 or 0.
        If CheckＤＦ床面積.Checked Then
            KazouData0(35591) = 1
        Else
            KazouData0(35591) = 0
        End If
        KazouData0(35592) = YukamensekiKoryoChk
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        ' Each storey gets a ten-slot block of nine direct areas. Storey 1 uses 35600 to 35608,
        ' storey 2 starts at 35610 and storey 3 at 35620.
        For i = 1 To 3
            KazouData0(35600 + (i - 1) * 10) = TyokuYukaMenseki(i)
            KazouData0(35601 + (i - 1) * 10) = TyokuBalMenseki(i)
            KazouData0(35602 + (i - 1) * 10) = TyokuKoyaMenseki(i)
            KazouData0(35603 + (i - 1) * 10) = TyokuOHMenseki(i)
            KazouData0(35604 + (i - 1) * 10) = TyokuPochMenseki(i)
            KazouData0(35605 + (i - 1) * 10) = TyokuHukiMenseki(i)
            KazouData0(35606 + (i - 1) * 10) = TyokuKoryoMenseki(i)
            KazouData0(35607 + (i - 1) * 10) = TyokuSinseiMenseki(i)
            KazouData0(35608 + (i - 1) * 10) = TyokuKoryoHoseiMenseki(i)
        Next i

        KazouData0(35700) = KaisyuHyojiChk      '改修数値が表示されているかのチェック
        KazouData0(35701) = KaisyuHyojiNO
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        ' Columns 13 and 15 of the 40 groups go to 35710–35749 and 35750–35789. This loop also
        ' tests the condition on every pass.
        For i = 0 To 39 '施工仕様チェック
            KazouData0(35710 + i) = KabeYoso(i, 13)
            KazouData0(35750 + i) = KabeYoso(i, 15)
            If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
            Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
            Else
                Close()
            End If
        Next i
        '床の構造仕様
        KazouData0(35800) = TokuYukaSiyo(0, 0)
        ' TokuYukaSiyo pairs are stored row-major, two slots per row, in 35800 to 35809.
        KazouData0(35801) = TokuYukaSiyo(0, 1)
        KazouData0(35802) = TokuYukaSiyo(1, 0)
        KazouData0(35803) = TokuYukaSiyo(1, 1)
        KazouData0(35804) = TokuYukaSiyo(2, 0)
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData0(35805) = TokuYukaSiyo(2, 1)
        KazouData0(35806) = TokuYukaSiyo(3, 0)
        KazouData0(35807) = TokuYukaSiyo(3, 1)
        KazouData0(35808) = TokuYukaSiyo(4, 0)
        If ((PTypeChk = 859746220 And TaiShindan = 1) Or PTypeChk = 859746225) And DATASET1 = "取得" _
        Or ((PTypeChk = 759746300 And TaiShindan = 1) Or PTypeChk = 759746315) And DATASET1 = "特定" Then
        Else
            Close()
        End If
        KazouData0(35809) = TokuYukaSiyo(4, 1)
        ' The 5×5 KyokaiData table goes to 35820+i*10+j, ending at 35864, the highest slot the
        ' method fills.
        For i = 0 To 4
            For j = 0 To 4
                KazouData0(35820 + i * 10 + j) = KyokaiData(i, j) '構面の境界データを記録する
            Next j
        Next i
        '------------------------------------------ファイルの保存 ↑

        If Not PTypeChk = 1 And Not DATASET1 = "" Then
            ' The tag is cleared so that only a branch below can set it again, to "壁量計算". If no
            ' branch sets it, the write still follows, since the outer test was already passed.
            DATASET1 = ""
            ' This repeats the work-file route with two differences: it sets no check fields, and
            ' a missing helper process sets PTypeChk to 1 instead of requesting Close. A missing
            ' work file or an unknown label requests Close directly.
            If (Not Dir(Application.StartupPath & "\Ta5HspCk2.exe") = "") Or (Not Dir(Application.StartupPath & "\Ta5HspCk1.exe") = "") Then
                If Not Dir(TempPath & "Ta5work.DAT") = "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    AA = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    INPUTDAY = LineInput(fileNO)
                    Dim tmparry2(0) As Integer
                    tmparry2(0) = fileNO
                    FileClose(tmparry2)
                    If AA = "一般耐震診断" Then
                        Dim KidouChk As Boolean = False
                        For Each PROGRAMKidou In Process.GetProcesses
                            If PROGRAMKidou.ProcessName = "Ta5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, INPUTDAY)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    Me.Close()
                                End If
                                DATASET1 = "壁量計算"
                                KidouChk = True
                                Exit For
                            End If
                        Next
                        If Not KidouChk Then
                            PTypeChk = 1
                        End If
                    ElseIf AA = "精密耐震診断" Then
                        Dim KidouChk As Boolean = False
                        For Each PROGRAMKidou In Process.GetProcesses
                            If PROGRAMKidou.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, INPUTDAY)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    Me.Close()
                                End If
                                DATASET1 = "壁量計算"
                                KidouChk = True
                                Exit For
                            End If
                        Next
                        If Not KidouChk Then
                            PTypeChk = 1
                        End If
                    Else
                        Me.Close()
                    End If
                Else
                    Me.Close()
                End If
            Else 'Start.exe以外からの起動
                ' This registry route matches the first gate but ends in PasswordCHK10 instead of
                ' PasswordCHK19. It resets PTypeChk to 1 before that call, so only a non-empty
                ' PASSWORD1 gives PasswordCHK10 a chance to change it.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                Else
                    Dim byt() As Byte
                    byt = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(byt)
                End If
                DATASET1 = ""
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    Dim byt() As Byte
                    byt = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(byt)
                End If
                'チェックデイト取得------->
                Dim mojiretu As String
                Time_PASSWORD(0) = "" : mojiretu = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(mojiretu) = 4 Then Time_PASSWORD(0) = Mid(mojiretu, TegWbb, TegWbb)
                mojiretu = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(mojiretu) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(mojiretu, TegWbb, TegWbb)
                mojiretu = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(mojiretu) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(mojiretu, TegWbb, TegWbb)
                mojiretu = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(mojiretu) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(mojiretu, TegWbb, TegWbb)
                Time_PASSWORD(3) = ""
                Dim regkey As Microsoft.Win32.RegistryKey
                regkey = Microsoft.Win32.Registry.CurrentUser
                regkey = regkey.OpenSubKey(abkTaPw)
                DATASET1 = "壁量計算"
                If regkey Is Nothing Then
                Else
                    mojiretu = regkey.GetValue("ProNo01")
                    If Len(mojiretu) = 4 Then Time_PASSWORD(3) = Mid(mojiretu, TegWbb, TegWbb)
                    mojiretu = regkey.GetValue("ProNo02")
                    If Len(mojiretu) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(mojiretu, TegWbb, TegWbb)
                    mojiretu = regkey.GetValue("ProNo03")
                    If Len(mojiretu) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(mojiretu, TegWbb, TegWbb)
                    mojiretu = regkey.GetValue("ProNo04")
                    If Len(mojiretu) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(mojiretu, TegWbb, TegWbb)
                End If
                'チェックデイト取得<-------
                PTypeChk = 1
                If Not PASSWORD1 = "" Then
                    PasswordCHK10()
                End If
            End If
            ' The form is asked to close when neither route moved PTypeChk away from 1.
            If PTypeChk = 1 Then
                Me.Close()
            End If
        Else
            ' Reached when the first gate left PTypeChk at 1 or DATASET1 empty. The arrays are
            ' dropped and nothing is written.
            Exit Sub
        End If
        ' From here AA holds the target path.
        AA = ""
        If FileChk = 2 Then

            AA = SaveFileDialog1.FileName

            ' The loop splits off at most 11 leading segments. For "C:\a\b.ta5n", pass one gives
            ' "C:\" and "a\b.ta5n", pass two gives "C:\a\" and "b.ta5n", and pass three finds no
            ' backslash. The trailing backslash is then trimmed, giving DATADRIVE "C:\a" and
            ' FileName "b.ta5n".
            DATADRIVE = "" : OPENFILE1 = SaveFileDialog1.FileName
            For i = 0 To 10
                If InStr(OPENFILE1, "\") > 0 Then
                    DATADRIVE = DATADRIVE & Strings.Left(OPENFILE1, InStr(OPENFILE1, "\"))
                    OPENFILE1 = Mid(OPENFILE1, InStr(OPENFILE1, "\") + 1)
                Else : Exit For
                End If
            Next i
            DATADRIVE = Strings.Left(DATADRIVE, Len(DATADRIVE) - 1)
            FileName = OPENFILE1
        ElseIf FileChk = 3 Then 'AUTO保存
            ' The automatic save goes to a fixed name under KihonFolder. It is written before the
            ' On Error GoTo below, so it never reaches HozonErr.
            If KidoPCdai = 1 And TimerHozonChk = True Then
                AA = KihonFolder & "\" & "AUTOSAVE.ta5n"
                ' Dir returns the file name when the path exists and "" otherwise.
                OPENFILE1 = Dir(AA) ' OPENFILE1がvbNullStringなら、ファイルは存在しない
                If Not OPENFILE1 = "" Then
                    System.IO.File.Delete(AA)
                End If
                ' Uses file number 1 directly instead of FreeFile. The header slots 0, 1, 5 and 6
                ' are Nothing on this route.
                WriteKazouFile(1, AA, KazouData, KazouData0)
                ' After a successful automatic save the menu item for reopening it becomes
                ' visible.
                AUTO開くToolStripMenuItem.Visible = True
                Cursor.Current = Cursors.Default
                Exit Sub
            Else
                ' An overwrite reuses the folder and name kept from the last save through the
                ' dialog.
                AA = DATADRIVE & "\" & FileName
            End If
        ElseIf FileChk = 10 Then

            AA = SaveFileDialog1.FileName

            ' Same split as for FileChk 2, but the folder is kept in T3DATADRIVE. FileName is
            ' shared, so it is overwritten on both routes.
            T3DATADRIVE = "" : OPENFILE1 = SaveFileDialog1.FileName
            For i = 0 To 10
                If InStr(OPENFILE1, "\") > 0 Then
                    T3DATADRIVE = T3DATADRIVE & Strings.Left(OPENFILE1, InStr(OPENFILE1, "\"))
                    OPENFILE1 = Mid(OPENFILE1, InStr(OPENFILE1, "\") + 1)
                Else : Exit For
                End If
            Next i
            T3DATADRIVE = Strings.Left(T3DATADRIVE, Len(T3DATADRIVE) - 1)
            FileName = OPENFILE1
        End If
        ' From here on, when FileHozonChk is False, any error in the delete, write or copy steps
        ' jumps to HozonErr.
        If FileHozonChk = False Then On Error GoTo HozonErr
        ' An existing target is deleted first, because a binary FileOpen on an existing file does
        ' not truncate it. Without the delete, a shorter new file would keep the old file's
        ' trailing bytes.
        OPENFILE1 = Dir(AA) ' OPENFILE1がvbNullStringなら、ファイルは存在しない
        If Not OPENFILE1 = "" Then
            System.IO.File.Delete(AA)
        End If
        OPENFILE2 = Environment.GetFolderPath(Environment.SpecialFolder.Templates)
        ' Staging in the Templates folder happens only when that folder exists, FozonHenkoChk2 is
        ' set and FozonHenkoChk is not True. Otherwise the file is written straight to AA.
        If (System.IO.Directory.Exists(OPENFILE2)) And (FozonHenkoChk2 And (Not FozonHenkoChk = True)) Then
            ' The staging copy keeps the target's file name inside the Templates folder, and any
            ' leftover copy there is deleted first for the same truncation reason.
            OPENFILE2 = Environment.GetFolderPath _
                (Environment.SpecialFolder.Templates) & "\" & FileName
            If Not Dir(OPENFILE2) = "" Then
                System.IO.File.Delete(OPENFILE2)
            End If

            fileNO = FreeFile()
            WriteKazouFile(fileNO, OPENFILE2, KazouData, KazouData0)
            ' The target is deleted again in case something recreated it between the first delete
            ' and the copy.
            If Not Dir(AA) = "" Then
                System.IO.File.Delete(AA)
            End If

            ' Both branches copy the staged file to AA and then remove it. The first uses
            ' System.IO with overwrite allowed, the second the VB runtime FileCopy and Kill.
            If FozonHenkoChk2 = True Then
                System.IO.File.Copy(OPENFILE2, AA, True)
                System.IO.File.Delete(OPENFILE2)
            Else
                FileCopy(OPENFILE2, AA)
                Kill(OPENFILE2)
            End If
        Else
            ' Direct route: the file is written in place at AA under a fresh file number.
            fileNO = FreeFile()
            WriteKazouFile(fileNO, AA, KazouData, KazouData0)
        End If

        ' A normal finish restores the cursor and returns before the error label.
        Cursor.Current = Cursors.Default
        Exit Sub
HozonErr:
        ' Reached only through the On Error GoTo set above, so only failures in the final delete,
        ' write or copy show this message.
        Cursor.Current = Cursors.Default
        HozonTime = 0 ' restarts the auto-save count, so the timer does not retry behind the message
        MessageBox.Show("保存操作が行えません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    ''' <summary>
    ''' Opens path in binary, write-only mode under file number no, and FilePut writes each array in
    ''' argument order. Finally closes the number even when FilePut throws, and the exception still
    ''' goes to the caller's handler. A reader must take the arrays back in the same order,
    ''' KazouData then KazouData0.
    ''' </summary>
    Private Sub WriteKazouFile(ByVal no As Integer, ByVal path As String, ByVal ParamArray data() As Array)
        FileOpen(no, path, OpenMode.Binary, OpenAccess.Write)
        Try
            ' The ParamArray lets callers pass any number of arrays, and each is written whole,
            ' one after another, with no separator in between.
            For Each d As Array In data
                FilePut(no, d)
            Next
        Finally
            FileClose(no)
        End Try
    End Sub
End Class
