' Draws status markers onto the shared graphics object g, using segment endpoints held in
' SujikaiZusi(1) to (4) as x1, y1, x2, y2. SujikaiView1 marks the segment's midpoint with a
' circle, SujikaiView3 draws an X-shaped mark whose position and rotation depend on
' SujikaiZusi(6), and SujikaiView10 passes control to one of three other drawing methods according
' to SujikaiZusi(5). Each drawing method makes its own 20-wide pen, red by default or blue when
' KaisyuHyojiChk is set, and disposes it before returning.
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '角スラブの状態表示の処理
    Private Sub SujikaiView1()
        Dim mondai1(4) As Integer
        Dim mondai2(4) As Integer
        Dim scpen As New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
        ' The default red pen is disposed before it is replaced, so only the blue pen stays alive.
        If KaisyuHyojiChk = True Then
            scpen.Dispose()
            scpen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 255)))
        End If
        scpen.Width = 20
        '角スラブの状態表示の処理

        mondai1(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
        ' The midpoint is stored in an Integer array, so the halved sum is rounded to a whole
        ' value.
        mondai2(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
        ' The offsets of 75 centre a circle of diameter 150 on the midpoint; endpoints (100,200)
        ' and (300,400) give centre (200,300) and a box starting at (125,225).
        g.DrawEllipse(scpen, mondai1(0) - 75, mondai2(0) - 75, 150, 150)
        scpen.Dispose()
    End Sub
    Private Sub SujikaiView3()
        '柱状態表示

        Dim scpen As New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))

        Dim Cosq As Object
        Dim Sinq As Object
        Dim aa As Object
        Dim xx(4), yy(4) As Integer

        Dim mondai1(4) As Object
        Dim mondai2(4) As Object
        Dim mondai3(4) As Integer
        Dim mondai4(4) As Integer
        Dim mondai5 As Integer

        If KaisyuHyojiChk = True Then
            scpen.Dispose()
            scpen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 255)))
        End If
        scpen.Width = 20
        ' Code 2 places the mark at x1 and at the y midpoint, with four 80-unit diagonal spokes
        ' forming an X.
        If Val(SujikaiZusi(6)) = 2 Then
            mondai5 = Int((Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2)
            mondai3(1) = Int(Val(SujikaiZusi(1)))
            g.DrawLine(scpen, mondai3(1), mondai5, mondai3(1) - 80, mondai5 - 80)
            g.DrawLine(scpen, mondai3(1), mondai5, mondai3(1) + 80, mondai5 - 80)
            g.DrawLine(scpen, mondai3(1), mondai5, mondai3(1) - 80, mondai5 + 80)
            g.DrawLine(scpen, mondai3(1), mondai5, mondai3(1) + 80, mondai5 + 80)

        ElseIf Val(SujikaiZusi(6)) = 1 Then
            ' Code 1 mirrors code 2, using the x midpoint and y1.
            mondai5 = Int((Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2)
            mondai4(2) = Int(Val(SujikaiZusi(2)))
            g.DrawLine(scpen, mondai5, mondai4(2), mondai5 - 80, mondai4(2) + 80)
            g.DrawLine(scpen, mondai5, mondai4(2), mondai5 - 80, mondai4(2) - 80)
            g.DrawLine(scpen, mondai5, mondai4(2), mondai5 + 80, mondai4(2) + 80)
            g.DrawLine(scpen, mondai5, mondai4(2), mondai5 + 80, mondai4(2) - 80)
        ElseIf Val(SujikaiZusi(6)) = 4 Then
            mondai1(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
            mondai2(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
            ' The ratio dx/dy sets the rotation; equal y values make it infinite, and Atan then
            ' gives a quarter turn.
            aa = (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1))) / (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2)))
            Cosq = Math.Cos(Math.Atan(aa))
            Sinq = Math.Sin(Math.Atan(aa))
            ' Corners (±80, ±80) around the midpoint are rotated. For (0,0)-(100,100) the angle is
            ' 45 degrees, so corners 1 and 4 land at (50,-63) and (50,163) and the mark becomes a
            ' plus sign.
            mondai1(1) = 80 * Cosq - 80 * Sinq + mondai1(0)
            mondai2(1) = -80 * Sinq - 80 * Cosq + mondai2(0)
            mondai1(2) = -80 * Cosq - 80 * Sinq + mondai1(0)
            mondai2(2) = 80 * Sinq - 80 * Cosq + mondai2(0)
            mondai1(3) = 80 * Cosq + 80 * Sinq + mondai1(0)
            mondai2(3) = -80 * Sinq + 80 * Cosq + mondai2(0)
            mondai1(4) = -80 * Cosq + 80 * Sinq + mondai1(0)
            mondai2(4) = 80 * Sinq + 80 * Cosq + mondai2(0)

            ' Int floors each coordinate before it is stored as an Integer pixel value.
            xx(0) = Int(mondai1(0))
            yy(0) = Int(mondai2(0))
            xx(1) = Int(mondai1(1))
            yy(1) = Int(mondai2(1))
            xx(2) = Int(mondai1(2))
            yy(2) = Int(mondai2(2))
            xx(3) = Int(mondai1(3))
            yy(3) = Int(mondai2(3))
            xx(4) = Int(mondai1(4))
            yy(4) = Int(mondai2(4))

            ' Corners 2 to 3 and corners 1 to 4 are opposite corners, so the two lines cross at
            ' the midpoint.
            g.DrawLine(scpen, xx(2), yy(2), xx(3), yy(3))
            g.DrawLine(scpen, xx(1), yy(1), xx(4), yy(4))
        ElseIf SujikaiZusi(6) = 3 Then
            ' Code 3 uses the slope dy/dx instead, with the corner order changed so the same pairs
            ' still cross.
            mondai1(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
            mondai2(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
            aa = (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2))) / (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1)))
            Cosq = Math.Cos(Math.Atan(aa))
            Sinq = Math.Sin(Math.Atan(aa))
            mondai1(1) = -80 * Cosq - 80 * Sinq + mondai1(0)
            mondai2(1) = -80 * Sinq + 80 * Cosq + mondai2(0)
            mondai1(2) = -80 * Cosq + 80 * Sinq + mondai1(0)
            mondai2(2) = -80 * Sinq - 80 * Cosq + mondai2(0)
            mondai1(3) = 80 * Cosq - 80 * Sinq + mondai1(0)
            mondai2(3) = 80 * Sinq + 80 * Cosq + mondai2(0)
            mondai1(4) = 80 * Cosq + 80 * Sinq + mondai1(0)
            mondai2(4) = 80 * Sinq - 80 * Cosq + mondai2(0)


            xx(0) = Int(mondai1(0))
            yy(0) = Int(mondai2(0))
            xx(1) = Int(mondai1(1))
            yy(1) = Int(mondai2(1))
            xx(2) = Int(mondai1(2))
            yy(2) = Int(mondai2(2))
            xx(3) = Int(mondai1(3))
            yy(3) = Int(mondai2(3))
            xx(4) = Int(mondai1(4))
            yy(4) = Int(mondai2(4))

            g.DrawLine(scpen, xx(2), yy(2), xx(3), yy(3))
            g.DrawLine(scpen, xx(1), yy(1), xx(4), yy(4))
        End If
        scpen.Dispose()
    End Sub
    Private Sub SujikaiView10()
        ' When Kaidate is 2, nothing is drawn.
        If Kaidate = 2 Then
            Exit Sub
        End If
        ' Codes 1, 4 and 7 share one method, 2, 5 and 8 another, and 3, 6 and 9 a third; any other
        ' value draws nothing.
        If Val(SujikaiZusi(5)) = 1 Or Val(SujikaiZusi(5)) = 4 Or Val(SujikaiZusi(5)) = 7 Then
            SujikaiView11()

        ElseIf Val(SujikaiZusi(5)) = 2 Or Val(SujikaiZusi(5)) = 5 Or Val(SujikaiZusi(5)) = 8 Then
            SujikaiView12()
        ElseIf Val(SujikaiZusi(5)) = 3 Or Val(SujikaiZusi(5)) = 6 Or Val(SujikaiZusi(5)) = 9 Then
            SujikaiView13()
        End If
    End Sub
End Class
