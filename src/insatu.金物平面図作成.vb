Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports System.Text
Imports System.Diagnostics
Imports System.IO.IsolatedStorage
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Drawing.Printing
Imports System.Math
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    '-------------------- 金物
    Private Sub 金物平面図作成(ByVal g As Graphics)
        Dim Myfile, VersionBi As String
        Dim myDate As Date
        Dim aa() As Single
        Dim point As PointF
        Dim fontX As Font
        Dim sizeX As SizeF
        Dim jjj, i As Integer
        Dim psize As Single
        Dim PrOffsetX1, PrOffsetY1 As Object
        Dim myPen As Pen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim sb As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))

        psize = 9
        fontX = New Font(InsatuFont, psize, FontStyle.Regular)
        Dim QQ As New StringFormat()

        ' Only slots 1 to 4 of aa are used, as x, y, width and height for a rectangle or as x1,
        ' y1, x2, y2 for a line; slot 0 stays unused.
        ReDim aa(4)

        '----パスチェック　基本の設定
        If PTypeChk <> 1 Then
            ' The check runs while PTypeChk is not 1. If either checker program is in the startup
            ' folder, the result comes from the work file and the running processes; otherwise it
            ' comes from the saved settings and PasswordCHK10.
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "" Then
                If Dir(TempPath + "Ta5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath + "Ta5work.DAT", OpenMode.Input)
                    ' The work file must hold three lines in this order: the mode name, the USB ID
                    ' and a date that CDate can parse.
                    Myfile = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    myDate = CDate(LineInput(fileNO))
                    FileClose(fileNO)
                    If Myfile = "一般耐震診断" Then
                        Dim nPROCES As Process
                        ' A matching process with a same-day date sets the mode code. A matching
                        ' process with another date sets 1. The GoTo skips the fallback below, so
                        ' reaching the end of the loop without a match also gives 1.
                        For Each nPROCES In Process.GetProcesses()
                            If nPROCES.ProcessName = "Ta5HspCk1" Then
                                ' DateDiff with "d" counts day boundaries crossed, so Abs(...) < 1
                                ' holds only when Datechk and myDate fall on the same calendar
                                ' day.
                                If Abs(DateDiff("d", Datechk, myDate)) < 1 Then
                                    PTypeChk = 859746220
                                    GoTo ProcChk1End
                                Else
                                    PTypeChk = 1
                                    GoTo ProcChk1End
                                End If
                            End If
                        Next

                        PTypeChk = 1
ProcChk1End:
                    ElseIf Myfile = "精密耐震診断" Then
                        Dim nPROCESS As Process
                        For Each nPROCESS In Process.GetProcesses()
                            If nPROCESS.ProcessName = "Ta5HspCk2" Then
                                If Abs(DateDiff("d", Datechk, myDate)) < 1 Then
                                    PTypeChk = 859746225
                                    GoTo ProcChk2End
                                Else
                                    PTypeChk = 1
                                    GoTo ProcChk2End
                                End If
                            End If
                        Next

                        PTypeChk = 1
ProcChk2End:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then      '17/04/28
                    Me.Close()              'フォーム２を閉じる
                End If
                ' The stored setting is Base64 text of UTF-8 bytes and is decoded back to a string
                ' here.
                Dim decBytes As Byte() = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = Encoding.UTF8.GetString(decBytes)
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED, "")
                ' An empty PASSWORD3 is left empty and is not decoded.
                If PASSWORD3 = "" Then          '08/08/04
                Else
                    decBytes = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = Encoding.UTF8.GetString(decBytes)
                End If

                ' Time_PASSWORD(0) is built from up to four settings, in order. Each one counts
                ' only if it is exactly 4 characters long, and Mid then takes TegWbb characters
                ' starting at position TegWbb; with TegWbb = 2, "ABCD" gives "BC".
                Time_PASSWORD(0) = ""
                'build002
                VersionBi = GetSetting("MineLix", "Settei", "Ktsc01", "")
                If Len(VersionBi) = 4 Then
                    Time_PASSWORD(0) = Mid(VersionBi, TegWbb, TegWbb)
                End If
                'build002
                VersionBi = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(VersionBi) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(VersionBi, TegWbb, TegWbb)
                End If
                'build002
                VersionBi = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(VersionBi) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(VersionBi, TegWbb, TegWbb)
                End If
                'build002
                VersionBi = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(VersionBi) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(VersionBi, TegWbb, TegWbb)
                End If
                '2008,06,06 --------------------------------------Start
                Time_PASSWORD(3) = ""
                ' OpenSubKey with one argument opens the key read-only. When the key is missing,
                ' Time_PASSWORD(3) stays empty.
                Dim keyR As RegistryKey = Registry.CurrentUser     ' CurrentUserを取得
                keyR = keyR.OpenSubKey(abkTaPw)                      ' このアプリケーションのパスワード用のキーを開く
                If keyR Is Nothing Then                             ' 存在しない場合は抜ける
                Else
                    'build002
                    VersionBi = keyR.GetValue("ProNo01")
                    If Len(VersionBi) = 4 Then
                        Time_PASSWORD(3) = Mid(VersionBi, TegWbb, TegWbb)
                    End If
                    'build002
                    VersionBi = keyR.GetValue("ProNo02")
                    If Len(VersionBi) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(VersionBi, TegWbb, TegWbb)
                    End If
                    'build002
                    VersionBi = keyR.GetValue("ProNo03")
                    If Len(VersionBi) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(VersionBi, TegWbb, TegWbb)
                    End If
                    'build002
                    VersionBi = keyR.GetValue("ProNo04")
                    If Len(VersionBi) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(VersionBi, TegWbb, TegWbb)
                    End If
                End If
                ' PTypeChk is set to 1 first, so it stays 1 unless PasswordCHK10 sets another
                ' value.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK10()         'パスワードチェックサブルーチン
                End If
                '2008,06,06 --------------------------------------End
            End If

            ' Close does not end this method, so the page below is still drawn in this call.
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If


        ' HokokusyoBango = 2 gives a left-aligned 12-point title between two rules. Any other
        ' value gives a centred 16-point title on a grey band boxed on all four sides.
        If HokokusyoBango = 2 Then
            myPen.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
            '２階　塗りつぶし
            psize = 12
            fontX.Dispose()
            fontX = New Font(InsatuFont, psize, FontStyle.Regular)
            ' W is set only for floors 1 and 2. On any other floor it keeps whatever text it last
            ' held.
            If MMkai = 1 Then
                W = "□　１階 接合金物平面図　□"
            End If
            If MMkai = 2 Then
                W = "□　２階 接合金物平面図　□"
            End If
            sizeX = g.MeasureString(W, fontX, 5000, QQ)
            point.X = PLeft + 5
            ' InjiTop + 5 is the middle of the 10-unit band. A text 6 high therefore starts at
            ' InjiTop + 2.
            point.Y = InjiTop + 5 - sizeX.Height / 2
            g.DrawString(W, fontX, Brushes.Black, point.X, point.Y)
            InjiTop = InjiTop + 10
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        Else
            myPen.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            sb.Color = ColorTranslator.FromOle(RGB(208, 208, 208))
            aa(1) = PLeft
            aa(2) = InjiTop
            aa(3) = 180
            aa(4) = 10                '寸法
            g.FillRectangle(sb, aa(1), aa(2), aa(3), aa(4))     '塗りつぶし
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
            '１階　塗りつぶし
            psize = 16
            fontX.Dispose()
            fontX = New Font(InsatuFont, psize, FontStyle.Regular)
            If MMkai = 1 Then
                W = "１階 接合金物平面図"
            End If
            If MMkai = 2 Then
                W = "２階 接合金物平面図"
            End If
            sizeX = g.MeasureString(W, fontX, 5000, QQ)
            ' Centring within the 180-unit width: a title 60 wide starts at PLeft + (180 - 60) / 2
            ' = PLeft + 60.
            point.X = PLeft + ((180 - sizeX.Width) / 2)
            point.Y = InjiTop + 5 - sizeX.Height / 2
            g.DrawString(W, fontX, Brushes.Black, point.X, point.Y)
            InjiTop = InjiTop + 10
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
            g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)         '縦
            g.DrawLine(myPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop) '縦
        End If

        psize = 9
        fontX.Dispose()
        fontX = New Font(InsatuFont, psize, FontStyle.Regular)
        InjiTop = InjiTop + 3
        W = "( 長さの単位：㎜ )"
        sizeX = g.MeasureString(W, fontX, 5000, QQ)
        ' The unit note is right-aligned so that its right edge sits at PLeft + 165.
        point.X = (PLeft + 165) - sizeX.Width
        point.Y = InjiTop - sizeX.Height / 2
        g.DrawString(W, fontX, Brushes.Black, point.X, point.Y)

        psize = 9
        fontX.Dispose()
        fontX = New Font(InsatuFont, psize, FontStyle.Regular)

        ' When Check金物数量 is checked, the hardware legend table and its footnote are not drawn.
        If Check金物数量.Checked = True Then
        Else

            myPen.Width = 0.1

            ' The table origin depends on HeimenBairitu: scale 1 puts it near (34, 220), other
            ' scales near (265, 15). Offsets of 5 or less are subtracted from the base plus 5;
            ' larger offsets clamp to the base. So PrOffsetX 3 gives 36, and 8 gives 34, the same
            ' as 5.
            If HeimenBairitu = 1 Then
                If PrOffsetX <= 5 Then
                    PrOffsetX1 = 39 - PrOffsetX
                Else
                    PrOffsetX1 = 34
                End If
                If PrOffsetY <= 5 Then
                    PrOffsetY1 = 225 - PrOffsetY
                Else
                    PrOffsetY1 = 220
                End If
            Else
                If PrOffsetX <= 5 Then
                    PrOffsetX1 = 270 - PrOffsetX
                Else
                    PrOffsetX1 = 265
                End If
                If PrOffsetY <= 5 Then
                    PrOffsetY1 = 20 - PrOffsetY
                Else
                    PrOffsetY1 = 15
                End If
            End If

            ' Three rules 7 apart make two rows, each 7 high and 132 long.
            For i = 0 To 2
                aa(1) = PrOffsetX1
                aa(2) = PrOffsetY1 + (i * 7)
                aa(3) = PrOffsetX1 + 132
                aa(4) = PrOffsetY1 + (i * 7)
                g.DrawLine(myPen, aa(1), aa(2), aa(3), aa(4))     '横
            Next i


            ' Eleven columns 12 wide span 11 × 12 = 132 units. The loop draws only left edges, so
            ' the right edge is added after it. Row one shows KanaITIRAN(0, i), and row two shows
            ' that floor's entry from row 1 or 2.
            For i = 0 To 10
                aa(1) = PrOffsetX1 + (i * 12)
                aa(2) = PrOffsetY1
                aa(3) = PrOffsetX1 + (i * 12)
                aa(4) = PrOffsetY1 + 14
                g.DrawLine(myPen, aa(1), aa(2), aa(3), aa(4))     '縦

                W = KanaITIRAN(0, i)
                sizeX = g.MeasureString(W, fontX, 3000, QQ)
                point.X = PrOffsetX1 + 6 + (i * 12) - (sizeX.Width / 2)
                ' 3.5 and 10.5 are the vertical middles of the two 7-unit rows.
                point.Y = PrOffsetY1 + 3.5 - (sizeX.Height / 2)
                g.DrawString(W, fontX, Brushes.Black, point.X, point.Y)

                ' On floors other than 1 and 2, W still holds the row-one label, so that label is
                ' drawn again in row two.
                If MMkai = 1 Then
                    W = KanaITIRAN(1, i)
                ElseIf MMkai = 2 Then
                    W = KanaITIRAN(2, i)
                End If
                sizeX = g.MeasureString(W, fontX, 3000, QQ)
                point.X = PrOffsetX1 + 6 + (i * 12) - (sizeX.Width / 2)
                point.Y = PrOffsetY1 + 10.5 - (sizeX.Height / 2)
                g.DrawString(W, fontX, Brushes.Black, point.X, point.Y)


            Next i
            aa(1) = PrOffsetX1 + 132
            aa(2) = PrOffsetY1
            aa(3) = PrOffsetX1 + 132
            aa(4) = PrOffsetY1 + 14
            g.DrawLine(myPen, aa(1), aa(2), aa(3), aa(4))     '縦

            W = "*"
            sizeX = g.MeasureString(W, fontX, 2000, QQ)


            ' The footnote says that columns with no mark use the first legend entry. It sits 17.5
            ' below the origin, just under the 14-high table.
            W = "表示なき柱の接合金物は、" & KanaITIRAN(0, 0) & "とする。"
            sizeX = g.MeasureString(W, fontX, 3000, QQ)
            point.X = PrOffsetX1
            point.Y = PrOffsetY1 + 17.5 - (sizeX.Height / 2)
            g.DrawString(W, fontX, Brushes.Black, point.X, point.Y)
        End If
        ' The font was replaced several times with Dispose each time. Only this last font, the pen
        ' and the brush are still alive here.
        fontX.Dispose()
        myPen.Dispose()
        sb.Dispose()
    End Sub

End Class
