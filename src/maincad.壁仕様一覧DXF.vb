Option Strict Off
Option Explicit On

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ＤＸＦの壁仕様一覧（KabeYoso 行 0～19）を dInjiLeft・dInjiTop から書く。
    ''' </summary>
    Private Sub 壁仕様一覧1DXF()
        Call 壁仕様一覧DXF("壁仕様一覧（１）", 0, 19)
    End Sub

    ''' <summary>
    ''' ＤＸＦの壁仕様一覧（KabeYoso 行 20～39）を dInjiLeft・dInjiTop から書く。
    ''' </summary>
    Private Sub 壁仕様一覧2DXF()
        Call 壁仕様一覧DXF("壁仕様一覧（２）", 20, 39)
    End Sub

    ''' <summary>
    ''' 表題、見出し（記号・壁仕様・基準耐力）と、耐力（列 6）が有る行ごとに記号（列 0）、仕様（列 1）、
    ''' 耐力 kN/m を一行ずつ、行の間に罫線を引いて書く。
    ''' </summary>
    Private Sub 壁仕様一覧DXF(ByVal Midasi As String, ByVal Gyo1 As Integer, ByVal Gyo2 As Integer)
        Dim i As Integer

        ' Group code 10 carries the insertion X, 20 the Y, 40 the text height and 1 the text
        ' itself, as in a DXF TEXT entity.
        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            PrintLine(fileNO, dInjiLeft + 7600)
        Else
            ' The title is centred in an 18000-wide span, taking its width as 2800 × dMojiP; with
            ' dMojiP = 1 this gives dInjiLeft + 7600, the same as CAD type 1.
            PrintLine(fileNO, dInjiLeft + (18000 - (2800 * dMojiP)) / 2)
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop - 400)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, "400")
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, Midasi)
        Call DXF_Hakidasi2()
        dInjiTop = dInjiTop - 600
        Call DXF_Hakidasi3()
        ' dInjiTop is shared state and only decreases, so each call leaves it below its table and
        ' the next table starts there.
        dInjiTop = dInjiTop - dKaigyo1 - 25
        壁仕様一覧DXF文字("記号", 750)
        壁仕様一覧DXF文字("壁仕様", 7000)
        壁仕様一覧DXF文字("基準耐力(kN/m)", 15500)
        dInjiTop = dInjiTop - dKaigyo2 - 25
        Call DXF_Hakidasi3()

        For i = Gyo1 To Gyo2
            ' Val returns 0 for blank or non-numeric text, so such rows produce no line and no
            ' rule.
            If Val(KabeYoso(i, 6)) > 0 Then
                dInjiTop = dInjiTop - dKaigyo3 - 25
                壁仕様一覧DXF文字(CStr(KabeYoso(i, 0)), 750)
                壁仕様一覧DXF文字(CStr(KabeYoso(i, 1)), 7000)
                壁仕様一覧DXF文字(Format(Val(KabeYoso(i, 6)), "0.00"), 15500)
                dInjiTop = dInjiTop - dKaigyo2
                Call DXF_Hakidasi31()
            End If
        Next i
        Call DXF_Hakidasi3()
    End Sub

    ''' <summary>
    ''' 文字 s を、中心 dInjiLeft + Naka、高さ dInjiTop に一つ書く。
    ''' </summary>
    Private Sub 壁仕様一覧DXF文字(ByVal s As String, ByVal Naka As Single)
        Call DXF_Hakidasi1()
        PrintLine(fileNO, " 10")
        If DxfCADType = 1 Then
            ' The start X is shifted left by half the estimated width; e.g. Naka 750, a
            ' two-character string and dMojiH 200 give dInjiLeft + 550.
            PrintLine(fileNO, dInjiLeft + Naka - Len(s) * dMojiH / 2)
        Else
            PrintLine(fileNO, dInjiLeft + Naka - Len(s) * dMojiH * dMojiP / 2)
        End If
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, dInjiTop)
        PrintLine(fileNO, " 40")
        PrintLine(fileNO, dMojiH)
        PrintLine(fileNO, "  1")
        PrintLine(fileNO, s)
        Call DXF_Hakidasi2()
    End Sub

End Class
