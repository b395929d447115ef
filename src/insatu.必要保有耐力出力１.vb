Option Strict Off
Option Explicit On

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 使用許諾の確認：maincad の PasswordCHK17 を使い、PTypeChk を決める。
    ''' </summary>
    Private Sub PasswordCHK17()
        ' The check is handed to maincad, so its result comes through the shared PTypeChk.
        maincad.PasswordCHK17()
    End Sub

    ''' <summary>
    ''' 使用許諾の確認（横長の用紙）：PasswordCHK17 と同じ確認。
    ''' </summary>
    Private Sub PasswordCHK23()
        ' The landscape-paper check calls the same maincad routine as PasswordCHK17.
        maincad.PasswordCHK17()
    End Sub

    '*******************************************
    '       必要保有耐力  印刷１　　(一般診断)
    '*******************************************
    Private Sub 必要保有耐力出力１(ByVal g As Graphics)
        ' 階ごとに床面積、必要耐力、方向ごとの保有耐力・配置低減・評点を表にする。
        Dim P1 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        ' This light-grey brush fills the 10 mm title band.
        Dim Brush1 As New SolidBrush(ColorTranslator.FromOle(RGB(208, 208, 208)))
        Dim Font2 As Font
        Dim sf As New StringFormat
        Dim Titlesize As SizeF
        Dim InjiWW1 As Single
        Dim i As Integer
        Dim Kai As Integer
        Dim Hoyu, Teigen As Object
        Dim Midasi() As String = {"階", "床面積(㎡)", "必要耐力(kN)", "方向", "保有耐力(kN)", "配置低減", "低減後(kN)", "評点"}
        ' Each entry is the column-centre x offset in mm from PLeft, with the same index as the
        ' heading in Midasi.
        Dim Yoko() As Single = {8, 28, 50, 70, 92, 117, 140, 165}

        g.PageUnit = GraphicsUnit.Millimeter
        P1.Width = 0.3
        InjiTop = PTop
        InjiWW1 = InjiTop

        g.FillRectangle(Brush1, PLeft, InjiTop, 180, 10)
        g.DrawRectangle(P1, PLeft, InjiTop, 180, 10)
        Font2 = New Font(InsatuFont, 16, FontStyle.Regular)
        Titlesize = g.MeasureString("必 要 耐 力 ・ 保 有 耐 力", Font2, 5000, sf)
        g.DrawString("必 要 耐 力 ・ 保 有 耐 力", Font2, Brushes.Black, PLeft + (180 - Titlesize.Width) / 2, InjiTop + 5 - Titlesize.Height / 2)
        InjiTop += 10

        ' Only the title is printed unless PTypeChk equals one of four fixed codes, or Siyoban5 is
        ' non-empty and PrintkakuninChk3 is 47.
        If PTypeChk <> 859746225 And PTypeChk <> 759746315 And PTypeChk <> 859746220 And PTypeChk <> 759746300 And (Siyoban5 = "" Or PrintkakuninChk3 <> 47) Then Exit Sub

        Font2 = New Font(InsatuFont, 9, FontStyle.Regular)
        InjiTop += 5
        InjiWW1 = InjiTop
        g.DrawLine(P1, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' The heading row is 8 mm tall, and its labels are centred 4 mm below its top line.
        InjiTop += 4
        For i = 0 To Midasi.Length - 1
            Titlesize = g.MeasureString(Midasi(i), Font2, 5000, sf)
            g.DrawString(Midasi(i), Font2, Brushes.Black, PLeft + Yoko(i) - Titlesize.Width / 2, InjiTop - Titlesize.Height / 2)
        Next i
        InjiTop += 4
        g.DrawLine(P1, PLeft, InjiTop, PLeft + 180, InjiTop)

        P1.Width = 0.1
        ' Floors are listed from Kaidate + 1 down to 1. Each floor gets two 7 mm rows, X first and
        ' then Y, and each row moves 3.5 mm to its text centre and another 3.5 mm to its bottom
        ' line.
        For Kai = Kaidate + 1 To 1 Step -1
            For i = 0 To 1
                InjiTop += 3.5
                If i = 0 Then
                    必要保有耐力出力１文字(g, Font2, Format(Kai, "0") & "階", PLeft + Yoko(0))
                    If TyokuYukaMensekiChk = True Then
                        必要保有耐力出力１文字(g, Font2, Format(TyokuYukaMenseki(Kai), "0.00"), PLeft + Yoko(1))
                    Else
                        必要保有耐力出力１文字(g, Font2, Format(SumYukaMenseki(Kai), "0.00"), PLeft + Yoko(1))
                    End If
                    必要保有耐力出力１文字(g, Font2, Format(HituyoTairyoku(Kai), "0.00"), PLeft + Yoko(2))
                    Hoyu = SumKabeRyoXK(Kai) + SumZatuKabeRyoXK(Kai)
                    Teigen = HaitiTeigenX(Kai)
                    必要保有耐力出力１文字(g, Font2, "Ｘ", PLeft + Yoko(3))
                    必要保有耐力出力１文字(g, Font2, Format(HanteiKabeRyoXK(Kai), "0.00"), PLeft + Yoko(6))
                    ' The score is truncated to two decimals after adding 0.01; for example, 12.34
                    ' / 10 gives 123.41, which becomes 123 and prints as 1.23. When the required
                    ' strength is 0, the cell is left blank, so there is no division by zero.
                    If HituyoTairyoku(Kai) > 0 Then 必要保有耐力出力１文字(g, Font2, Format(Fix(HanteiKabeRyoXK(Kai) * 100 / HituyoTairyoku(Kai) + 0.01) / 100, "0.00"), PLeft + Yoko(7))
                Else
                    Hoyu = SumKabeRyoYK(Kai) + SumZatuKabeRyoYK(Kai)
                    Teigen = HaitiTeigenY(Kai)
                    必要保有耐力出力１文字(g, Font2, "Ｙ", PLeft + Yoko(3))
                    必要保有耐力出力１文字(g, Font2, Format(HanteiKabeRyoYK(Kai), "0.00"), PLeft + Yoko(6))
                    If HituyoTairyoku(Kai) > 0 Then 必要保有耐力出力１文字(g, Font2, Format(Fix(HanteiKabeRyoYK(Kai) * 100 / HituyoTairyoku(Kai) + 0.01) / 100, "0.00"), PLeft + Yoko(7))
                End If
                必要保有耐力出力１文字(g, Font2, Format(Hoyu, "0.00"), PLeft + Yoko(4))
                必要保有耐力出力１文字(g, Font2, Format(Teigen, "0.000"), PLeft + Yoko(5))
                InjiTop += 3.5
                If i = 0 Then
                    ' Below the X row, the line starts 10 mm left of the direction column, so the
                    ' floor, area and strength columns stay merged across both rows; below the Y
                    ' row, a full-width line separates the floors.
                    g.DrawLine(P1, PLeft + Yoko(3) - 10, InjiTop, PLeft + 180, InjiTop)
                Else
                    g.DrawLine(P1, PLeft, InjiTop, PLeft + 180, InjiTop)
                End If
            Next i
        Next Kai

        P1.Width = 0.3
        g.DrawLine(P1, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(P1, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(P1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
    End Sub

    ''' <summary>
    ''' The text is centred horizontally on x and vertically on the shared InjiTop, so the caller
    ''' must move InjiTop before each call.
    ''' </summary>
    Private Sub 必要保有耐力出力１文字(ByVal g As Graphics, ByVal f As Font, ByVal s As String, ByVal x As Single)
        Dim sf As New StringFormat
        Dim sz As SizeF = g.MeasureString(s, f, 5000, sf)
        g.DrawString(s, f, Brushes.Black, x - sz.Width / 2, InjiTop - sz.Height / 2)
    End Sub

End Class
