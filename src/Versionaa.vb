' A version and license dialog: on load it works out the license state in the shared PTypeChk and
' shows it, with the request keys a user sends to obtain unlock keys. The state comes either from
' a temp file plus a running helper process, or from keys stored in application settings and the
' current-user registry, which PasswordCHK10 decodes. Button登録_Click runs the same decoding on
' keys the user types in, then saves accepted keys as Base64 for the next load. The mail buttons
' build order and request text from Time_PASSWORD(1) and (2). FormClosing undoes the flag and
' timer changes made on load.
Imports Microsoft.Win32

Public Class Versionaa

    ''' <summary>
    ''' Path.GetTempPath returns a path ending in a separator, so the file name is appended directly
    ''' with no backslash.
    ''' </summary>
    Dim TempPath As String = System.IO.Path.GetTempPath()
    ''' <summary>
    ''' File number from FreeFile for the legacy VB file I/O in Load; it is opened and closed within
    ''' the same block.
    ''' </summary>
    Dim fileNO As Integer

    ''' <summary>
    ''' Detection runs only when PTypeChk is not already 1 on entry; if it is 1, the trial state is
    ''' kept and the method goes straight to filling in the labels.
    ''' </summary>
    Private Sub Versionaa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Width = 362
        Me.Height = 300
        ' Centers the dialog horizontally over maincad and places it 100 pixels below maincad's
        ' top, e.g. Left 100 and Width 1000 give 100 + (1000 - 362) / 2 = 419.
        Me.Left = Int(maincad.Left + (maincad.Width - Me.Width) / 2)
        Me.Top = maincad.Top + 100

        Labelバージョン.Text = VERSION & VERSIONSUB

        ' Shared flag that stays True while the dialog is open; FormClosing sets it back to False.
        VersionFormChk = True

        ' The timer is stopped while the dialog is open; FormClosing turns it back on only when
        ' JidoHozonChk is set.
        maincad.Timer2.Enabled = False

        '//体験版では(USB-KEY接続時のハスプの読み取り)電源on時にプロテクタ検査をしています。

        If PTypeChk <> 1 Then

            ' Dir returns an empty string when no file matches, so the temp-file and process path
            ' is taken if either helper executable sits next to the program; otherwise the
            ' registry path below is used.
            If Dir(Application.StartupPath & "\" & "Ta5HspCk2.exe") <> "" _
            Or Dir(Application.StartupPath & "\" & "Ta5HspCk1.exe") <> "" Then

                ' Without the work file the state is always trial (1).
                If Dir(TempPath & "Ta5work.DAT") <> "" Then

                    ' The file is read as three lines: a type text, an ID kept in the shared USBID
                    ' for display, and a timestamp; the third line must convert to a Date.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    Dim PType As String = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Dim TimeUSB As Date = LineInput(fileNO)
                    FileClose(fileNO)

                    ' The type text picks which helper process must be running: the first text
                    ' needs Ta5HspCk1 and yields 859746220, the second needs Ta5HspCk2 and yields
                    ' 859746225; any other text gives trial.
                    If PType = "一般耐震診断" Then

                        Dim p As Process

                        ' Set to trial before the scan, so if no process with the expected name is
                        ' running the state stays 1.
                        PTypeChk = 1
                        For Each p In Process.GetProcesses()
                            If p.ProcessName = "Ta5HspCk1" Then

                                ' DateDiff with "d" counts calendar-day boundaries, not elapsed
                                ' hours: 23:59 and 00:01 on the next day give 1 and fail, while
                                ' 00:01 and 23:59 on the same day give 0 and pass.
                                If Math.Abs(DateDiff("d", Datechk, TimeUSB)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If

                                ' Only the first process with the matching name is checked.
                                Exit For

                            End If
                        Next

                    ElseIf PType = "精密耐震診断" Then

                        Dim p As Process

                        PTypeChk = 1
                        For Each p In Process.GetProcesses()
                            If p.ProcessName = "Ta5HspCk2" Then

                                If Math.Abs(DateDiff("d", Datechk, TimeUSB)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If

                                Exit For

                            End If
                        Next

                    Else
                        PTypeChk = 1
                    End If

                Else
                    PTypeChk = 1
                End If

            Else

                '//サブキー取得 
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                ' An empty setting means no general key has been stored; otherwise the value is
                ' the Base64 of UTF-8 text written by Button登録_Click, and text that is not valid
                ' Base64 makes FromBase64String throw.
                If PASSWORD1 = "" Then
                Else
                    Dim StrByte As Byte()
                    StrByte = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(StrByte)
                End If

                '//サブキー精密
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                ' The detailed key uses the same Base64 storage under RG4REED.
                If PASSWORD3 = "" Then
                Else
                    Dim StrByte As Byte()
                    StrByte = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(StrByte)
                End If

                '//メインキー   
                Time_PASSWORD(0) = ""
                ' Time_PASSWORD(0) is assembled from four settings values; each value adds its
                ' Mid(…, TegWbb, TegWbb) piece only when it is exactly 4 characters long, so a
                ' missing or malformed value silently shortens the result.
                Dim sTime_PASSWORD As String

                sTime_PASSWORD = GetSetting("MineLix", "Settei", "Ktsc01")
                If Len(sTime_PASSWORD) = 4 Then
                    Time_PASSWORD(0) = Mid(sTime_PASSWORD, TegWbb, TegWbb)
                End If

                sTime_PASSWORD = GetSetting("MineLix", "Settei", "Ktsc02")
                If Len(sTime_PASSWORD) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(sTime_PASSWORD, TegWbb, TegWbb)
                End If

                sTime_PASSWORD = GetSetting("MineLix", "Settei", "Ktsc03")
                If Len(sTime_PASSWORD) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(sTime_PASSWORD, TegWbb, TegWbb)
                End If

                sTime_PASSWORD = GetSetting("MineLix", "Settei", "Ktsc04")
                If Len(sTime_PASSWORD) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(sTime_PASSWORD, TegWbb, TegWbb)
                End If

                '//Program Fileキー   
                Time_PASSWORD(3) = ""

                ' Time_PASSWORD(3) is built the same way from four values under a current-user
                ' registry subkey; PasswordCHK10 and Button登録_Click accept a key only when (0) and
                ' (3) agree.
                Dim objReg As RegistryKey
                objReg = Registry.CurrentUser
                ' OpenSubKey opens the key read-only and returns Nothing when the subkey does not
                ' exist, which leaves Time_PASSWORD(3) empty.
                objReg = objReg.OpenSubKey(abkTaPw)
                If objReg Is Nothing Then
                Else

                    ' GetValue returns Nothing for a missing value; Len of Nothing is 0, so that
                    ' value is skipped.
                    sTime_PASSWORD = objReg.GetValue("ProNo01")
                    If Len(sTime_PASSWORD) = 4 Then
                        Time_PASSWORD(3) = Mid(sTime_PASSWORD, TegWbb, TegWbb)
                    End If

                    sTime_PASSWORD = objReg.GetValue("ProNo02")
                    If Len(sTime_PASSWORD) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(sTime_PASSWORD, TegWbb, TegWbb)
                    End If

                    sTime_PASSWORD = objReg.GetValue("ProNo03")
                    If Len(sTime_PASSWORD) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(sTime_PASSWORD, TegWbb, TegWbb)
                    End If

                    sTime_PASSWORD = objReg.GetValue("ProNo04")
                    If Len(sTime_PASSWORD) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(sTime_PASSWORD, TegWbb, TegWbb)
                    End If

                End If

                ' Trial is the default here; only PasswordCHK10 can raise it, and it is called
                ' only when a stored general key exists.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    '//製品版かの判別
                    PasswordCHK10()
                End If

            End If

        End If

        ' Each known PTypeChk value has its own label text; a value outside these five leaves the
        ' label as designed.
        If PTypeChk = 1 Then Label仕様２.Text = "体 験 版"
        If PTypeChk = 859746220 Then Label仕様２.Text = "一般診断 HASP"
        If PTypeChk = 859746225 Then Label仕様２.Text = "一般＋精密診断 HASP"

        If PTypeChk = 759746300 Then Label仕様２.Text = "一般診断"
        If PTypeChk = 759746315 Then Label仕様２.Text = "一般＋精密診断"

        '複製防止・特定PC解除キーコード
        If PTypeChk = 1 Then
            ' In trial state both request keys are shown so the user can copy them into an order.
            LabelHASP.Text = "特定ＰＣ請求キー"
            Text請求PC.Text = Time_PASSWORD(1)
            Text請求精密.Text = Time_PASSWORD(2)

        ElseIf PTypeChk = 859746220 Or PTypeChk = 859746225 Then
            ' In the hardware-key states the ID read from the work file is shown in place of the
            ' PC request key, and registration and mail controls are hidden.
            LabelHASP.Text = "HASP ID"
            LabelHASP.Left = 51
            Text請求PC.Text = USBID
            '//精密診断の請求キー　とりあえず削除
            Button登録表示.Visible = False
            Buttonメール添付内容作成.Visible = False
            Label6.Visible = False
            Text請求精密.Visible = False
        ElseIf PTypeChk = 759746300 Then
            ' In general state only the detailed request key stays visible, since only the
            ' detailed upgrade can still be registered.
            Text請求PC.Text = "ソフトウエアプロテクト版"
            LabelHASP.Visible = False
            Text請求精密.Text = Time_PASSWORD(2)

        ElseIf PTypeChk = 759746315 Then
            '//一般診断のコードの登録廃止
            Button登録表示.Visible = False
            ' In general-plus-detailed state every registration and request control is hidden.
            Buttonメール添付内容作成.Visible = False
            Text請求PC.Text = "ソフトウエアプロテクト版"
            LabelHASP.Visible = False
            '//精密診断の請求キー　とりあえず削除
            Label6.Visible = False
            Text請求精密.Visible = False

        End If

        ' Makes the first 33 characters of the label text clickable and attaches the target as
        ' link data, which LinkLabel1_LinkClicked reads back.
        LinkLabel1.Links.Add(0, 33, "www.kuroda-office.example/index.htm")
        TextBox1.Text = "info@kuroda-office.example"


    End Sub

    ''' <summary>
    ''' Undoes what Load changed: clears VersionFormChk, enables maincad and restores Timer2
    ''' according to JidoHozonChk.
    ''' </summary>
    Private Sub Versionaa_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        VersionFormChk = False

        maincad.Enabled = True

        If JidoHozonChk Then
            maincad.Timer2.Enabled = True
        Else
            maincad.Timer2.Enabled = False
        End If


    End Sub


    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Any exception while reading the link or starting the process jumps to err, so a failed
        ' launch ends the click silently.
        On Error GoTo err
        Dim URL As String = LinkLabel1.Links(0).LinkData.ToString()
        ' Passing a URL string to Process.Start opens it through the shell's default handler.
        System.Diagnostics.Process.Start(URL)
err:
    End Sub

    ''' <summary>
    ''' The form height doubles as the toggle state: exactly 300 means collapsed and expands to 407;
    ''' any other height is treated as expanded and collapses back to 300.
    ''' </summary>
    Private Sub Button登録表示_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button登録表示.Click

        If Me.Height = 300 Then

            Me.Height = 407
            Button登録表示.Text = "登録欄非表示"
            Text登録PC.Visible = True
            Text登録精密.Visible = True
            Button登録.Visible = True
            Label5.Visible = True
            Label4.Visible = True

            ' In general state the PC key box is hidden, matching Button登録_Click, which skips the
            ' PC key stage for that state.
            If PTypeChk = 759746300 Then
                Label5.Visible = False
                Text登録PC.Visible = False
            End If

            '//Windowsの「デスクトップのカスタマイズ」で、
            '//テキスト文字を125%・150%にされている場合、
            '//登録欄が表示されないため、暫定対策

            MessageBox.Show("Windowsの「デスクトップのカスタマイズ」で、" & vbCr & _
                            "テキスト文字表示を125%・150%にされている場合、" & vbCr & _
                            "登録欄が表示できない場合があります。" & vbCr & vbCr & _
                            "操作に困る場合は、カスタマイズを、" & vbCr & _
                            "規定（100%）に戻して下さい。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)

        Else

            Me.Height = 300
            Button登録表示.Text = "登録欄表示"
            Text登録PC.Visible = False
            Text登録精密.Visible = False
            Button登録.Visible = False
            Label5.Visible = False
            Label4.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' Runs in two stages: unless the state is already general, the PC unlock key is checked and,
    ''' on success, the state becomes general; then, if a detailed key was typed, it is checked and
    ''' may raise the state to general-plus-detailed. Every path that reaches the detailed stage is
    ''' in general state, because a failed or empty PC stage exits.
    ''' </summary>
    Private Sub Button登録_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button登録.Click

        Dim DATA7 As String

        If PTypeChk <> 759746300 Then

            DATA7 = Trim(Text登録PC.Text)
            ' An empty PC key box ends the handler, so outside general state a detailed key alone
            ' is never processed.
            If DATA7 = "" Then Exit Sub

            MessageBox.Show("特定ＰＣ解除キーの登録を行います。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Dim Time_PASSWORD11 As String = ""
            Dim Time_PASSWORD1 As String = ""
            Dim Time_PASSWORD2 As String = ""

            Dim i As Integer
            Dim strPassword As String

            ' The state drops to trial before validation, so any rejection below leaves 1 even if
            ' a hardware-key state was active before.
            PTypeChk = 1

            If InStr(DATA7, "#") = 0 Then
                MessageBox.Show("特定ＰＣ解除キーに誤りがあります。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Keeps the text up to and including the first '#', dropping anything after it, e.g.
            ' "xxxxx12-34yyy#tail" becomes "xxxxx12-34yyy#".
            DATA7 = Microsoft.VisualBasic.Left(DATA7, InStr(DATA7, "#"))

            ' The first 5 characters must equal abcTaPw; because the kept text ends in '#', the
            ' last-3 check below can pass only when abdTaPw also ends in '#'.
            If Microsoft.VisualBasic.Left(DATA7, 5) <> abcTaPw Then
                MessageBox.Show("特定ＰＣ解除キーに誤りがあります。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If Microsoft.VisualBasic.Right(DATA7, 3) <> abdTaPw Then
                MessageBox.Show("特定ＰＣ解除キーに誤りがあります。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' PASSWORD1 holds the candidate key; it is saved only on a match and cleared on a
            ' mismatch.
            PASSWORD1 = DATA7

            ' Mid from position 6 drops the 5-character prefix.
            Time_PASSWORD1 = Mid(DATA7, 6)

            ' Cuts at the first occurrence of abdTaPw, so if the same text also appears earlier in
            ' the body, more is cut away.
            If Microsoft.VisualBasic.Right(Time_PASSWORD1, TdgWbb) = abdTaPw Then
                Time_PASSWORD11 = Microsoft.VisualBasic.Left(Time_PASSWORD1, InStr(Time_PASSWORD1, abdTaPw) - 1)
                Time_PASSWORD1 = Time_PASSWORD11
                Time_PASSWORD11 = ""
            End If

            ' Dashes are separators only and are removed before decoding.
            For i = 1 To Len(Time_PASSWORD1)
                strPassword = Mid(Time_PASSWORD1, i, 1)
                If strPassword <> "-" Then
                    Time_PASSWORD11 = Time_PASSWORD11 & strPassword
                End If
            Next

            Time_PASSWORD1 = ""
            Time_PASSWORD2 = ""

            ' Walks the digit string two positions at a time, converts each substring of length
            ' TegWbb implicitly to a character code and appends that character; a non-numeric
            ' chunk makes the conversion throw.
            For i = 1 To Len(Time_PASSWORD11) Step 2
                Time_PASSWORD1 = Time_PASSWORD1 & ChrW(Mid(Time_PASSWORD11, i, TegWbb))
            Next i

            ' Val reads the leading number and Str adds a leading space to non-negative results,
            ' which Trim removes.
            Time_PASSWORD1 = Trim(Str(Val(Time_PASSWORD1) / TegWbb))

            ' Rebuilds the number from four pieces of length TegWbb taken at positions 1, TcgWbb,
            ' TbgWbb and TdgWbb, in that order.
            Time_PASSWORD2 = Time_PASSWORD2 & Mid(Time_PASSWORD1, 1, TegWbb)
            Time_PASSWORD2 = Time_PASSWORD2 & Mid(Time_PASSWORD1, TcgWbb, TegWbb)
            Time_PASSWORD2 = Time_PASSWORD2 & Mid(Time_PASSWORD1, TbgWbb, TegWbb)
            Time_PASSWORD2 = Time_PASSWORD2 & Mid(Time_PASSWORD1, TdgWbb, TegWbb)

            ' Only when the key ends in abdTaPw is the offset TagWbb subtracted; otherwise
            ' Time_PASSWORD11 keeps the dash-free digits from the loop above.
            If Microsoft.VisualBasic.Right(PASSWORD1, TdgWbb) = abdTaPw Then
                Time_PASSWORD11 = Trim(Str(Val(Time_PASSWORD2) - TagWbb))
            End If

            ' Left-pads to 8 digits so the fixed-position Mid calls below line up, e.g. "1234"
            ' becomes "00001234".
            If Len(Time_PASSWORD11) < 8 Then
                For i = 1 To 8 - Len(Time_PASSWORD11)
                    Time_PASSWORD11 = "0" & Time_PASSWORD11
                Next i
            End If

            Time_PASSWORD1 = ""

            ' The second reordering takes positions 1, TbgWbb, TcgWbb and TdgWbb, swapping the
            ' middle two compared with the first reordering.
            Time_PASSWORD1 = Time_PASSWORD1 & Mid(Time_PASSWORD11, 1, TegWbb)
            Time_PASSWORD1 = Time_PASSWORD1 & Mid(Time_PASSWORD11, TbgWbb, TegWbb)
            Time_PASSWORD1 = Time_PASSWORD1 & Mid(Time_PASSWORD11, TcgWbb, TegWbb)
            Time_PASSWORD1 = Time_PASSWORD1 & Mid(Time_PASSWORD11, TdgWbb, TegWbb)

            ' Multiplied and padded to 8 digits again so the result compares character by
            ' character with Time_PASSWORD(0).
            Time_PASSWORD1 = Trim(Str(Val(Time_PASSWORD1) * TdgWbb))

            If Len(Time_PASSWORD1) < 8 Then
                For i = 1 To 8 - Len(Time_PASSWORD1)
                    Time_PASSWORD1 = "0" & Time_PASSWORD1
                Next i
            End If


            ' The decoded value must equal both stored copies, the settings one in (0) and the
            ' registry one in (3).
            If Time_PASSWORD1 = Time_PASSWORD(0) And Time_PASSWORD1 = Time_PASSWORD(3) Then

                MessageBox.Show("一般診断仕様" & vbCr & "ご登録、ありがとうございました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

                ' Accepted: general state, the PC entry is hidden, and the key is stored as UTF-8
                ' Base64 under RG3REED, where Load reads it back.
                PTypeChk = 759746300
                Label仕様２.Text = "一般診断"

                Text請求PC.Text = "ソフトウエアプロテクト版"
                LabelHASP.Visible = False
                Label5.Visible = False
                Text登録PC.Visible = False

                '//登録キーサブのみ格納

                Dim StrByte As Byte()
                '文字列をUTF-8のBase64に変換
                StrByte = System.Text.Encoding.UTF8.GetBytes(PASSWORD1)
                DATA7 = Convert.ToBase64String(StrByte)
                SaveSetting(RG1REED, RG2REED, RG3REED, DATA7)

                ' With the detailed box empty the handler stops here; otherwise it falls through
                ' to the detailed stage in general state.
                If Trim(Text登録精密.Text) = "" Then

                    '//精密の登録をしない場合は処理終わり
                    Exit Sub

                End If

            Else

                ' Rejected: the candidate is discarded and the state stays trial.
                PASSWORD1 = ""
                PTypeChk = 1

                ' PTypeChk was just set to 1, so this branch is always taken; a rejected PC key
                ' ends the handler before the detailed key is looked at.
                If PTypeChk <> 759746300 Then

                    '// 決定ボタン

                    MessageBox.Show("一般診断仕様、登録できません。" & vbCr & vbCr & _
                                    "ＰＣに表示される特定ＰＣ請求キーと、" & vbCr & "解除キーを作成する元の特定ＰＣ請求キーが、" & vbCr & _
                                    "違ってます。" & vbCr & vbCr & _
                                    "ユーザー様の転記ミスです。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                    Exit Sub
                End If

            End If

        End If

        '//精密診断解除キーの登録はこちら
        DATA7 = Trim(Text登録精密.Text)
        ' The detailed stage uses its own prefix (abeTaPw) and suffix (abfTaPw) but the same '#'
        ' trimming rules as the PC key.
        If DATA7 = "" Then Exit Sub

        MessageBox.Show("精密診断解除キーの登録を行います。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

        If InStr(DATA7, "#") = 0 Then
            MessageBox.Show("精密診断解除キーに誤りがあります。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        DATA7 = Microsoft.VisualBasic.Left(DATA7, InStr(DATA7, "#"))

        If Microsoft.VisualBasic.Left(DATA7, 5) <> abeTaPw Then
            MessageBox.Show("精密診断解除キーに誤りがあります。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If Microsoft.VisualBasic.Right(DATA7, 3) <> abfTaPw Then
            MessageBox.Show("精密診断解除キーに誤りがあります。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' PASSWORD3 is saved only on a match and cleared on a mismatch.
        PASSWORD3 = DATA7

        Dim Time_PASSWORD4(2) As String
        Dim ii As Integer

        '//精密の時変キーTime_PASSWORD(2)はTime_PASSWORD(0)から作る
        Time_PASSWORD(2) = ""
        ' The detailed request key starts as the decimal character codes of Time_PASSWORD(0)
        ' joined together, e.g. "12" gives "4950".
        For ii = 1 To Len(Time_PASSWORD(0))
            Time_PASSWORD(2) = Time_PASSWORD(2) & Trim(Str(AscW(Mid(Time_PASSWORD(0), ii, 1))))
        Next

        ' The first 8 code digits are scaled by TbgWbb and the rest from position 9 by TcgWbb;
        ' when the code string is 8 digits or shorter the second part is Val("") = 0.
        Time_PASSWORD4(0) = Trim(Str(Val(Microsoft.VisualBasic.Left(Time_PASSWORD(2), 8)) * TbgWbb))
        Time_PASSWORD4(1) = Trim(Str(Val(Mid(Time_PASSWORD(2), 9)) * TcgWbb))

        Time_PASSWORD(2) = abgTaPw & Time_PASSWORD4(0) & abhTaPw & Time_PASSWORD4(1) & abiTaPw

        ' Splits the key body at the first abhTaPw and scales each side back. The rebuilt request
        ' puts the right-hand part first and the left-hand part second, so the two halves of the
        ' unlock key match the request's halves in swapped order. Without abhTaPw, InStr returns 0
        ' and Left receives -1, which throws.
        If Microsoft.VisualBasic.Left(PASSWORD3, TcgWbb) = abeTaPw And Microsoft.VisualBasic.Right(PASSWORD3, TdgWbb) = abfTaPw Then

            Time_PASSWORD4(0) = Mid(PASSWORD3, 6)
            Time_PASSWORD4(0) = Microsoft.VisualBasic.Left(Time_PASSWORD4(0), Len(Time_PASSWORD4(0)) - TdgWbb)
            Time_PASSWORD4(1) = Trim(Str(Val(Microsoft.VisualBasic.Left(Time_PASSWORD4(0), InStr(Time_PASSWORD4(0), abhTaPw) - 1)) / TdgWbb * TcgWbb))
            Time_PASSWORD4(2) = Trim(Str(Val(Mid(Time_PASSWORD4(0), InStr(Time_PASSWORD4(0), abhTaPw) + 1)) / TegWbb * TbgWbb))

            If Time_PASSWORD(2) = abgTaPw & Time_PASSWORD4(2) & abhTaPw & Time_PASSWORD4(1) & abiTaPw Then

                '// 決定ボタン

                '//デフォルトサイズをSet
                Me.Height = 300
                ' Accepted: general-plus-detailed state, dialog collapsed, all registration
                ' controls hidden, and the key is stored as Base64 under RG4REED.
                PTypeChk = 759746315
                Label仕様２.Text = "一般＋精密診断"
                Text請求PC.Text = "ソフトウエアプロテクト版"
                '//一般診断のコードの登録廃止
                Button登録表示.Visible = False
                Buttonメール添付内容作成.Visible = False
                Label6.Visible = False
                Text請求精密.Visible = False
                LabelHASP.Visible = False

                Dim StrByte As Byte()
                '文字列をUTF-8のBase64に変換
                StrByte = System.Text.Encoding.UTF8.GetBytes(PASSWORD3)
                DATA7 = Convert.ToBase64String(StrByte)
                SaveSetting(RG1REED, RG2REED, RG4REED, DATA7)

                MessageBox.Show("精密診断仕様" & vbCr & "ご登録、ありがとうございました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Exit Sub

            Else
                PASSWORD3 = ""
                ' A rejected detailed key leaves the general state reached before this stage.
                PTypeChk = 759746300
            End If
        Else
            PASSWORD3 = ""
            PTypeChk = 759746300
        End If

        MessageBox.Show("精密診断仕様、登録できません。" & vbCr & vbCr & _
                        "ＰＣに表示される精密診断請求キーと、" & vbCr & "解除キーを作成する元の精密診断請求キーが、" & vbCr & _
                        "違ってます。" & vbCr & vbCr & _
                        "ユーザー様の転記ミスです。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)

    End Sub

    ''' <summary>
    ''' Decodes the stored general key with the same steps as Button登録_Click, so any change to the
    ''' encoding must be made in both places. Load calls it with PTypeChk = 1 and only when
    ''' PASSWORD1 is non-empty. The result is 1, 759746300 or 759746315, and Time_PASSWORD(2) is
    ''' rebuilt unless one of the early exits is taken.
    ''' </summary>
    Private Sub PasswordCHK10()
        'REGキー値なしの場合の起動時と、新規立ち上げ時

        '体験版の場合:同じKey(時変)使用のKey(サブ)有り。それを使う。

        If Time_PASSWORD(0) <> Time_PASSWORD(3) Then
            ' When the settings and registry copies differ, the state is trial and the detailed
            ' request key is not rebuilt.
            PTypeChk = 1
            Exit Sub
        End If

        Dim ifyy As Integer
        Dim Time_PASSWORD11 As String = ""
        Dim Time_PASSWORD1 As String = ""
        Dim Time_PASSWORD2 As String = ""

        If Microsoft.VisualBasic.Left(PASSWORD1, TcgWbb) <> abcTaPw Then
            ' A prefix or suffix mismatch returns with the caller's trial state and leaves
            ' Time_PASSWORD(2) as it was.
            Exit Sub
        End If

        If Microsoft.VisualBasic.Right(PASSWORD1, TdgWbb) <> abdTaPw Then
            Exit Sub
        End If

        Time_PASSWORD1 = Mid(PASSWORD1, 6)

        ' Cuts the body at the first abdTaPw, as in Button登録_Click.
        If Microsoft.VisualBasic.Right(Time_PASSWORD1, TdgWbb) = abdTaPw Then
            If Microsoft.VisualBasic.Right(Time_PASSWORD1, TdgWbb) = abdTaPw Then
                Time_PASSWORD11 = Microsoft.VisualBasic.Left(Time_PASSWORD1, InStr(Time_PASSWORD1, abdTaPw) - 1)
                Time_PASSWORD1 = Time_PASSWORD11
                Time_PASSWORD11 = ""
            End If
        End If

        Dim strPassword As String

        For ifyy = 1 To Len(Time_PASSWORD1)
            strPassword = Mid(Time_PASSWORD1, ifyy, 1)
            If strPassword <> "-" Then
                Time_PASSWORD11 = Time_PASSWORD11 & strPassword
            End If
        Next

        Time_PASSWORD1 = ""
        Time_PASSWORD2 = ""

        For ifyy = 1 To Len(Time_PASSWORD11) Step 2
            Time_PASSWORD1 = Time_PASSWORD1 & ChrW(Mid(Time_PASSWORD11, ifyy, TegWbb))
        Next ifyy

        ' Same steps as the entry check: character codes to characters, Val, division by TegWbb,
        ' then the two reorderings with 8-digit padding.
        Time_PASSWORD1 = Trim(Str(Val(Time_PASSWORD1) / TegWbb))

        'Time_PASSWORD1をデコード

        Time_PASSWORD2 = Time_PASSWORD2 & Mid(Time_PASSWORD1, 1, TegWbb)
        Time_PASSWORD2 = Time_PASSWORD2 & Mid(Time_PASSWORD1, TcgWbb, TegWbb)
        Time_PASSWORD2 = Time_PASSWORD2 & Mid(Time_PASSWORD1, TbgWbb, TegWbb)
        Time_PASSWORD2 = Time_PASSWORD2 & Mid(Time_PASSWORD1, TdgWbb, TegWbb)

        If Microsoft.VisualBasic.Right(PASSWORD1, TdgWbb) = abdTaPw Then
            Time_PASSWORD11 = Trim(Str(Val(Time_PASSWORD2) - TagWbb))
        End If

        If Len(Time_PASSWORD11) < 8 Then
            For ifyy = 1 To 8 - Len(Time_PASSWORD11)
                Time_PASSWORD11 = "0" & Time_PASSWORD11
            Next ifyy
        End If

        Time_PASSWORD1 = ""

        Time_PASSWORD1 = Time_PASSWORD1 & Mid(Time_PASSWORD11, 1, TegWbb)
        Time_PASSWORD1 = Time_PASSWORD1 & Mid(Time_PASSWORD11, TbgWbb, TegWbb)
        Time_PASSWORD1 = Time_PASSWORD1 & Mid(Time_PASSWORD11, TcgWbb, TegWbb)
        Time_PASSWORD1 = Time_PASSWORD1 & Mid(Time_PASSWORD11, TdgWbb, TegWbb)

        Time_PASSWORD1 = Trim(Str(Val(Time_PASSWORD1) * TdgWbb))

        If Len(Time_PASSWORD1) < 8 Then
            For ifyy = 1 To 8 - Len(Time_PASSWORD1)
                Time_PASSWORD1 = "0" & Time_PASSWORD1
            Next ifyy
        End If


        ' A match gives the general state only when the last 3 characters are abdTaPw; otherwise
        ' PTypeChk keeps the value it had on entry.
        If Time_PASSWORD1 = Time_PASSWORD(0) And Time_PASSWORD1 = Time_PASSWORD(3) Then

            If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdTaPw Then
                '製品版（一般診断のみ）
                PTypeChk = 759746300
            End If

        Else

            PTypeChk = 1
        End If

        '//精密解除キーの状態を読み込み 

        Dim Time_PASSWORD4(2) As String

        '//精密の時変キーTime_PASSWORD(2)はTime_PASSWORD(0)から作る
        Time_PASSWORD(2) = ""
        ' The detailed request key is rebuilt even for trial users, so the mail text and the trial
        ' display have a current value.
        For ifyy = 1 To Len(Time_PASSWORD(0))
            Time_PASSWORD(2) = Time_PASSWORD(2) & Trim(Str(AscW(Mid(Time_PASSWORD(0), ifyy, 1))))
        Next

        Time_PASSWORD4(0) = Trim(Str(Val(Microsoft.VisualBasic.Left(Time_PASSWORD(2), 8)) * TbgWbb))
        Time_PASSWORD4(1) = Trim(Str(Val(Mid(Time_PASSWORD(2), 9)) * TcgWbb))

        Time_PASSWORD(2) = abgTaPw & Time_PASSWORD4(0) & abhTaPw & Time_PASSWORD4(1) & abiTaPw


        ' The stored detailed key is checked only in general state; an empty PASSWORD3 leaves it
        ' at general.
        If PTypeChk <> 1 Then
            If PASSWORD3 = "" Then
                Exit Sub
            End If

            ' Same split and swapped-halves comparison as in Button登録_Click.
            If Microsoft.VisualBasic.Left(PASSWORD3, TcgWbb) = abeTaPw And Microsoft.VisualBasic.Right(PASSWORD3, TdgWbb) = abfTaPw Then

                Time_PASSWORD4(0) = Mid(PASSWORD3, 6)
                Time_PASSWORD4(0) = Microsoft.VisualBasic.Left(Time_PASSWORD4(0), Len(Time_PASSWORD4(0)) - TdgWbb)
                Time_PASSWORD4(1) = Trim(Str(Val(Microsoft.VisualBasic.Left(Time_PASSWORD4(0), InStr(Time_PASSWORD4(0), abhTaPw) - 1)) / TdgWbb * TcgWbb))
                Time_PASSWORD4(2) = Trim(Str(Val(Mid(Time_PASSWORD4(0), InStr(Time_PASSWORD4(0), abhTaPw) + 1)) / TegWbb * TbgWbb))

                If Time_PASSWORD(2) = abgTaPw & Time_PASSWORD4(2) & abhTaPw & Time_PASSWORD4(1) & abiTaPw Then
                    PTypeChk = 759746315
                Else
                    PTypeChk = 759746300
                End If

            Else
                PTypeChk = 759746300
            End If

        End If

    End Sub

    ''' <summary>
    ''' Widens the dialog to 705 to reveal the template list and its buttons. In general state only
    ''' the detailed-upgrade order is listed and the template-switch buttons are hidden; in every
    ''' other state both order templates are listed one after the other.
    ''' </summary>
    Private Sub Buttonメール添付内容作成_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonメール添付内容作成.Click

        Me.Width = 705
        ListBox1.Visible = True
        ButtonCopy.Visible = True
        Button戻る.Visible = True
        Button購入用1.Visible = True
        Button請求用1.Visible = True
        Button購入用2.Visible = True
        Button請求用2.Visible = True

        ListBox1.Items.Clear()

        If PTypeChk = 759746300 Then
            ListBox1.Items.Add("////////////////////////////////////////////////////////////////")
            ListBox1.Items.Add("1. ソフトウェア名　　：　「耐震Ｃｈｅｃｋ５」精密診断仕様ＵＰ")
            ListBox1.Items.Add("2. 振り込んだ日　　　：  　　年  月  日")
            ListBox1.Items.Add("3. 振り込み人名　　　：　")
            ListBox1.Items.Add("4. 振り込み金額　　　：　14,300円(消費税10%含む)")
            ListBox1.Items.Add("5. 登録者名　　　　　：　")
            ListBox1.Items.Add("6. メールアドレス　　：　")
            ListBox1.Items.Add("9. 精密診断請求キー　：　" & Time_PASSWORD(2))
            ListBox1.Items.Add("////////////////////////////////////////////////////////////////")
            ListBox1.Items.Add("消費税が変更された場合は、再計算が必要です。")

            Button購入用1.Visible = False
            Button請求用1.Visible = False
            Button購入用2.Visible = False
            Button請求用2.Visible = False

        Else
            ListBox1.Items.Add("////////////////////////////////////////////////////////////////")
            ListBox1.Items.Add("1. ソフトウェア名　　：　「耐震Ｃｈｅｃｋ５」一般診断")
            ListBox1.Items.Add("2. 振り込んだ日　　　：  　　年  月  日")
            ListBox1.Items.Add("3. 振り込み人名　　　：　")
            ListBox1.Items.Add("4. 振り込み金額　　　：　18,700円(消費税10%含む)")
            ListBox1.Items.Add("5. 登録者名　　　　　：　")
            ListBox1.Items.Add("6. メールアドレス　　：　")
            ListBox1.Items.Add("7. 特定PC請求キー　　：　" & Time_PASSWORD(1))
            ListBox1.Items.Add("////////////////////////////////////////////////////////////////")
            ListBox1.Items.Add("")
            ListBox1.Items.Add("////////////////////////////////////////////////////////////////")
            ListBox1.Items.Add("1. ソフトウェア名　　：　「耐震Ｃｈｅｃｋ５」一般診断+精密診断")
            ListBox1.Items.Add("2. 振り込んだ日　　　：  　　年  月  日")
            ListBox1.Items.Add("3. 振り込み人名　　　：　")
            ListBox1.Items.Add("4. 振り込み金額　　　：　30,800円(消費税10%含む)")
            ListBox1.Items.Add("5. 登録者名　　　　　：　")
            ListBox1.Items.Add("6. メールアドレス　　：　")
            ListBox1.Items.Add("7. 特定PC請求キー　　：　" & Time_PASSWORD(1))
            ListBox1.Items.Add("9. 精密診断請求キー　：　" & Time_PASSWORD(2))
            ListBox1.Items.Add("////////////////////////////////////////////////////////////////")
            ListBox1.Items.Add("消費税が変更された場合は、再計算が必要です。")
            ListBox1.Items.Add("購入される仕様により、上下要領の内どちらかを削除")

        End If

    End Sub

    ''' <summary>
    ''' Joins every list line with CRLF, the last one included, and copies it; passing True keeps
    ''' the text on the clipboard after the program exits. The panel then collapses back to width
    ''' 362, as Button戻る does.
    ''' </summary>
    Private Sub ButtonCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCopy.Click

        Dim copyn As String
        copyn = ""
        Dim ii As Integer
        For ii = 0 To ListBox1.Items.Count - 1
            copyn = copyn & ListBox1.Items.Item(ii).ToString & vbCrLf
        Next

        Clipboard.SetDataObject(copyn, True)

        Me.Width = 362
        ListBox1.Visible = False
        ButtonCopy.Visible = False
        Button戻る.Visible = False
        Button購入用1.Visible = False
        Button請求用1.Visible = False
        Button購入用2.Visible = False
        Button請求用2.Visible = False


        MessageBox.Show("購入時のメール送信要領を、" & vbCr & _
                        "クリップボードに作成しました。" & vbCr & vbCr & _
                        "使用するメーラーを開いて、" & vbCr & _
                        "右クリック「貼付」で、送信要領が" & vbCr & _
                        "書かれます。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)


    End Sub

    ''' <summary>
    ''' Collapses the template panel without copying anything.
    ''' </summary>
    Private Sub Button戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button戻る.Click

        Me.Width = 362
        ListBox1.Visible = False
        ButtonCopy.Visible = False
        Button戻る.Visible = False
        Button購入用1.Visible = False
        Button請求用1.Visible = False
        Button購入用2.Visible = False
        Button請求用2.Visible = False

    End Sub

    ''' <summary>
    ''' Replaces the list with the general-only order template, which carries the PC request key.
    ''' </summary>
    Private Sub Button購入用1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button購入用1.Click
        ListBox1.Items.Clear()
        ListBox1.Items.Add("////////////////////////////////////////////////////////////////")
        ListBox1.Items.Add("1. ソフトウェア名　　：　「耐震Ｃｈｅｃｋ５」一般診断")
        ListBox1.Items.Add("2. 振り込んだ日　　　：  　　年  月  日")
        ListBox1.Items.Add("3. 振り込み人名　　　：　")
        ListBox1.Items.Add("4. 振り込み金額　　　：　18,700円(消費税10%含む)")
        ListBox1.Items.Add("5. 登録者名　　　　　：　")
        ListBox1.Items.Add("6. メールアドレス　　：　")
        ListBox1.Items.Add("7. 特定PC請求キー　　：　" & Time_PASSWORD(1))
        ListBox1.Items.Add("////////////////////////////////////////////////////////////////")
        ListBox1.Items.Add("消費税が変更された場合は、再計算が必要です。")
    End Sub

    ''' <summary>
    ''' Lists the detailed-upgrade order in general state, or otherwise the general-plus-detailed
    ''' order carrying both request keys.
    ''' </summary>
    Private Sub Button購入用2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button購入用2.Click

        ListBox1.Items.Clear()

        If PTypeChk = 759746300 Then
            ListBox1.Items.Add("////////////////////////////////////////////////////////////////")
            ListBox1.Items.Add("1. ソフトウェア名　　：　「耐震Ｃｈｅｃｋ５」精密診断仕様ＵＰ")
            ListBox1.Items.Add("2. 振り込んだ日　　　：  　　年  月  日")
            ListBox1.Items.Add("3. 振り込み人名　　　：　")
            ListBox1.Items.Add("4. 振り込み金額　　　：　14,300円(消費税10%含む)")
            ListBox1.Items.Add("5. 登録者名　　　　　：　")
            ListBox1.Items.Add("6. メールアドレス　　：　")
            ListBox1.Items.Add("9. 精密診断請求キー　：　" & Time_PASSWORD(2))
            ListBox1.Items.Add("////////////////////////////////////////////////////////////////")
            ListBox1.Items.Add("消費税が変更された場合は、再計算が必要です。")
        Else
            ListBox1.Items.Add("////////////////////////////////////////////////////////////////")
            ListBox1.Items.Add("1. ソフトウェア名　　：　「耐震Ｃｈｅｃｋ５」一般診断+精密診断")
            ListBox1.Items.Add("2. 振り込んだ日　　　：  　　年  月  日")
            ListBox1.Items.Add("3. 振り込み人名　　　：　")
            ListBox1.Items.Add("4. 振り込み金額　　　：　30,800円(消費税10%含む)")
            ListBox1.Items.Add("5. 登録者名　　　　　：　")
            ListBox1.Items.Add("6. メールアドレス　　：　")
            ListBox1.Items.Add("7. 特定PC請求キー　　：　" & Time_PASSWORD(1))
            ListBox1.Items.Add("9. 精密診断請求キー　：　" & Time_PASSWORD(2))
            ListBox1.Items.Add("////////////////////////////////////////////////////////////////")
            ListBox1.Items.Add("消費税が変更された場合は、再計算が必要です。")
        End If
    End Sub

    ''' <summary>
    ''' Request template without payment fields, carrying only the PC request key.
    ''' </summary>
    Private Sub Button請求用1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button請求用1.Click
        ListBox1.Items.Clear()
        ListBox1.Items.Add("////////////////////////////////////////////////////////////////")
        ListBox1.Items.Add("1. ソフトウェア名　　　：　「耐震Ｃｈｅｃｋ５」一般診断")
        ListBox1.Items.Add("2. 特定PC請求キー　　　：　" & Time_PASSWORD(1))
        ListBox1.Items.Add("3. ご登録のお名前　　　：　")
        ListBox1.Items.Add("4. ご登録メールアドレス：　")
        ListBox1.Items.Add("////////////////////////////////////////////////////////////////")

    End Sub

    ''' <summary>
    ''' Request template carrying both the PC and the detailed request keys.
    ''' </summary>
    Private Sub Button請求用2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button請求用2.Click
        ListBox1.Items.Clear()
        ListBox1.Items.Add("////////////////////////////////////////////////////////////////")
        ListBox1.Items.Add("1. ソフトウェア名　　　：　「耐震Ｃｈｅｃｋ５」一般診断+精密診断")
        ListBox1.Items.Add("2. 特定PC請求キー　　　：　" & Time_PASSWORD(1))
        ListBox1.Items.Add("   精密診断請求キー　　：　" & Time_PASSWORD(2))
        ListBox1.Items.Add("3. ご登録のお名前　　　：　")
        ListBox1.Items.Add("4. ご登録メールアドレス：　")
        ListBox1.Items.Add("////////////////////////////////////////////////////////////////")
    End Sub


    Private Sub Text請求PC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text請求PC.Click
        ' Selects the whole key on click so it can be copied in one step.
        Text請求PC.SelectAll()
    End Sub

    Private Sub Text請求精密_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text請求精密.Click
        Text請求精密.SelectAll()
    End Sub
End Class
