' Draws a red bow-tie figure (two triangles meeting at one point) onto g, placed at the midpoint
' of the segment (SujikaiZusi(1), SujikaiZusi(2)) to (SujikaiZusi(3), SujikaiZusi(4)).
' SujikaiZusi(6) picks the form: 2 and 1 draw fixed vertical and horizontal figures, and 4 and 3
' draw those same figures turned by the segment's slope. Any other value draws nothing, and the
' pen is disposed either way.
Imports System.Drawing.Bitmap
Imports System.Drawing.Rectangle
Imports System.Drawing.Drawing2D

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub SujikaiView13()
        Dim PenRed As New Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
        Dim xi(4) As Integer
        Dim xxx(4)
        Dim yyy(4)
        Dim X0(4) As Integer
        Dim Y0(4) As Integer
        Dim SS
        Dim Cosθ
        Dim Sinθ
        Dim i As Integer
        ' Mode 2 puts the tip at x = SujikaiZusi(1) and at the midpoint of the two y values; it
        ' ignores SujikaiZusi(3). The triangles open upward and downward, 200 wide and 200 tall.
        If Val(SujikaiZusi(6)) = 2 Then
            i = Int((Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2)
            xi(1) = Int(Val(SujikaiZusi(1)))
            g.DrawLine(PenRed, xi(1), i, xi(1) - 100, i - 200)

            g.DrawLine(PenRed, xi(1), i, xi(1) + 100, i - 200)

            g.DrawLine(PenRed, xi(1) - 100, i - 200, xi(1) + 100, i - 200)

            g.DrawLine(PenRed, xi(1), i, xi(1) - 100, i + 200)

            g.DrawLine(PenRed, xi(1), i, xi(1) + 100, i + 200)

            g.DrawLine(PenRed, xi(1) - 100, i + 200, xi(1) + 100, i + 200)

        ElseIf Val(SujikaiZusi(6)) = 1 Then
            ' Mode 1 is mode 2 with the axes swapped: the triangles open left and right.
            i = Int((Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2)
            xi(2) = Int(Val(SujikaiZusi(2)))
            g.DrawLine(PenRed, i, xi(2), i - 200, xi(2) + 100)

            g.DrawLine(PenRed, i, xi(2), i - 200, xi(2) - 100)

            g.DrawLine(PenRed, i - 200, xi(2) - 100, i - 200, xi(2) + 100)

            g.DrawLine(PenRed, i, xi(2), i + 200, xi(2) + 100)

            g.DrawLine(PenRed, i, xi(2), i + 200, xi(2) - 100)

            g.DrawLine(PenRed, i + 200, xi(2) - 100, i + 200, xi(2) + 100)


        ElseIf Val(SujikaiZusi(6)) = 4 Then
            xxx(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
            yyy(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2

            ' Mode 4 uses dx/dy, the tilt from vertical. If dy is 0, the Double division gives
            ' ±Infinity, and Atan turns that into ±π/2.
            SS = (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1))) / (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2)))
            Cosθ = Math.Cos(Math.Atan(SS))
            Sinθ = Math.Sin(Math.Atan(SS))


            ' These are the offsets (±100, ±200) turned by θ about the centre. With θ = 0 they
            ' come out as (100,-200), (-100,-200), (100,200) and (-100,200), which is mode 2's
            ' figure.
            xxx(1) = 100 * Cosθ - 200 * Sinθ + xxx(0)
            yyy(1) = -100 * Sinθ - 200 * Cosθ + yyy(0)


            xxx(2) = -100 * Cosθ - 200 * Sinθ + xxx(0)
            yyy(2) = 100 * Sinθ - 200 * Cosθ + yyy(0)

            xxx(3) = 100 * Cosθ + 200 * Sinθ + xxx(0)
            yyy(3) = -100 * Sinθ + 200 * Cosθ + yyy(0)

            xxx(4) = -100 * Cosθ + 200 * Sinθ + xxx(0)
            yyy(4) = 100 * Sinθ + 200 * Cosθ + yyy(0)

            ' Int floors each value toward negative infinity before the Integer drawing call.
            X0(0) = Int(xxx(0))
            Y0(0) = Int(yyy(0))

            X0(1) = Int(xxx(1))
            Y0(1) = Int(yyy(1))

            X0(2) = Int(xxx(2))
            Y0(2) = Int(yyy(2))

            X0(3) = Int(xxx(3))
            Y0(3) = Int(yyy(3))

            X0(4) = Int(xxx(4))
            Y0(4) = Int(yyy(4))

            ' Segments 2–3 and 1–4 cross at the centre as the diagonals; 1–2 and 3–4 close the two
            ' ends.
            g.DrawLine(PenRed, X0(2), Y0(2), X0(3), Y0(3))
            g.DrawLine(PenRed, X0(1), Y0(1), X0(4), Y0(4))
            g.DrawLine(PenRed, X0(1), Y0(1), X0(2), Y0(2))
            g.DrawLine(PenRed, X0(3), Y0(3), X0(4), Y0(4))
        ElseIf Val(SujikaiZusi(6)) = 3 Then
            xxx(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
            yyy(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2

            ' Mode 3 uses dy/dx, the tilt from horizontal. With θ = 0 the corners are (-200,100),
            ' (-200,-100), (200,100) and (200,-100), which gives mode 1's figure.
            SS = (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2))) / (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1)))
            Cosθ = Math.Cos(Math.Atan(SS))
            Sinθ = Math.Sin(Math.Atan(SS))


            xxx(1) = -200 * Cosθ - 100 * Sinθ + xxx(0)
            yyy(1) = -200 * Sinθ + 100 * Cosθ + yyy(0)


            xxx(2) = -200 * Cosθ + 100 * Sinθ + xxx(0)
            yyy(2) = -200 * Sinθ - 100 * Cosθ + yyy(0)

            xxx(3) = 200 * Cosθ - 100 * Sinθ + xxx(0)
            yyy(3) = 200 * Sinθ + 100 * Cosθ + yyy(0)

            xxx(4) = 200 * Cosθ + 100 * Sinθ + xxx(0)
            yyy(4) = 200 * Sinθ - 100 * Cosθ + yyy(0)

            X0(0) = Int(xxx(0))
            Y0(0) = Int(yyy(0))

            X0(1) = Int(xxx(1))
            Y0(1) = Int(yyy(1))

            X0(2) = Int(xxx(2))
            Y0(2) = Int(yyy(2))

            X0(3) = Int(xxx(3))
            Y0(3) = Int(yyy(3))

            X0(4) = Int(xxx(4))
            Y0(4) = Int(yyy(4))

            g.DrawLine(PenRed, X0(2), Y0(2), X0(3), Y0(3))
            g.DrawLine(PenRed, X0(1), Y0(1), X0(4), Y0(4))
            g.DrawLine(PenRed, X0(1), Y0(1), X0(2), Y0(2))
            g.DrawLine(PenRed, X0(3), Y0(3), X0(4), Y0(4))
        End If

        ' The pen is made fresh on each call, so it is released here after every branch.
        PenRed.Dispose()

    End Sub
End Class
