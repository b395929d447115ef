' Checks a building model and the program's license state, then recomputes areas and wall
' quantities and opens the print form. The handler runs as one chain of labelled jumps. First come
' pre-checks and warnings on CadData, then a license pass that sets PTypeChk, then consistency
' checks on joint and foundation specs. After that a jump to HOZON17 zeroes ten HozonkakuninChk
' fields, and HOZON18 runs the license pass again, giving those fields fixed values on its
' accepted paths. HOZON2 requires those values whenever PTypeChk is above 1; only then are DfGRID
' and GRID set, the calculations run and insatu shown.
Imports Microsoft.Win32
Imports MineLix.CADDATA
Imports MineLix.Module1
Imports System.Text

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub 印刷ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip印刷.Click, 印刷ToolStripMenuItem.Click
        Dim TAIUSB As String
        Dim asd As DateTime
        Dim i As Integer, md As Integer = 0, yu As Integer = 0, hz As Integer = 0
        Dim cc As Process
        Dim vsn As String

        ' The checkbox marks that floor areas were edited in the breakdown; answering No cancels
        ' printing, and Yes continues.
        If CheckＤＦ床面積.Checked = True Then
            If MessageBox.Show("「床面積内訳」で、面積が変更されています。" + vbCr + vbCr +
                               "印刷を続けますが、よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        Call DokurituHashiraCHK()

        '基礎断面計算で、やっていないとき
        If TaiShindan = 2 And TairyokuKeisan = 1 And Val(Label支持１階面1.Text) = 0 Then
            ' Floor areas are computed here only for precise diagnosis (TaiShindan 2) with
            ' TairyokuKeisan 1 while the first-floor support label still reads 0. They are
            ' computed again for every run just before the print form opens.
            Call YukaMensekiSantei()
            Call TyokuNyuryokuYukaMenseki()
        End If

        ' First license pass, skipped when PTypeChk is already 1. If either checker executable
        ' sits beside the program, the state comes from Ta5work.DAT in TempPath; otherwise it
        ' comes from stored settings and PasswordCHK19.
        If PTypeChk <> 1 Then
            If Dir(Application.StartupPath + "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath + "\Ta5HspCk1.exe") <> "" Then
                ' A missing work file drops PTypeChk to 1 instead of cancelling.
                If Dir(TempPath + "Ta5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    ' The file must hold at least three lines: a kind string, USBID and a date.
                    ' LineInput raises an error at end of file, and the third line must convert to
                    ' DateTime.
                    FileOpen(fileNO, TempPath + "Ta5work.DAT", OpenMode.Input)
                    TAIUSB = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    asd = LineInput(fileNO)
                    FileClose(fileNO)
                    ' Only the two exact kind strings are recognised; any other text reaches the
                    ' Else and sets PTypeChk to 1.
                    If TAIUSB = "一般耐震診断" Then
                        ' Scans running processes by name. A match whose work-file date falls on
                        ' the same day as Datechk sets PTypeChk, a match on another day closes the
                        ' form, and no match leaves PTypeChk at 1.
                        For Each cc In Process.GetProcesses()
                            If cc.ProcessName = "Ta5HspCk1" Then
                                ' DateDiff with "d" counts day boundaries, so an absolute value
                                ' below 1 means the same calendar day: 10:00 and 23:00 of one day
                                ' give 0, while 23:59 and 00:01 the next day give 1.
                                If Math.Abs(DateDiff("d", Datechk, asd)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    ' Me.Close does not leave the Sub; control still jumps to
                                    ' TAIEX01 and the handler carries on.
                                    Me.Close()
                                End If
                                GoTo TAIEX01
                            End If
                        Next
                        PTypeChk = 1
TAIEX01:
                    ElseIf TAIUSB = "精密耐震診断" Then
                        For Each cc In Process.GetProcesses()
                            If cc.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, asd)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    Me.Close()
                                End If
                                GoTo TAIEX02
                            End If
                        Next
                        PTypeChk = 1
TAIEX02:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' Without the checker executables, two settings are read as Base64 and decoded as
                ' UTF-8 into PASSWORD1 and PASSWORD3, with an empty setting left empty. A value
                ' that is not valid Base64 throws FormatException.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                Else
                    Dim byteArray1 As Byte() = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(byteArray1)
                End If
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    Dim byteArray1 As Byte() = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(byteArray1)
                End If
                ' Time_PASSWORD(0) is built from four settings. Each contributes Mid(vsn, TegWbb,
                ' TegWbb) only when it is exactly four characters long, so a missing or
                ' wrong-length entry is skipped and the result is shorter.
                Time_PASSWORD(0) = ""
                vsn = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(vsn) = 4 Then
                    Time_PASSWORD(0) = Mid(vsn, TegWbb, TegWbb)
                End If
                vsn = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(vsn) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(vsn, TegWbb, TegWbb)
                End If
                vsn = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(vsn) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(vsn, TegWbb, TegWbb)
                End If
                vsn = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(vsn) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(vsn, TegWbb, TegWbb)
                End If

                Time_PASSWORD(3) = ""
                Dim myKey22 As RegistryKey = Registry.CurrentUser
                ' OpenSubKey returns Nothing when the key is absent, leaving Time_PASSWORD(3)
                ' empty. A missing value name makes GetValue return Nothing, whose Len is 0, so
                ' that part is skipped.
                myKey22 = myKey22.OpenSubKey(abkTaPw)
                If myKey22 Is Nothing Then
                Else
                    vsn = myKey22.GetValue("ProNo01")
                    If Len(vsn) = 4 Then
                        Time_PASSWORD(3) = Mid(vsn, TegWbb, TegWbb)
                    End If
                    vsn = myKey22.GetValue("ProNo02")
                    If Len(vsn) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(vsn, TegWbb, TegWbb)
                    End If
                    vsn = myKey22.GetValue("ProNo03")
                    If Len(vsn) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(vsn, TegWbb, TegWbb)
                    End If
                    vsn = myKey22.GetValue("ProNo04")
                    If Len(vsn) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(vsn, TegWbb, TegWbb)
                    End If
                End If

                ' PTypeChk is set to 1 before PasswordCHK19, so 1 stands unless that call changes
                ' it; with an empty PASSWORD1 the call is not made.
                PTypeChk = 1

                If PASSWORD1 <> "" Then
                    Call PasswordCHK19()
                End If
            End If
        End If

        CkHASP = 0
        ' HozonCHK True with PTypeChk 1 cancels printing. The next test cancels only in precise
        ' diagnosis (TaiShindan 2) and only with one of the two listed PTypeChk values.
        If HozonCHK = True And PTypeChk = 1 Then
            MessageBox.Show("体験版で、入力内容が変化したので、" + vbCr + "印刷を制限します。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If HozonCHK = True And (PTypeChk = 759746300 Or PTypeChk = 859746220) And TaiShindan = 2 Then
            MessageBox.Show("精密診断入力内容が変化したので、" + vbCr + "印刷を制限します。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' From here on the branches only show messages and possibly set PTypeChk to 1. None of
        ' them exits, so PTypeChk 1 still reaches the preview.
        If PTypeChk = 1 Then
            MessageBox.Show("体験版の制限について" + vbCr + vbCr + _
            "１．印刷内容は、プレビュー出来ますが、印刷は出来ません。" + vbCr + vbCr + _
            "２．プレビューしか出来ませんが、出力プリンターを設定する" + vbCr + "　　必要があります。", "体験版の制限", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        ElseIf PTypeChk = 759746300 Or PTypeChk = 759746315 Then
            ' For 759746315 no message is shown; for 759746300 a message appears only in precise
            ' diagnosis.
            If PTypeChk = 759746300 And TaiShindan = 2 Then
                MessageBox.Show("精密診断の制限について" + vbCr + vbCr + _
                "１．一般診断仕様では、印刷内容は、プレビュー出来ますが、" + vbCr + "　　印刷は出来ません。" + vbCr + vbCr + _
                "２．プレビューしか出来ませんが、出力プリンターを設定する" + vbCr + "　　必要があります。" + vbCr, "精密診断の制限", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else
            ' Any other PTypeChk needs a running checker process. Ta5HspCk2 passes silently, and
            ' Ta5HspCk1 passes with a notice in precise diagnosis. Finding neither shows an error
            ' and sets PTypeChk to 1.
            If Dir(Application.StartupPath + "\Ta5HspCk2.exe") <> "" Then
                For Each cc In Process.GetProcesses()
                    If cc.ProcessName = "Ta5HspCk2" Then
                        GoTo TAIEX11
                    End If
                Next
            End If
            If Dir(Application.StartupPath + "\Ta5HspCk1.exe") <> "" Then
                For Each cc In Process.GetProcesses()
                    If cc.ProcessName = "Ta5HspCk1" Then
                        If TaiShindan = 2 Then
                            MessageBox.Show("精密診断の制限について" + vbCr + vbCr + _
                            "１．一般診断仕様では、印刷内容は、プレビュー出来ますが、" + vbCr + "　　印刷は出来ません。" + vbCr + vbCr + _
                            "２．プレビューしか出来ませんが、出力プリンターを設定する" + vbCr + "　　必要があります。" + vbCr, "精密診断の制限", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                        GoTo TAIEX11
                    End If
                Next
            End If
            MessageBox.Show("HASP(USB)キーが、確認出来なくなりました。", "HASP確認不可", MessageBoxButtons.OK, MessageBoxIcon.Error)
            PTypeChk = 1

TAIEX11:
        End If

        ' Looks for wall entries (type 4) that are nearly but not exactly axis-aligned, with an
        ' endpoint difference in X or Y that is nonzero and at most 100. A wall from (0,0) to
        ' (50,3000) has an X difference of 50 and warns; (0,0) to (0,3000) gives 0 and 3000 and
        ' does not. The first hit jumps to the message, so it appears at most once.
        For i = 1 To LineCount

            If CadData(i, 0) = 4 Then

                If Math.Abs(CadData(i, 1) - CadData(i, 3)) <> 0 And Math.Abs(CadData(i, 1) - CadData(i, 3)) <= 100 Then
                    GoTo keisakabe7
                ElseIf Math.Abs(CadData(i, 2) - CadData(i, 4)) <> 0 And Math.Abs(CadData(i, 2) - CadData(i, 4)) <= 100 Then
                    GoTo keisakabe7
                End If

            End If

        Next
        ' With no hit, the message is skipped.
        GoTo keisakabe6

keisakabe7:

        Dim msn As String
        msn = "水平または垂直ではなく、誤差１００ｍｍ未満の" & vbCr
        msn = msn & "斜め壁が存在しています。" & vbCr
        msn = msn & vbCr
        msn = msn & "入力ミスではないでしょうか？" & vbCr
        msn = msn & vbCr
        msn = msn & "「壁入力」時に、「表示」「斜め壁表示」で確認" & vbCr
        msn = msn & "できます。"

        MessageBox.Show(msn, "斜め壁有無", MessageBoxButtons.OK, MessageBoxIcon.Information)

keisakabe6:

        ' Precise diagnosis calls only 地盤基礎関連整合2. Otherwise, if any of EhimeSyosiki(140) to
        ' EhimeSyosiki(251) is "1", 劣化検証 runs once with RekkaKensyoChk True around the call, and
        ' 地盤基礎関連整合 follows.
        If TaiShindan = 2 Then
            地盤基礎関連整合2()
        Else
            For i = 0 To 111
                If EhimeSyosiki(140 + i) = "1" Then
                    RekkaKensyoChk = True
                    劣化検証()
                    RekkaKensyoChk = False
                    Exit For
                End If
            Next

            地盤基礎関連整合()
        End If


        ' md, yu and hz act as flags that floors 1, 2 and 3 each have at least one type 2 or 5
        ' entry, with column 8 compared against the floor number. Each Kaidate branch jumps to
        ' HOZON1 once every required floor is found, and otherwise cancels with a message.
        md = 0
        yu = 0
        hz = 0

        ' A Kaidate value other than 0, 1 or 2 matches no branch and reaches HOZON1 without this
        ' check.
        If Kaidate = 0 Then '１階建ての場合
            If LineCount > 0 Then
                For i = 1 To LineCount
                    If CadData(i, 8) = 1 And (CadData(i, 0) = 2 Or CadData(i, 0) = 5) Then
                        GoTo HOZON1
                    End If
                Next
            End If
            MessageBox.Show("１階の床が入力されていません。" _
                            & vbCr & vbCr _
                            & "もう一度、見直して下さい。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        ElseIf Kaidate = 1 Then      ' ２階建ての場合
            If LineCount > 0 Then
                ' With a floor-2 entry at record 5 and the first floor-1 entry at record 7, both
                ' flags are 1 at record 7, and the jump happens there.
                For i = 1 To LineCount
                    If CadData(i, 8) = 1 And (CadData(i, 0) = 2 Or CadData(i, 0) = 5) Then
                        md = 1
                    End If
                    If CadData(i, 8) = 2 And (CadData(i, 0) = 2 Or CadData(i, 0) = 5) Then
                        yu = 1
                    End If

                    If md = 1 And yu = 1 Then
                        GoTo HOZON1
                    End If
                Next
            End If

            MessageBox.Show("各階の床が入力されていません。" _
                            & vbCr & vbCr _
                            & "もう一度、見直して下さい。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        ElseIf Kaidate = 2 Then      ' ３階建ての場合
            If LineCount > 0 Then
                For i = 1 To LineCount
                    If CadData(i, 8) = 1 And (CadData(i, 0) = 2 Or CadData(i, 0) = 5) Then
                        md = 1
                    End If
                    If CadData(i, 8) = 2 And (CadData(i, 0) = 2 Or CadData(i, 0) = 5) Then
                        yu = 1
                    End If
                    If CadData(i, 8) = 3 And (CadData(i, 0) = 2 Or CadData(i, 0) = 5) Then
                        hz = 1
                    End If
                    If md = 1 And yu = 1 And hz = 1 Then
                        GoTo HOZON1
                    End If
                Next
            End If

            MessageBox.Show("各階の床が入力されていません。" _
                            & vbCr & vbCr _
                            & "もう一度、見直して下さい。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub

        End If

HOZON1:

        ' The three calls set nine flags, one for each direction (X, Y, diagonal) and floor. Each
        ' flag that is set shows its own warning, and none of them stops printing.
        Call Sujikai900MimanX()
        Call Sujikai900MimanY()
        Call Sujikai900MimanN()
        If Sujikai900MimanChkX1 = True Then
            MsgBox("Ｘ方向１階で" + vbCr + vbLf + _
                      "900mm未満の壁に、筋かいがあります。" + vbCr + vbLf + _
                      "その壁を耐力壁として評価している場合は、" + vbCr + vbLf + _
                      "修正が必要です。", MsgBoxStyle.Exclamation, "筋かい壁長さの確認")
        End If
        If Sujikai900MimanChkX2 = True Then
            MsgBox("Ｘ方向２階で" + vbCr + vbLf + _
                      "900mm未満の壁に、筋かいがあります。" + vbCr + vbLf + _
                      "その壁を耐力壁として評価している場合は、" + vbCr + vbLf + _
                      "修正が必要です。", MsgBoxStyle.Exclamation, "筋かい壁長さの確認")
        End If
        If Sujikai900MimanChkX3 = True Then
            MsgBox("Ｘ方向３階で" + vbCr + vbLf + _
                      "900mm未満の壁に、筋かいがあります。" + vbCr + vbLf + _
                      "その壁を耐力壁として評価している場合は、" + vbCr + vbLf + _
                      "修正が必要です。", MsgBoxStyle.Exclamation, "筋かい壁長さの確認")
        End If
        If Sujikai900MimanChkY1 = True Then
            MsgBox("Ｙ方向１階で" + vbCr + vbLf + _
                      "900mm未満の壁に、筋かいがあります。" + vbCr + vbLf + _
                      "その壁を耐力壁として評価している場合は、" + vbCr + vbLf + _
                      "修正が必要です。", MsgBoxStyle.Exclamation, "筋かい壁長さの確認")
        End If
        If Sujikai900MimanChkY2 = True Then
            MsgBox("Ｙ方向２階で" + vbCr + vbLf + _
                      "900mm未満の壁に、筋かいがあります。" + vbCr + vbLf + _
                      "その壁を耐力壁として評価している場合は、" + vbCr + vbLf + _
                      "修正が必要です。", MsgBoxStyle.Exclamation, "筋かい壁長さの確認")
        End If
        If Sujikai900MimanChkY3 = True Then
            MsgBox("Ｙ方向３階で" + vbCr + vbLf + _
                      "900mm未満の壁に、筋かいがあります。" + vbCr + vbLf + _
                      "その壁を耐力壁として評価している場合は、" + vbCr + vbLf + _
                      "修正が必要です。", MsgBoxStyle.Exclamation, "筋かい壁長さの確認")
        End If

        If Sujikai900MimanChkN1 = True Then
            MsgBox("斜め方向１階で" + vbCr + vbLf + _
                      "900mm未満の壁に、筋かいがあります。" + vbCr + vbLf + _
                      "その壁を耐力壁として評価している場合は、" + vbCr + vbLf + _
                      "修正が必要です。", MsgBoxStyle.Exclamation, "筋かい壁長さの確認")
        End If
        If Sujikai900MimanChkN2 = True Then
            MsgBox("斜め方向２階で" + vbCr + vbLf + _
                      "900mm未満の壁に、筋かいがあります。" + vbCr + vbLf + _
                      "その壁を耐力壁として評価している場合は、" + vbCr + vbLf + _
                      "修正が必要です。", MsgBoxStyle.Exclamation, "筋かい壁長さの確認")
        End If
        If Sujikai900MimanChkN3 = True Then
            MsgBox("斜め方向３階で" + vbCr + vbLf + _
                      "900mm未満の壁に、筋かいがあります。" + vbCr + vbLf + _
                      "その壁を耐力壁として評価している場合は、" + vbCr + vbLf + _
                      "修正が必要です。", MsgBoxStyle.Exclamation, "筋かい壁長さの確認")
        End If

        ' A first breakdown entry of 0 asks for confirmation with No as the default button; No
        ' cancels.
        If TyokuYukaMenseki(1) = 0 Then
            If MessageBox.Show("床面積の内訳が、計算されていません。" _
                               & vbCr & vbCr _
                               & "このまま印刷しても、よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        ' Spec-change checks run only when some entry is of type 4 or 201. Without one, the
        ' current WWSetugoNo and KisoBunRui are stored as the baseline, and SIYO_SEIGEN is
        ' skipped.
        For i = 1 To LineCount
            If CadData(i, 0) = 4 Or CadData(i, 0) = 201 Then
                GoTo kaiten2
            End If
        Next

        ' md is reused here as a loop counter; its floor-flag value is no longer read.
        For md = 1 To 3
            KabeSiyoHenkoChk(md) = WWSetugoNo(md)
        Next
        KisoSiyoHenkoChk = KisoBunRui
        GoTo HOZON1_2

kaiten2:
        ' On the first floor whose stored joint spec differs, Yes copies all three current values
        ' and leaves the loop, so later floors are not asked about; No cancels printing.
        For i = 1 To 3
            If KabeSiyoHenkoChk(i) <> WWSetugoNo(i) Then
                If MessageBox.Show("建物全体の接合部仕様が変更されましたが、" _
                                  & vbCr & vbCr _
                                  & "その内容が、反映されていません。" _
                                  & vbCr & vbCr _
                                  & "一括変換等で、変更する必要が有ると思います。" _
                                  & vbCr & vbCr _
                                  & "変更を無視して、このまま印刷を続けますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    For md = 1 To 3
                        KabeSiyoHenkoChk(md) = WWSetugoNo(md)
                    Next
                    Exit For
                Else
                    Exit Sub
                End If
            End If
        Next i

        ' The same confirmation applies to the foundation spec; Yes accepts KisoBunRui as the new
        ' baseline.
        If KisoSiyoHenkoChk <> KisoBunRui Then
            If MessageBox.Show("建物全体の基礎仕様が変更されましたが、" _
                              & vbCr & vbCr _
                              & "その内容が、反映されていません。" _
                              & vbCr & vbCr _
                              & "一括変換等で、変更する必要が有ると思います。" _
                              & vbCr & vbCr _
                              & "変更を無視して、このまま印刷を続けますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                KisoSiyoHenkoChk = KisoBunRui
            Else
                Exit Sub
            End If
        End If

SIYO_SEIGEN:
        ' yu and hz are reused as flags. yu marks any type 4 or 201 entry whose column 16 matches
        ' the selected joint spec. hz marks such an entry on floor 1, or on floor 2 when Kaidate
        ' is 2, whose column 23 matches KisoBunRui.
        yu = 0
        hz = 0

        For i = 1 To LineCount
            If TaiShindan = 1 Then
                If (CadData(i, 0) = 4 And CadData(i, 16) = WWSetugoNo(1)) Or _
                    (CadData(i, 0) = 201 And CadData(i, 16) = WWSetugoNo(1)) Then
                    yu = 1
                End If
            ElseIf TaiShindan = 2 Then
                ' Precise diagnosis compares each entry against the spec of its own floor,
                ' indexing WWSetugoNo by column 8; general diagnosis uses WWSetugoNo(1) for every
                ' entry.
                If (CadData(i, 0) = 4 And CadData(i, 16) = WWSetugoNo(CadData(i, 8))) Or _
                    (CadData(i, 0) = 201 And CadData(i, 16) = WWSetugoNo(CadData(i, 8))) Then
                    yu = 1
                End If
            End If

            If (CadData(i, 0) = 4 Or CadData(i, 0) = 201) And (CadData(i, 8) = 1 Or (CadData(i, 8) = 2 And Kaidate = 2)) And (CadData(i, 23) = KisoBunRui) Then
                hz = 1
            End If

        Next

        ' These notices only inform, and printing continues. The foundation notice is skipped when
        ' Check非木造割増 is on; in that case a notice appears instead when there are no first-floor
        ' rooms.
        If yu = 0 Then MessageBox.Show("建物全体として選択されている「接合部仕様」の壁が、存在しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

        If Check非木造割増.Checked = False And hz = 0 Then MessageBox.Show("建物全体として選択されている「基礎仕様」の壁が、存在しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        If Check非木造割増.Checked = True And YukaMaisu(1) = 0 Then
            MessageBox.Show("１階が非木造の場合でも、１階の床（部屋）を入力してください。" + vbCr + vbCr + "必要耐力計算に、使用します。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

HOZON1_2:

        ' For SindanNaiyoChk 2, 4 or 5, any KabeYoso row from 0 to 39 whose second column equals
        ' the unknown-spec text warns. For 0, 1 or 3, the warning comes only when a row contains
        ' that text and also has its first or third column filled. Both warnings continue to the
        ' next check.
        If TaiShindan = 1 And (SindanNaiyoChk = 2 Or SindanNaiyoChk = 4 Or SindanNaiyoChk = 5) Then
            For i = 0 To 39
                If KabeYoso(i, 1) = "壁仕様不明" Then GoTo kb_budan
            Next
            GoTo kbfumeiKabe30_2
        End If
        If TaiShindan = 1 And (SindanNaiyoChk = 0 Or SindanNaiyoChk = 1 Or SindanNaiyoChk = 3) Then
            For i = 0 To 39
                If InStr(KabeYoso(i, 1), "壁仕様不明") > 0 And (KabeYoso(i, 0) <> "" Or KabeYoso(i, 2) <> "") Then
                    GoTo kb_seigen1
                End If
            Next
        End If
        GoTo kbfumeiKabe30_2

kb_budan:
        MessageBox.Show("補強または改修のための診断で、" + vbCr + _
                        "壁仕様不明の要素が含まれる場合、" + vbCr + _
                        "不適切です。" + vbCr + vbCr + _
                        "壁仕様の変更が必要です。" + vbCr + vbCr + _
                        "今回は壁仕様不明のまま" + vbCr + "診断計算します。", "壁仕様不明", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        GoTo kbfumeiKabe30_2
kb_seigen1:
        MessageBox.Show("壁仕様不明の要素が含まれる場合、" + vbCr + _
                     "他の要素は、設定できません。" + vbCr + vbCr + _
                     "壁仕様の変更が必要です。" + vbCr + vbCr + _
                     "今回は、他の要素設定のまま" + vbCr + "診断計算をします。", "壁仕様不明", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

kbfumeiKabe30_2:

        ' The first-floor centre in each axis is the mean of the two extents: MaxWidthX1(1) 3000
        ' and MaxWidthX2(1) 1500 give 2250, which is at least 2000 and warns. When both axes
        ' qualify they share one message; otherwise X is tested before Y.
        If Math.Abs((MaxWidthX1(1) + MaxWidthX2(1)) / 2) >= 2000 And Math.Abs((MaxWidthY1(1) + MaxWidthY2(1)) / 2) >= 2000 Then

            MessageBox.Show("両方向とも、１階の中心点が、" + vbCr + "原点より2m以上離れています。" + vbCr + vbCr + "平面図、軸組図で片寄った表示になりますので、" + vbCr + "「編集」の「原点自動移動」等の作業を推奨します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ElseIf Math.Abs((MaxWidthX1(1) + MaxWidthX2(1)) / 2) >= 2000 Then

            MessageBox.Show("Ｘ方向で、１階の中心点が、" + vbCr + "原点より2m以上離れています。" + vbCr + vbCr + "平面図、軸組図で片寄った表示になりますので、" + vbCr + "「編集」の「原点自動移動」等の作業を推奨します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ElseIf Math.Abs((MaxWidthY1(1) + MaxWidthY2(1)) / 2) >= 2000 Then

            MessageBox.Show("Ｙ方向で、１階の中心点が、" + vbCr + "原点より2m以上離れています。" + vbCr + vbCr + "平面図、軸組図で片寄った表示になりますので、" + vbCr + "「編集」の「原点自動移動」等の作業を推奨します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

        ' GoPrnChk is True only while GaiyoSettei2 runs.
        GoPrnChk = True
        Call GaiyoSettei2()
        GoPrnChk = False

        ' Printing stops without a message if any of the six values differs from HozonCHK after
        ' GaiyoSettei2.
        If stuvwxy <> HozonCHK Then Exit Sub
        If stuuwxy <> HozonCHK Then Exit Sub
        If stuvvxy <> HozonCHK Then Exit Sub
        If stuvxxy <> HozonCHK Then Exit Sub
        If sttvwxy <> HozonCHK Then Exit Sub
        If stuwwxy <> HozonCHK Then Exit Sub

        Call TatemonogaiDataChk()

        Call 有開口壁筋かいChk()

        ' Control passes through HOZON17 and then HOZON18 before reaching HOZON2, so the labelled
        ' blocks do not appear in execution order.
        GoTo HOZON17

' Second license pass. Each accepted path sets the ten HozonkakuninChk fields to the fixed values
' HOZON2 compares against. Paths with no matching process, no work file or an unknown kind close
' the form without setting them, so they keep the zeros from HOZON17.
HOZON18:

        '保存キーのチェック
        If PTypeChk <> 1 Then
            If Dir(Application.StartupPath + "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath + "\Ta5HspCk1.exe") <> "" Then
                If Dir(TempPath + "Ta5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath + "Ta5work.DAT", OpenMode.Input)
                    TAIUSB = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    asd = LineInput(fileNO)
                    FileClose(fileNO)
                    If TAIUSB = "一般耐震診断" Then
                        For Each cc In Process.GetProcesses()
                            If cc.ProcessName = "Ta5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, asd)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    Me.Close()
                                End If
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
                                GoTo TAIEX03
                            End If
                        Next
                        Me.Close()
TAIEX03:
                    ElseIf TAIUSB = "精密耐震診断" Then
                        For Each cc In Process.GetProcesses()
                            If cc.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, asd)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    Me.Close()
                                End If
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
                                GoTo TAIEX04
                            End If
                        Next
                        Me.Close()
TAIEX04:
                    Else
                        Me.Close()
                    End If
                Else
                    Me.Close()
                End If
            Else
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                Else
                    Dim byteArray As Byte() = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(byteArray)
                End If
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    Dim byteArray As Byte() = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(byteArray)
                End If

                Time_PASSWORD(0) = ""
                vsn = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(vsn) = 4 Then
                    Time_PASSWORD(0) = Mid(vsn, TegWbb, TegWbb)
                End If
                vsn = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(vsn) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(vsn, TegWbb, TegWbb)
                End If
                vsn = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(vsn) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(vsn, TegWbb, TegWbb)
                End If
                vsn = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(vsn) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(vsn, TegWbb, TegWbb)
                End If

                Time_PASSWORD(3) = ""

                Dim myKey22 As RegistryKey = Registry.CurrentUser
                myKey22 = myKey22.OpenSubKey(abkTaPw)
                If myKey22 Is Nothing Then
                Else
                    vsn = myKey22.GetValue("ProNo01")
                    If Len(vsn) = 4 Then
                        Time_PASSWORD(3) = Mid(vsn, TegWbb, TegWbb)
                    End If
                    vsn = myKey22.GetValue("ProNo02")
                    If Len(vsn) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(vsn, TegWbb, TegWbb)
                    End If
                    vsn = myKey22.GetValue("ProNo03")
                    If Len(vsn) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(vsn, TegWbb, TegWbb)
                    End If
                    vsn = myKey22.GetValue("ProNo04")
                    If Len(vsn) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(vsn, TegWbb, TegWbb)
                    End If
                End If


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
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    Call PasswordCHK19()
                End If
            End If
            ' If PTypeChk ends at 1, the form is closed. Execution still continues to HOZON2,
            ' where the tests are skipped because PTypeChk is not above 1.
            If PTypeChk = 1 Then Me.Close()
        End If
HOZON2:

        ' Each test exits only when PTypeChk is above 1, so a value of 1 passes with the fields
        ' still zero.
        If HozonkakuninChk6 <> 33 And PTypeChk > 1 Then Exit Sub
        If HozonkakuninChk3 <> 15 And PTypeChk > 1 Then Exit Sub
        If HozonkakuninChk5 <> 47 And PTypeChk > 1 Then Exit Sub
        If HozonkakuninChk7 <> 12 And PTypeChk > 1 Then Exit Sub
        If HozonkakuninChk2 <> 98 And PTypeChk > 1 Then Exit Sub
        If HozonkakuninChk4 <> 29 And PTypeChk > 1 Then Exit Sub
        If HozonkakuninChk9 <> 82 And PTypeChk > 1 Then Exit Sub
        If HozonkakuninChk8 <> 76 And PTypeChk > 1 Then Exit Sub
        If HozonkakuninChk0 <> 66 And PTypeChk > 1 Then Exit Sub
        If HozonkakuninChk1 <> 38 And PTypeChk > 1 Then Exit Sub


        ' The grid comes from the one-bay dimension text: 2000 gives DfGRID 2000 and GRID 500. Any
        ' value up to 1000, including text that Val reads as 0, resets to 1820 and 455 and
        ' rewrites the box.
        If Val(Text１間寸法.Text) > 1000 Then
            DfGRID = Val(Text１間寸法.Text)
            GRID = DfGRID / 4
        Else
            DfGRID = 1820 : GRID = 455
            Text１間寸法.Text = 1820
        End If

        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False

        ' The menus above and the controls below are disabled before the calculations, and this
        ' handler does not re-enable them. DoEvents lets the form repaint so the progress panel
        ' becomes visible.
        Application.DoEvents()
        Panel入力状態.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ToolStrip1.Enabled = False
        Me.main_bord.Enabled = False
        Panel進捗.BringToFront()
        ProgressBar進捗.Value = 0
        Panel進捗.Visible = True

        ' Progress values are fixed steps, not measured work; 40 and 90 are overwritten
        ' immediately.
        ProgressBar進捗.Value = 10
        Label進捗.Text = "印刷の準備中"
        Application.DoEvents()

        ProgressBar進捗.Value = 20
        ' Floor areas, wall quantities and the two ratio routines are recomputed here, after every
        ' check has passed.
        Call YukaMensekiSantei()
        Call TyokuNyuryokuYukaMenseki()

        ProgressBar進捗.Value = 30
        KabeRyoSantei()

        ProgressBar進捗.Value = 40

        ProgressBar進捗.Value = 80
        TyokkaRitu()
        TyokkaHasiraRitu()

        ProgressBar進捗.Value = 90

        ProgressBar進捗.Value = 100
        Panel進捗.Visible = False
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Application.DoEvents()

        ' More than 60 rooms on a floor only warns; insatu is still shown.
        If YukaMaisu(1) > 60 Then
            MessageBox.Show("１階の部屋数が、<" & YukaMaisu(1) & "> で 60 を超えました。" & vbCr & "" & vbCr & "計算できても、印刷できませんので、減らしてください。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        If YukaMaisu(2) > 60 Then
            MessageBox.Show("２階の部屋数が、<" & YukaMaisu(2) & "> で 60 を超えました。" & vbCr & "" & vbCr & "計算できても、印刷できませんので、減らしてください。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        If YukaMaisu(3) > 60 Then
            MessageBox.Show("３階の部屋数が、<" & YukaMaisu(3) & "> で 60 を超えました。" & vbCr & "" & vbCr & "計算できても、印刷できませんので、減らしてください。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        insatu.Show()

        Exit Sub

HOZON17:

        ' Zeroing all ten fields means only an accepted path through HOZON18 can restore the
        ' values that HOZON2 requires.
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

        GoTo HOZON18

    End Sub

End Class
