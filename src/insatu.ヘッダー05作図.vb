' Draws the header of one printed page in millimetres: a version and date line, an applicant line
' and, when enabled, a page number. Between those it decides whether the page gets a silver
' trial-version watermark. That decision sets the shared PTypeChk, either from a work file in
' TempPath plus a running helper process, or from registry values passed to PasswordCHK22,
' PasswordCHK23 or PasswordCHK24. Only a small set of PTypeChk values, with TaiShindan for two of
' them, jumps to Print_Label51 without a watermark. PrintMaisu is shared state that advances once
' per call, so calls must come once per page, in page order.
Imports System
Imports System.Math
Imports System.Text
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports Microsoft.VisualBasic
Imports System.Diagnostics
Imports System.Runtime.CompilerServices


Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' g is the page's Graphics object. Its PageUnit is switched to millimetres below, so every jx
    ''' and jy value in this method is a millimetre offset from the page origin.
    ''' </summary>
    Private Sub ヘッダー05作図(ByVal g As System.Drawing.Graphics)


        Dim p As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim b As SolidBrush
        b = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim FontSize As Single
        FontSize = 9
        Dim textfont As Font
        textfont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        Dim SFormat As New StringFormat()

        Dim buf1 As String
        Dim jx As Single
        Dim jy As Single
        Dim R As String
        Dim FileDate As Date


        ' Reset the ten PrintkakuninChk fields and Siyoban5 on every call. They stay zero or empty
        ' unless a watermark branch sets them, so after the call they describe this page only.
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
        Siyoban5 = ""

        g.PageUnit = GraphicsUnit.Millimeter
        '2019/3/4 地盤1 --->
        If PrOffsetX <= 5 Then
            ' The left margin compensates for the printer's hard offset, up to 5 mm. For example,
            ' PrOffsetX = 4 gives 16 and PrOffsetX = 5 gives 15; any larger offset also uses 15,
            ' so the value does not jump at the boundary.
            PLeft = 20 - PrOffsetX          'A4調整値　
        Else
            PLeft = 15
        End If
        If PrOffsetY <= 5 Then
            ' The same rule applies to the top margin. For example, PrOffsetY = 3 gives 12, and
            ' any offset from 5 upward gives 10.
            PTop = 15 - PrOffsetY          'A4調整値　
        Else
            PTop = 10
        End If

        If Check頁印刷中央下.Checked = True Then
            ' A centred bottom page number shifts the left margin 4 mm for the whole page,
            ' including both header lines drawn next.
            PLeft = PLeft - 4
        End If

        ' Val returns 0 for an empty or non-numeric DATEprint, so in that case the date prefix is
        ' left out of the version line. W is the shared text buffer for each string drawn.
        If Val(DATEprint) = 0 Then
            W = "/耐震Check5 " & VERSION & "/"
        Else
            W = DATEprint & "  /耐震Check5 " & VERSION & "/"
        End If
        FontSize = 8
        ' The version line uses an 8 pt proportional face matching the print font family. Any
        ' InsatuFont other than the gothic face falls back to the proportional mincho face.
        If InsatuFont = "ＭＳ ゴシック" Then
            textfont = New Font("ＭＳ Ｐゴシック", FontSize, FontStyle.Regular)
        Else
            textfont = New Font("ＭＳ Ｐ明朝", FontSize, FontStyle.Regular)
        End If
        jx = PLeft
        ' The version line sits 10 mm above PTop and the applicant line sits 7 mm above it,
        ' leaving 3 mm between the two.
        jy = PTop - 10
        g.DrawString(W, textfont, Brushes.Black, jx, jy)
        ' Return to InsatuFont at 8 pt for the applicant line.
        textfont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        ' SindanNaiyoChk values 0 to 5 pick the suffix after the applicant's name. For any other
        ' value, W still holds the version-line text when it is drawn here.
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



        jx = PLeft
        jy = PTop - 7
        g.DrawString(W, textfont, Brushes.Black, jx, jy)

        '透かし計算書'２０１０９２１

        If PTypeChk <> 1 Then

            ' Dir returns an empty string when a file is absent. If either helper executable sits
            ' beside the program, the status comes from the work file; if neither does, it comes
            ' from registry settings.
            If (Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) = "") = False _
              Or (Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) = "") = False Then     '2020/7/10
                ' The work file is read as three lines: a mode string, USBID, and a date parsed
                ' with CDate. If the file is missing, PTypeChk is set to 1.
                If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    R = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    FileDate = CDate(LineInput(fileNO))
                    FileClose(fileNO)

                    ' The mode string decides which helper process must be running. A match is
                    ' accepted only when the file date is on the same day as Datechk. DateDiff
                    ' counts whole days, so a difference of 0 passes and a difference of 1 sets
                    ' PTypeChk to 1.
                    If R = "一般耐震診断" Then
                        For Each pr As Process In Process.GetProcesses
                            If pr.ProcessName = "Ta5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, FileDate)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                ' The GoTo skips the fallback assignment after the loop, so that
                                ' assignment runs only when no process with the name was found.
                                GoTo ProcFound1
                            End If
                        Next pr
                        PTypeChk = 1
ProcFound1:
                    ElseIf R = "精密耐震診断" Then
                        For Each pr As Process In Process.GetProcesses
                            If pr.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, FileDate)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo ProcFound2
                            End If
                        Next pr
                        PTypeChk = 1
ProcFound2:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' The registry path reads the stored setting and base64-decodes it to UTF-8 text.
                ' Me.Close does not leave this method, so execution continues to the decode below.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                'base64文字列をBite配列に変換する
                '　パスワードは暗号化されているためデータ入手時は変換して取得する
                Dim bytes As Byte() = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = Encoding.UTF8.GetString(bytes)

                ' PASSWORD3 is optional; it stays empty when the setting is absent and is decoded
                ' only when present.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                If PASSWORD3 = "" Then

                Else
                    bytes = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = Encoding.UTF8.GetString(bytes)
                End If


                ' Time_PASSWORD(0) joins Mid(buf1, TegWbb, TegWbb) from four settings in order. A
                ' setting contributes only when it is exactly four characters long, so missing or
                ' differently sized values add nothing.
                Time_PASSWORD(0) = ""
                buf1 = GetSetting("MineLix", "Settei", "Ktsc01")
                If Len(buf1) = 4 Then Time_PASSWORD(0) = Mid(buf1, TegWbb, TegWbb)
                buf1 = GetSetting("MineLix", "Settei", "Ktsc02")
                If Len(buf1) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(buf1, TegWbb, TegWbb)
                buf1 = GetSetting("MineLix", "Settei", "Ktsc03")
                If Len(buf1) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(buf1, TegWbb, TegWbb)
                buf1 = GetSetting("MineLix", "Settei", "Ktsc04")
                If Len(buf1) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(buf1, TegWbb, TegWbb)

                Time_PASSWORD(3) = ""
                ' Time_PASSWORD(3) is built the same way from values under a current-user key.
                ' OpenSubKey returns Nothing when the key is absent, which leaves the value empty.
                ' A missing value gives Len 0 and is skipped.
                Dim myRegistry As RegistryKey = Registry.CurrentUser
                myRegistry = myRegistry.OpenSubKey(abkTaPw)
                If myRegistry Is Nothing = True Then
                Else
                    buf1 = myRegistry.GetValue("ProNo01")
                    If Len(buf1) = 4 Then Time_PASSWORD(3) = Mid(buf1, TegWbb, TegWbb)
                    buf1 = myRegistry.GetValue("ProNo02")
                    If Len(buf1) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(buf1, TegWbb, TegWbb)
                    buf1 = myRegistry.GetValue("ProNo03")
                    If Len(buf1) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(buf1, TegWbb, TegWbb)
                    buf1 = myRegistry.GetValue("ProNo04")
                    If Len(buf1) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(buf1, TegWbb, TegWbb)
                End If


                ' PTypeChk is set to 1 first, so it stays 1 unless PasswordCHK22 changes it. That
                ' routine runs only when a decoded password exists.
                PTypeChk = 1
                If PASSWORD1 <> "" Then Call PasswordCHK22()
            End If

        End If

        ' HeimenBairitu = 1.4 selects the wide layout. Here the watermark is centred at x = 205 mm
        ' and its text repeats the word twice, instead of once at x = 105 mm.
        If HeimenBairitu = 1.4 Then
            ' Only these PTypeChk values can avoid the watermark, and two of them also require
            ' TaiShindan = 1. Any other value draws the watermark directly, in the Else branch
            ' below.
            If (PTypeChk = 859746225 Or PTypeChk = 759746315) _
            Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                ' Before the watermark is skipped, the status is verified again by the same
                ' work-file or registry route; the registry route calls PasswordCHK23 here.
                If (Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) = "") = False _
               Or (Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) = "") = False Then     '2020/7/10
                    'Ta5HspCk2.exeのみ有りの場合は作動可能
                    If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        R = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        FileDate = CDate(LineInput(fileNO))
                        FileClose(fileNO)

                        If R = "一般耐震診断" Then
                            For Each pr As Process In Process.GetProcesses
                                If pr.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, FileDate)) < 1 Then
                                        PTypeChk = 859746220
                                    Else
                                        PTypeChk = 1
                                    End If
                                    GoTo ProcFound3
                                End If
                            Next pr
                            PTypeChk = 1
ProcFound3:
                        ElseIf R = "精密耐震診断" Then
                            For Each pr As Process In Process.GetProcesses
                                If pr.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, FileDate)) < 1 Then
                                        PTypeChk = 859746225
                                    Else
                                        PTypeChk = 1
                                    End If
                                    GoTo ProcFound4
                                End If
                            Next pr
                            PTypeChk = 1
ProcFound4:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    'Ta5HspCk2.exeのみ有りの場合は作動可能
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    'base64文字列をBite配列に変換する
                    '　パスワードは暗号化されているためデータ入手時は変換して取得する
                    Dim bytes As Byte() = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = Encoding.UTF8.GetString(bytes)

                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                    If PASSWORD3 = "" Then

                    Else
                        bytes = Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = Encoding.UTF8.GetString(bytes)
                    End If


                    Time_PASSWORD(0) = ""
                    buf1 = GetSetting("MineLix", "Settei", "Ktsc01")
                    If Len(buf1) = 4 Then Time_PASSWORD(0) = Mid(buf1, TegWbb, TegWbb)
                    buf1 = GetSetting("MineLix", "Settei", "Ktsc02")
                    If Len(buf1) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(buf1, TegWbb, TegWbb)
                    buf1 = GetSetting("MineLix", "Settei", "Ktsc03")
                    If Len(buf1) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(buf1, TegWbb, TegWbb)
                    buf1 = GetSetting("MineLix", "Settei", "Ktsc04")
                    If Len(buf1) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(buf1, TegWbb, TegWbb)

                    Time_PASSWORD(3) = ""
                    Dim myRegistry As RegistryKey = Registry.CurrentUser
                    myRegistry = myRegistry.OpenSubKey(abkTaPw)
                    If myRegistry Is Nothing = True Then
                    Else
                        buf1 = myRegistry.GetValue("ProNo01")
                        If Len(buf1) = 4 Then Time_PASSWORD(3) = Mid(buf1, TegWbb, TegWbb)
                        buf1 = myRegistry.GetValue("ProNo02")
                        If Len(buf1) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(buf1, TegWbb, TegWbb)
                        buf1 = myRegistry.GetValue("ProNo03")
                        If Len(buf1) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(buf1, TegWbb, TegWbb)
                        buf1 = myRegistry.GetValue("ProNo04")
                        If Len(buf1) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(buf1, TegWbb, TegWbb)
                    End If


                    PTypeChk = 1
                    If PASSWORD1 <> "" Then Call PasswordCHK23()
                End If
                ' The same condition is tested on the re-verified PTypeChk. A pass jumps straight
                ' to the page-number section, leaving the PrintkakuninChk fields at zero.
                If (PTypeChk = 859746225 Or PTypeChk = 759746315) _
              Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                    GoTo Print_Label51


                Else
                    ' The watermark uses a 72 pt bold font. It is measured once with a 5000 mm
                    ' layout width so it stays on one line. Each of five rows is centred on x =
                    ' 205 and on PTop + 40, 90, 140, 190 and 240. For example, PTop = 10 puts the
                    ' row centres at 50, 100, 150, 200 and 250 mm.
                    FontSize = 72
                    textfont = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)

                    W = "体験版　　　体験版"
                    Dim sz As SizeF = g.MeasureString(W, textfont, 5000, SFormat)
                    jx = 205 - sz.Width / 2
                    jy = PTop + 40 - sz.Height / 2
                    g.DrawString(W, textfont, Brushes.Silver, jx, jy)
                    jx = 205 - sz.Width / 2
                    jy = PTop + 90 - sz.Height / 2
                    g.DrawString(W, textfont, Brushes.Silver, jx, jy)
                    ' Siyoban5 records the watermark text whenever a watermark is drawn, and stays
                    ' empty otherwise.
                    Siyoban5 = W
                    jx = 205 - sz.Width / 2
                    jy = PTop + 140 - sz.Height / 2
                    g.DrawString(W, textfont, Brushes.Silver, jx, jy)
                    ''----------------------2017/08/23-----修正
                    jx = 205 - sz.Width / 2
                    jy = PTop + 190 - sz.Height / 2
                    g.DrawString(W, textfont, Brushes.Silver, jx, jy)
                    jx = 205 - sz.Width / 2
                    jy = PTop + 240 - sz.Height / 2
                    g.DrawString(W, textfont, Brushes.Silver, jx, jy)
                    ' Each watermark branch assigns this same fixed set of values, and these are
                    ' the only non-zero values this method gives the PrintkakuninChk fields.
                    PrintkakuninChk5 = 12    'Siyoban5
                    PrintkakuninChk3 = 47    'Siyoban3
                    PrintkakuninChk6 = 63    'Siyoban6
                    PrintkakuninChk4 = 88    'Siyoban4
                    PrintkakuninChk9 = 42    'Siyoban9
                    PrintkakuninChk0 = 64    'Siyoban0
                    PrintkakuninChk2 = 35    'Siyoban2
                    PrintkakuninChk7 = 57    'Siyoban7
                    PrintkakuninChk8 = 19    'Siyoban8
                    PrintkakuninChk1 = 98    'Siyoban1
                End If
            Else
                ' In the wide layout, when PTypeChk is outside the accepted set, the identical
                ' five-row watermark is drawn without any re-verification.
                FontSize = 72
                textfont = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)

                W = "体験版　　　体験版"
                Dim sz As SizeF = g.MeasureString(W, textfont, 5000, SFormat)
                jx = 205 - sz.Width / 2
                jy = PTop + 40 - sz.Height / 2
                g.DrawString(W, textfont, Brushes.Silver, jx, jy)
                jx = 205 - sz.Width / 2
                jy = PTop + 90 - sz.Height / 2
                g.DrawString(W, textfont, Brushes.Silver, jx, jy)

                jx = 205 - sz.Width / 2
                jy = PTop + 140 - sz.Height / 2
                g.DrawString(W, textfont, Brushes.Silver, jx, jy)
                Siyoban5 = W
                jx = 205 - sz.Width / 2
                jy = PTop + 190 - sz.Height / 2
                g.DrawString(W, textfont, Brushes.Silver, jx, jy)
                ''----------------------2017/08/23-----修正
                jx = 205 - sz.Width / 2
                jy = PTop + 240 - sz.Height / 2
                g.DrawString(W, textfont, Brushes.Silver, jx, jy)

                PrintkakuninChk5 = 12    'Siyoban5
                PrintkakuninChk3 = 47    'Siyoban3
                PrintkakuninChk6 = 63    'Siyoban6
                PrintkakuninChk4 = 88    'Siyoban4
                PrintkakuninChk9 = 42    'Siyoban9
                PrintkakuninChk0 = 64    'Siyoban0
                PrintkakuninChk2 = 35    'Siyoban2
                PrintkakuninChk7 = 57    'Siyoban7
                PrintkakuninChk8 = 19    'Siyoban8
                PrintkakuninChk1 = 98    'Siyoban1
            End If
        ElseIf (PTypeChk = 859746225 Or PTypeChk = 759746315) _
         Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
            ' The default layout has its own re-verification, identical to the wide layout's
            ' except that the registry route calls PasswordCHK24.
            If (Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) = "") = False _
               Or (Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) = "") = False Then     '2020/7/10
                'Ta5HspCk2.exeのみ有りの場合は作動可能
                If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    R = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    FileDate = CDate(LineInput(fileNO))
                    FileClose(fileNO)

                    If R = "一般耐震診断" Then
                        For Each pr As Process In Process.GetProcesses
                            If pr.ProcessName = "Ta5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, FileDate)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo ProcFound5
                            End If
                        Next pr
                        PTypeChk = 1
ProcFound5:
                    ElseIf R = "精密耐震診断" Then
                        For Each pr As Process In Process.GetProcesses
                            If pr.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, FileDate)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo ProcFound6
                            End If
                        Next pr
                        PTypeChk = 1
ProcFound6:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                'Ta5HspCk2.exeのみ有りの場合は作動可能
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then
                    Me.Close()
                End If

                'base64文字列をBite配列に変換する
                '　パスワードは暗号化されているためデータ入手時は変換して取得する
                Dim bytes As Byte() = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = Encoding.UTF8.GetString(bytes)

                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                If PASSWORD3 = "" Then

                Else
                    bytes = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = Encoding.UTF8.GetString(bytes)
                End If


                Time_PASSWORD(0) = ""
                buf1 = GetSetting("MineLix", "Settei", "Ktsc01")
                If Len(buf1) = 4 Then Time_PASSWORD(0) = Mid(buf1, TegWbb, TegWbb)
                buf1 = GetSetting("MineLix", "Settei", "Ktsc02")
                If Len(buf1) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(buf1, TegWbb, TegWbb)
                buf1 = GetSetting("MineLix", "Settei", "Ktsc03")
                If Len(buf1) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(buf1, TegWbb, TegWbb)
                buf1 = GetSetting("MineLix", "Settei", "Ktsc04")
                If Len(buf1) = 4 Then Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(buf1, TegWbb, TegWbb)

                Time_PASSWORD(3) = ""
                Dim myRegistry As RegistryKey = Registry.CurrentUser
                myRegistry = myRegistry.OpenSubKey(abkTaPw)
                If myRegistry Is Nothing = True Then
                Else
                    buf1 = myRegistry.GetValue("ProNo01")
                    If Len(buf1) = 4 Then Time_PASSWORD(3) = Mid(buf1, TegWbb, TegWbb)
                    buf1 = myRegistry.GetValue("ProNo02")
                    If Len(buf1) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(buf1, TegWbb, TegWbb)
                    buf1 = myRegistry.GetValue("ProNo03")
                    If Len(buf1) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(buf1, TegWbb, TegWbb)
                    buf1 = myRegistry.GetValue("ProNo04")
                    If Len(buf1) = 4 Then Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(buf1, TegWbb, TegWbb)
                End If


                PTypeChk = 1
                If PASSWORD1 <> "" Then Call PasswordCHK24()
            End If
            ' If the re-verified status passes, the watermark is skipped. Otherwise the
            ' single-word watermark follows.
            If (PTypeChk = 859746225 Or PTypeChk = 759746315) _
             Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                GoTo Print_Label51
            Else
                ' The default layout uses the same five rows, but with the single word centred on
                ' x = 105 mm, half the wide layout's centre.
                FontSize = 72
                textfont = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)

                W = "体験版"
                Dim sz As SizeF = g.MeasureString(W, textfont, 5000, SFormat)
                jx = 105 - sz.Width / 2
                jy = PTop + 40 - sz.Height / 2
                g.DrawString(W, textfont, Brushes.Silver, jx, jy)
                Siyoban5 = W
                jx = 105 - sz.Width / 2
                jy = PTop + 90 - sz.Height / 2
                g.DrawString(W, textfont, Brushes.Silver, jx, jy)
                jx = 105 - sz.Width / 2
                jy = PTop + 140 - sz.Height / 2
                g.DrawString(W, textfont, Brushes.Silver, jx, jy)
                ''----------------------2017/08/23-----修正
                jx = 105 - sz.Width / 2
                jy = PTop + 190 - sz.Height / 2
                g.DrawString(W, textfont, Brushes.Silver, jx, jy)
                jx = 105 - sz.Width / 2
                jy = PTop + 240 - sz.Height / 2
                g.DrawString(W, textfont, Brushes.Silver, jx, jy)

                PrintkakuninChk5 = 12    'Siyoban5
                PrintkakuninChk3 = 47    'Siyoban3
                PrintkakuninChk6 = 63    'Siyoban6
                PrintkakuninChk4 = 88    'Siyoban4
                PrintkakuninChk9 = 42    'Siyoban9
                PrintkakuninChk0 = 64    'Siyoban0
                PrintkakuninChk2 = 35    'Siyoban2
                PrintkakuninChk7 = 57    'Siyoban7
                PrintkakuninChk8 = 19    'Siyoban8
                PrintkakuninChk1 = 98    'Siyoban1
            End If
        Else
            ' This is the fallback when neither layout's accepted-status branch applies: the
            ' watermark is drawn with no re-verification.
            FontSize = 72
            textfont = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)

            W = "体験版"
            Dim sz As SizeF = g.MeasureString(W, textfont, 5000, SFormat)
            jx = 105 - sz.Width / 2
            jy = PTop + 40 - sz.Height / 2
            g.DrawString(W, textfont, Brushes.Silver, jx, jy)
            jx = 105 - sz.Width / 2
            jy = PTop + 90 - sz.Height / 2
            g.DrawString(W, textfont, Brushes.Silver, jx, jy)
            Siyoban5 = W
            jx = 105 - sz.Width / 2
            jy = PTop + 140 - sz.Height / 2
            g.DrawString(W, textfont, Brushes.Silver, jx, jy)
            ''----------------------2017/08/23-----修正
            jx = 105 - sz.Width / 2
            jy = PTop + 190 - sz.Height / 2
            g.DrawString(W, textfont, Brushes.Silver, jx, jy)
            jx = 105 - sz.Width / 2
            jy = PTop + 240 - sz.Height / 2
            g.DrawString(W, textfont, Brushes.Silver, jx, jy)

            PrintkakuninChk5 = 12    'Siyoban5
            PrintkakuninChk3 = 47    'Siyoban3
            PrintkakuninChk6 = 63    'Siyoban6
            PrintkakuninChk4 = 88    'Siyoban4
            PrintkakuninChk9 = 42    'Siyoban9
            PrintkakuninChk0 = 64    'Siyoban0
            PrintkakuninChk2 = 35    'Siyoban2
            PrintkakuninChk7 = 57    'Siyoban7
            PrintkakuninChk8 = 19    'Siyoban8
            PrintkakuninChk1 = 98    'Siyoban1
        End If  'General対応
Print_Label51:
        '頁印刷------------------------------
        FontSize = 10.5
        ' Every path, watermarked or not, reaches this point. The page number is drawn in
        ' InsatuFont at 10.5 pt.
        textfont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        If Checkページ印刷.Checked = True Then
            ' For these print types, a recorded page count can move the number forward, but only
            ' when it exceeds PrintMaisu. For example, PrintMaisu = 3 and PageKiroku(5) = 6 prints
            ' "- 7" and sets PrintMaisu to 7, then to 8 below. When the recorded count is not
            ' larger, the later branches decide.
            If INSATUNO = 31 And Check平面図.Checked = True And PageKiroku(5) + 1 > 0 And PageKiroku(5) + 1 > PrintMaisu Then
                W = "- " & PageKiroku(5) + 1
                PrintMaisu = PageKiroku(5) + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And PageKiroku(17) + Kaidate + 1 > 0 And PageKiroku(17) + Kaidate + 1 > PrintMaisu Then
                ' With the hardware list also selected, Kaidate is added to the recorded page so
                ' the number follows those extra pages.
                W = "- " & PageKiroku(17) + Kaidate + 1          '2017/10/30   追加　2017/12/6　++更新
                PrintMaisu = PageKiroku(17) + Kaidate + 1        '2017/10/30   追加　2017/12/6　++更新

            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And PageKiroku(17) + 1 > 0 And PageKiroku(17) + 1 > PrintMaisu Then
                W = "- " & PageKiroku(17) + 1
                PrintMaisu = PageKiroku(17) + 1

            ElseIf Check表紙.Checked = True Then
                ' When a cover page is printed, the start-number box is ignored and the running
                ' count is used as it is.
                W = "- " & PrintMaisu
            ElseIf Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                ' Fix(Val(...)) is 0 for an empty or non-numeric box, so a start number of zero or
                ' less also uses the running count.
                W = "- " & PrintMaisu
            Else
                ' Otherwise the count is offset so the first page shows the start number. For
                ' example, start 5 gives "- 5" when PrintMaisu is 1 and "- 6" when it is 2.
                W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
            End If
            ' The counter advances after each numbered page, whichever branch chose the text.
            PrintMaisu = PrintMaisu + 1

            If Check頁印刷中央下.Checked = True Then
                ' The centred style closes the dash pair as "- n -". It is centred at PLeft + 90
                ' mm, or PLeft + 180 mm when HeimenBairitu is not 1, with its bottom edge at PTop
                ' + 275 mm.
                W = W & " -"
                Dim sz As SizeF = g.MeasureString(W, textfont, 1000, SFormat)

                If HeimenBairitu = 1 Then
                    jx = PLeft + 90 - sz.Width / 2
                Else
                    jx = PLeft + 180 - sz.Width / 2
                End If
                jy = PTop + 275 - sz.Height
                g.DrawString(W, textfont, Brushes.Black, jx, jy)
            Else
                ' The default style right-aligns the number at PLeft + 175 mm, or PLeft + 385 mm
                ' when HeimenBairitu is not 1, on the same line as the version text at PTop - 10.
                Dim sz As SizeF = g.MeasureString(W, textfont, 1000, SFormat)
                If HeimenBairitu = 1 Then
                    jx = PLeft + 175 - sz.Width
                Else
                    jx = PLeft + 385 - sz.Width
                End If
                jy = PTop - 10
                g.DrawString(W, textfont, Brushes.Black, jx, jy)
            End If
        End If
    End Sub

End Class
