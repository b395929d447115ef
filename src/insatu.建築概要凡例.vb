Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Drawing.Text
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Text

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

#Region "フィールド"
#End Region

#Region "プロシージャ"

#Region "建築概要　凡例 (共通)"
    ''' <summary>
    ''' Draws the header band of the building-overview section at the shared print position, after a
    ''' licence check that may close the form. If PTypeChk is not already 1, the check reads either
    ''' a work file plus a running helper process, or stored settings and a registry key, and it
    ''' leaves PTypeChk at 1 when it fails. The header is 180 mm wide and 10 mm tall, and its layout
    ''' depends on HokokusyoBango. Afterwards InjiTop is the band's bottom edge and InjiWW1 is its
    ''' top edge, so later drawing can continue below it.
    ''' </summary>
    Private Sub 建築概要凡例(ByVal g As Graphics)
        Dim G_Pen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim G_Brush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim G_Font_size As Single = 9 'フォントの大きさ
        Dim G_Font As New Font(InsatuFont, G_Font_size, FontStyle.Regular) 'フォント

        '座標計算設定
        Const G_Indent As Integer = 0 '凡例のインデント
        Const G_Line_gap As Integer = 5 'レベル（一番上を0とする）に対する各行の右上からの距離(mm)

        '描画のための座標設定
        Dim OLv0_x As Single 'レベル０のｘ座標
        Dim OLv0_y As Single 'レベル０のｙ座標
        Dim txt_x As Single 'テキスト描画のx座標
        Dim txt_y As Single 'テキスト描画のy座標
        Dim sf As New StringFormat 'テキスト描画の属性
        Dim sizef As SizeF '文字列表示サイズ取得用

        Dim caption_string As String '設定値読込用
        Dim p1 As System.Diagnostics.Process
        Dim p2 As System.Diagnostics.Process
        Dim pass() As Byte
        Dim regkey As RegistryKey
        Dim P(2) As Point '図形描画パスの座標
        P(0) = New Point(-3000, -3000)
        P(1) = New Point(-1000, -3000)
        P(2) = New Point(-2500, -500)
        Dim PP() As Point = P 'パスポイント配列
        Dim pIND(4) As Single


        If PTypeChk <> 1 Then
            ' Dir returns an empty string for a missing file, so this branch runs when either
            ' helper executable sits in the startup folder.
            If (Dir(Application.StartupPath & "\Ta5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ta5HspCk1.exe") <> "") Then
                '-------------パスワード取り込み
                '20230512
                If Not (Dir(TempPath & "Ta5work.DAT") = "") Then
                    Dim Time_WKSTR1 As String
                    Dim TIME_date As Date

                    fileNO = FreeFile()                 ' 空いているファイル番号を取得する
                    ' The work file is read as three lines in a fixed order: a mode text, the
                    ' USBID value and a date that is compared with Datechk.
                    FileOpen(fileNO, TempPath & "Ta5work.DAT", OpenMode.Input)
                    Time_WKSTR1 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    TIME_date = LineInput(fileNO)
                    FileClose(fileNO)

                    ' The mode text picks which helper process must be running. If that process is
                    ' found and its date is less than one day from Datechk, PTypeChk gets a fixed
                    ' code; otherwise it gets 1.
                    If Time_WKSTR1 = "一般耐震診断" Then

                        For Each p1 In System.Diagnostics.Process.GetProcesses()
                            If p1.ProcessName = "Ta5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, TIME_date)) < 1 Then
                                    PTypeChk = 859746220
                                Else
                                    PTypeChk = 1
                                End If
                                ' The jump skips the fallback assignment below, so that assignment
                                ' runs only when no process with that name was found.
                                GoTo LL0
                            End If
                        Next p1
                        PTypeChk = 1
LL0:

                    ElseIf Time_WKSTR1 = "精密耐震診断" Then
                        For Each p2 In System.Diagnostics.Process.GetProcesses()
                            If p2.ProcessName = "Ta5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, TIME_date)) < 1 Then
                                    PTypeChk = 859746225
                                Else
                                    PTypeChk = 1
                                End If
                                GoTo LL1
                            End If
                        Next p2
                        PTypeChk = 1
LL1:

                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                '-------------パスワード取り込み
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = vbNullString Then
                    Me.Close()
                End If

                ' The stored setting holds Base64 of UTF-8 text, so it is decoded back to a string
                ' here.
                pass = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(pass)
                PASSWORD3 = GetSetting(RG1REED, RG2REED, RG4REED)
                If PASSWORD3 = vbNullString Then
                Else
                    pass = Convert.FromBase64String(PASSWORD3)
                    PASSWORD3 = System.Text.Encoding.UTF8.GetString(pass)
                End If
                '-------------パスワード取り込み-----ここまで
                Time_PASSWORD(0) = ""
                caption_string = GetSetting("MineLix", "Settei", "Ktsc01")
                ' Each setting adds to the value only when it is exactly 4 characters long. Mid
                ' takes TegWbb characters starting at 1-based position TegWbb; for example, with
                ' TegWbb = 2, "abcd" gives "bc".
                If Len(caption_string) = 4 Then
                    Time_PASSWORD(0) = Mid(caption_string, TegWbb, TegWbb)
                End If
                caption_string = GetSetting("MineLix", "Settei", "Ktsc02")
                If Len(caption_string) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(caption_string, TegWbb, TegWbb)
                End If
                caption_string = GetSetting("MineLix", "Settei", "Ktsc03")
                If Len(caption_string) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(caption_string, TegWbb, TegWbb)
                End If
                caption_string = GetSetting("MineLix", "Settei", "Ktsc04")
                If Len(caption_string) = 4 Then
                    Time_PASSWORD(0) = Time_PASSWORD(0) & Mid(caption_string, TegWbb, TegWbb)
                End If

                '-------------レジストリ　読込終了---------------------
                Time_PASSWORD(3) = ""
                '20200826
                '----------------------------------------------パスワード取り込み
                regkey = Registry.CurrentUser
                regkey = regkey.OpenSubKey(abkTaPw)
                ' If the registry key is missing, Time_PASSWORD(3) stays empty. A missing value
                ' comes back as Nothing, which has length 0, so that part is skipped.
                If regkey Is Nothing Then
                Else
                    caption_string = regkey.GetValue("ProNo01")
                    If Len(caption_string) = 4 Then
                        Time_PASSWORD(3) = Mid(caption_string, TegWbb, TegWbb)
                    End If
                    caption_string = regkey.GetValue("ProNo02")
                    If Len(caption_string) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(caption_string, TegWbb, TegWbb)
                    End If
                    caption_string = regkey.GetValue("ProNo03")
                    If Len(caption_string) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(caption_string, TegWbb, TegWbb)
                    End If
                    caption_string = regkey.GetValue("ProNo04")
                    If Len(caption_string) = 4 Then
                        Time_PASSWORD(3) = Time_PASSWORD(3) & Mid(caption_string, TegWbb, TegWbb)
                    End If
                End If
                '------------------------------------------------ここまで-----------
                PTypeChk = 1 '20210330
                ' PTypeChk was just reset to 1, so the form is closed below unless PasswordCHK10
                ' sets another value.
                If PASSWORD1 <> vbNullString Then
                    PasswordCHK10()
                End If

            End If

            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If

        '座標系単位指定(mmを設定）
        g.PageUnit = GraphicsUnit.Millimeter

        If HokokusyoBango = 2 Then
            ' In this layout the title is 12 pt, indented 5 mm from the left, and the band has no
            ' grey fill and no side lines.
            G_Pen.Width = 0.3

            'ハトロン紙概要　GG_P
            '描画開始座標
            InjiTop = PTop
            InjiWW1 = InjiTop

            '１行目描画
            g.DrawLine(G_Pen, PLeft, InjiTop, PLeft + 180, InjiTop)

            G_Font_size = 12 'フォントの大きさ
            ' The old font is disposed before it is replaced, so the handle is not left open.
            G_Font.Dispose()
            G_Font = New Font(InsatuFont, G_Font_size, FontStyle.Regular) 'フォント
            W = "□　建築概要　□"
            sizef = g.MeasureString(W, G_Font, 5000, sf)
            txt_x = PLeft + (G_Indent + 5)
            ' The text is centred vertically on the band's middle, InjiTop + 5 mm; for example, a
            ' text height of 4 mm gives txt_y = InjiTop + 3.
            txt_y = InjiTop + G_Line_gap - sizef.Height / 2
            g.DrawString(W, G_Font, Brushes.Black, txt_x, txt_y)

            ' 2行目は凡例に記載する
            InjiTop = InjiTop + 10
            '2行目描画
            g.DrawLine(G_Pen, PLeft, InjiTop, PLeft + 180, InjiTop)

        Else
            G_Pen.Width = 0.3


            'ハトロン紙概要　GG_P
            '描画開始座標
            InjiTop = PTop
            InjiWW1 = InjiTop

            ' This layout fills the 10 mm band in light grey before the lines and the 16 pt title
            ' are drawn over it.
            G_Brush.Color = ColorTranslator.FromOle(RGB(208, 208, 208)) '"#D0D0D0"
            pIND(1) = PLeft
            pIND(2) = InjiTop
            pIND(3) = 180
            pIND(4) = 10
            g.FillRectangle(G_Brush, pIND(1), pIND(2), pIND(3), pIND(4))

            '１行目描画
            g.DrawLine(G_Pen, PLeft, InjiTop, PLeft + 180, InjiTop)

            G_Font_size = 16 'フォントの大きさ
            G_Font.Dispose()
            G_Font = New Font(InsatuFont, G_Font_size, FontStyle.Regular) 'フォント
            W = "建　築　物　概　要"
            sizef = g.MeasureString(W, G_Font, 5000, sf)
            ' The title is centred across the 180 mm width; for example, a 60 mm wide title starts
            ' at PLeft + 60.
            txt_x = PLeft + (180 - sizef.Width) / 2
            txt_y = InjiTop + G_Line_gap - sizef.Height / 2
            g.DrawString(W, G_Font, Brushes.Black, txt_x, txt_y)

            ' 2行目は凡例に記載する
            InjiTop = InjiTop + 10
            '2行目描画
            g.DrawLine(G_Pen, PLeft, InjiTop, PLeft + 180, InjiTop)

            'ここまで交点集約で描く
            'タテ線
            g.DrawLine(G_Pen, PLeft, InjiWW1, PLeft, InjiTop)
            ' The side lines join the top edge (InjiWW1) to the bottom edge (InjiTop) to close the
            ' frame.
            g.DrawLine(G_Pen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        End If
        ' The pen, brush and current font were all created here, so they are disposed here.
        G_Font.Dispose()
        G_Brush.Dispose()
        G_Pen.Dispose()
    End Sub
#End Region

#End Region

End Class
