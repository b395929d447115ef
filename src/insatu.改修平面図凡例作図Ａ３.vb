Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.Win32

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    '-----------------------------------
    '   改修平面図凡例作図  Ａ３
    '-----------------------------------
    Private Sub 改修平面図凡例作図Ａ３(ByVal g As System.Drawing.Graphics)
        Dim PointIn(1), inP1(1) As Object
        Dim PaF As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(&H0, &H0, &H0)))
        Dim Bsh As New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(&H0, &H0, &H0)))
        Dim SFontHeight As Single = 9
        Dim SFont As New System.Drawing.Font(InsatuFont, SFontHeight, System.Drawing.FontStyle.Regular)
        Dim Points() As Point = {New Point(-3000, -3000), New Point(-1000, -3000), New Point(-2500, -500)}
        Dim PointW(4) As Single
        Dim Ls, Ts As Single
        Dim SFmt As New System.Drawing.StringFormat()
        Dim size As SizeF
        Dim X As Object
        Dim Pcc As String, dateA As Date
        Dim PRKlPath1 As String
        ' The checks below run only while PTypeChk is not 1. When it already is 1, the code skips
        ' straight to the heading and the form is not closed.
        If PTypeChk <> 1 Then
            ' When either helper executable sits in the startup folder, the work file decides
            ' PTypeChk. Otherwise the values stored in the user's settings and registry are read
            ' and PasswordCHK10 is consulted.
            If Dir(Application.StartupPath & "\Ta5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe", FileAttribute.Normal) <> "" Then
                If Dir(TempPath & "Ta5work.DAT", FileAttribute.Normal) <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    ' The work file is read as three lines in this order: a diagnosis kind, the
                    ' value kept in USBID, and a date. A missing work file sets PTypeChk to 1.
                    PRKlPath1 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    dateA = LineInput(fileNO)
                    Dim flNoX As Integer() = {fileNO}
                    FileClose(flNoX)
                    ' Each diagnosis kind looks for its own running helper process. A match whose
                    ' stored date is on the same calendar day as Datechk (DateDiff in days of 0)
                    ' sets a kind-specific value. A match on any other day, no match, or an
                    ' unknown kind sets 1.
                    If PRKlPath1 = "一般耐震診断" Then
                        For Each p As System.Diagnostics.Process In _
                        System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ta5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, dateA)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                ' Leaving the loop on the first match skips the fallback
                                ' assignment of 1, which applies only when no process with that
                                ' name is running.
                                GoTo ProcChk1End
                            End If
                        Next p
                        PTypeChk = 1
ProcChk1End:
                    ElseIf PRKlPath1 = "精密耐震診断" Then
                        For Each p As System.Diagnostics.Process In _
                        System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, dateA)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo ProcChk2End
                            End If
                        Next p
                        PTypeChk = 1
ProcChk2End:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' The stored setting is Base64 text decoded as UTF-8. An empty value calls
                ' Me.Close.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                Dim b As Byte() = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(b)
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                ' An empty second setting stays empty; otherwise it is decoded the same way as the
                ' first.
                If PASSWORD3 = "" Then

                Else
                    b = System.Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(b)
                End If


                ' Time_PASSWORD(0) is built from four settings in order. Each one counts only when
                ' it is exactly four characters long, and it adds the TegWbb-long piece that
                ' starts at position TegWbb. A missing value or one of any other length adds
                ' nothing.
                Time_PASSWORD(0) = ""
                Pcc = GetSetting("MineLix", "Settei", "Ktsc01")
                If Len(Pcc) = 4 Then
                    Time_PASSWORD(0) = Mid(Pcc, TegWbb, TegWbb)
                End If
                Pcc = GetSetting("MineLix", "Settei", "Ktsc02")
                If Len(Pcc) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Pcc, TegWbb, TegWbb)
                End If
                Pcc = GetSetting("MineLix", "Settei", "Ktsc03")
                If Len(Pcc) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Pcc, TegWbb, TegWbb)
                End If
                Pcc = GetSetting("MineLix", "Settei", "Ktsc04")
                If Len(Pcc) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(Pcc, TegWbb, TegWbb)
                End If

                ' Time_PASSWORD(3) is built the same way from the ProNo01 to ProNo04 values under
                ' abkTaPw in HKEY_CURRENT_USER, and it stays empty when that key is absent.
                Time_PASSWORD(3) = ""
                Dim regk As RegistryKey
                regk = Registry.CurrentUser
                regk = regk.OpenSubKey(abkTaPw)
                If regk Is Nothing Then

                Else
                    Pcc = regk.GetValue("ProNo01")
                    If Len(Pcc) = 4 Then
                        Time_PASSWORD(3) = Mid(Pcc, TegWbb, TegWbb)
                    End If
                    Pcc = regk.GetValue("ProNo02")
                    If Len(Pcc) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Pcc, TegWbb, TegWbb)
                    End If
                    Pcc = regk.GetValue("ProNo03")
                    If Len(Pcc) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Pcc, TegWbb, TegWbb)
                    End If
                    Pcc = regk.GetValue("ProNo04")
                    If Len(Pcc) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(Pcc, TegWbb, TegWbb)
                    End If
                End If
                ' PTypeChk stays 1 here unless PasswordCHK10 changes it, and that call is made
                ' only when the first decoded setting is not empty.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK10()
                End If
            End If
            ' Any branch above that ended with PTypeChk at 1 closes the form.
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If

        ' From here on, positions and pen widths are in millimetres. Font sizes still come from
        ' each Font's own unit.
        g.PageUnit = System.Drawing.GraphicsUnit.Millimeter

        ' HokokusyoBango 2 gives a left-aligned title framed by squares between two rules. Any
        ' other value gives a centred, larger title on a grey band with side lines. Both layouts
        ' are 180 wide and 10 high, starting at PTop.
        If HokokusyoBango = 2 Then
            ' '' 黒 
            PaF.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            g.DrawLine(PaF, PLeft, InjiTop, PLeft + 180, InjiTop)

            SFontHeight = 12
            SFont.Dispose()
            SFont = New System.Drawing.Font(InsatuFont, SFontHeight, System.Drawing.FontStyle.Regular)
            ' An MMkai value outside 1 to 3 leaves W holding whatever text it had before.
            If MMkai = 1 Then
                W = "□　改修　１階平面図　□"
            End If
            If MMkai = 2 Then
                W = "□　改修　２階平面図　□"
            End If
            If MMkai = 3 Then
                W = "□　改修　３階平面図　□"
            End If
            size = g.MeasureString(W, SFont, 5000, SFmt)
            Ls = PLeft + 5
            ' The band's midpoint is InjiTop + 5, so subtracting half the text height centres the
            ' title vertically.
            Ts = InjiTop + 5 - size.Height / 2

            g.DrawString(W, SFont, Brushes.Black, Ls, Ts)
            InjiTop = InjiTop + 10
            g.DrawLine(PaF, PLeft, InjiTop, PLeft + 180, InjiTop)
        Else
            ' '' 黒 
            PaF.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            '********************************
            Bsh.Color = System.Drawing.ColorTranslator.FromOle(RGB(208, 208, 208))
            PointW(1) = PLeft : PointW(2) = InjiTop
            PointW(3) = 180 : PointW(4) = 10
            g.FillRectangle(Bsh, PointW(1), PointW(2), PointW(3), PointW(4))

            g.DrawLine(PaF, PLeft, InjiTop, PLeft + 180, InjiTop)

            SFontHeight = 16
            SFont.Dispose()
            SFont = New System.Drawing.Font(InsatuFont, SFontHeight, System.Drawing.FontStyle.Regular)

            If MMkai = 1 Then

                W = "改修　１階平面図"
            End If
            If MMkai = 2 Then

                W = "改修　２階平面図"
            End If
            If MMkai = 3 Then

                W = "改修　３階平面図"
            End If
            size = g.MeasureString(W, SFont, 5000, SFmt)

            ' For example, a title 60 wide starts at PLeft + 60, which centres it in the 180
            ' width.
            Ls = PLeft + (180 - size.Width) / 2
            Ts = InjiTop + 5 - size.Height / 2

            g.DrawString(W, SFont, Brushes.Black, Ls, Ts)

            InjiTop = InjiTop + 10
            g.DrawLine(PaF, PLeft, InjiTop, PLeft + 180, InjiTop)

            ' InjiWW1 keeps the band's top edge so the side lines can join both rules.
            g.DrawLine(PaF, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(PaF, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        End If

        '' 単位
        SFontHeight = 9
        SFont.Dispose()
        SFont = New System.Drawing.Font(InsatuFont, SFontHeight, System.Drawing.FontStyle.Regular)
        ' The unit note is centred 3 below the lower rule, and its right edge sits at PLeft + 165.
        InjiTop = InjiTop + 3
        W = "( 長さの単位：㎜ )"
        size = g.MeasureString(W, SFont, 5000, SFmt)

        Ls = PLeft + 165 - size.Width
        Ts = InjiTop - size.Height / 2

        g.DrawString(W, SFont, Brushes.Black, Ls, Ts)


        SFontHeight = 9
        SFont.Dispose()
        SFont = New System.Drawing.Font(InsatuFont, SFontHeight, System.Drawing.FontStyle.Regular)

        PaF.Width = 0.2

        ' The legend column follows the printer's horizontal offset. For example, an offset of 3
        ' gives 302, and any offset over 5 gives 300. Text starts 10 to the right of that column.
        If PrOffsetX <= 5 Then
            X = 305 - PrOffsetX
        Else
            X = 300
        End If
        ' The three legend lines are skipped only for floor 1 when KonKozoWarimasi is 1.2. In
        ' every other case they print 3.5 apart.
        If MMkai = 1 And KonKozoWarimasi = 1.2 Then
        Else
            W = "＊"
            ' The height of one full-width character is measured once and used to centre each
            ' legend line vertically on InjiTop.
            size = g.MeasureString(W, SFont, 5000, SFmt)
            W = "壁接：壁仕様及び接合金物の改修"
            Ls = X + 10
            Ts = InjiTop - size.Height / 2
            g.DrawString(W, SFont, Brushes.Black, Ls, Ts)
            InjiTop = InjiTop + 3.5
            W = "壁　：壁仕様の改修"
            Ls = X + 10
            Ts = InjiTop - size.Height / 2
            g.DrawString(W, SFont, Brushes.Black, Ls, Ts)
            InjiTop = InjiTop + 3.5
            W = "接　：接合金物の改修"
            Ls = X + 10
            Ts = InjiTop - size.Height / 2
            g.DrawString(W, SFont, Brushes.Black, Ls, Ts)
        End If

        ''----------------------
        HeimenNo = 2
        ' Only the objects created in this method are released; the shared Brushes.Black is not
        ' disposed.
        SFont.Dispose()
        PaF.Dispose()
        Bsh.Dispose()
        SFmt.Dispose()
    End Sub


End Class
