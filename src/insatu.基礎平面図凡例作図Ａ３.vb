' Draws the title band and legend notes of the foundation plan onto the given Graphics in
' millimetres, but only after a gate that can close the form first. The gate takes one of two
' paths: if either helper executable sits beside the application, it reads a mode name, USBID and
' date from Ta5work.DAT in TempPath and looks for the matching running process; otherwise it reads
' encoded passwords and four-character registry values and leaves the final decision to
' PasswordCHK10. Drawing uses the class-wide fields PLeft, PTop, InjiTop, W, MMkai and CadData,
' and leaves InjiTop just below the units note and HeimenNo set to 4 for later code.
Imports System.Drawing.Printing                                'USE IN PRINT()
Imports Microsoft.Win32

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub 基礎平面図凡例作図Ａ３(ByVal g As Graphics)
        Dim i As Integer
        Dim fontX As Single
        Dim fontY As Single
        Dim fontXA As Object
        Dim Fontsys As Drawing.Font

        Dim SelectPoint(2) As Point
        SelectPoint(0) = New Point(-3000, -3000)
        SelectPoint(1) = New Point(-1000, -3000)
        SelectPoint(2) = New Point(-2500, -500)

        Dim kei1(4) As Single
        Dim fillBrush As Drawing.SolidBrush
        Dim fillColor As System.Drawing.Color
        Dim sf As New StringFormat
        Dim szf As SizeF

        Dim FontSizeA As Single
        Dim fontinsatu As Font

        Dim PENINJI As Pen
        PENINJI = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))

        fillBrush = New Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        FontSizeA = 9
        Fontsys = New System.Drawing.Font(InsatuFont, FontSizeA, FontStyle.Regular)
        Dim DirC As String
        Dim ProC As Process
        ' A PTypeChk of 1 on entry skips the whole gate and goes straight to drawing.
        If PTypeChk = 1 Then GoTo DepartPCOK
        ' With neither helper executable in the startup folder, the registry path at CheckMode1
        ' decides instead.
        If Dir(Application.StartupPath & "\Ta5HspCk2.exe") = "" And Dir(Application.StartupPath & "\Ta5HspCk1.exe") = "" Then GoTo CheckMode1  'ＣＡＤ起動でない時
        DirC = Dir(TempPath & "Ta5work.DAT")            'Ta5work.DAT
        ' A missing work file sets PTypeChk to 1, so DepartPC closes the form.
        If DirC = "" Then
            PTypeChk = 1
            GoTo DepartPC
        End If
        ' The work file is read as three lines in a fixed order: mode name, USBID, then a date
        ' that must parse as a Date.
        fileNO = FreeFile()
        Dim DatT As String
        FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
        DatT = LineInput(fileNO)
        USBID = LineInput(fileNO)
        Dim DatU As Date
        DatU = LineInput(fileNO)
        FileClose(fileNO)
        If DatT = "一般耐震診断" Then
            Dim myProcesses() As System.Diagnostics.Process
            myProcesses = System.Diagnostics.Process.GetProcesses()
            For Each ProC In myProcesses
                If ProC.ProcessName = "Ta5HspCk1" Then
                    ' The process counts only when the file's date is less than one whole day from
                    ' Datechk in either direction; otherwise PTypeChk falls back to 1.
                    If Math.Abs(DateDiff("d", Datechk, DatU)) < 1 Then
                        PTypeChk = 859746220
                        GoTo ProcChkOK1
                    Else
                        PTypeChk = 1
                        GoTo ProcChkOK1
                    End If
                End If
            Next
            ' Reached only when no process with the matching name is running.
            PTypeChk = 1
ProcChkOK1:
        ElseIf DatT = "精密耐震診断" Then
            Dim myProcesses() As System.Diagnostics.Process
            myProcesses = System.Diagnostics.Process.GetProcesses()
            For Each ProC In myProcesses
                If ProC.ProcessName = "Ta5HspCk2" Then
                    If Math.Abs(DateDiff("d", Datechk, DatU)) < 1 Then
                        PTypeChk = 859746225
                        GoTo ProcChkOK2
                    Else
                        PTypeChk = 1
                        GoTo ProcChkOK2
                    End If
                End If
            Next
            PTypeChk = 1
ProcChkOK2:
        Else
            ' Any other mode name in the work file leads to closing at DepartPC.
            PTypeChk = 1
        End If
        GoTo DepartPC
CheckMode1:
        PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
        ' No stored password closes the form.
        If PASSWORD1 = "" Then Me.Close()
        ' The stored value is Base64 text; decoding it as UTF-8 gives the password string.
        Dim bufPass As Byte() = System.Convert.FromBase64String(PASSWORD1)
        PASSWORD1 = System.Text.Encoding.UTF8.GetString(bufPass)
        PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
        ' PASSWORD3 is optional, so an empty setting skips its decoding.
        If PASSWORD3 = "" Then GoTo CheckModeOK1
        Dim bufPass1 As Byte() = System.Convert.FromBase64String(PASSWORD3)
        PASSWORD3 = System.Text.Encoding.UTF8.GetString(bufPass1)
CheckModeOK1:
        Dim RegSTR As String

        Time_PASSWORD(0) = ""
        RegSTR = GetSetting("MineLix", "Settei", "Ktsc01")          'Key名:Ktsc01 値:JC
        ' Only a value exactly four characters long adds to Time_PASSWORD(0); Mid$ takes TegWbb
        ' characters starting at position TegWbb, so a missing or wrongly sized key adds nothing.
        If Len(RegSTR) = 4 Then
            Time_PASSWORD(0) = Mid$(RegSTR, TegWbb, TegWbb)
        End If
        RegSTR = GetSetting("MineLix", "Settei", "Ktsc02")          'Key名:Ktsc02 値:PC
        If Len(RegSTR) = 4 Then
            Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(RegSTR, TegWbb, TegWbb)
        End If
        RegSTR = GetSetting("MineLix", "Settei", "Ktsc03")          'Key名:Ktsc03 値:JC
        If Len(RegSTR) = 4 Then
            Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(RegSTR, TegWbb, TegWbb)
        End If
        RegSTR = GetSetting("MineLix", "Settei", "Ktsc04")          'Key名:Ktsc04 値:PC
        If Len(RegSTR) = 4 Then
            Time_PASSWORD(0) = Time_PASSWORD(0) & Mid$(RegSTR, TegWbb, TegWbb)
        End If
        Time_PASSWORD(3) = ""
        Dim MyReg1 As RegistryKey = Registry.CurrentUser
        MyReg1 = MyReg1.OpenSubKey(abkTaPw)
        ' Without the abkTaPw subkey under HKEY_CURRENT_USER, Time_PASSWORD(3) stays empty.
        If MyReg1 Is Nothing Then GoTo CheckModeOK2
        RegSTR = CType(MyReg1.GetValue("ProNo01"), String)  'Key名:ProNo01 値:JC起動時間
        If Len(RegSTR) = 4 Then
            Time_PASSWORD(3) = Mid$(RegSTR, TegWbb, TegWbb)
        End If
        RegSTR = CType(MyReg1.GetValue("ProNo02"), String)  'Key名:ProNo02 値:PC起動時間
        If Len(RegSTR) = 4 Then
            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(RegSTR, TegWbb, TegWbb)
        End If
        RegSTR = CType(MyReg1.GetValue("ProNo03"), String)  'Key名:ProNo03 値:JC起動時間
        If Len(RegSTR) = 4 Then
            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(RegSTR, TegWbb, TegWbb)
        End If
        RegSTR = CType(MyReg1.GetValue("ProNo04"), String)  'Key名:ProNo04 値:PC起動時間
        If Len(RegSTR) = 4 Then
            Time_PASSWORD(3) = Time_PASSWORD(3) & Mid$(RegSTR, TegWbb, TegWbb)
        End If
CheckModeOK2:
        ' PTypeChk is reset to 1 here, so the form closes at DepartPC unless PasswordCHK10 changes
        ' it.
        PTypeChk = 1
        If PASSWORD1 <> "" Then
            Call PasswordCHK10()
        End If
DepartPC:
        If PTypeChk = 1 Then Me.Close()
DepartPCOK:
        '*********************************
        g.PageUnit = GraphicsUnit.Millimeter
        ' Report type 2 gets a plain band, 180 mm wide and 10 mm high, with the title at 12 pt
        ' near the left edge; any other value gets a grey, boxed band with a centred 16 pt title.
        If HokokusyoBango = 2 Then
            PENINJI.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            g.DrawLine(PENINJI, PLeft, InjiTop, PLeft + 180, InjiTop)
            FontSizeA = 12
            fontinsatu = New Font(InsatuFont, FontSizeA, FontStyle.Regular)
            ' W is assigned only when MMkai is 1; for any other floor W keeps whatever text it
            ' held before.
            If MMkai = 1 Then W = "□　基 礎 平 面 図　□"
            szf = g.MeasureString(W, fontinsatu, 5000, sf)
            fontX = PLeft + 5
            ' Subtracting half the text height from the band's midline centres the text vertically
            ' in the 10 mm band.
            fontY = InjiTop + 5 - szf.Height / 2
            g.DrawString(W, fontinsatu, Brushes.Black, fontX, fontY)
            InjiTop = InjiTop + 10
            g.DrawLine(PENINJI, PLeft, InjiTop, PLeft + 180, InjiTop)
        Else
            PENINJI.Width = 0.3
            InjiTop = PTop
            InjiWW1 = InjiTop
            fillColor = System.Drawing.ColorTranslator.FromOle(RGB(208, 208, 208))
            fillBrush.Color = fillColor
            kei1(1) = PLeft
            kei1(2) = InjiTop
            kei1(3) = 180
            kei1(4) = 10
            g.FillRectangle(fillBrush, kei1(1), kei1(2), kei1(3), kei1(4))
            g.DrawLine(PENINJI, PLeft, InjiTop, PLeft + 180, InjiTop)
            FontSizeA = 16
            fontinsatu = New Font(InsatuFont, FontSizeA, FontStyle.Regular)
            If MMkai = 1 Then W = "　基 礎 平 面 図　"
            szf = g.MeasureString(W, fontinsatu, 5000, sf)
            ' Centring example: a 60 mm wide title gives fontX = PLeft + (180 − 60) / 2 = PLeft +
            ' 60.
            fontX = PLeft + (180 - szf.Width) / 2
            fontY = InjiTop + 5 - szf.Height / 2
            g.DrawString(W, fontinsatu, Brushes.Black, fontX, fontY)
            InjiTop = InjiTop + 10
            g.DrawLine(PENINJI, PLeft, InjiTop, PLeft + 180, InjiTop)
            ' The two vertical lines close the band into a box, which the type 2 branch leaves
            ' open.
            g.DrawLine(PENINJI, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(PENINJI, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        End If

        Dim SetKadaiA As Integer
        SetKadaiA = 0
        ' Looks for any CadData row of type 4 on the current floor (column 8 equal to MMkai) whose
        ' column 26 is 1, and stops at the first one found.
        For i = 1 To LineCount
            If Val(CadData(i, 8)) = MMkai And Val(CadData(i, 0)) = 4 Then
                If Val(CadData(i, 26)) = 1 Then
                    SetKadaiA = 1
                    Exit For
                End If
            End If
        Next
        FontSizeA = 9
        ' Each font is disposed before a new one replaces it.
        fontinsatu.Dispose()
        fontinsatu = New Font(InsatuFont, FontSizeA, FontStyle.Regular)
        InjiTop = InjiTop + 3
        W = "( 長さの単位：㎜ )"
        szf = g.MeasureString(W, fontinsatu, 5000, sf)
        ' The units note ends 15 mm short of the right edge of the 180 mm band, 3 mm below it.
        fontX = PLeft + 165 - szf.Width
        fontY = InjiTop - szf.Height / 2
        g.DrawString(W, fontinsatu, Brushes.Black, fontX, fontY)
        FontSizeA = 9
        fontinsatu.Dispose()
        fontinsatu = New Font(InsatuFont, FontSizeA, FontStyle.Regular)
        PENINJI.Width = 0.2
        ' Example: PrOffsetX = 3 gives fontXA = 302; any offset above 5 uses 300.
        If PrOffsetX <= 5 Then
            fontXA = 305 - PrOffsetX
        Else
            fontXA = 300
        End If
        ' For floor 1 with KonKozoWarimasi equal to 1.2 the repair legend is never drawn.
        If MMkai = 1 And KonKozoWarimasi = 1.2 Then GoTo KaishuOK809
        If SetKadaiA <> 0 Then
            W = "＊"
            ' The asterisk is measured only to get the line height that positions the legend text.
            szf = g.MeasureString(W, fontinsatu, 5000, sf)
            W = "改：基礎の改修"
            fontX = fontXA + 10
            fontY = InjiTop - szf.Height / 2
            g.DrawString(W, fontinsatu, Brushes.Black, fontX, fontY)
        End If
KaishuOK809:
        ' Drawing objects created in this method are released here, on both paths to this label.
        fontinsatu.Dispose()
        Fontsys.Dispose()
        PENINJI.Dispose()
        fillBrush.Dispose()
        HeimenNo = 4
    End Sub

End Class
