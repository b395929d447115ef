' Draws the fixed parts of one printed page onto a millimetre-based Graphics: the version/date
' line, the applicant line, an optional page number, and a silver watermark of 体験版 repeated in
' five rows. Before drawing the watermark it works out a permission state in the form field
' PTypeChk. That state comes either from a work file plus a matching running helper process, or
' from Base64 values in the registry followed by one of the PasswordCHK routines. Every
' PrintkakuninChk field and Siyoban5 are cleared on entry and filled only when the watermark is
' drawn, so after the call they show whether this page carries it. PrintMaisu is the running page
' counter, and each call that prints a number advances it.
Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Text

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

#Region "ヘッダー38項"
    ''' <summary>
    ''' Called once per page with that page's Graphics. It changes PageUnit, so any drawing the
    ''' caller does afterwards on the same Graphics is also in millimetres.
    ''' </summary>
    Private Sub ヘッダー38作図(ByVal g As Graphics)
        ' The pen and the brush are never drawn with. Text uses the shared Brushes.Black and
        ' Brushes.Silver, and these two objects are only disposed at the end.
        Dim pen As New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim br As New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim fontSize As Single = 9
        ' This first font is disposed unused at the next font change. Every later font swap
        ' disposes the old Font before assigning a new one, so only one Font is alive at a time.
        Dim font As New Font(InsatuFont, fontSize, FontStyle.Regular)
        Dim pr As System.Diagnostics.Process

        '文字列描画時に指定する書式情報
        Dim sf As New StringFormat()
        Dim pointX As Single
        Dim pointY As Single
        ' Filled from a text line of the work file. With Option Strict Off the string is converted
        ' implicitly, so a line that is not a valid date throws InvalidCastException.
        Dim DateB As Date
        Dim Sirusi As String
        Dim pass1 As String

        ' Every watermark marker is reset here, which keeps a value from an earlier page from
        ' carrying over to a page drawn without the watermark. They are set again only in the
        ' watermark branches below.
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
        ' Siyoban5 stays empty unless a watermark is drawn, where it takes the watermark text.
        Siyoban5 = ""

        '描画する物理単位を指示
        g.PageUnit = GraphicsUnit.Millimeter

        ' The left margin allows for the printer's hard offset when that offset is small. For
        ' example, PrOffsetX = 3 gives PLeft = 17 mm, while any offset above 5 falls back to a
        ' fixed 15 mm.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If

        ' The top margin works the same way: PrOffsetY = 4 gives PTop = 11 mm, and anything above
        ' 5 gives 10 mm.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If
        '頁印刷中央下
        If Check頁印刷中央下.Checked = True Then
            ' The centred-footer option shifts the whole page 4 mm left. This also moves the
            ' header lines, which are positioned from PLeft.
            PLeft -= 4
        End If

        ' Val reads only the leading number of DATEprint, so an empty or non-numeric value counts
        ' as 0 and the header shows just the version tag.
        If Val(DATEprint) = 0 Then
            W = "/耐震Check5 " & VERSION & "/"
        Else
            W = DATEprint & "  /耐震Check5 " & VERSION & "/"
        End If

        fontSize = 8
        font.Dispose()
        ' The header line uses the proportional counterpart of the selected face at 8 pt: the
        ' Gothic face maps to P Gothic, and any other face maps to P Mincho.
        If InsatuFont = "ＭＳ ゴシック" Then
            font = New Font("ＭＳ Ｐゴシック", fontSize, FontStyle.Regular)
        Else
            font = New Font("ＭＳ Ｐ明朝", fontSize, FontStyle.Regular)
        End If

        pointX = PLeft
        ' Drawn 10 mm above the top margin, inside the printer's margin area. The applicant line
        ' goes 3 mm lower, at PTop - 7.
        pointY = PTop - 10
        g.DrawString(W, font, Brushes.Black, pointX, pointY)

        font.Dispose()
        ' The applicant line is drawn in the user's chosen face, at the same 8 pt size.
        font = New Font(InsatuFont, fontSize, FontStyle.Regular)

        '診断内容により文言

        If SindanNaiyoChk = 0 Then
            ' SindanNaiyoChk from 0 to 5 picks the stage wording appended after the applicant's
            ' name. Any other value leaves W holding the version line, which is then drawn a
            ' second time at the applicant position.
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

        pointX = PLeft
        pointY = PTop - 7
        g.DrawString(W, font, Brushes.Black, pointX, pointY)


        Dim strSize As SizeF
        ' A PTypeChk other than 1 means the state has not yet been settled to the plain value, so
        ' it is rechecked here. A value already equal to 1 skips every check and goes straight to
        ' the watermark decision.
        If PTypeChk <> 1 Then
            ' If either helper executable sits beside the program, the state comes from the work
            ' file and the process list; otherwise it comes from the registry values.
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" _
                Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then

                ' The work file holds three lines in order: a label, an ID stored in USBID, and a
                ' date. A missing file gives the plain state 1.
                If Dir(TempPath & "Ta5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    Sirusi = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    DateB = LineInput(fileNO)
                    FileClose(fileNO)

                    ' The label picks which helper process to look for. Once that process is
                    ' found, the stored date is compared with Datechk and the loop stops on the
                    ' first match either way.
                    If Sirusi = "一般耐震診断" Then
                        For Each pr In System.Diagnostics.Process.GetProcesses()
                            If pr.ProcessName = "Ta5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, DateB)) < 1 Then
                                    PTypeChk = 859746220
                                    Exit For
                                Else
                                    PTypeChk = 1
                                    Exit For
                                End If
                            End If
                        Next

                        PTypeChk = 1
                    ElseIf Sirusi = "精密耐震診断" Then
                        For Each pr In System.Diagnostics.Process.GetProcesses()
                            If pr.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, DateB)) < 1 Then
                                    PTypeChk = 859746225
                                    Exit For
                                Else
                                    PTypeChk = 1
                                    Exit For
                                End If
                            End If
                        Next

                        PTypeChk = 1
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' A registry value that is not valid Base64 makes FromBase64String throw. Me.Close
                ' does not leave this method, so with an empty value decoding still runs and
                ' yields an empty byte array.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")

                If PASSWORD1 = "" Then Me.Close()
                Dim b As Byte() = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(b)

                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")

                ' An empty PASSWORD3 is left as it is; only a non-empty value is Base64-decoded.
                If PASSWORD3 = "" Then
                Else
                    b = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(b)
                End If

                Time_PASSWORD(0) = ""

                ' Each of the four settings adds a TegWbb-long slice starting at position TegWbb,
                ' but only if the value is exactly four characters long. If TegWbb were 2, the
                ' value "abcd" would add "bc". The first slice assigns rather than appends, which
                ' restarts the string.
                pass1 = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(pass1) = 4 Then Time_PASSWORD(0) = Mid(pass1, TegWbb, TegWbb)

                pass1 = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(pass1) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(pass1, TegWbb, TegWbb)

                pass1 = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(pass1) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(pass1, TegWbb, TegWbb)

                pass1 = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(pass1) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(pass1, TegWbb, TegWbb)

                Time_PASSWORD(3) = ""

                Dim regkey As RegistryKey = Registry.CurrentUser
                ' OpenSubKey returns Nothing when the key is absent. Time_PASSWORD(3) then stays
                ' empty and the jump goes straight to the password check.
                regkey = regkey.OpenSubKey(abkTaPw)
                ''キーがない場合
                If regkey Is Nothing Then
                    GoTo TAIKENCHK1
                End If
                ' GetValue returns Nothing for a missing value, and Len(Nothing) is 0, so a
                ' missing ProNo entry simply adds nothing.
                pass1 = regkey.GetValue("ProNo01")
                If Len(pass1) = 4 Then Time_PASSWORD(3) = Mid(pass1, TegWbb, TegWbb)

                pass1 = regkey.GetValue("ProNo02")
                If Len(pass1) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(pass1, TegWbb, TegWbb)

                pass1 = regkey.GetValue("ProNo03")
                If Len(pass1) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(pass1, TegWbb, TegWbb)

                pass1 = regkey.GetValue("ProNo04")
                If Len(pass1) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(pass1, TegWbb, TegWbb)
TAIKENCHK1:
                ' PTypeChk is forced to 1 first, so within this method only PasswordCHK19 can move
                ' it to an accepted value. With an empty PASSWORD1 the state stays 1.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    Call PasswordCHK19()
                End If
            End If
        End If

        ' HeimenBairitu 1.4 selects the wide page layout. There the whole check runs a second
        ' time, with PasswordCHK20, before the doubled watermark is drawn.
        If HeimenBairitu = 1.4 Then
            ' Two of the codes are accepted on their own. The other two are accepted only when
            ' TaiShindan is 1, and anything else gets the watermark.
            If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or _
                   ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then

                If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" _
                    Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then

                    ' This repeats the work-file and process check for the wide layout, with the
                    ' same three-line file format and the same one-day date rule.
                    If Dir(TempPath & "Ta5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        Sirusi = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        DateB = LineInput(fileNO)
                        FileClose(fileNO)

                        If Sirusi = "一般耐震診断" Then
                            For Each pr In System.Diagnostics.Process.GetProcesses()
                                If pr.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, DateB)) < 1 Then
                                        PTypeChk = 859746220
                                        Exit For
                                    Else
                                        PTypeChk = 1
                                        Exit For
                                    End If
                                End If
                            Next

                            PTypeChk = 1
                        ElseIf Sirusi = "精密耐震診断" Then
                            For Each pr In System.Diagnostics.Process.GetProcesses()
                                If pr.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, DateB)) < 1 Then
                                        PTypeChk = 859746225
                                        Exit For
                                    Else
                                        PTypeChk = 1
                                        Exit For
                                    End If
                                End If
                            Next

                            PTypeChk = 1
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    ' This is the registry path for the wide layout. It decodes the same values,
                    ' then hands off to PasswordCHK20 instead of PasswordCHK19.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")

                    If PASSWORD1 = "" Then Me.Close()
                    Dim b As Byte() = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(b)

                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")

                    If PASSWORD3 = "" Then
                    Else
                        b = System.Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(b)
                    End If


                    Time_PASSWORD(0) = ""

                    pass1 = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(pass1) = 4 Then Time_PASSWORD(0) = Mid(pass1, TegWbb, TegWbb)

                    pass1 = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(pass1) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(pass1, TegWbb, TegWbb)

                    pass1 = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(pass1) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(pass1, TegWbb, TegWbb)

                    pass1 = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(pass1) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(pass1, TegWbb, TegWbb)

                    Time_PASSWORD(3) = ""

                    Dim regkey As RegistryKey = Registry.CurrentUser
                    regkey = regkey.OpenSubKey(abkTaPw)
                    ''キーがない場合
                    If regkey Is Nothing Then
                        GoTo TAIKENCHK2
                    End If
                    pass1 = regkey.GetValue("ProNo01")
                    If Len(pass1) = 4 Then Time_PASSWORD(3) = Mid(pass1, TegWbb, TegWbb)

                    pass1 = regkey.GetValue("ProNo02")
                    If Len(pass1) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(pass1, TegWbb, TegWbb)

                    pass1 = regkey.GetValue("ProNo03")
                    If Len(pass1) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(pass1, TegWbb, TegWbb)

                    pass1 = regkey.GetValue("ProNo04")
                    If Len(pass1) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(pass1, TegWbb, TegWbb)
' When the key is missing, control arrives here with Time_PASSWORD(3) empty. PTypeChk is reset
' before the check.
TAIKENCHK2:
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        Call PasswordCHK20()
                    End If
                End If
                ' The acceptance test runs again after the recheck, and only a failing state
                ' reaches the watermark below.
                If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or _
                       ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then

                Else
                    fontSize = 72
                    font.Dispose()
                    font = New Font("ＭＳ ゴシック", fontSize, FontStyle.Bold)

                    W = "体験版　　　体験版"
                    ' The wide text is measured once and reused for all five rows. Each row is
                    ' centred on x = 205 mm, so a 300 mm wide string starts at x = 55.
                    strSize = g.MeasureString(W, font, 5000, sf)

                    pointX = 205 - strSize.Width / 2
                    ' The rows sit 50 mm apart, centred vertically at PTop + 40, 90, 140, 190 and
                    ' 240.
                    pointY = PTop + 40 - strSize.Height / 2
                    g.DrawString(W, font, Brushes.Silver, pointX, pointY)


                    pointX = 205 - strSize.Width / 2
                    pointY = PTop + 90 - strSize.Height / 2
                    g.DrawString(W, font, Brushes.Silver, pointX, pointY)

                    Siyoban5 = W

                    pointX = 205 - strSize.Width / 2
                    pointY = PTop + 140 - strSize.Height / 2
                    g.DrawString(W, font, Brushes.Silver, pointX, pointY)

                    pointX = 205 - strSize.Width / 2
                    pointY = PTop + 190 - strSize.Height / 2
                    g.DrawString(W, font, Brushes.Silver, pointX, pointY)

                    pointX = 205 - strSize.Width / 2
                    pointY = PTop + 240 - strSize.Height / 2
                    g.DrawString(W, font, Brushes.Silver, pointX, pointY)

                    ' These fixed marker values are written only when the watermark is drawn. The
                    ' reset at the top of the method leaves them at 0 on any page without it.
                    PrintkakuninChk5 = 12
                    PrintkakuninChk3 = 47
                    PrintkakuninChk6 = 63
                    PrintkakuninChk4 = 88
                    PrintkakuninChk9 = 42
                    PrintkakuninChk0 = 64
                    PrintkakuninChk2 = 35
                    PrintkakuninChk7 = 57
                    PrintkakuninChk8 = 19
                    PrintkakuninChk1 = 98
                End If
            Else
                ' This wide-layout branch draws the watermark whenever the first acceptance test
                ' fails, with no recheck.
                fontSize = 72
                font.Dispose()
                font = New Font("ＭＳ ゴシック", fontSize, FontStyle.Bold)

                W = "体験版　　　体験版"
                strSize = g.MeasureString(W, font, 5000, sf)

                pointX = 205 - strSize.Width / 2
                pointY = PTop + 40 - strSize.Height / 2
                g.DrawString(W, font, Brushes.Silver, pointX, pointY)


                pointX = 205 - strSize.Width / 2
                pointY = PTop + 90 - strSize.Height / 2
                g.DrawString(W, font, Brushes.Silver, pointX, pointY)

                pointX = 205 - strSize.Width / 2
                pointY = PTop + 140 - strSize.Height / 2
                g.DrawString(W, font, Brushes.Silver, pointX, pointY)

                Siyoban5 = W

                pointX = 205 - strSize.Width / 2
                pointY = PTop + 190 - strSize.Height / 2
                g.DrawString(W, font, Brushes.Silver, pointX, pointY)

                pointX = 205 - strSize.Width / 2
                pointY = PTop + 240 - strSize.Height / 2
                g.DrawString(W, font, Brushes.Silver, pointX, pointY)

                PrintkakuninChk5 = 12
                PrintkakuninChk3 = 47
                PrintkakuninChk6 = 63
                PrintkakuninChk4 = 88
                PrintkakuninChk9 = 42
                PrintkakuninChk0 = 64
                PrintkakuninChk2 = 35
                PrintkakuninChk7 = 57
                PrintkakuninChk8 = 19
                PrintkakuninChk1 = 98
            End If

        ElseIf (PTypeChk = 859746225 Or PTypeChk = 759746315) Or _
               ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then

            If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" _
                Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then

                ' This is the same work-file read and process scan, for the narrow layout.
                If Dir(TempPath & "Ta5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    Sirusi = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    DateB = LineInput(fileNO)
                    FileClose(fileNO)

                    If Sirusi = "一般耐震診断" Then
                        For Each pr In System.Diagnostics.Process.GetProcesses()
                            If pr.ProcessName = "Ta5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, DateB)) < 1 Then
                                    PTypeChk = 859746220
                                    Exit For
                                Else
                                    PTypeChk = 1
                                    Exit For
                                End If
                            End If
                        Next

                        PTypeChk = 1
                    ElseIf Sirusi = "精密耐震診断" Then
                        For Each pr In System.Diagnostics.Process.GetProcesses()
                            If pr.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, DateB)) < 1 Then
                                    PTypeChk = 859746225
                                    Exit For
                                Else
                                    PTypeChk = 1
                                    Exit For
                                End If
                            End If
                        Next

                        PTypeChk = 1
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' This is the registry path for the narrow layout. PasswordCHK21 runs once the
                ' values are decoded.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")

                If PASSWORD1 = "" Then Me.Close()
                Dim b As Byte() = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(b)

                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")

                If PASSWORD3 = "" Then
                Else
                    b = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(b)
                End If

                Time_PASSWORD(0) = ""

                pass1 = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(pass1) = 4 Then Time_PASSWORD(0) = Mid(pass1, TegWbb, TegWbb)

                pass1 = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(pass1) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(pass1, TegWbb, TegWbb)

                pass1 = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(pass1) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(pass1, TegWbb, TegWbb)

                pass1 = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(pass1) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(pass1, TegWbb, TegWbb)

                Time_PASSWORD(3) = ""

                Dim regkey As RegistryKey = Registry.CurrentUser
                regkey = regkey.OpenSubKey(abkTaPw)
                ''キーがない場合
                If regkey Is Nothing Then
                    GoTo TAIKENCHK3
                End If
                pass1 = regkey.GetValue("ProNo01")
                If Len(pass1) = 4 Then Time_PASSWORD(3) = Mid(pass1, TegWbb, TegWbb)

                pass1 = regkey.GetValue("ProNo02")
                If Len(pass1) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(pass1, TegWbb, TegWbb)

                pass1 = regkey.GetValue("ProNo03")
                If Len(pass1) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(pass1, TegWbb, TegWbb)

                pass1 = regkey.GetValue("ProNo04")
                If Len(pass1) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(pass1, TegWbb, TegWbb)
' PTypeChk is reset to 1 here, so only PasswordCHK21 can restore an accepted code before the test
' below.
TAIKENCHK3:
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    Call PasswordCHK21()
                End If
            End If
            If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or _
                   ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then

            Else
                fontSize = 72
                font.Dispose()
                font = New Font("ＭＳ ゴシック", fontSize, FontStyle.Bold)

                W = "体験版"
                strSize = g.MeasureString(W, font, 5000, sf)

                ' The narrow watermark is a single word centred on x = 105 mm. For example, a
                ' width of 80 mm gives pointX = 65, with the same five rows as the wide layout.
                pointX = 105 - strSize.Width / 2
                pointY = PTop + 40 - strSize.Height / 2
                g.DrawString(W, font, Brushes.Silver, pointX, pointY)

                Siyoban5 = W

                pointX = 105 - strSize.Width / 2
                pointY = PTop + 90 - strSize.Height / 2
                g.DrawString(W, font, Brushes.Silver, pointX, pointY)

                pointX = 105 - strSize.Width / 2
                pointY = PTop + 140 - strSize.Height / 2
                g.DrawString(W, font, Brushes.Silver, pointX, pointY)

                pointX = 105 - strSize.Width / 2
                pointY = PTop + 190 - strSize.Height / 2
                g.DrawString(W, font, Brushes.Silver, pointX, pointY)

                pointX = 105 - strSize.Width / 2
                pointY = PTop + 240 - strSize.Height / 2
                g.DrawString(W, font, Brushes.Silver, pointX, pointY)

                ' The same marker values as the other watermark branches, so callers see identical
                ' markers whichever layout drew it.
                PrintkakuninChk5 = 12
                PrintkakuninChk3 = 47
                PrintkakuninChk6 = 63
                PrintkakuninChk4 = 88
                PrintkakuninChk9 = 42
                PrintkakuninChk0 = 64
                PrintkakuninChk2 = 35
                PrintkakuninChk7 = 57
                PrintkakuninChk8 = 19
                PrintkakuninChk1 = 98
            End If
        Else
            ' This branch is reached on the narrow layout when the state already fails the
            ' acceptance test, and it draws the watermark without any recheck.
            fontSize = 72
            font.Dispose()
            font = New Font("ＭＳ ゴシック", fontSize, FontStyle.Bold)

            W = "体験版"
            strSize = g.MeasureString(W, font, 5000, sf)

            pointX = 105 - strSize.Width / 2
            pointY = PTop + 40 - strSize.Height / 2
            g.DrawString(W, font, Brushes.Silver, pointX, pointY)


            pointX = 105 - strSize.Width / 2
            pointY = PTop + 90 - strSize.Height / 2
            g.DrawString(W, font, Brushes.Silver, pointX, pointY)

            Siyoban5 = W

            pointX = 105 - strSize.Width / 2
            pointY = PTop + 140 - strSize.Height / 2
            g.DrawString(W, font, Brushes.Silver, pointX, pointY)

            pointX = 105 - strSize.Width / 2
            pointY = PTop + 190 - strSize.Height / 2
            g.DrawString(W, font, Brushes.Silver, pointX, pointY)

            pointX = 105 - strSize.Width / 2
            pointY = PTop + 240 - strSize.Height / 2
            g.DrawString(W, font, Brushes.Silver, pointX, pointY)

            PrintkakuninChk5 = 12
            PrintkakuninChk3 = 47
            PrintkakuninChk6 = 63
            PrintkakuninChk4 = 88
            PrintkakuninChk9 = 42
            PrintkakuninChk0 = 64
            PrintkakuninChk2 = 35
            PrintkakuninChk7 = 57
            PrintkakuninChk8 = 19
            PrintkakuninChk1 = 98
        End If

        ' The page number uses the chosen face at 10.5 pt.
        fontSize = 10.5
        font.Dispose()
        font = New Font(InsatuFont, fontSize, FontStyle.Regular)

        ' Nothing below runs unless page printing is ticked. With it unticked, PrintMaisu is not
        ' advanced.
        If Checkページ印刷.Checked = True Then

            ' For the report numbered 31, when plans are printed, the recorded page index in
            ' PageKiroku(5) is used once it is ahead of the counter. For example, PageKiroku(5) =
            ' 7 with PrintMaisu = 3 prints "- 8" and resets the counter to 8.
            If INSATUNO = 31 And Check平面図.Checked = True And _
                PageKiroku(5) + 1 > 0 And _
                PageKiroku(5) + 1 > PrintMaisu Then
                W = "- " & PageKiroku(5) + 1

                PrintMaisu = PageKiroku(5) + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And _
                   PageKiroku(17) + Kaidate + 1 > 0 And _
                   PageKiroku(17) + Kaidate + 1 > PrintMaisu Then

                W = "- " & PageKiroku(17) + Kaidate + 1
                PrintMaisu = PageKiroku(17) + Kaidate + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And _
                   PageKiroku(17) + 1 > 0 And _
                   PageKiroku(17) + 1 > PrintMaisu Then

                W = "- " & PageKiroku(17) + 1
                PrintMaisu = PageKiroku(17) + 1
            Else
                ' With a cover page the counter is printed as it is. Otherwise the truncated start
                ' number shifts it by start − 1, so a start of 5 with PrintMaisu = 2 prints "- 6";
                ' a start of 0 or less, or non-numeric text, adds no shift.
                If Check表紙.Checked Then
                    W = "- " & PrintMaisu
                Else
                    If Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                        W = "- " & PrintMaisu
                    Else
                        W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
                    End If
                End If
            End If
            ' The counter advances after every numbered page. In the example above, the counter
            ' reset to 8 becomes 9.
            PrintMaisu += 1
            '頁印刷中央下
            If Check頁印刷中央下.Checked = True Then
                ' The trailing " -" gives a symmetric "- 6 -". It is centred at 90 mm from the
                ' left margin on the narrow layout or 180 mm on the wide one, with its bottom at
                ' PTop + 275.
                W += " " & "-"
                strSize = g.MeasureString(W, font, 1000, sf)

                If HeimenBairitu = 1 Then
                    pointX = PLeft + 90 - strSize.Width / 2
                Else
                    pointX = PLeft + 180 - strSize.Width / 2
                End If
                pointY = PTop + 275 - strSize.Height
                g.DrawString(W, font, Brushes.Black, pointX, pointY)
            Else
                ' Without centring, the number is right-aligned to 175 mm or 385 mm from the left
                ' margin, on the same row as the version line at PTop - 10.
                strSize = g.MeasureString(W, font, 1000, sf)

                If HeimenBairitu = 1 Then
                    pointX = PLeft + 175 - strSize.Width
                Else
                    pointX = PLeft + 385 - strSize.Width
                End If
                pointY = PTop - 10
                g.DrawString(W, font, Brushes.Black, pointX, pointY)
            End If

            ' The early exit disposes the same three objects as the normal path, so each path
            ' frees them exactly once.
            pen.Dispose()
            br.Dispose()
            font.Dispose()
            Exit Sub
        End If
        pen.Dispose()
        br.Dispose()
        font.Dispose()
    End Sub
#End Region
End Class
