' Draws red marker triangles on g for a segment whose end coordinates are held in SujikaiZusi(1)
' to (4) as x1, y1, x2, y2, with SujikaiZusi(6) choosing how the segment lies. Each triangle has
' its apex at the segment's midpoint, stretches 200 units along the segment and has a 200-unit
' base across it. SujikaiView11 puts the base toward smaller coordinates and SujikaiView12 toward
' larger ones, so calling both draws two triangles meeting tip to tip. Each method creates and
' disposes its own pen.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Math


Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the triangle whose base lies on the lower-coordinate side of the midpoint; a
    ''' SujikaiZusi(6) value other than 1 to 4 draws nothing.
    ''' </summary>
    Private Sub SujikaiView11()
        Dim pn1 As New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
        Dim i, midpoint As Integer
        Dim p(4), q(4) As Object
        Dim xw1(4), yw21(3), yw22(3) As Integer

        ' Mode 2 treats the segment as vertical: x comes from SujikaiZusi(1) alone and the apex is
        ' at the y-midpoint. For example, x=500 with y from 100 to 700 gives apex (500,400) and
        ' base (400,200)-(600,200).
        If Val(SujikaiZusi(6)) = 2 Then
            midpoint = Int((Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2)
            xw1(1) = Int(Val(SujikaiZusi(1)))

            g.DrawLine(pn1, xw1(1), midpoint, xw1(1) - 100, midpoint - 200)
            g.DrawLine(pn1, xw1(1), midpoint, xw1(1) + 100, midpoint - 200)
            g.DrawLine(pn1, xw1(1) - 100, midpoint - 200, xw1(1) + 100, midpoint - 200)

        ElseIf Val(SujikaiZusi(6)) = 1 Then
            ' Mode 1 mirrors mode 2 for a horizontal segment: the apex is at the x-midpoint at
            ' y=SujikaiZusi(2), and the base stands 200 units to the left.
            midpoint = Int((Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2)
            xw1(2) = Int(Val(SujikaiZusi(2)))

            g.DrawLine(pn1, midpoint, xw1(2), midpoint - 200, xw1(2) + 100)
            g.DrawLine(pn1, midpoint, xw1(2), midpoint - 200, xw1(2) - 100)
            g.DrawLine(pn1, midpoint - 200, xw1(2) - 100, midpoint - 200, xw1(2) + 100)

        ElseIf Val(SujikaiZusi(6)) = 4 Then

            p(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
            q(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2

            ' Mode 4 tilts the shape by the angle whose tangent is dx/dy, so (sa2, ha2) points
            ' along the segment. Atan keeps the angle within ±90°, which makes ha2 non-negative,
            ' so the base always goes toward smaller y. With dx=0 this reduces to mode 2: ha2=1,
            ' sa2=0, corners (p0±100, q0-200).
            Dim yw2 As Object : yw2 = (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1))) / (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2)))
            Dim ha2, sa2 As Object
            ha2 = Cos(Atan(yw2))
            sa2 = Sin(Atan(yw2))
            ' Each base corner is the base centre, 200 units back along the segment, plus or minus
            ' 100 units across it.
            p(1) = 100 * ha2 - 200 * sa2 + p(0)
            q(1) = -100 * sa2 - 200 * ha2 + q(0)
            p(2) = -100 * ha2 - 200 * sa2 + p(0)
            q(2) = +100 * sa2 - 200 * ha2 + q(0)

            ' Int rounds each point down to a whole pixel before drawing.
            yw21(0) = Int(p(0)) : yw22(0) = Int(q(0))
            yw21(1) = Int(p(1)) : yw22(1) = Int(q(1))
            yw21(2) = Int(p(2)) : yw22(2) = Int(q(2))

            g.DrawLine(pn1, yw21(0), yw22(0), yw21(1), yw22(1))
            g.DrawLine(pn1, yw21(0), yw22(0), yw21(2), yw22(2))
            g.DrawLine(pn1, yw21(1), yw22(1), yw21(2), yw22(2))

        ElseIf Val(SujikaiZusi(6)) = 3 Then

            p(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
            q(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2

            ' Mode 3 uses dy/dx instead, so (ha2, sa2) runs along the segment and the base lands
            ' toward smaller x. With dy=0 the corners are (p0-200, q0±100), which matches mode 1.
            Dim yw2 As Object : yw2 = (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2))) / (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1)))
            Dim ha2, sa2 As Object
            ha2 = Cos(Atan(yw2))
            sa2 = Sin(Atan(yw2))
            p(1) = -200 * ha2 - 100 * sa2 + p(0)
            q(1) = -200 * sa2 + 100 * ha2 + q(0)
            p(2) = -200 * ha2 + 100 * sa2 + p(0)
            q(2) = -200 * sa2 - 100 * ha2 + q(0)

            yw21(0) = Int(p(0)) : yw22(0) = Int(q(0))
            yw21(1) = Int(p(1)) : yw22(1) = Int(q(1))
            yw21(2) = Int(p(2)) : yw22(2) = Int(q(2))

            g.DrawLine(pn1, yw21(0), yw22(0), yw21(1), yw22(1))
            g.DrawLine(pn1, yw21(0), yw22(0), yw21(2), yw22(2))
            g.DrawLine(pn1, yw21(1), yw22(1), yw21(2), yw22(2))

        End If

        ' The pen is created on every call, so it is released here after whichever branch ran,
        ' including when no mode matched.
        pn1.Dispose()

    End Sub
    ''' <summary>
    ''' Works like SujikaiView11 with every 200-unit offset negated, so the base lies on the
    ''' larger-coordinate side. Results go in slots 3 and 4 of the work arrays.
    ''' </summary>
    Private Sub SujikaiView12()
        Dim pn1 As New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
        Dim i, midpoint As Integer
        Dim p(4), q(4) As Object
        Dim xw1(4), yw21(4), yw22(4) As Integer


        If Val(SujikaiZusi(6)) = 2 Then
            midpoint = Int((Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2)
            xw1(1) = Int(Val(SujikaiZusi(1)))

            g.DrawLine(pn1, xw1(1), midpoint, xw1(1) - 100, midpoint + 200)
            g.DrawLine(pn1, xw1(1), midpoint, xw1(1) + 100, midpoint + 200)
            g.DrawLine(pn1, xw1(1) - 100, midpoint + 200, xw1(1) + 100, midpoint + 200)

        ElseIf Val(SujikaiZusi(6)) = 1 Then
            midpoint = Int((Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2)
            xw1(2) = Int(Val(SujikaiZusi(2)))

            g.DrawLine(pn1, midpoint, xw1(2), midpoint + 200, xw1(2) + 100)
            g.DrawLine(pn1, midpoint, xw1(2), midpoint + 200, xw1(2) - 100)
            g.DrawLine(pn1, midpoint + 200, xw1(2) - 100, midpoint + 200, xw1(2) + 100)

        ElseIf Val(SujikaiZusi(6)) = 4 Then


            p(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
            q(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2

            Dim yw2 As Object : yw2 = (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1))) / (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2)))
            Dim ha2, sa2 As Object
            ha2 = Cos(Atan(yw2))
            sa2 = Sin(Atan(yw2))
            ' The base centre is now (p0+200·sa2, q0+200·ha2), forward along the segment toward
            ' larger y.
            p(3) = 100 * ha2 + 200 * sa2 + p(0)
            q(3) = -100 * sa2 + 200 * ha2 + q(0)
            p(4) = -100 * ha2 + 200 * sa2 + p(0)
            q(4) = +100 * sa2 + 200 * ha2 + q(0)

            yw21(0) = Int(p(0)) : yw22(0) = Int(q(0))
            yw21(3) = Int(p(3)) : yw22(3) = Int(q(3))
            yw21(4) = Int(p(4)) : yw22(4) = Int(q(4))

            g.DrawLine(pn1, yw21(0), yw22(0), yw21(3), yw22(3))
            g.DrawLine(pn1, yw21(0), yw22(0), yw21(4), yw22(4))
            g.DrawLine(pn1, yw21(3), yw22(3), yw21(4), yw22(4))

        ElseIf Val(SujikaiZusi(6)) = 3 Then


            p(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
            q(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2

            Dim yw2 As Object : yw2 = (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2))) / (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1)))
            Dim ha2, sa2 As Object
            ha2 = Cos(Atan(yw2))
            sa2 = Sin(Atan(yw2))
            ' Here the base centre is (p0+200·ha2, q0+200·sa2), toward larger x.
            p(3) = 200 * ha2 - 100 * sa2 + p(0)
            q(3) = +200 * sa2 + 100 * ha2 + q(0)
            p(4) = +200 * ha2 + 100 * sa2 + p(0)
            q(4) = +200 * sa2 - 100 * ha2 + q(0)

            yw21(0) = Int(p(0)) : yw22(0) = Int(q(0))
            yw21(3) = Int(p(3)) : yw22(3) = Int(q(3))
            yw21(4) = Int(p(4)) : yw22(4) = Int(q(4))

            g.DrawLine(pn1, yw21(0), yw22(0), yw21(3), yw22(3))
            g.DrawLine(pn1, yw21(0), yw22(0), yw21(4), yw22(4))
            g.DrawLine(pn1, yw21(3), yw22(3), yw21(4), yw22(4))

        End If

        pn1.Dispose()
    End Sub

End Class
