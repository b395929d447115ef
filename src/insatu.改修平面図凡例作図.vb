' Draws the title band, unit note and retrofit legend of a printed floor-plan page onto a Graphics
' in millimetre units, after a licence gate that can close the form. When PTypeChk is not already
' 1, the gate either reads a work file and looks for a matching running helper process, or
' rebuilds password strings from stored settings and calls PasswordCHK10. A final PTypeChk of 1
' closes the form. The band's style follows HokokusyoBango and MMkai, and the legend's position
' follows HeimenBairitu, DanperUMUchk and PrOffsetX, using shared layout state such as PLeft,
' PTop, InjiTop and W.
Imports Microsoft.Win32
Imports System.Drawing
Imports Microsoft.VisualBasic

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to 2 at the end of 改修平面図凡例作図; nothing in this method reads it.
    ''' </summary>
    Private HeimenNo As Object

    Private Sub 改修平面図凡例作図(ByVal g As Graphics)
        ' Pen, brush and font are disposed at the end; the font is rebuilt several times below,
        ' each time disposing the previous one first.
        Dim MyPen As New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim MYbrush As New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim FontPoint As Single = 9
        Dim MyFont As New Font(Module1.InsatuFont, FontPoint, FontStyle.Regular)

        Dim Points() As Point = {New Point(-3000, -3000), New Point(-1000, -3000), New Point(-2500, -500)}

        ' Only indices 1 to 4 are used, as left, top, width and height of the grey title band.
        Dim Rect(4) As Single
        Dim sf As New StringFormat()
        Dim length As SizeF

        ' The gate runs only when PTypeChk is not 1; when it is already 1 the gate is skipped and
        ' drawing goes ahead.
        If Module1.PTypeChk <> 1 Then
            ' If either helper executable sits beside the application, the work-file path is
            ' taken; otherwise the stored-settings path is taken.
            If Dir(Application.StartupPath & "\" & "Ta5HspCk2.exe", vbNormal) <> "" _
            Or Dir(Application.StartupPath & "\" & "Ta5HspCk1.exe", vbNormal) <> "" Then
                If Dir(TempPath & "Ta5work.DAT", vbNormal) <> "" Then
                    Dim Chk_A As String
                    Dim Chk_B As Date
                    fileNO = FreeFile()
                    ' The work file must hold three lines in this order: a mode label, USBID and a
                    ' date; CDate throws if the third line is not a date.
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    Chk_A = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Chk_B = CDate(LineInput(fileNO))
                    FileClose(fileNO)
                    ' The mode label chooses which helper process must be running; any other label
                    ' gives PTypeChk = 1.
                    If Chk_A = "一般耐震診断" Then
                        Dim ps() As Process
                        ps = System.Diagnostics.Process.GetProcesses()
                        Dim p As Process
                        For Each p In ps
                            If p.ProcessName = "Ta5HspCk1" Then
                                ' DateDiff in days below 1 in magnitude means Chk_B falls on the
                                ' same day as Datechk.
                                If Math.Abs(DateDiff("d", Datechk, Chk_B)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                ' The jump skips the fallback at the line after the loop, which
                                ' sets PTypeChk = 1 when no matching process is found.
                                GoTo TEGT03
                            End If
                        Next
                        PTypeChk = 1
TEGT03:
                    ElseIf Chk_A = "精密耐震診断" Then
                        Dim ps() As Process
                        ps = System.Diagnostics.Process.GetProcesses()
                        Dim p As Process
                        For Each p In ps
                            If p.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, Chk_B)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo TEGT04
                            End If
                        Next
                        PTypeChk = 1
TEGT04:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' An empty setting requests the form to close; the Base64 decode that follows
                ' throws if the stored text is not valid Base64.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then Me.Close()
                Dim bytPass As Byte()
                bytPass = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytPass)

                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                ' An empty second setting skips its decode and leaves PASSWORD3 empty.
                If PASSWORD3 = "" Then GoTo TEGT02
                bytPass = System.Convert.FromBase64String(PASSWORD3)
                PASSWORD3 = System.Text.Encoding.UTF8.GetString(bytPass)
TEGT02:
                Time_PASSWORD(0) = ""
                Dim KWrie As String
                KWrie = GetSetting("MineLix", "Settei", "Ktsc01", "")
                ' Only values of exactly four characters contribute; from each, Mid takes TegWbb
                ' characters starting at position TegWbb, and the four pieces are joined in order.
                If Len(KWrie) = 4 Then
                    Time_PASSWORD(0) = Mid(KWrie, TegWbb, TegWbb)
                End If
                KWrie = GetSetting("MineLix", "Settei", "Ktsc02", "")
                If Len(KWrie) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(KWrie, TegWbb, TegWbb)
                End If
                KWrie = GetSetting("MineLix", "Settei", "Ktsc03", "")
                If Len(KWrie) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(KWrie, TegWbb, TegWbb)
                End If
                KWrie = GetSetting("MineLix", "Settei", "Ktsc04", "")
                If Len(KWrie) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(KWrie, TegWbb, TegWbb)
                End If

                Time_PASSWORD(3) = ""
                Dim currentUserKye As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
                currentUserKye = currentUserKye.OpenSubKey(abkTaPw)
                ' A missing subkey leaves Time_PASSWORD(3) empty and goes straight to the final
                ' check.
                If currentUserKye Is Nothing Then GoTo TEGT01
                KWrie = currentUserKye.GetValue("ProNo01")
                If Len(KWrie) = 4 Then
                    Time_PASSWORD(3) = Mid(KWrie, TegWbb, TegWbb)
                End If
                KWrie = currentUserKye.GetValue("ProNo02")
                If Len(KWrie) = 4 Then
                    Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(KWrie, TegWbb, TegWbb)
                End If
                KWrie = currentUserKye.GetValue("ProNo03")
                If Len(KWrie) = 4 Then
                    Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(KWrie, TegWbb, TegWbb)
                End If
                KWrie = currentUserKye.GetValue("ProNo04")
                If Len(KWrie) = 4 Then
                    Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(KWrie, TegWbb, TegWbb)
                End If
TEGT01:
                ' PTypeChk is reset to 1 first, so the form closes unless PasswordCHK10 changes
                ' it.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    Call PasswordCHK10()
                End If
            End If
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If

        ' All coordinates and sizes from here on are millimetres.
        g.PageUnit = GraphicsUnit.Millimeter

        ' Report type 2 gives a 12 pt left-aligned bracketed title between two rules; any other
        ' type gives a grey 10 mm band with a 16 pt centred title and side rules.
        If HokokusyoBango = 2 Then
            MyPen.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            g.DrawLine(MyPen, PLeft, InjiTop, PLeft + 180, InjiTop)
            FontPoint = 12
            MyFont.Dispose()
            MyFont = New Font(Module1.InsatuFont, FontPoint, FontStyle.Regular)
            ' An MMkai outside 1 to 3 leaves W with whatever text it held before.
            If MMkai = 1 Then W = "□　改修　１階平面図　□"
            If MMkai = 2 Then W = "□　改修　２階平面図　□"
            If MMkai = 3 Then W = "□　改修　３階平面図　□"
            Dim Xx1 As Single
            Dim Yy1 As Single
            length = g.MeasureString(W, MyFont, 5000, sf)

            Xx1 = PLeft + 5
            ' InjiTop + 5 is the middle of the 10 mm band, so subtracting half the text height
            ' centres the title vertically.
            Yy1 = InjiTop + 5 - (length.Height / 2)
            g.DrawString(W, MyFont, Brushes.Black, Xx1, Yy1)

            InjiTop += 10
            g.DrawLine(MyPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        Else
            MyPen.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop

            MYbrush.Color = System.Drawing.ColorTranslator.FromOle(RGB(208, 208, 208))
            Rect(1) = PLeft
            Rect(2) = InjiTop
            Rect(3) = 180
            Rect(4) = 10
            g.FillRectangle(MYbrush, Rect(1), Rect(2), Rect(3), Rect(4))
            g.DrawLine(MyPen, PLeft, InjiTop, PLeft + 180, InjiTop)
            FontPoint = 16
            MyFont.Dispose()
            MyFont = New Font(Module1.InsatuFont, FontPoint, FontStyle.Regular)
            If MMkai = 1 Then W = "改修　１階平面図"
            If MMkai = 2 Then W = "改修　２階平面図"
            If MMkai = 3 Then W = "改修　３階平面図"
            Dim Xx1 As Single
            Dim Yy1 As Single
            length = g.MeasureString(W, MyFont, 5000, sf)

            ' Horizontal centring within the 180 mm width: a 60 mm wide title starts at PLeft +
            ' 60.
            Xx1 = PLeft + ((180 - length.Width) / 2)
            Yy1 = InjiTop + 5 - (length.Height / 2)
            g.DrawString(W, MyFont, Brushes.Black, Xx1, Yy1)

            InjiTop += 10
            g.DrawLine(MyPen, PLeft, InjiTop, PLeft + 180, InjiTop)
            g.DrawLine(MyPen, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(MyPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        End If
        FontPoint = 9
        MyFont.Dispose()
        MyFont = New Font(Module1.InsatuFont, FontPoint, FontStyle.Regular)
        ' The unit note sits 3 mm below the band, its right edge at PLeft + 165 and its centre on
        ' InjiTop.
        InjiTop += 3

        W = "( 長さの単位：㎜ )"
        Dim Xx As Single
        Dim Yy As Single

        length = g.MeasureString(W, MyFont, 5000, sf)
        Xx = (PLeft + 165) - length.Width
        Yy = InjiTop - (length.Height / 2)
        g.DrawString(W, MyFont, Brushes.Black, Xx, Yy)

        FontPoint = 9
        MyFont.Dispose()
        MyFont = New Font(Module1.InsatuFont, FontPoint, FontStyle.Regular)

        Dim X1, Y1 As Integer
        Dim X2, Y2 As Single
        MyPen.Width = 0.2
        ' At scale 1 the legend sits low on the page, farther left when DanperUMUchk is set;
        ' otherwise it sits near the top at about 300 mm. A PrOffsetX of 3 gives X1 = 60 - 3 = 57,
        ' and any value above 5 is held at 55. X1 and Y1 are Integer, so fractional results are
        ' rounded.
        If HeimenBairitu = 1 Then
            If DanperUMUchk = False Then
                If PrOffsetX <= 5 Then
                    X1 = 60 - PrOffsetX
                Else
                    X1 = 55
                End If
                Y1 = PTop + 195
            Else
                If PrOffsetX <= 5 Then
                    X1 = 22 - PrOffsetX
                Else
                    X1 = 17
                End If
                Y1 = PTop + 195
            End If
        Else
            If PrOffsetX <= 5 Then
                X1 = 305 - PrOffsetX
            Else
                X1 = 300
            End If
            Y1 = PTop + 30
        End If
        ' The legend is left out only for the first floor when KonKozoWarimasi is exactly 1.2.
        If MMkai = 1 And KonKozoWarimasi = 1.2 Then

        Else
            W = "＊"
            ' Measuring a single character gives one text height, so all three legend lines use
            ' the same vertical offset.
            length = g.MeasureString(W, MyFont, 5000, sf)
            ' The three lines are 3.5 mm apart, each starting 10 mm right of X1.
            InjiTop = Y1 + 3.5
            W = "壁接：壁仕様及び接合金物の改修"
            X2 = X1 + 10
            Y2 = InjiTop - (length.Height / 2)
            g.DrawString(W, MyFont, Brushes.Black, X2, Y2)

            InjiTop += 3.5
            W = "壁　：壁仕様の改修"
            X2 = X1 + 10
            Y2 = InjiTop - (length.Height / 2)
            g.DrawString(W, MyFont, Brushes.Black, X2, Y2)

            InjiTop += 3.5
            W = "接　：接合金物の改修"
            X2 = X1 + 10
            Y2 = InjiTop - (length.Height / 2)
            g.DrawString(W, MyFont, Brushes.Black, X2, Y2)

        End If
        HeimenNo = 2
        MyFont.Dispose()
        MyPen.Dispose()
        MYbrush.Dispose()

    End Sub

End Class
