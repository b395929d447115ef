' Draws two kinds of annotation onto the shared Graphics g. HariSiyoHyoji labels the single wall
' record selected by KabeNumber: the type code in column 0 picks the text, and columns 1 to 4 hold
' the end points that decide where it goes and whether it is rotated. KanaguHyoji walks every
' record and draws a filled, outlined triangle for each type-200 record on floor Kaisu. The
' direction and colour of each triangle come from column 10. Each routine disposes the GDI objects
' it creates on every exit path.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.Win32
Imports System.IO    'ファイル書込コマンド用

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

''' <summary>
''' Draws the text label for wall record KabeNumber, choosing among horizontal, vertical and sloped
''' placement by comparing its end points.
''' </summary>
Private Sub HariSiyoHyoji()
    Dim pointX, pointY As Single
    ' The base font size is 220, shrunk in inverse proportion once scaleFactor exceeds 0.04; for
    ' example, scaleFactor 0.08 gives Fix(220*0.04/0.08) = 110.
    Dim MojiSize As Integer = 220
    If scaleFactor > 0.04 Then
        MojiSize = CInt(Fix(MojiSize * 0.04 / scaleFactor))
    End If
    Dim textFont1 As New Font("ＭＳ Ｐゴシック", MojiSize, FontStyle.Regular)
    Dim Ssize As SizeF
    Dim textFormat1 As New StringFormat()
    Dim radius As Double
    Dim MojiUe As Double
    Dim SolidBrush1 As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0))) '文字色
    Dim MojiPrint As String = ""

    ' The label is drawn only in selection modes 1, 3 and 4; the brush, font and format are
    ' released before the early exit.
    If WorkSentakuSyile <> 1 And WorkSentakuSyile <> 3 And WorkSentakuSyile <> 4 Then textFont1.Dispose() : textFormat1.Dispose() : SolidBrush1.Dispose() : Exit Sub
    ' Codes 71 to 75 each map to one label; any other code leaves MojiPrint empty, and an empty
    ' string is still measured and drawn.
    If Val(CadData(KabeNumber, 0)) = 71 Then
        MojiPrint = "小壁"
    ElseIf Val(CadData(KabeNumber, 0)) = 72 Then
        MojiPrint = "差鴨"
    ElseIf Val(CadData(KabeNumber, 0)) = 73 Then
        MojiPrint = "貫構"
    ElseIf Val(CadData(KabeNumber, 0)) = 74 Then
        MojiPrint = "垂"
    ElseIf Val(CadData(KabeNumber, 0)) = 75 Then
        MojiPrint = "垂腰"
    End If
    ' Flips the y axis so text is not drawn mirrored, which is why every y below is negated; the
    ' matching flip at 91 must run before return, or later drawing on g stays inverted.
    g.ScaleTransform(1, -1)
    ' The measured width and height centre or offset the text; 3000 caps the layout width.
    Ssize = g.MeasureString(MojiPrint, textFont1, 3000, textFormat1)
    ' Equal y values mean a horizontal wall, so the text is centred on the midpoint x and sits 80
    ' units plus its height off the line.
    If Val(CadData(KabeNumber, 2)) = Val(CadData(KabeNumber, 4)) Then
        pointX = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2 - Ssize.Width / 2
        pointY = -Val(CadData(KabeNumber, 4)) - 80 - Ssize.Height
        g.DrawString(MojiPrint, textFont1, SolidBrush1, pointX, pointY)
    ElseIf Val(CadData(KabeNumber, 1)) = Val(CadData(KabeNumber, 3)) Then
        ' For a vertical wall with rotated text enabled, the origin moves to the midpoint
        ' (truncated to 0.1), rotates -90, draws, then undoes the rotation and translation in
        ' reverse order to restore g's transform.
        If YkabeMojiHyojiChk = True Then
            pointX = Fix(Val(CadData(KabeNumber, 3)) * 10) / 10
            pointY = Fix(-(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2 * 10) / 10
            g.TranslateTransform(pointX, pointY)
            g.RotateTransform(-90)
            g.DrawString(MojiPrint, textFont1, SolidBrush1, -Ssize.Width / 2, -Ssize.Height - 80)
            g.RotateTransform(90)
            g.TranslateTransform(-pointX, -pointY)
        Else
            ' Unrotated vertical text is placed to the left of the wall, 50 units plus the text
            ' width from x, and roughly centred on the midpoint y.
            pointX = Int(Val(CadData(KabeNumber, 3)) - 50) - Math.Round(Ssize.Width)
            pointY = -Int((Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2) - 30 - Math.Round(Ssize.Height / 2)
            g.DrawString(MojiPrint, textFont1, SolidBrush1, pointX, pointY)
        End If
    Else
        If NanameMojiHyojiChk = True Then
            ' The x values differ here because the vertical case was taken above, so the slope
            ' division is defined.
            radius = (Val(CadData(KabeNumber, 4)) - Val(CadData(KabeNumber, 2))) / (Val(CadData(KabeNumber, 3)) - Val(CadData(KabeNumber, 1)))
            radius = Math.Atan(radius)
            ' Converts to degrees truncated to 0.1. For slope -2, Atan gives -63.4, which the next
            ' step turns into 116.6 so steep downward text is not drawn upside down.
            MojiUe = Fix(radius * 1800 / Math.PI) / 10
            If MojiUe < -45 And MojiUe > -90 Then
                MojiUe = 180 + MojiUe
            End If
            pointX = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2
            pointY = -(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2
            g.TranslateTransform(pointX, pointY)
            ' The angle is negated because of the y flip at 38; the inverse rotation and
            ' translation afterwards restore the transform.
            g.RotateTransform(-MojiUe)
            g.DrawString(MojiPrint, textFont1, SolidBrush1, -Ssize.Width / 2, -Ssize.Height - 80)
            g.RotateTransform(MojiUe)
            g.TranslateTransform(-pointX, -pointY)
        Else
            ' Without rotation, walls whose x span is at least their y span get text above the
            ' midpoint; steeper walls take the branch at 85.
            If Math.Abs(Val(CadData(KabeNumber, 1)) - Val(CadData(KabeNumber, 3))) >= Math.Abs(Val(CadData(KabeNumber, 2)) - Val(CadData(KabeNumber, 4))) Then
                ' When column 2 is below column 4 the text ends at the midpoint, otherwise it
                ' starts there.
                If CadData(KabeNumber, 2) < CadData(KabeNumber, 4) Then
                    pointX = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2 - Ssize.Width
                    pointY = -(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2 - 30 - Ssize.Height
                    g.DrawString(MojiPrint, textFont1, SolidBrush1, pointX, pointY)
                Else
                    pointX = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2
                    pointY = -(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2 - 30 - Ssize.Height
                    g.DrawString(MojiPrint, textFont1, SolidBrush1, pointX, pointY)
                End If
            Else
                ' Steep walls put the text 50 units plus its width left of the midpoint,
                ' vertically centred.
                pointX = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2 - 50 - Ssize.Width
                pointY = -(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2 - 30 - Ssize.Height / 2
                g.DrawString(MojiPrint, textFont1, SolidBrush1, pointX, pointY)
            End If
        End If
    End If
    g.ScaleTransform(1, -1)
    textFont1.Dispose()
    textFormat1.Dispose()
    SolidBrush1.Dispose()
End Sub


''' <summary>
''' Draws a triangle marker for every type-200 record on the current floor Kaisu when DanperUMUchk
''' is set.
''' </summary>
Private Sub KanaguHyoji()
    Dim DJpointXY(3), DJpointZY(3) As Integer
    Dim i As Integer
    Dim myBrush As SolidBrush  '屋内ブラシ
    Dim DanJonpen As New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))

    Dim p(2) As Point

    p(0) = New Point(-3000, -3000)
    p(1) = New Point(-1000, -3000)
    p(2) = New Point(-2500, -500)

    myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))  '屋根は白色
    ' Both exits release the brush and pen created just above.
    If DanperUMUchk <> True Then myBrush.Dispose() : DanJonpen.Dispose() : Exit Sub
    If LineCount = 0 Then myBrush.Dispose() : DanJonpen.Dispose() : Exit Sub

    ' Records run from index 1 to LineCount, so index 0 is never visited.
    For i = 1 To LineCount
        If Val(CadData(i, 8)) = Kaisu And Val(CadData(i, 0)) = 200 Then
            ' The previous brush is released before a new one is assigned, so at most one brush is
            ' live at a time; 208 releases the last one.
            myBrush.Dispose()
            ' Column 10 codes 0 to 3 give green and 4 to 7 give yellow, with each pair sharing a
            ' direction. Here the apex sits Ykiten above the point and the base is Ytaka beyond
            ' it, 2*Yhaba wide. For example, x=1000, y=2000, Yhaba=50, Ykiten=100 and Ytaka=150
            ' give a base from (950,2250) to (1050,2250) and an apex at (1000,2100).
            If Val(CadData(i, 10)) = 0 Or Val(CadData(i, 10)) = 4 Then
                If Val(CadData(i, 10)) = 0 Then
                    myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 255, 0)))  '緑
                Else
                    myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 255, 0))) '黄色
                End If
                DJpointXY(0) = Int(Val(CadData(i, 1)) - Yhaba)
                DJpointZY(0) = Int(Val(CadData(i, 2)) + Ykiten + Ytaka)
                DJpointXY(1) = Int(Val(CadData(i, 1)) + Yhaba)
                DJpointZY(1) = Int(Val(CadData(i, 2)) + Ykiten + Ytaka)
                DJpointXY(2) = Int(Val(CadData(i, 1)))
                DJpointZY(2) = Int(Val(CadData(i, 2)) + Ykiten)

                Dim p1(2) As Point
                p1(0) = New Point(DJpointXY(0), DJpointZY(0))
                p1(1) = New Point(DJpointXY(1), DJpointZY(1))
                p1(2) = New Point(DJpointXY(2), DJpointZY(2))

                g.FillPolygon(myBrush, p1, Drawing2D.FillMode.Winding)
                g.DrawPolygon(Pens.Black, p1)

            ElseIf Val(CadData(i, 10)) = 1 Or Val(CadData(i, 10)) = 5 Then
                If Val(CadData(i, 10)) = 1 Then
                    myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 255, 0)))  '緑
                Else
                    myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 255, 0))) '黄色
                End If
                DJpointXY(0) = Int(Val(CadData(i, 1)) + Ykiten + Ytaka)
                DJpointZY(0) = Int(Val(CadData(i, 2)) - Yhaba)
                DJpointXY(1) = Int(Val(CadData(i, 1)) + Ykiten + Ytaka)
                DJpointZY(1) = Int(Val(CadData(i, 2)) + Yhaba)
                DJpointXY(2) = Int(Val(CadData(i, 1)) + Ykiten)
                DJpointZY(2) = Int(Val(CadData(i, 2)))

                Dim p2(2) As Point

                p2(0) = New Point(DJpointXY(0), DJpointZY(0))
                p2(1) = New Point(DJpointXY(1), DJpointZY(1))
                p2(2) = New Point(DJpointXY(2), DJpointZY(2))

                g.FillPolygon(myBrush, p2, Drawing2D.FillMode.Winding)
                g.DrawPolygon(Pens.Black, p2)

            ElseIf Val(CadData(i, 10)) = 2 Or Val(CadData(i, 10)) = 6 Then
                If Val(CadData(i, 10)) = 2 Then
                    myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 255, 0)))  '緑
                Else
                    myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 255, 0))) '黄色
                End If

                DJpointXY(0) = Int(Val(CadData(i, 1)) - Yhaba)
                DJpointZY(0) = Int(Val(CadData(i, 2)) - Ykiten - Ytaka)
                DJpointXY(1) = Int(Val(CadData(i, 1)) + Yhaba)
                DJpointZY(1) = Int(Val(CadData(i, 2)) - Ykiten - Ytaka)
                DJpointXY(2) = Int(Val(CadData(i, 1)))
                DJpointZY(2) = Int(Val(CadData(i, 2)) - Ykiten)

                Dim p3(2) As Point
                p3(0) = New Point(DJpointXY(0), DJpointZY(0))
                p3(1) = New Point(DJpointXY(1), DJpointZY(1))
                p3(2) = New Point(DJpointXY(2), DJpointZY(2))

                g.FillPolygon(myBrush, p3, Drawing2D.FillMode.Winding)
                g.DrawPolygon(Pens.Black, p3)

            ElseIf Val(CadData(i, 10)) = 3 Or Val(CadData(i, 10)) = 7 Then
                If Val(CadData(i, 10)) = 3 Then
                    myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 255, 0)))  '緑
                Else
                    myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 255, 0))) '黄色
                End If

                DJpointXY(0) = Int(Val(CadData(i, 1)) - Ykiten - Ytaka)
                DJpointZY(0) = Int(Val(CadData(i, 2)) - Yhaba)
                DJpointXY(1) = Int(Val(CadData(i, 1)) - Ykiten - Ytaka)
                DJpointZY(1) = Int(Val(CadData(i, 2)) + Yhaba)
                DJpointXY(2) = Int(Val(CadData(i, 1)) - Ykiten)
                DJpointZY(2) = Int(Val(CadData(i, 2)))

                Dim p4(2) As Point

                p4(0) = New Point(DJpointXY(0), DJpointZY(0))
                p4(1) = New Point(DJpointXY(1), DJpointZY(1))
                p4(2) = New Point(DJpointXY(2), DJpointZY(2))

                ' Each triangle is filled first and then outlined in black, so the outline stays
                ' visible over the fill.
                g.FillPolygon(myBrush, p4, Drawing2D.FillMode.Winding)
                g.DrawPolygon(Pens.Black, p4)

            End If
        End If
    Next
    myBrush.Dispose()
    DanJonpen.Dispose()

End Sub

End Class
