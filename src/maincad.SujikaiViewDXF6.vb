' Writes six DXF LINE entities that form two mirrored triangles meeting at one shared apex, one
' opening toward negative X and one toward positive X. The apex is the horizontal midpoint of the
' current CadData row, shifted by DxfWidthX(0) and DxfWidthY(0). Output goes through PrintLine to
' the already open file fileNO. The method starts directly with "LINE" and ends each entity with a
' "  0" group, so the caller must have written the "  0" before the first entity. Whatever is
' written next must begin with an entity or section name.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub SujikaiViewDXF6()
        Dim IchiX As Object

        ' The apex X is the average of columns 1 and 3 of row KabeNumber. For example, 2 and 8
        ' give 5. Being an Object, it is late-bound arithmetic under Option Strict Off.
        IchiX = (CadData(KabeNumber, 1) + CadData(KabeNumber, 3)) / 2

        ' Each LINE entity uses the same group codes: 8 for layer "3", 6 for linetype CONTINUOUS
        ' and 62 for colour 1. Then come 10/20 for the start point and 11/21 for the end point.
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "3")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        'X1
        PrintLine(fileNO, " 10")

        PrintLine(fileNO, IchiX - DxfWidthX(0))

        'Y1
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0))
        'X2
        PrintLine(fileNO, " 11")

        ' The left triangle's base lies DxfSankakuTakasa left of the apex and spans
        ' DxfSankakuTeihen vertically, centred on the apex Y. For example, with the apex at (5,5),
        ' a height of 3 and a base of 4, the corners are (2,7) and (2,3).
        PrintLine(fileNO, IchiX - DxfWidthX(0) - DxfSankakuTakasa)

        'Y2
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0) + (DxfSankakuTeihen / 2))
        PrintLine(fileNO, "  0")

        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "3")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        'X1
        PrintLine(fileNO, " 10")

        PrintLine(fileNO, IchiX - DxfWidthX(0))

        'Y1
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0))
        'X2
        PrintLine(fileNO, " 11")

        PrintLine(fileNO, IchiX - DxfWidthX(0) - DxfSankakuTakasa)

        'Y2
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0) - (DxfSankakuTeihen / 2))
        PrintLine(fileNO, "  0")

        ' This entity closes the left triangle by joining the two far ends of the first two edges
        ' along its vertical base.
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "3")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        'X1
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, IchiX - DxfWidthX(0) - DxfSankakuTakasa)

        'Y1
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0) - (DxfSankakuTeihen / 2))
        'X2
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, IchiX - DxfWidthX(0) - DxfSankakuTakasa)

        'Y2
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0) + (DxfSankakuTeihen / 2))
        PrintLine(fileNO, "  0")


        ' These three entities mirror the left triangle with its base at +DxfSankakuTakasa, giving
        ' corners (8,7) and (8,3) in the example above.
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "3")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        'X1
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, IchiX - DxfWidthX(0))
        'Y1
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0))
        'X2
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, IchiX - DxfWidthX(0) + DxfSankakuTakasa)
        'Y2
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0) + (DxfSankakuTeihen / 2))
        PrintLine(fileNO, "  0")

        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "3")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        'X1
        PrintLine(fileNO, " 10")

        PrintLine(fileNO, IchiX - DxfWidthX(0))

        'Y1
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0))
        'X2
        PrintLine(fileNO, " 11")

        PrintLine(fileNO, IchiX - DxfWidthX(0) + DxfSankakuTakasa)

        'Y2
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0) - (DxfSankakuTeihen / 2))
        PrintLine(fileNO, "  0")

        ' This entity draws the right triangle's vertical base, spanning the full
        ' DxfSankakuTeihen.
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "3")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        'X1
        PrintLine(fileNO, " 10")

        PrintLine(fileNO, IchiX - DxfWidthX(0) + DxfSankakuTakasa)

        'Y1
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0) - (DxfSankakuTeihen / 2))
        'X2
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, IchiX - DxfWidthX(0) + DxfSankakuTakasa)

        'Y2
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0) + (DxfSankakuTeihen / 2))
        ' The trailing "  0" leaves the stream ready for the next entity or an end-of-section
        ' marker from the caller.
        PrintLine(fileNO, "  0")
    End Sub
End Class
