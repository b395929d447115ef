' Draws the header of one printed page onto a GDI+ surface measured in millimetres: a date and
' version line, the applicant line, a repeated "trial edition" watermark when the licence state
' held in PTypeChk does not qualify, and a page number. Before deciding on the watermark, it
' re-evaluates PTypeChk in one of two ways: from a work file plus a running helper process when a
' helper executable sits beside the application, or otherwise from registry values followed by one
' of the PasswordCHK routines. It shares form-level state with the rest of the printing code: the
' PLeft/PTop margins, the W text buffer, the PrintMaisu page counter, and the PrintkakuninChk0–9
' and Siyoban5 markers, which are reset on entry and set only when a watermark is drawn.
' HeimenBairitu = 1.4 selects the wide layout and any other value the narrow one.
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel.XlBorderWeight
Imports Microsoft.Office.Interop.Excel.XlLineStyle
Imports Microsoft.Office.Interop.Excel.XlHAlign
Imports Microsoft.Office.Interop.Excel.XlVAlign
Imports System.Text
Imports System.Drawing.Printing.PaperKind
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Security.Principal
Imports System.Security.AccessControl

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

#Region "印刷"

    ''' <summary>
    ''' g is the page surface. Its PageUnit is switched to millimetres and left that way, so drawing
    ''' done with g after this returns is also in millimetres.
    ''' </summary>
    Private Sub ヘッダー33作図(ByVal g As Graphics)
        Dim myPen33 As New System.Drawing.Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myBrush33 As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        ' Wf33 is replaced several times below. Each replacement disposes the previous font first,
        ' so only one font object is held at a time. All remaining fonts are disposed at either
        ' exit.
        Dim Wf33 As New Font(InsatuFont, 9, FontStyle.Regular)
        Dim ft33 As Single
        ' One default StringFormat is used for every MeasureString call. It is disposed together
        ' with the fonts and drawing objects on both exit paths.
        Dim sf33 As New StringFormat()

        ' After this method, all ten markers are still zero and Siyoban5 is still empty unless a
        ' watermark branch runs. A watermark branch sets the markers to fixed nonzero values and
        ' Siyoban5 to the watermark text.
        PrintkakuninChk1 = 0 : PrintkakuninChk2 = 0 : PrintkakuninChk3 = 0 : PrintkakuninChk4 = 0 : PrintkakuninChk5 = 0
        PrintkakuninChk6 = 0 : PrintkakuninChk7 = 0 : PrintkakuninChk8 = 0 : PrintkakuninChk9 = 0
        PrintkakuninChk0 = 0 : Siyoban5 = ""

        ' From here on, every coordinate and size passed to g is in millimetres.
        g.PageUnit = GraphicsUnit.Millimeter

        'ヘッダー
        If PrOffsetX <= 5 Then PLeft = 20 - PrOffsetX Else PLeft = 15
        ' The margins compensate for the printer's hard offset when it is 5 mm or less, so the ink
        ' lands at a fixed physical spot. For example, PrOffsetX 4.2 gives PLeft 15.8. When the
        ' offset is above 5, the margins fall back to a fixed 15 mm left and 10 mm top.
        If PrOffsetY <= 5 Then PTop = 15 - PrOffsetY Else PTop = 10
        ' Centred bottom page numbering shifts the whole header 4 mm to the left, including the
        ' version line, the applicant line and the page number.
        If Check頁印刷中央下.Checked = True Then
            PLeft = PLeft - 4
        End If

        ' When Val finds no nonzero leading number in DATEprint, only the version tag is printed.
        ' Otherwise the date text comes first, followed by two spaces.
        If Val(DATEprint) = 0 Then
            W = "/耐震Check5 " & VERSION & "/"
        Else
            W = DATEprint & "  " & "/耐震Check5 " & VERSION & "/"
        End If

        ' The version line uses 8 pt in the proportional variant of the chosen family. A Gothic
        ' print font maps to proportional Gothic, and any other print font maps to proportional
        ' Mincho.
        ft33 = 8
        If InsatuFont = "ＭＳ ゴシック" Then
            Wf33.Dispose() : Wf33 = New Font("ＭＳ Ｐゴシック", ft33, FontStyle.Regular)
        Else
            Wf33.Dispose() : Wf33 = New Font("ＭＳ Ｐ明朝", ft33, FontStyle.Regular)
        End If
        ' The version line sits 10 mm above PTop. The page number in the top-right layout shares
        ' this row.
        g.DrawString(W, Wf33, Brushes.Black, CSng(PLeft), CSng(PTop - 10))

        ' From here the text returns to the configured print font itself, still at 8 pt.
        Wf33.Dispose() : Wf33 = New Font(InsatuFont, ft33, FontStyle.Regular)

        ' SindanNaiyoChk values 0 to 5 select the stage suffix after the applicant's name. Any
        ' other value leaves W holding the version text, so that text is drawn a second time on
        ' the applicant row.
        If SindanNaiyoChk = 0 Then
            W = "診断申込者：" & EhimeSyosiki(3) & "様"
        ElseIf SindanNaiyoChk = 1 Then
            W = "診断申込者：" & EhimeSyosiki(3) & "様　　改修補強前"
        ElseIf SindanNaiyoChk = 2 Then
            W = "診断申込者：" & EhimeSyosiki(3) & "様　　改修補強後"
        ElseIf SindanNaiyoChk = 3 Then
            W = "診断申込者：" & EhimeSyosiki(3) & "様　　耐震診断時"
        ElseIf SindanNaiyoChk = 4 Then
            W = "診断申込者：" & EhimeSyosiki(3) & "様　　改修耐震診断時"
        ElseIf SindanNaiyoChk = 5 Then
            W = "診断申込者：" & EhimeSyosiki(3) & "様　　改修工事完了時"
        End If
        ' The applicant line sits 3 mm below the version line (PTop−7 against PTop−10).
        g.DrawString(W, Wf33, Brushes.Black, CSng(PLeft), CSng(PTop - 7))


        ' A PTypeChk of 1 skips this first re-evaluation. Every failing path inside sets it to 1,
        ' so a negative result persists into later calls.
        If PTypeChk <> 1 Then
            ' If either helper executable is in the startup folder, the state comes from the work
            ' file and the process list. If neither is there, it comes from the registry branch.
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or _
                Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then

                ' The work file holds three lines, read in order: the diagnosis kind, the value
                ' stored in USBID, and a date. A missing file sets PTypeChk to 1.
                If Dir(TempPath & "Ta5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    Dim Syurui As String
                    Syurui = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Dim abc As Date
                    ' Assigning the line to a Date converts it implicitly. A line that is not a
                    ' date raises an exception, which this method does not handle.
                    abc = LineInput(fileNO)
                    FileClose(fileNO)

                    ' The diagnosis kind in the file decides which helper process name must be
                    ' running and which code is granted. Any other kind falls to PTypeChk = 1.
                    If Syurui = "一般耐震診断" Then
                        For Each p As Process In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ta5HspCk1" Then
                                ' The grant also requires Datechk and the file's date to be less
                                ' than one day apart by DateDiff's day count. Equal dates give 0
                                ' and grant; a count of 1 or more gives 1.
                                If Math.Abs(DateDiff("d", Datechk, abc)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                ' Jumping out at the first matching process skips the PTypeChk = 1
                                ' after the loop. That line runs only when no process with that
                                ' name exists.
                                GoTo JumpProc1
                            End If
                        Next p
                        PTypeChk = 1
JumpProc1:
                    ElseIf Syurui = "精密耐震診断" Then
                        ' This mirrors the branch above with the other helper process name and the
                        ' other grant code.
                        For Each p As Process In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, abc)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo JumpProc2
                            End If
                        Next p
                        PTypeChk = 1
JumpProc2:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If

            Else
                ' GetSetting reads the stored value, which is then Base64-decoded as UTF-8.
                ' Me.Close() does not leave this method, so the decoding still runs. Text that is
                ' not valid Base64 makes FromBase64String throw.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then Me.Close()
                Dim bytBefore As Byte() = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytBefore)

                ' The second stored value is decoded only when GetSetting returns something
                ' nonempty. Otherwise it is left as read.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                If PASSWORD3 = "" then
                Else
                    bytBefore = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(bytBefore)
                End If

                ' Time_PASSWORD(0) is built from four settings. Each contributes Mid(value,
                ' TegWbb, TegWbb), the substring of length TegWbb starting at position TegWbb
                ' (with TegWbb = 2, "ABCD" gives "BC"). Only values exactly 4 characters long
                ' contribute, so the result can have fewer than four pieces.
                Time_PASSWORD(0) = ""
                Dim Ktsc As String
                Ktsc = GetSetting("MineLix", "Settei", "Ktsc01")
                If Len(Ktsc) = 4 Then
                    Time_PASSWORD(0) = Mid(Ktsc, TegWbb, TegWbb)
                End If
                Ktsc = GetSetting("MineLix", "Settei", "Ktsc02")
                If Len(Ktsc) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Ktsc, TegWbb, TegWbb)
                End If
                Ktsc = GetSetting("MineLix", "Settei", "Ktsc03")
                If Len(Ktsc) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Ktsc, TegWbb, TegWbb)
                End If
                Ktsc = GetSetting("MineLix", "Settei", "Ktsc04")
                If Len(Ktsc) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Ktsc, TegWbb, TegWbb)
                End If

                Time_PASSWORD(3) = ""
                ' Time_PASSWORD(3) is built the same way from ProNo01–ProNo04 under the
                ' current-user subkey abkTaPw. A missing subkey leaves it empty. A missing value
                ' comes back as Nothing, whose Len is 0, so it is skipped.
                Dim abkeyL As Microsoft.Win32.RegistryKey
                abkeyL = Registry.CurrentUser
                abkeyL = abkeyL.OpenSubKey(abkTaPw)
                If abkeyL Is Nothing Then
                Else
                    Dim Ktsc1 As String
                    Ktsc1 = abkeyL.GetValue("ProNo01")
                    If Len(Ktsc1) = 4 Then
                        Time_PASSWORD(3) = Mid(Ktsc1, TegWbb, TegWbb)
                    End If
                    Ktsc1 = abkeyL.GetValue("ProNo02")
                    If Len(Ktsc1) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Ktsc1, TegWbb, TegWbb)
                    End If
                    Ktsc1 = abkeyL.GetValue("ProNo03")
                    If Len(Ktsc1) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Ktsc1, TegWbb, TegWbb)
                    End If
                    Ktsc1 = abkeyL.GetValue("ProNo04")
                    If Len(Ktsc1) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Ktsc1, TegWbb, TegWbb)
                    End If
                End If
                ' PTypeChk is forced to 1 before the check routine runs, so it stays 1 unless
                ' PasswordCHK25 changes it. The routine is only called when the decoded first
                ' value is nonempty.
                PTypeChk = 1
                '2015/08/28↓埋め込み作業
                If PASSWORD1 <> "" Then
                    PasswordCHK25()
                End If
            End If
        End If

        ' The wide layout compares HeimenBairitu for exact equality with 1.4. It centres the
        ' watermark on x = 205 mm and uses the 180/385 mm page-number offsets below.
        If HeimenBairitu = 1.4 Then
            ' The first two codes always qualify. The other two qualify only when TaiShindan = 1.
            ' Only a qualifying state is re-checked; a non-qualifying one goes straight to the
            ' watermark at the Else branch.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or _
                ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                ' This re-check repeats the earlier evaluation exactly, except that the registry
                ' path calls PasswordCHK26. It can therefore downgrade a state that qualified a
                ' moment ago.
                If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or _
                    Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then

                    If Dir(TempPath & "Ta5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        Dim Syurui As String
                        Syurui = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        Dim abc As Date
                        abc = LineInput(fileNO)
                        FileClose(fileNO)

                        If Syurui = "一般耐震診断" Then
                            For Each p As Process In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, abc)) < 1 Then
                                        PTypeChk = 859746220
                                    Else
                                        PTypeChk = 1
                                    End If
                                    GoTo JumpProc3
                                End If
                            Next p
                            PTypeChk = 1
JumpProc3:
                        ElseIf Syurui = "精密耐震診断" Then
                            For Each p As Process In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, abc)) < 1 Then
                                        PTypeChk = 859746225
                                    Else
                                        PTypeChk = 1
                                    End If
                                    GoTo JumpProc4
                                End If
                            Next p
                            PTypeChk = 1
JumpProc4:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If

                Else
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                    If PASSWORD1 = "" Then Me.Close()
                    Dim bytBefore As Byte() = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytBefore)

                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                    If PASSWORD3 = "" then
                    Else
                        bytBefore = System.Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(bytBefore)
                    End If

                    Time_PASSWORD(0) = ""

                    Dim Ktsc As String
                    Ktsc = GetSetting("MineLix", "Settei", "Ktsc01")
                    If Len(Ktsc) = 4 Then
                        Time_PASSWORD(0) = Mid(Ktsc, TegWbb, TegWbb)
                    End If
                    Ktsc = GetSetting("MineLix", "Settei", "Ktsc02")
                    If Len(Ktsc) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Ktsc, TegWbb, TegWbb)
                    End If
                    Ktsc = GetSetting("MineLix", "Settei", "Ktsc03")
                    If Len(Ktsc) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Ktsc, TegWbb, TegWbb)
                    End If
                    Ktsc = GetSetting("MineLix", "Settei", "Ktsc04")
                    If Len(Ktsc) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Ktsc, TegWbb, TegWbb)
                    End If

                    Time_PASSWORD(3) = ""
                    Dim abkeyL As Microsoft.Win32.RegistryKey
                    abkeyL = Registry.CurrentUser
                    abkeyL = abkeyL.OpenSubKey(abkTaPw)
                    If abkeyL Is Nothing Then
                    Else
                        Dim Ktsc1 As String
                        Ktsc1 = abkeyL.GetValue("ProNo01")
                        If Len(Ktsc1) = 4 Then
                            Time_PASSWORD(3) = Mid(Ktsc1, TegWbb, TegWbb)
                        End If
                        Ktsc1 = abkeyL.GetValue("ProNo02")
                        If Len(Ktsc1) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Ktsc1, TegWbb, TegWbb)
                        End If
                        Ktsc1 = abkeyL.GetValue("ProNo03")
                        If Len(Ktsc1) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Ktsc1, TegWbb, TegWbb)
                        End If
                        Ktsc1 = abkeyL.GetValue("ProNo04")
                        If Len(Ktsc1) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Ktsc1, TegWbb, TegWbb)
                        End If
                    End If
                    PTypeChk = 1
                    '2015/08/28↓埋め込み作業
                    If PASSWORD1 <> "" Then
                        PasswordCHK26()
                    End If
                End If

                ' If the re-checked state still qualifies, the watermark is skipped and control
                ' goes straight to page numbering.
                If PTypeChk = 859746225 Or PTypeChk = 759746315 Or _
                    ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                    GoTo Jump2304
                Else

                    ' The watermark is a 72 pt bold line, measured once and drawn five times in
                    ' silver. Each copy is centred horizontally on x = 205 and vertically on
                    ' PTop+40, 90, 140, 190 and 240. With PTop 10, the centres fall at 50, 100,
                    ' 150, 200 and 250 mm.
                    Wf33.Dispose() : Wf33 = New Font("ＭＳ ゴシック", 72, FontStyle.Bold)
                    W = "体験版　　　体験版"
                    Dim rec33 As SizeF
                    ' A layout width of 5000 mm is far wider than the text, so the measurement is
                    ' taken on a single unwrapped line.
                    rec33 = g.MeasureString(W, Wf33, 5000, sf33)
                    Dim px33 As Single = 205 - rec33.Width / 2.0F
                    Dim py33 As Single = PTop + 40 - rec33.Height / 2.0F
                    g.DrawString(W, Wf33, Brushes.Silver, px33, py33)

                    px33 = 205 - rec33.Width / 2.0F
                    py33 = PTop + 90 - rec33.Height / 2.0F
                    g.DrawString(W, Wf33, Brushes.Silver, px33, py33)

                    ' Siyoban5 records the watermark text, so a nonempty Siyoban5 after this
                    ' method means a watermark was drawn.
                    Siyoban5 = W

                    px33 = 205 - rec33.Width / 2.0F
                    py33 = PTop + 140 - rec33.Height / 2.0F

                    g.DrawString(W, Wf33, Brushes.Silver, px33, py33)

                    px33 = 205 - rec33.Width / 2.0F
                    py33 = PTop + 190 - rec33.Height / 2.0F
                    g.DrawString(W, Wf33, Brushes.Silver, px33, py33)

                    px33 = 205 - rec33.Width / 2.0F
                    py33 = PTop + 240 - rec33.Height / 2.0F
                    g.DrawString(W, Wf33, Brushes.Silver, px33, py33)

                    ' These fixed marker values are set only on watermark paths. Pages without a
                    ' watermark keep the zeros from the reset at the top.
                    PrintkakuninChk5 = 12 : PrintkakuninChk3 = 47 : PrintkakuninChk6 = 63 : PrintkakuninChk4 = 88
                    PrintkakuninChk9 = 42 : PrintkakuninChk0 = 64 : PrintkakuninChk2 = 35 : PrintkakuninChk7 = 57
                    PrintkakuninChk8 = 19 : PrintkakuninChk1 = 98

                End If
            Else
                ' A state that did not qualify before the re-check gets the watermark without
                ' reading the work file or the registry.
                Wf33.Dispose() : Wf33 = New Font("ＭＳ ゴシック", 72, FontStyle.Bold)
                W = "体験版　　　体験版"
                Dim rec33 As SizeF
                rec33 = g.MeasureString(W, Wf33, 5000, sf33)
                Dim px33 As Single = 205 - rec33.Width / 2.0F
                Dim py33 As Single = PTop + 40 - rec33.Height / 2.0F
                g.DrawString(W, Wf33, Brushes.Silver, px33, py33)

                px33 = 205 - rec33.Width / 2.0F
                py33 = PTop + 90 - rec33.Height / 2.0F
                g.DrawString(W, Wf33, Brushes.Silver, px33, py33)

                px33 = 205 - rec33.Width / 2.0F
                py33 = PTop + 140 - rec33.Height / 2.0F
                g.DrawString(W, Wf33, Brushes.Silver, px33, py33)

                Siyoban5 = W

                px33 = 205 - rec33.Width / 2.0F
                py33 = PTop + 190 - rec33.Height / 2.0F
                g.DrawString(W, Wf33, Brushes.Silver, px33, py33)

                px33 = 205 - rec33.Width / 2.0F
                py33 = PTop + 240 - rec33.Height / 2.0F
                g.DrawString(W, Wf33, Brushes.Silver, px33, py33)

                PrintkakuninChk5 = 12 : PrintkakuninChk3 = 47 : PrintkakuninChk6 = 63 : PrintkakuninChk4 = 88
                PrintkakuninChk9 = 42 : PrintkakuninChk0 = 64 : PrintkakuninChk2 = 35 : PrintkakuninChk7 = 57
                PrintkakuninChk8 = 19 : PrintkakuninChk1 = 98

            End If
        Else
            ' The narrow layout runs the same qualifying check and re-evaluation, but calls
            ' PasswordCHK27 on the registry path.
            If PTypeChk = 859746225 Or PTypeChk = 759746315 Or _
                ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or _
                    Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then

                    If Dir(TempPath & "Ta5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        Dim Syurui As String
                        Syurui = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        Dim abc As Date
                        abc = LineInput(fileNO)
                        FileClose(fileNO)

                        If Syurui = "一般耐震診断" Then
                            For Each p As Process In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, abc)) < 1 Then
                                        PTypeChk = 859746220
                                    Else
                                        PTypeChk = 1
                                    End If
                                    GoTo JumpProc5
                                End If
                            Next p
                            PTypeChk = 1
JumpProc5:
                        ElseIf Syurui = "精密耐震診断" Then
                            For Each p As Process In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, abc)) < 1 Then
                                        PTypeChk = 859746225
                                    Else
                                        PTypeChk = 1
                                    End If
                                    GoTo JumpProc6
                                End If
                            Next p
                            PTypeChk = 1
JumpProc6:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If

                Else
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                    If PASSWORD1 = "" Then Me.Close()
                    Dim bytBefore As Byte() = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytBefore)

                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                    If PASSWORD3 = "" then
                    Else
                        bytBefore = System.Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(bytBefore)
                    End If

                    Time_PASSWORD(0) = ""
                    Dim Ktsc As String
                    Ktsc = GetSetting("MineLix", "Settei", "Ktsc01")
                    If Len(Ktsc) = 4 Then
                        Time_PASSWORD(0) = Mid(Ktsc, TegWbb, TegWbb)
                    End If
                    Ktsc = GetSetting("MineLix", "Settei", "Ktsc02")
                    If Len(Ktsc) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Ktsc, TegWbb, TegWbb)
                    End If
                    Ktsc = GetSetting("MineLix", "Settei", "Ktsc03")
                    If Len(Ktsc) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Ktsc, TegWbb, TegWbb)
                    End If
                    Ktsc = GetSetting("MineLix", "Settei", "Ktsc04")
                    If Len(Ktsc) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Ktsc, TegWbb, TegWbb)
                    End If

                    Time_PASSWORD(3) = ""
                    Dim abkeyL As Microsoft.Win32.RegistryKey
                    abkeyL = Registry.CurrentUser
                    abkeyL = abkeyL.OpenSubKey(abkTaPw)
                    If abkeyL Is Nothing Then
                    Else
                        Dim Ktsc1 As String
                        Ktsc1 = abkeyL.GetValue("ProNo01")
                        If Len(Ktsc1) = 4 Then
                            Time_PASSWORD(3) = Mid(Ktsc1, TegWbb, TegWbb)
                        End If
                        Ktsc1 = abkeyL.GetValue("ProNo02")
                        If Len(Ktsc1) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Ktsc1, TegWbb, TegWbb)
                        End If
                        Ktsc1 = abkeyL.GetValue("ProNo03")
                        If Len(Ktsc1) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Ktsc1, TegWbb, TegWbb)
                        End If
                        Ktsc1 = abkeyL.GetValue("ProNo04")
                        If Len(Ktsc1) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Ktsc1, TegWbb, TegWbb)
                        End If
                    End If
                    PTypeChk = 1
                    '2015/08/28↓埋め込み作業
                    If PASSWORD1 <> "" Then
                        PasswordCHK27()
                    End If
                End If

                ' If the state still qualifies, control goes to page numbering without a
                ' watermark.
                If PTypeChk = 859746225 Or PTypeChk = 759746315 Or _
                    ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                    GoTo Jump2304
                Else

                    Wf33.Dispose() : Wf33 = New Font("ＭＳ ゴシック", 72, FontStyle.Bold)
                    ' The narrow watermark is a single word centred on x = 105 mm, at the same
                    ' five vertical centres as the wide layout.
                    W = "体験版"
                    Dim rec33 As SizeF
                    rec33 = g.MeasureString(W, Wf33, 5000, sf33)
                    Dim px33 As Single = 105 - rec33.Width / 2.0F
                    Dim py33 As Single = PTop + 40 - rec33.Height / 2.0F
                    g.DrawString(W, Wf33, Brushes.Silver, px33, py33)

                    Siyoban5 = W

                    px33 = 105 - rec33.Width / 2.0F
                    py33 = PTop + 90 - rec33.Height / 2.0F
                    g.DrawString(W, Wf33, Brushes.Silver, px33, py33)

                    px33 = 105 - rec33.Width / 2.0F
                    py33 = PTop + 140 - rec33.Height / 2.0F
                    g.DrawString(W, Wf33, Brushes.Silver, px33, py33)

                    px33 = 105 - rec33.Width / 2.0F
                    py33 = PTop + 190 - rec33.Height / 2.0F
                    g.DrawString(W, Wf33, Brushes.Silver, px33, py33)

                    px33 = 105 - rec33.Width / 2.0F
                    py33 = PTop + 240 - rec33.Height / 2.0F
                    g.DrawString(W, Wf33, Brushes.Silver, px33, py33)

                    PrintkakuninChk5 = 12 : PrintkakuninChk3 = 47 : PrintkakuninChk6 = 63 : PrintkakuninChk4 = 88
                    PrintkakuninChk9 = 42 : PrintkakuninChk0 = 64 : PrintkakuninChk2 = 35 : PrintkakuninChk7 = 57
                    PrintkakuninChk8 = 19 : PrintkakuninChk1 = 98

                End If
            Else
                ' A non-qualifying state in the narrow layout draws the watermark directly.
                Wf33.Dispose() : Wf33 = New Font("ＭＳ ゴシック", 72, FontStyle.Bold)
                W = "体験版"
                Dim rec33 As SizeF
                rec33 = g.MeasureString(W, Wf33, 5000, sf33)
                Dim px33 As Single = 105 - rec33.Width / 2.0F
                Dim py33 As Single = PTop + 40 - rec33.Height / 2.0F
                g.DrawString(W, Wf33, Brushes.Silver, px33, py33)

                px33 = 105 - rec33.Width / 2.0F
                py33 = PTop + 90 - rec33.Height / 2.0F
                g.DrawString(W, Wf33, Brushes.Silver, px33, py33)

                Siyoban5 = W

                px33 = 105 - rec33.Width / 2.0F
                py33 = PTop + 140 - rec33.Height / 2.0F
                g.DrawString(W, Wf33, Brushes.Silver, px33, py33)

                px33 = 105 - rec33.Width / 2.0F
                py33 = PTop + 190 - rec33.Height / 2.0F
                g.DrawString(W, Wf33, Brushes.Silver, px33, py33)

                px33 = 105 - rec33.Width / 2.0F
                py33 = PTop + 240 - rec33.Height / 2.0F
                g.DrawString(W, Wf33, Brushes.Silver, px33, py33)

                PrintkakuninChk5 = 12 : PrintkakuninChk3 = 47 : PrintkakuninChk6 = 63 : PrintkakuninChk4 = 88
                PrintkakuninChk9 = 42 : PrintkakuninChk0 = 64 : PrintkakuninChk2 = 35 : PrintkakuninChk7 = 57
                PrintkakuninChk8 = 19 : PrintkakuninChk1 = 98

            End If
        End If


' Both the watermark and no-watermark paths meet here, so the page number is handled the same way
' in every licence state.
Jump2304:

        ' Page numbers use 10.5 pt in the print font.
        Wf33.Dispose() : Wf33 = New Font(InsatuFont, 10.5, FontStyle.Regular)

        ' With page printing off, the method releases its drawing objects and returns without
        ' advancing PrintMaisu.
        If Checkページ印刷.Checked = True Then
            If INSATUNO = 31 And Check平面図.Checked = True And PageKiroku(5) + 1 > 0 And PageKiroku(5) + 1 > PrintMaisu Then
                W = "- " & PageKiroku(5) + 1
                PrintMaisu = PageKiroku(5) + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True _
                And PageKiroku(17) + Kaidate + 1 > 0 And PageKiroku(17) + Kaidate + 1 > PrintMaisu Then
                W = "- " & PageKiroku(17) + Kaidate + 1
                PrintMaisu = PageKiroku(17) + Kaidate + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And PageKiroku(17) + 1 > 0 And PageKiroku(17) + 1 > PrintMaisu Then
                W = "- " & PageKiroku(17) + 1
                PrintMaisu = PageKiroku(17) + 1
            Else
                ' Otherwise the counter is used. With a cover page it is used as is. Without a
                ' cover, a positive start number shifts it: start "5" and PrintMaisu 2 print "-
                ' 6". A start number that is zero, negative or not numeric after Fix(Val) leaves
                ' the counter unshifted.
                If Check表紙.Checked = True Then
                    W = "- " & PrintMaisu
                Else
                    If Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                        W = "- " & PrintMaisu
                    Else
                        W = "- " & PrintMaisu + (Fix(Val(Text印刷開始番号.Text))) - 1
                    End If
                End If
            End If
        Else
            Wf33.Dispose() : sf33.Dispose() : myPen33.Dispose() : myBrush33.Dispose()
            Exit Sub
        End If
        ' The counter advances once per numbered page, after any jump above has been applied.
        PrintMaisu = PrintMaisu + 1
        ' Centred bottom numbering wraps the number as "- n -". The text is centred on PLeft+90 in
        ' the narrow layout and PLeft+180 in the wide one, with its bottom edge at PTop+275. A
        ' text 10 mm wide therefore starts at PLeft+85 in the narrow layout.
        If Check頁印刷中央下.Checked = True Then
            W = W & " -"
            Dim recb33 As SizeF = g.MeasureString(W, Wf33, 1000, sf33)
            If HeimenBairitu = 1 Then
                ft33 = CSng(PLeft + 90 - recb33.Width / 2)
            Else
                ft33 = CSng(PLeft + 180 - recb33.Width / 2)
            End If
            g.DrawString(W, Wf33, Brushes.Black, ft33, CSng(PTop + 275 - recb33.Height))
        Else
            ' Otherwise the number is right-aligned at PLeft+175 or PLeft+385, on the same row as
            ' the version line.
            Dim rec33 As SizeF = g.MeasureString(W, Wf33, 1000, sf33)
            If HeimenBairitu = 1 Then
                ft33 = CSng(PLeft + 175 - rec33.Width)
            Else
                ft33 = CSng(PLeft + 385 - rec33.Width)
            End If
            g.DrawString(W, Wf33, Brushes.Black, ft33, CSng(PTop - 10))
        End If
        Wf33.Dispose() : sf33.Dispose() : myPen33.Dispose() : myBrush33.Dispose()

    End Sub

#End Region


End Class
