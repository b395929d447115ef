' Writes DXF LINE entities that draw a small marker triangle at the midpoint of the segment stored
' in row KabeNumber of CadData. The apex sits on the midpoint, and a base of width
' DxfSankakuTeihen is set DxfSankakuTakasa away along the segment. The two methods share this
' geometry and differ only in which side of the midpoint the base falls, so a caller can write
' either one or both into the open file fileNO. siou.dan selects how the segment direction becomes
' a cosine and sine. Each method expects a "  0" group code just before it and writes one at its
' end, so calls chain into a DXF entity list.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Uses tx/ty slots 0 to 2 for the apex and the two base corners; the base centre is the
    ''' midpoint minus DxfSankakuTakasa times the unit direction of the segment.
    ''' </summary>
    Private Sub SujikaiViewDXF10()
        Dim tx(4) As Object
        Dim ty(4) As Object
        Dim ma, co, si As Object

        ' A dan value other than 4 or 3 leaves every point unset.
        If CadData(KabeNumber, siou.dan) = 4 Then 'x1<x2&y1<y2
            tx(0) = (CadData(KabeNumber, siou.x1) + CadData(KabeNumber, siou.x2)) / 2
            ty(0) = (CadData(KabeNumber, siou.y1) + CadData(KabeNumber, siou.y2)) / 2

            ' θ = Atan(dx/dy) lies in (-π/2, π/2), so co is positive and (si, co) is the unit
            ' vector along the segment with a positive y part; (co, -si) is the perpendicular that
            ' spans the base width.
            ma = (CadData(KabeNumber, siou.x2) - CadData(KabeNumber, siou.x1)) / (CadData(KabeNumber, siou.y2) - CadData(KabeNumber, siou.y1))
            co = Math.Cos(Math.Atan(ma))
            si = Math.Sin(Math.Atan(ma))

            ' Example: segment (0,0)-(0,10) with base 2 and height 3 gives ma 0, co 1, si 0 and
            ' midpoint (0,5), so the corners are (1,2) and (-1,2) and the base lies toward smaller
            ' y.
            tx(1) = (DxfSankakuTeihen / 2) * co - DxfSankakuTakasa * si + tx(0)
            ty(1) = (-DxfSankakuTeihen / 2) * si - DxfSankakuTakasa * co + ty(0)

            tx(2) = (-DxfSankakuTeihen / 2) * co - DxfSankakuTakasa * si + tx(0)
            ty(2) = (DxfSankakuTeihen / 2) * si - DxfSankakuTakasa * co + ty(0)
        ElseIf CadData(KabeNumber, siou.dan) = 3 Then 'x1>x2&y1<y2
            tx(0) = (CadData(KabeNumber, siou.x1) + CadData(KabeNumber, siou.x2)) / 2
            ty(0) = (CadData(KabeNumber, siou.y1) + CadData(KabeNumber, siou.y2)) / 2

            ' Here θ comes from the slope dy/dx, so (co, si) is the unit direction with a positive
            ' x part and (-si, co) is its perpendicular, which swaps the roles used in the dan 4
            ' branch.
            ma = (CadData(KabeNumber, siou.y2) - CadData(KabeNumber, siou.y1)) / (CadData(KabeNumber, siou.x2) - CadData(KabeNumber, siou.x1))
            co = Math.Cos(Math.Atan(ma))
            si = Math.Sin(Math.Atan(ma))

            ' Stepping back by DxfSankakuTakasa along (co, si) puts the base toward smaller x.
            tx(1) = -DxfSankakuTakasa * co - (DxfSankakuTeihen / 2) * si + tx(0)
            ty(1) = -DxfSankakuTakasa * si + (DxfSankakuTeihen / 2) * co + ty(0)

            tx(2) = -DxfSankakuTakasa * co + (DxfSankakuTeihen / 2) * si + tx(0)
            ty(2) = -DxfSankakuTakasa * si - (DxfSankakuTeihen / 2) * co + ty(0)
        End If

        ' Group codes: 8 is the layer "3", 6 the linetype, 62 the colour number, 10/20 the start
        ' point and 11/21 the end point; the entity name LINE relies on the "  0" written just
        ' before it.
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "3")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")
        ' Every coordinate is shifted by the same DxfWidthX(0) and DxfWidthY(0), so the triangle
        ' keeps its shape in the file.
        PrintLine(fileNO, tx(0) - DxfWidthX(0))
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, ty(0) - DxfWidthY(0))
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, tx(1) - DxfWidthX(0))
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, ty(1) - DxfWidthY(0))
        ' Each entity ends with "  0", so the next record written, here or by the caller, must
        ' begin with an entity or section name.
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "3")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, tx(0) - DxfWidthX(0))
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, ty(0) - DxfWidthY(0))
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, tx(2) - DxfWidthX(0))
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, ty(2) - DxfWidthY(0))
        PrintLine(fileNO, "  0")

        ' The third side joins the two base corners and closes the triangle.
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "3")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, tx(1) - DxfWidthX(0))
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, ty(1) - DxfWidthY(0))
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, tx(2) - DxfWidthX(0))
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, ty(2) - DxfWidthY(0))
        PrintLine(fileNO, "  0")
    End Sub

    ''' <summary>
    ''' Mirrors SujikaiViewDXF10 using slots 0, 3 and 4: the base centre is the midpoint plus
    ''' DxfSankakuTakasa along the same unit direction, so the triangle points the other way.
    ''' </summary>
    Private Sub SujikaiViewDXF11()
        Dim tx(4) As Object
        Dim ty(4) As Object
        Dim ma, co, si As Object

        If CadData(KabeNumber, siou.dan) = 4 Then 'x1<x2&y1<y2
            tx(0) = (CadData(KabeNumber, siou.x1) + CadData(KabeNumber, siou.x2)) / 2
            ty(0) = (CadData(KabeNumber, siou.y1) + CadData(KabeNumber, siou.y2)) / 2

            ma = (CadData(KabeNumber, siou.x2) - CadData(KabeNumber, siou.x1)) / (CadData(KabeNumber, siou.y2) - CadData(KabeNumber, siou.y1))
            co = Math.Cos(Math.Atan(ma))
            si = Math.Sin(Math.Atan(ma))

            ' With the earlier example the corners become (1,8) and (-1,8), so the base lies
            ' toward larger y.
            tx(3) = (DxfSankakuTeihen / 2) * co + DxfSankakuTakasa * si + tx(0)
            ty(3) = (-DxfSankakuTeihen / 2) * si + DxfSankakuTakasa * co + ty(0)

            tx(4) = (-DxfSankakuTeihen / 2) * co + DxfSankakuTakasa * si + tx(0)
            ty(4) = (DxfSankakuTeihen / 2) * si + DxfSankakuTakasa * co + ty(0)
        ElseIf CadData(KabeNumber, siou.dan) = 3 Then 'x1>x2&y1<y2
            tx(0) = (CadData(KabeNumber, siou.x1) + CadData(KabeNumber, siou.x2)) / 2
            ty(0) = (CadData(KabeNumber, siou.y1) + CadData(KabeNumber, siou.y2)) / 2

            ma = (CadData(KabeNumber, siou.y2) - CadData(KabeNumber, siou.y1)) / (CadData(KabeNumber, siou.x2) - CadData(KabeNumber, siou.x1))
            co = Math.Cos(Math.Atan(ma))
            si = Math.Sin(Math.Atan(ma))

            ' Adding DxfSankakuTakasa along (co, si) puts the base toward larger x.
            tx(3) = DxfSankakuTakasa * co - (DxfSankakuTeihen / 2) * si + tx(0)
            ty(3) = DxfSankakuTakasa * si + (DxfSankakuTeihen / 2) * co + ty(0)

            tx(4) = DxfSankakuTakasa * co + (DxfSankakuTeihen / 2) * si + tx(0)
            ty(4) = DxfSankakuTakasa * si - (DxfSankakuTeihen / 2) * co + ty(0)
        End If

        ' Writes the same three LINE records as SujikaiViewDXF10: apex to each corner, then corner
        ' to corner.
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "3")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, tx(0) - DxfWidthX(0))
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, ty(0) - DxfWidthY(0))
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, tx(3) - DxfWidthX(0))
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, ty(3) - DxfWidthY(0))
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "3")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, tx(0) - DxfWidthX(0))
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, ty(0) - DxfWidthY(0))
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, tx(4) - DxfWidthX(0))
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, ty(4) - DxfWidthY(0))
        PrintLine(fileNO, "  0")

        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "3")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, tx(3) - DxfWidthX(0))
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, ty(3) - DxfWidthY(0))
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, tx(4) - DxfWidthX(0))
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, ty(4) - DxfWidthY(0))
        PrintLine(fileNO, "  0")
    End Sub
End Class
