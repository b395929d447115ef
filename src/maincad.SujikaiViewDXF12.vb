' Draws a marker of two mirrored triangles at the midpoint of the current wall segment and writes
' it into an already open DXF file as six LINE entities. The segment comes from CadData row
' KabeNumber: the values in columns 1 and 3 are written as X (group 10) and those in columns 2 and
' 4 as Y (group 20). Column 12 picks one of two angle formulas. Both triangles have their apex at
' the midpoint, reach DxfSankakuTakasa along the segment in opposite directions, and have bases
' DxfSankakuTeihen wide across it. Every point written to fileNO is shifted by DxfWidthX(0),
' DxfWidthY(0).
Option Strict Off
Option Explicit On
Partial Public Class maincad
    Inherits System.Windows.Forms.Form
    Private Sub SujikaiViewDXF12()

        ' Index 0 is the shared apex (the midpoint), 1 and 2 are the base corners of one triangle,
        ' and 3 and 4 are the base corners of the other; tate holds X values, yoko Y values.
        Dim tate(0 To 4) As Object
        Dim yoko(0 To 4) As Object

        Dim t, s, c As Object

        ' Code 4 measures the angle from the Y axis (dx/dy) and code 3 from the X axis (dy/dx);
        ' both give the same figure but divide by a different coordinate difference.
        If CadData(KabeNumber, 12) = 4 Then '火エス
            tate(0) = (CadData(KabeNumber, 1) + CadData(KabeNumber, 3)) / 2
            yoko(0) = (CadData(KabeNumber, 2) + CadData(KabeNumber, 4)) / 2
            ' Atan returns an angle in (-90°, 90°), so c is never negative and (s, c) is a unit
            ' vector parallel to the segment. Example: (0,0)-(0,10) gives t = 0, c = 1, s = 0, so
            ' the apex is (0,5) and points 1 and 2 are (±B/2, 5−H).
            t = (CadData(KabeNumber, 3) - CadData(KabeNumber, 1)) / (CadData(KabeNumber, 4) - CadData(KabeNumber, 2))
            c = Math.Cos(Math.Atan(t))
            s = Math.Sin(Math.Atan(t))

            ' Each corner = apex − H·(s, c) ± (B/2)·(c, −s); the second term steps across the
            ' segment.
            tate(1) = DxfSankakuTeihen / 2 * c - DxfSankakuTakasa * s + tate(0)
            yoko(1) = -DxfSankakuTeihen / 2 * s - DxfSankakuTakasa * c + yoko(0)

            tate(2) = -DxfSankakuTeihen / 2 * c - DxfSankakuTakasa * s + tate(0)
            yoko(2) = DxfSankakuTeihen / 2 * s - DxfSankakuTakasa * c + yoko(0)

            ' Points 3 and 4 mirror 1 and 2 by flipping the sign of the height term, which puts
            ' the second triangle on the far side of the apex.
            tate(3) = DxfSankakuTeihen / 2 * c + DxfSankakuTakasa * s + tate(0)
            yoko(3) = -DxfSankakuTeihen / 2 * s + DxfSankakuTakasa * c + yoko(0)

            tate(4) = -DxfSankakuTeihen / 2 * c + DxfSankakuTakasa * s + tate(0)
            yoko(4) = DxfSankakuTeihen / 2 * s + DxfSankakuTakasa * c + yoko(0)
        ElseIf CadData(KabeNumber, 12) = 3 Then '土ス
            tate(0) = (CadData(KabeNumber, 1) + CadData(KabeNumber, 3)) / 2
            yoko(0) = (CadData(KabeNumber, 2) + CadData(KabeNumber, 4)) / 2
            ' Here (c, s) lies along the segment and (−s, c) across it. Example: (0,0)-(10,0)
            ' gives c = 1, s = 0, apex (5,0), points 1 and 2 at (5−H, ±B/2), points 3 and 4 at
            ' (5+H, ±B/2).
            t = (CadData(KabeNumber, 4) - CadData(KabeNumber, 2)) / (CadData(KabeNumber, 3) - CadData(KabeNumber, 1))
            c = Math.Cos(Math.Atan(t))
            s = Math.Sin(Math.Atan(t))

            tate(1) = -DxfSankakuTakasa * c - DxfSankakuTeihen / 2 * s + tate(0)
            yoko(1) = -DxfSankakuTakasa * s + DxfSankakuTeihen / 2 * c + yoko(0)

            tate(2) = -DxfSankakuTakasa * c + DxfSankakuTeihen / 2 * s + tate(0)
            yoko(2) = -DxfSankakuTakasa * s - DxfSankakuTeihen / 2 * c + yoko(0)

            tate(3) = DxfSankakuTakasa * c - DxfSankakuTeihen / 2 * s + tate(0)
            yoko(3) = DxfSankakuTakasa * s + DxfSankakuTeihen / 2 * c + yoko(0)

            tate(4) = DxfSankakuTakasa * c + DxfSankakuTeihen / 2 * s + tate(0)
            yoko(4) = DxfSankakuTakasa * s - DxfSankakuTeihen / 2 * c + yoko(0)
        End If

        ' Each entity sets layer 3 (group 8), linetype CONTINUOUS (6), color 1 (62), start 10/20
        ' and end 11/21, with no Z values. The first record has no leading "  0", so one must
        ' already have been written just before this call.
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "3")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, tate(0) - DxfWidthX(0))
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, yoko(0) - DxfWidthY(0))
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, tate(1) - DxfWidthX(0))
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, yoko(1) - DxfWidthY(0))
        ' The "  0" ending each entity opens the next record; after the last one, the next thing
        ' written to the file has to be an entity name or ENDSEC.
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "3")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, tate(0) - DxfWidthX(0))
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, yoko(0) - DxfWidthY(0))
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, tate(2) - DxfWidthX(0))
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, yoko(2) - DxfWidthY(0))
        PrintLine(fileNO, "  0")
        ' The third line joins points 1 and 2 to close the first triangle's base.
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "3")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, tate(1) - DxfWidthX(0))
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, yoko(1) - DxfWidthY(0))
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, tate(2) - DxfWidthX(0))
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, yoko(2) - DxfWidthY(0))
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "3")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, tate(0) - DxfWidthX(0))
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, yoko(0) - DxfWidthY(0))
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, tate(3) - DxfWidthX(0))
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, yoko(3) - DxfWidthY(0))
        PrintLine(fileNO, "  0")
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "3")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, tate(0) - DxfWidthX(0))
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, yoko(0) - DxfWidthY(0))
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, tate(4) - DxfWidthX(0))
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, yoko(4) - DxfWidthY(0))
        PrintLine(fileNO, "  0")
        ' The last line joins points 3 and 4 to close the second triangle's base.
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "3")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, tate(3) - DxfWidthX(0))
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, yoko(3) - DxfWidthY(0))
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, tate(4) - DxfWidthX(0))
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, yoko(4) - DxfWidthY(0))
        PrintLine(fileNO, "  0")
    End Sub
End Class
