' Draws the header of one printed page in millimetres and decides whether to stamp large silver
' watermark text across the sheet. It first fixes the PLeft and PTop margins, and every later
' position is measured from them. It then draws a version/date line and an applicant line, and
' re-evaluates the licence state held in PTypeChk. That check reads a work file in TempPath and
' scans running processes when a helper executable sits beside the program; otherwise it reads
' registry values and calls a PasswordCHK1x routine. The PrintkakuninChk fields and Siyoban5 are
' cleared at entry and get fixed values only when the watermark is drawn, so other code can read
' them afterwards to learn whether this page was stamped. An optional page number is drawn last,
' and it advances the shared PrintMaisu counter.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.Text

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once per page and draws onto the page's Graphics. It reads and writes many form-level
    ''' fields (W, PLeft, PTop, PTypeChk, PrintMaisu, USBID, the PASSWORD and Time_PASSWORD values),
    ''' so calling it changes state beyond the drawing.
    ''' </summary>
    Private Sub ヘッダー35作図(ByVal g As System.Drawing.Graphics)
        Dim myPen As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim stringDrawingBrush As SolidBrush = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myFont15 As System.Drawing.Font
        Dim Fsize11, PX, PY As Single
        Dim STRNAME As String
        Dim FileDate As Date
        Dim DATEX1 As String


        ' This first 9-point font is disposed before any use and replaced by 8-point fonts further
        ' down.
        Fsize11 = 9
        myFont15 = New Font(InsatuFont, Fsize11, FontStyle.Regular)

        Dim stringFormat15 As New StringFormat()

        ' All ten markers are cleared on every call, so values left by a previous page never
        ' survive. Only the watermark branches below set them again, always to the same fixed
        ' values.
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
        ' Siyoban5 stays empty unless a watermark is drawn; in that case it receives the watermark
        ' text.
        Siyoban5 = ""

        ' Every coordinate below is in millimetres because of this page unit.
        g.PageUnit = System.Drawing.GraphicsUnit.Millimeter

        ' A small printer hard-margin offset is subtracted from a 20 mm base, for example
        ' PrOffsetX = 3 gives PLeft = 17. Offsets above 5 fall back to a fixed 15 mm.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If

        ' The top margin works the same way from a 15 mm base: PrOffsetY = 4 gives PTop = 11, and
        ' anything above 5 gives 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If

        ' When the page number goes at the bottom centre, the whole header shifts 4 mm left, for
        ' example 17 becomes 13.
        If Check頁印刷中央下.Checked Then
            PLeft = PLeft - 4
        End If

        ' Val of an empty or non-numeric DATEprint is 0, so in that case only the version tag is
        ' printed, with no date prefix.
        If Val(DATEprint) = 0 Then
            W = "/耐震Check5 " & VERSION & "/"
        Else
            W = DATEprint & "  /耐震Check5 " & VERSION & "/"
        End If
        ' The version line uses the proportional variant of the chosen print font family at 8
        ' points.
        Fsize11 = 8
        myFont15.Dispose()

        ' The comparison is an exact string match, so any InsatuFont other than this one name gets
        ' the proportional Mincho face.
        If InsatuFont = "ＭＳ ゴシック" Then
            myFont15 = New Font("ＭＳ Ｐゴシック", Fsize11, FontStyle.Regular)
        Else
            myFont15 = New Font("ＭＳ Ｐ明朝", Fsize11, FontStyle.Regular)
        End If
        ' The version line sits 10 mm above the top margin; the applicant line below sits 3 mm
        ' lower, at PTop - 7.
        PX = PLeft
        PY = PTop - 10
        g.DrawString(W, myFont15, Brushes.Black, PX, PY)

        myFont15.Dispose()
        ' The applicant line goes back to the user's InsatuFont, still at 8 points.
        myFont15 = New Font(InsatuFont, Fsize11, FontStyle.Regular)
        ' SindanNaiyoChk 0 prints the name alone, and 1 to 5 append a stage label. Any other value
        ' assigns nothing, so W still holds the version text and that text is drawn again on this
        ' line.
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
        PX = PLeft
        PY = PTop - 7
        g.DrawString(W, myFont15, Brushes.Black, PX, PY)

        ' The licence state is re-checked only when PTypeChk is not already 1, and every path
        ' through the block leaves PTypeChk at 1 unless a matching check succeeds.
        If PTypeChk <> 1 Then
            ' Which route is taken depends only on whether either helper executable exists in the
            ' startup folder; Dir returns an empty string when the file is absent.
            If Dir(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                ' Without the work file the state drops straight to 1.
                If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    ' The work file is read as three lines in a fixed order: a mode name, an
                    ' identifier kept in USBID, and a date. A third line that cannot convert to
                    ' Date raises an error here.
                    STRNAME = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    FileDate = LineInput(fileNO)
                    FileClose(fileNO)

                    ' The mode name selects which helper process must be running. A name matching
                    ' neither mode sets the state to 1.
                    If STRNAME = "一般耐震診断" Then
                        Dim myProcesses() As System.Diagnostics.Process
                        myProcesses = Process.GetProcesses()
                        ' Only the first process with the matching name decides the result. If the
                        ' loop finds none, execution falls through to the assignment of 1 after
                        ' it.
                        For Each myProcess As Process In myProcesses
                            If myProcess.ProcessName = "Ta5HspCk1" Then
                                ' The file date must be on the same day as Datechk, meaning a
                                ' whole-day difference of 0. A date one day apart gives 1 and
                                ' fails.
                                If Math.Abs(DateDiff("d", Datechk, FileDate)) < 1 Then
                                    PTypeChk = 859746220
                                    GoTo PRENT121
                                Else
                                    PTypeChk = 1
                                    GoTo PRENT121
                                End If
                            End If
                        Next
                        ' This assignment runs only when no matching process was found, because
                        ' both outcomes inside the loop jump past it to the label.
                        PTypeChk = 1
PRENT121:
                    ElseIf STRNAME = "精密耐震診断" Then
                        Dim myProcesses() As System.Diagnostics.Process
                        myProcesses = Process.GetProcesses()
                        For Each myProcess As Process In myProcesses
                            If myProcess.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, FileDate)) < 1 Then
                                    PTypeChk = 859746225
                                    GoTo PRENT122
                                Else
                                    PTypeChk = 1
                                    GoTo PRENT122
                                End If
                            End If
                        Next
                        PTypeChk = 1
PRENT122:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    ' A missing work file while a helper executable exists also sets the state to
                    ' 1.
                    PTypeChk = 1
                End If
            Else
                ' This is the registry route, used when neither helper executable is present. The
                ' stored value is Base64 text that is decoded to a UTF-8 string.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                ' An empty setting asks the form to close, but this method keeps running. Decoding
                ' an empty string gives an empty array and so an empty PASSWORD1, which means
                ' PasswordCHK10 is skipped below.
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                Dim byteData() As Byte = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(byteData)
                ' The second value is decoded only when it is present; otherwise PASSWORD3 stays
                ' empty.
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    byteData = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(byteData)
                End If
                ' Time_PASSWORD(0) is built from the four Ktsc settings in order. Each setting
                ' adds the substring Mid takes at position TegWbb with length TegWbb, and only
                ' values exactly four characters long contribute.
                Time_PASSWORD(0) = ""
                DATEX1 = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(DATEX1) = 4 Then
                    Time_PASSWORD(0) = Mid(DATEX1, TegWbb, TegWbb)
                End If
                DATEX1 = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(DATEX1) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(DATEX1, TegWbb, TegWbb)
                End If
                DATEX1 = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(DATEX1) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(DATEX1, TegWbb, TegWbb)
                End If
                DATEX1 = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(DATEX1) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(DATEX1, TegWbb, TegWbb)
                End If

                ' Time_PASSWORD(3) is built the same way from four values under the abkTaPw key in
                ' HKEY_CURRENT_USER. When that key does not exist it stays empty, and a missing
                ' value reads as Nothing, whose length is 0, so it is skipped.
                Time_PASSWORD(3) = ""
                Dim regKey As Microsoft.Win32.RegistryKey = _
                    Registry.CurrentUser
                regKey = regKey.OpenSubKey(abkTaPw)
                If regKey Is Nothing Then
                Else
                    DATEX1 = regKey.GetValue("ProNo01")
                    If Len(DATEX1) = 4 Then
                        Time_PASSWORD(3) = Mid(DATEX1, TegWbb, TegWbb)
                    End If
                    DATEX1 = regKey.GetValue("ProNo02")
                    If Len(DATEX1) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(DATEX1, TegWbb, TegWbb)
                    End If
                    DATEX1 = regKey.GetValue("ProNo03")
                    If Len(DATEX1) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(DATEX1, TegWbb, TegWbb)
                    End If
                    DATEX1 = regKey.GetValue("ProNo04")
                    If Len(DATEX1) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(DATEX1, TegWbb, TegWbb)
                    End If
                End If
                ' PTypeChk is reset to 1 before the call, so it remains 1 unless PasswordCHK10
                ' changes it. When PASSWORD1 is empty the call is not made.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK10()
                End If
            End If
        End If
        ' The 8-point font is released here; each watermark branch below creates its own 72-point
        ' font.
        myFont15.Dispose()
        ' A HeimenBairitu of exactly 1.4 selects the wider layout, where the watermark is centred
        ' at x = 205 mm instead of 105 mm and the text holds two copies of the label.
        If HeimenBairitu = 1.4 Then
            ' This is the accepted-state test used throughout: 859746225 or 759746315 pass on
            ' their own, while 859746220 or 759746300 pass only when TaiShindan = 1. When the
            ' state fails here, the check is not repeated and the watermark is drawn directly.
            If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                ' A state that passed is verified again through the same two routes as above, here
                ' calling PasswordCHK11, so a stale PTypeChk cannot suppress the watermark.
                If Dir(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                    If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                        STRNAME = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        FileDate = LineInput(fileNO)
                        FileClose(fileNO)

                        If STRNAME = "一般耐震診断" Then
                            Dim myProcesses() As System.Diagnostics.Process
                            myProcesses = Process.GetProcesses()
                            For Each myProcess As Process In myProcesses
                                If myProcess.ProcessName = "Ta5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, FileDate)) < 1 Then
                                        PTypeChk = 859746220
                                        GoTo PRENT123
                                    Else
                                        PTypeChk = 1
                                        GoTo PRENT123
                                    End If
                                End If
                            Next
                            PTypeChk = 1
PRENT123:
                        ElseIf STRNAME = "精密耐震診断" Then
                            Dim myProcesses() As System.Diagnostics.Process
                            myProcesses = Process.GetProcesses()
                            For Each myProcess As Process In myProcesses
                                If myProcess.ProcessName = "Ta5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, FileDate)) < 1 Then
                                        PTypeChk = 859746225
                                        GoTo PRENT124
                                    Else
                                        PTypeChk = 1
                                        GoTo PRENT124
                                    End If
                                End If
                            Next
                            PTypeChk = 1
PRENT124:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    Dim byteData() As Byte = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(byteData)
                    PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                    If PASSWORD3 = "" Then
                    Else
                        byteData = Convert.FromBase64String(PASSWORD3)
                        PASSWORD3 = System.Text.Encoding.UTF8.GetString(byteData)
                    End If
                    Time_PASSWORD(0) = ""
                    DATEX1 = GetSetting("MineLix", "Settei", "Ktsc01", "")
                    If Len(DATEX1) = 4 Then
                        Time_PASSWORD(0) = Mid(DATEX1, TegWbb, TegWbb)
                    End If
                    DATEX1 = GetSetting("MineLix", "Settei", "Ktsc02", "")
                    If Len(DATEX1) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(DATEX1, TegWbb, TegWbb)
                    End If
                    DATEX1 = GetSetting("MineLix", "Settei", "Ktsc03", "")
                    If Len(DATEX1) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(DATEX1, TegWbb, TegWbb)
                    End If
                    DATEX1 = GetSetting("MineLix", "Settei", "Ktsc04", "")
                    If Len(DATEX1) = 4 Then
                        Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(DATEX1, TegWbb, TegWbb)
                    End If

                    Time_PASSWORD(3) = ""
                    Dim regKey As Microsoft.Win32.RegistryKey = _
                        Registry.CurrentUser
                    regKey = regKey.OpenSubKey(abkTaPw)
                    If regKey Is Nothing Then
                    Else
                        DATEX1 = regKey.GetValue("ProNo01")
                        If Len(DATEX1) = 4 Then
                            Time_PASSWORD(3) = Mid(DATEX1, TegWbb, TegWbb)
                        End If
                        DATEX1 = regKey.GetValue("ProNo02")
                        If Len(DATEX1) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(DATEX1, TegWbb, TegWbb)
                        End If
                        DATEX1 = regKey.GetValue("ProNo03")
                        If Len(DATEX1) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(DATEX1, TegWbb, TegWbb)
                        End If
                        DATEX1 = regKey.GetValue("ProNo04")
                        If Len(DATEX1) = 4 Then
                            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(DATEX1, TegWbb, TegWbb)
                        End If
                    End If
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK11()
                    End If
                End If
                ' If the fresh check still passes, nothing is drawn; otherwise the watermark rows
                ' follow.
                If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
                Else
                    ' The watermark is measured once, so all five rows share one size and stay
                    ' centred on the same x.
                    Fsize11 = 72
                    myFont15 = New Font("ＭＳ ゴシック", Fsize11, FontStyle.Bold)
                    W = "体験版　　　体験版"
                    Dim sizef15 As System.Drawing.SizeF = g.MeasureString(W, myFont15, 5000, stringFormat15)
                    ' Subtracting half the measured width centres the text horizontally on 205 mm;
                    ' for example, a width of 300 mm gives PX = 55.
                    PX = 205 - sizef15.Width / 2
                    ' The rows are centred vertically at PTop + 40, 90, 140, 190 and 240 mm, 50 mm
                    ' apart.
                    PY = PTop + 40 - (sizef15.Height / 2)
                    g.DrawString(W, myFont15, Brushes.Silver, PX, PY)

                    PX = 205 - sizef15.Width / 2
                    PY = PTop + 90 - (sizef15.Height / 2)
                    g.DrawString(W, myFont15, Brushes.Silver, PX, PY)
                    ' Recording the watermark text marks this page as stamped for code that reads
                    ' Siyoban5.
                    Siyoban5 = W
                    PX = 205 - sizef15.Width / 2
                    PY = PTop + 140 - (sizef15.Height / 2)
                    g.DrawString(W, myFont15, Brushes.Silver, PX, PY)
                    PX = 205 - sizef15.Width / 2
                    PY = PTop + 190 - (sizef15.Height / 2)
                    g.DrawString(W, myFont15, Brushes.Silver, PX, PY)
                    PX = 205 - sizef15.Width / 2
                    PY = PTop + 240 - (sizef15.Height / 2)
                    g.DrawString(W, myFont15, Brushes.Silver, PX, PY)
                    ' These fixed marker values are set only when a watermark was drawn, paired
                    ' with the zeros written at entry.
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
                ' In the wide layout, a state that fails the first test is stamped without any
                ' re-check.
                Fsize11 = 72
                myFont15 = New Font("ＭＳ ゴシック", Fsize11, FontStyle.Bold)
                W = "体験版　　　体験版"
                Dim sizef15 As System.Drawing.SizeF = g.MeasureString(W, myFont15, 5000, stringFormat15)
                PX = 205 - sizef15.Width / 2
                PY = PTop + 40 - (sizef15.Height / 2)
                g.DrawString(W, myFont15, Brushes.Silver, PX, PY)

                PX = 205 - sizef15.Width / 2
                PY = PTop + 90 - (sizef15.Height / 2)
                g.DrawString(W, myFont15, Brushes.Silver, PX, PY)

                PX = 205 - sizef15.Width / 2
                PY = PTop + 140 - (sizef15.Height / 2)
                g.DrawString(W, myFont15, Brushes.Silver, PX, PY)
                Siyoban5 = W
                PX = 205 - sizef15.Width / 2
                PY = PTop + 190 - (sizef15.Height / 2)
                g.DrawString(W, myFont15, Brushes.Silver, PX, PY)

                PX = 205 - sizef15.Width / 2
                PY = PTop + 240 - (sizef15.Height / 2)
                g.DrawString(W, myFont15, Brushes.Silver, PX, PY)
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
        ElseIf (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
            ' For the normal layout, a state that passed the first test is re-verified the same
            ' way, with PasswordCHK12 on the registry route.
            If Dir(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(System.Windows.Forms.Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    STRNAME = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    FileDate = LineInput(fileNO)
                    FileClose(fileNO)

                    If STRNAME = "一般耐震診断" Then
                        Dim myProcesses() As System.Diagnostics.Process
                        myProcesses = Process.GetProcesses()
                        For Each myProcess As Process In myProcesses
                            If myProcess.ProcessName = "Ta5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, FileDate)) < 1 Then
                                    PTypeChk = 859746220
                                    GoTo PRENT125
                                Else
                                    PTypeChk = 1
                                    GoTo PRENT125
                                End If
                            End If
                        Next
                        PTypeChk = 1
PRENT125:
                    ElseIf STRNAME = "精密耐震診断" Then
                        Dim myProcesses() As System.Diagnostics.Process
                        myProcesses = Process.GetProcesses()
                        For Each myProcess As Process In myProcesses
                            If myProcess.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, FileDate)) < 1 Then
                                    PTypeChk = 859746225
                                    GoTo PRENT126
                                Else
                                    PTypeChk = 1
                                    GoTo PRENT126
                                End If
                            End If
                        Next
                        PTypeChk = 1
PRENT126:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                Dim byteData() As Byte = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(byteData)
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                If PASSWORD3 = "" Then
                Else
                    byteData = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(byteData)
                End If
                Time_PASSWORD(0) = ""
                DATEX1 = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(DATEX1) = 4 Then
                    Time_PASSWORD(0) = Mid(DATEX1, TegWbb, TegWbb)
                End If
                DATEX1 = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(DATEX1) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(DATEX1, TegWbb, TegWbb)
                End If
                DATEX1 = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(DATEX1) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(DATEX1, TegWbb, TegWbb)
                End If
                DATEX1 = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(DATEX1) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(DATEX1, TegWbb, TegWbb)
                End If

                Time_PASSWORD(3) = ""
                Dim regKey As Microsoft.Win32.RegistryKey = _
                    Registry.CurrentUser
                regKey = regKey.OpenSubKey(abkTaPw)
                If regKey Is Nothing Then
                Else
                    DATEX1 = regKey.GetValue("ProNo01")
                    If Len(DATEX1) = 4 Then
                        Time_PASSWORD(3) = Mid(DATEX1, TegWbb, TegWbb)
                    End If
                    DATEX1 = regKey.GetValue("ProNo02")
                    If Len(DATEX1) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(DATEX1, TegWbb, TegWbb)
                    End If
                    DATEX1 = regKey.GetValue("ProNo03")
                    If Len(DATEX1) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(DATEX1, TegWbb, TegWbb)
                    End If
                    DATEX1 = regKey.GetValue("ProNo04")
                    If Len(DATEX1) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(DATEX1, TegWbb, TegWbb)
                    End If
                End If
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK12()
                End If
            End If
            ' As in the wide layout, a fresh pass draws nothing.
            If (PTypeChk = 859746225 Or PTypeChk = 759746315) Or ((PTypeChk = 859746220 Or PTypeChk = 759746300) And TaiShindan = 1) Then
            Else
                Fsize11 = 72
                myFont15 = New Font("ＭＳ ゴシック", Fsize11, FontStyle.Bold)
                ' The normal layout uses a single copy of the label, centred on x = 105 mm.
                W = "体験版"
                Dim sizef15 As System.Drawing.SizeF = g.MeasureString(W, myFont15, 5000, stringFormat15)
                PX = 105 - sizef15.Width / 2
                PY = PTop + 40 - (sizef15.Height / 2)
                g.DrawString(W, myFont15, Brushes.Silver, PX, PY)
                Siyoban5 = W
                PX = 105 - sizef15.Width / 2
                PY = PTop + 90 - (sizef15.Height / 2)
                g.DrawString(W, myFont15, Brushes.Silver, PX, PY)

                PX = 105 - sizef15.Width / 2
                PY = PTop + 140 - (sizef15.Height / 2)
                g.DrawString(W, myFont15, Brushes.Silver, PX, PY)

                PX = 105 - sizef15.Width / 2
                PY = PTop + 190 - (sizef15.Height / 2)
                g.DrawString(W, myFont15, Brushes.Silver, PX, PY)

                PX = 105 - sizef15.Width / 2
                PY = PTop + 240 - (sizef15.Height / 2)
                g.DrawString(W, myFont15, Brushes.Silver, PX, PY)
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
            ' A state that fails the first test in the normal layout is stamped without any
            ' re-check.
            Fsize11 = 72
            myFont15 = New Font("ＭＳ ゴシック", Fsize11, FontStyle.Bold)
            W = "体験版"
            Dim sizef15 As System.Drawing.SizeF = g.MeasureString(W, myFont15, 5000, stringFormat15)
            PX = 105 - sizef15.Width / 2
            PY = PTop + 40 - (sizef15.Height / 2)
            g.DrawString(W, myFont15, Brushes.Silver, PX, PY)

            PX = 105 - sizef15.Width / 2
            PY = PTop + 90 - (sizef15.Height / 2)
            g.DrawString(W, myFont15, Brushes.Silver, PX, PY)
            Siyoban5 = W
            PX = 105 - sizef15.Width / 2
            PY = PTop + 140 - (sizef15.Height / 2)
            g.DrawString(W, myFont15, Brushes.Silver, PX, PY)

            PX = 105 - sizef15.Width / 2
            PY = PTop + 190 - (sizef15.Height / 2)
            g.DrawString(W, myFont15, Brushes.Silver, PX, PY)

            PX = 105 - sizef15.Width / 2
            PY = PTop + 240 - (sizef15.Height / 2)
            g.DrawString(W, myFont15, Brushes.Silver, PX, PY)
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

        ' The page number uses the user's InsatuFont at 10.5 points.
        Fsize11 = 10.5
        myFont15.Dispose()
        myFont15 = New Font(InsatuFont, Fsize11, FontStyle.Regular)

        ' The page number is drawn only when page printing is on, and PrintMaisu is advanced by
        ' one for every page drawn this way.
        If Checkページ印刷.Checked Then
            ' For print job 31 with the floor plan, the number can jump forward to the recorded
            ' page plus one, but never backwards. For example, PageKiroku(5) = 4 with PrintMaisu =
            ' 2 prints "- 5" and moves PrintMaisu to 5 before the increment below.
            If INSATUNO = 31 And Check平面図.Checked And PageKiroku(5) + 1 > 0 And PageKiroku(5) + 1 > PrintMaisu Then
                W = "- " & PageKiroku(5) + 1
                PrintMaisu = PageKiroku(5) + 1

            ElseIf INSATUNO = 32 And Check金物一覧表.Checked And Check平面図金物.Checked And (PageKiroku(17) + Kaidate) + 1 > 0 And (PageKiroku(17) + Kaidate) + 1 > PrintMaisu Then
                ' For job 32 with the hardware list included, the recorded page is offset by
                ' Kaidate. PageKiroku(17) = 3 with Kaidate = 2 prints "- 6".
                W = "- " & (PageKiroku(17) + Kaidate) + 1
                PrintMaisu = (PageKiroku(17) + Kaidate) + 1

            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked And (PageKiroku(17) + 1) > 0 And (PageKiroku(17) + 1) > PrintMaisu Then
                ' Without the hardware list, job 32 uses the recorded page plus one and no Kaidate
                ' offset.
                W = "- " & PageKiroku(17) + 1
                PrintMaisu = PageKiroku(17) + 1

            ElseIf Check表紙.Checked Then
                ' When a cover page is printed, the running count is used unchanged and the start
                ' number is ignored.
                W = "- " & PrintMaisu
            Else
                ' A start number that is empty, non-numeric or not positive leaves the count
                ' unchanged.
                If Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                    W = "- " & PrintMaisu
                Else
                    ' The start number shifts the count so that the first page shows it.
                    ' PrintMaisu = 1 with a start number of 5 prints "- 5", and PrintMaisu = 2
                    ' prints "- 6".
                    W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
                End If
            End If


            ' The increment happens after the text is built, so this page shows the old value and
            ' the next page shows one more.
            PrintMaisu = PrintMaisu + 1
            ' The bottom-centre style adds a closing dash, for example "- 6 -", and centres the
            ' text horizontally.
            If Check頁印刷中央下.Checked Then
                W = W & " -"
                Dim sizef15 As System.Drawing.SizeF = g.MeasureString(W, myFont15, 1000, stringFormat15)
                ' The centre is 90 mm right of PLeft on a normal page and 180 mm on a wide one,
                ' where HeimenBairitu is anything other than 1.
                If HeimenBairitu = 1 Then
                    PX = PLeft + 90 - (sizef15.Width / 2)
                Else
                    PX = PLeft + 180 - (sizef15.Width / 2)
                End If
                ' Subtracting the text height puts the bottom edge of the number at PTop + 275 mm.
                PY = PTop + 275 - sizef15.Height
                g.DrawString(W, myFont15, Brushes.Black, PX, PY)

            Else
                ' Otherwise the number is right-aligned on the version line's baseline at PTop -
                ' 10.
                Dim sizef15 As System.Drawing.SizeF = g.MeasureString(W, myFont15, 1000, stringFormat15)

                If HeimenBairitu = 1 Then
                    ' The right edge is 175 mm right of PLeft, or 385 mm on a wide page;
                    ' subtracting the full width aligns the end of the text there.
                    PX = PLeft + 175 - (sizef15.Width)
                Else
                    PX = PLeft + 385 - (sizef15.Width)
                End If
                PY = PTop - 10
                g.DrawString(W, myFont15, Brushes.Black, PX, PY)
            End If
        End If
        ' All GDI objects created in this method are released before it returns.
        myFont15.Dispose()
        stringFormat15.Dispose()
        myPen.Dispose()
        stringDrawingBrush.Dispose()
    End Sub

End Class
