' Writes a mark for the wall record CadData(KabeNumber, …) into the open DXF file fileNO as LINE
' entities on layer "3", linetype CONTINUOUS, colour 1. SujikaiViewDXF22 draws an X centred on the
' midpoint of the segment (columns 1,2)–(3,4), turned to follow its slope; SujikaiViewDXF1 draws a
' triangle hanging below the start X at the mid Y. All coordinates are shifted by DxfWidthX(0) and
' DxfWidthY(0). Each entity ends with "  0", so the caller must write the "  0" before the first
' "LINE" and follow with another entity or a section end. KabeNumber and fileNO must be set before
' either routine runs.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class maincad
    Inherits System.Windows.Forms.Form
	
	
	
    ''' <summary>
    ''' Builds five points: index 0 is the midpoint, and 1–4 are the corners of a 200×200 square
    ''' around it, turned so its diagonals sit at 45° to the segment; only the two diagonals are
    ''' written.
    ''' </summary>
    Private Sub SujikaiViewDXF22()
        Dim Xkabe(4) As Object
        Dim Ykabe(4) As Object
        ' Column 12 chooses the slope form; for any other value neither branch runs and
        ' Xkabe/Ykabe stay unassigned before the lines are written.
        If CadData(KabeNumber, 12) = 4 Then
            Xkabe(0) = (CadData(KabeNumber, 1) + CadData(KabeNumber, 3)) / 2
            Ykabe(0) = (CadData(KabeNumber, 2) + CadData(KabeNumber, 4)) / 2
            Dim KabeX As Object
            ' Slope as dx/dy, so a vertical segment gives 0: cos = 1, sin = 0, and the corners are
            ' (±100, ±100) from the midpoint.
            KabeX = (CadData(KabeNumber, 3) - CadData(KabeNumber, 1)) / (CadData(KabeNumber, 4) - CadData(KabeNumber, 2))
            Dim Kakudo As Object
            Dim Kakudo2 As Object
            Kakudo = Math.Cos(Math.Atan(KabeX))
            Kakudo2 = Math.Sin(Math.Atan(KabeX))
            ' Worked case: dx = dy gives cos = sin ≈ 0.7071, so points 1 and 4 land at (0, ∓141.4)
            ' and points 3 and 2 at (±141.4, 0), an upright cross with arms 282.8 long.
            Xkabe(1) = 100 * Kakudo - 100 * Kakudo2 + Xkabe(0)
            Ykabe(1) = -100 * Kakudo2 - 100 * Kakudo + Ykabe(0)
            Xkabe(2) = -100 * Kakudo - 100 * Kakudo2 + Xkabe(0)
            Ykabe(2) = 100 * Kakudo2 - 100 * Kakudo + Ykabe(0)
            Xkabe(3) = 100 * Kakudo + 100 * Kakudo2 + Xkabe(0)
            Ykabe(3) = -100 * Kakudo2 + 100 * Kakudo + Ykabe(0)
            Xkabe(4) = -100 * Kakudo + 100 * Kakudo2 + Xkabe(0)
            Ykabe(4) = 100 * Kakudo2 + 100 * Kakudo + Ykabe(0)
        ElseIf CadData(KabeNumber, 12) = 3 Then
            Xkabe(0) = (CadData(KabeNumber, 1) + CadData(KabeNumber, 3)) / 2
            Ykabe(0) = (CadData(KabeNumber, 2) + CadData(KabeNumber, 4)) / 2
            Dim KabeX As Object
            ' Slope as dy/dx, so a horizontal segment gives 0; with dx = dy the corner signs below
            ' give the same upright cross as the branch above.
            KabeX = (CadData(KabeNumber, 4) - CadData(KabeNumber, 2)) / (CadData(KabeNumber, 3) - CadData(KabeNumber, 1))
            Dim Kakudo As Object
            Dim Kakudo2 As Object
            Kakudo = Math.Cos(Math.Atan(KabeX))
            Kakudo2 = Math.Sin(Math.Atan(KabeX))
            Xkabe(1) = -100 * Kakudo - 100 * Kakudo2 + Xkabe(0)
            Ykabe(1) = -100 * Kakudo2 + 100 * Kakudo + Ykabe(0)
            Xkabe(2) = -100 * Kakudo + 100 * Kakudo2 + Xkabe(0)
            Ykabe(2) = -100 * Kakudo2 - 100 * Kakudo + Ykabe(0)
            Xkabe(3) = 100 * Kakudo - 100 * Kakudo2 + Xkabe(0)
            Ykabe(3) = 100 * Kakudo2 + 100 * Kakudo + Ykabe(0)
            Xkabe(4) = 100 * Kakudo + 100 * Kakudo2 + Xkabe(0)
            Ykabe(4) = 100 * Kakudo2 - 100 * Kakudo + Ykabe(0)
        End If
        ' First arm of the X, from corner 1 to corner 4; group 8 is the layer, 6 the linetype, 62
        ' the colour number.
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "3")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10") '線の始まりXの座標
        PrintLine(fileNO, Xkabe(1) - DxfWidthX(0))
        PrintLine(fileNO, " 20") '線の始まりYの座標
        PrintLine(fileNO, Ykabe(1) - DxfWidthY(0))
        PrintLine(fileNO, " 11") '線の終わりXの座標
        PrintLine(fileNO, Xkabe(4) - DxfWidthX(0))
        PrintLine(fileNO, " 21") '線の終わりYの座標
        PrintLine(fileNO, Ykabe(4) - DxfWidthY(0))
        ' Code 0 here opens the next entity, so the next "LINE" must follow directly.
        PrintLine(fileNO, "  0")

        ' Second arm, from corner 3 to corner 2, crossing the first at the midpoint.
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "3")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10") '線の始まりXの座標
        PrintLine(fileNO, Xkabe(3) - DxfWidthX(0))
        PrintLine(fileNO, " 20") '線の始まりYの座標
        PrintLine(fileNO, Ykabe(3) - DxfWidthY(0))
        PrintLine(fileNO, " 11") '線の終わりXの座標
        PrintLine(fileNO, Xkabe(2) - DxfWidthX(0))
        PrintLine(fileNO, " 21") '線の終わりYの座標
        PrintLine(fileNO, Ykabe(2) - DxfWidthY(0))
        PrintLine(fileNO, "  0")
    End Sub

    ''' <summary>
    ''' Triangle with apex at (start X, mid Y), base DxfSankakuTeihen wide and DxfSankakuTakasa
    ''' below; e.g. X 1000, mid Y 500, base 200, height 150, zero offsets give apex (1000, 500) and
    ''' base (900, 350)–(1100, 350).
    ''' </summary>
    Private Sub SujikaiViewDXF1()

        Dim Ykabe As Object
        ' Only the Y is averaged; the apex X is the segment's start X, column 1.
        Ykabe = (CadData(KabeNumber, 2) + CadData(KabeNumber, 4)) / 2

        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "3")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10") '線の始まりXの座標
        PrintLine(fileNO, CadData(KabeNumber, 1) - DxfWidthX(0))
        PrintLine(fileNO, " 20") '線の始まりYの座標
        PrintLine(fileNO, Ykabe - DxfWidthY(0))
        PrintLine(fileNO, " 11") '線の終わりXの座標
        ' Left side, from the apex down to the base's left end.
        PrintLine(fileNO, CadData(KabeNumber, 1) - DxfWidthX(0) - DxfSankakuTeihen / 2)
        PrintLine(fileNO, " 21") '線の終わりYの座標
        PrintLine(fileNO, Ykabe - DxfWidthY(0) - DxfSankakuTakasa)
        PrintLine(fileNO, "  0")

        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "3")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10") '線の始まりXの座標
        PrintLine(fileNO, CadData(KabeNumber, 1) - DxfWidthX(0))
        PrintLine(fileNO, " 20") '線の始まりYの座標
        PrintLine(fileNO, Ykabe - DxfWidthY(0))
        PrintLine(fileNO, " 11") '線の終わりXの座標
        ' Right side, mirroring the left about the apex X.
        PrintLine(fileNO, CadData(KabeNumber, 1) - DxfWidthX(0) + DxfSankakuTeihen / 2)
        PrintLine(fileNO, " 21") '線の終わりYの座標
        PrintLine(fileNO, Ykabe - DxfWidthY(0) - DxfSankakuTakasa)
        PrintLine(fileNO, "  0")

        ' Base, joining the two lower ends at the same Y.
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "3")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10") '線の始まりXの座標
        PrintLine(fileNO, CadData(KabeNumber, 1) - DxfWidthX(0) - DxfSankakuTeihen / 2)
        PrintLine(fileNO, " 20") '線の始まりYの座標
        PrintLine(fileNO, Ykabe - DxfWidthY(0) - DxfSankakuTakasa)
        PrintLine(fileNO, " 11") '線の終わりXの座標
        PrintLine(fileNO, CadData(KabeNumber, 1) - DxfWidthX(0) + DxfSankakuTeihen / 2)
        PrintLine(fileNO, " 21") '線の終わりYの座標
        PrintLine(fileNO, Ykabe - DxfWidthY(0) - DxfSankakuTakasa)
        PrintLine(fileNO, "  0")

    End Sub

End Class
