' Writes three small isosceles triangles for the wall at index KabeNumber into the already open
' file fileNO, as DXF LINE entities with three edges per routine. Every edge goes on layer 3 with
' linetype CONTINUOUS and color 1. Its end points come from that wall's CadData row, shifted by
' DxfWidthX(0) and DxfWidthY(0), with DxfSankakuTakasa as the apex-to-base distance and
' DxfSankakuTeihen as the base length. Each routine starts with the LINE entity name and ends with
' a group code 0 line. So the caller must already have written a 0 line, and must write the next
' entity name or end the section afterwards.
Option Strict Off
Option Explicit On
Partial Public Class maincad
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Apex X is the average of CadData columns 1 and 3 and apex Y is column 2. The base is
	''' parallel to the Y axis at DxfSankakuTakasa less in X. For example, columns 1 and 3 of 100
	''' and 300 give MaeX 200. With DxfWidthX(0) at 50 the apex X is 150, and with DxfSankakuTakasa
	''' at 10 the base lies at X 140.
	''' </summary>
	Private Sub SujikaiViewDXF2()
		'左側の筋交い
		Dim MaeX As Object
		' Declared as Object, so this arithmetic and the sums below are late bound under Option
		' Strict Off.
		MaeX = (CadData(KabeNumber, 1) + CadData(KabeNumber, 3)) / 2
		' First edge runs from the apex to the base corner half a base length up in Y. Group codes
		' 8, 6 and 62 carry layer, linetype and color, while 10/20 and 11/21 are the start and end
		' points.
		PrintLine(fileNO, "LINE")
		PrintLine(fileNO, "  8")
		
		PrintLine(fileNO, "3")
		
		PrintLine(fileNO, "  6")
		
		PrintLine(fileNO, "CONTINUOUS")
		
		PrintLine(fileNO, " 62")
		
		PrintLine(fileNO, "     1")
		
		PrintLine(fileNO, " 10")
		
		PrintLine(fileNO, MaeX - DxfWidthX(0))
		
		PrintLine(fileNO, " 20")
		
		PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0))
		
		PrintLine(fileNO, " 11")
		
		PrintLine(fileNO, MaeX - DxfWidthX(0) - DxfSankakuTakasa)
		
		PrintLine(fileNO, " 21")
		
		PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0) + DxfSankakuTeihen / 2)
		' Group code 0 ends this entity, so the following LINE line starts the next one.
		PrintLine(fileNO, "  0")
		
		
		' Second edge runs from the apex to the base corner half a base length down in Y.
		PrintLine(fileNO, "LINE")
		
		PrintLine(fileNO, "  8")
		
		PrintLine(fileNO, "3")
		
		PrintLine(fileNO, "  6")
		
		PrintLine(fileNO, "CONTINUOUS")
		
		PrintLine(fileNO, " 62")
		
		PrintLine(fileNO, "     1")
		
		PrintLine(fileNO, " 10")
		
		PrintLine(fileNO, MaeX - DxfWidthX(0))
		
		PrintLine(fileNO, " 20")
		
		PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0))
		
		PrintLine(fileNO, " 11")
		
		PrintLine(fileNO, MaeX - DxfWidthX(0) - DxfSankakuTakasa)
		
		PrintLine(fileNO, " 21")
		
		PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0) - DxfSankakuTeihen / 2)
		PrintLine(fileNO, "  0")
		
		
		' Third edge joins the two base corners and closes the triangle. With CadData column 2 at
		' 80, DxfWidthY(0) at 30 and DxfSankakuTeihen at 8, the apex is at Y 50 and this edge runs
		' from Y 46 to Y 54.
		PrintLine(fileNO, "LINE")
		
		PrintLine(fileNO, "  8")
		
		PrintLine(fileNO, "3")
		
		PrintLine(fileNO, "  6")
		
		PrintLine(fileNO, "CONTINUOUS")
		
		PrintLine(fileNO, " 62")
		
		PrintLine(fileNO, "     1")
		
		PrintLine(fileNO, " 10")
		
		PrintLine(fileNO, MaeX - DxfWidthX(0) - DxfSankakuTakasa)
		
		PrintLine(fileNO, " 20")
		
		PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0) - DxfSankakuTeihen / 2)
		
		PrintLine(fileNO, " 11")
		
		PrintLine(fileNO, MaeX - DxfWidthX(0) - DxfSankakuTakasa)
		
		PrintLine(fileNO, " 21")
		
		PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0) + DxfSankakuTeihen / 2)
		PrintLine(fileNO, "  0")
		
	End Sub
	
	''' <summary>
	''' The same triangle turned a quarter turn. The apex is at CadData column 1 in X and at the
	''' average of columns 2 and 4 in Y. The base is parallel to the X axis at DxfSankakuTakasa more
	''' in Y.
	''' </summary>
	Private Sub SujikaiViewDXF3()
		'右側の筋交い
		Dim MaeX As Object
		' Here MaeX holds the apex Y coordinate, not an X value.
		MaeX = (CadData(KabeNumber, 2) + CadData(KabeNumber, 4)) / 2
		' First edge runs from the apex to the base corner half a base length lower in X.
		PrintLine(fileNO, "LINE")
		PrintLine(fileNO, "  8")
		
		PrintLine(fileNO, "3")
		
		PrintLine(fileNO, "  6")
		
		PrintLine(fileNO, "CONTINUOUS")
		
		PrintLine(fileNO, " 62")
		
		PrintLine(fileNO, "     1")
		
		PrintLine(fileNO, " 10")
		
		PrintLine(fileNO, CadData(KabeNumber, 1) - DxfWidthX(0))
		
		PrintLine(fileNO, " 20")
		
		PrintLine(fileNO, MaeX - DxfWidthY(0))
		
		PrintLine(fileNO, " 11")
		
		PrintLine(fileNO, CadData(KabeNumber, 1) - DxfWidthX(0) - DxfSankakuTeihen / 2)
		
		PrintLine(fileNO, " 21")
		
		PrintLine(fileNO, MaeX - DxfWidthY(0) + DxfSankakuTakasa)
		PrintLine(fileNO, "  0")
		
		
		' Second edge runs from the apex to the base corner half a base length higher in X.
		PrintLine(fileNO, "LINE")
		
		PrintLine(fileNO, "  8")
		
		PrintLine(fileNO, "3")
		
		PrintLine(fileNO, "  6")
		
		PrintLine(fileNO, "CONTINUOUS")
		
		PrintLine(fileNO, " 62")
		
		PrintLine(fileNO, "     1")
		
		PrintLine(fileNO, " 10")
		
		PrintLine(fileNO, CadData(KabeNumber, 1) - DxfWidthX(0))
		
		PrintLine(fileNO, " 20")
		
		PrintLine(fileNO, MaeX - DxfWidthY(0))
		
		PrintLine(fileNO, " 11")
		
		PrintLine(fileNO, CadData(KabeNumber, 1) - DxfWidthX(0) + DxfSankakuTeihen / 2)
		
		PrintLine(fileNO, " 21")
		
		PrintLine(fileNO, MaeX - DxfWidthY(0) + DxfSankakuTakasa)
		PrintLine(fileNO, "  0")
		
		
		' Base edge at the shifted Y closes the triangle.
		PrintLine(fileNO, "LINE")
		
		PrintLine(fileNO, "  8")
		
		PrintLine(fileNO, "3")
		
		PrintLine(fileNO, "  6")
		
		PrintLine(fileNO, "CONTINUOUS")
		
		PrintLine(fileNO, " 62")
		
		PrintLine(fileNO, "     1")
		
		PrintLine(fileNO, " 10")
		
		PrintLine(fileNO, CadData(KabeNumber, 1) - DxfWidthX(0) - DxfSankakuTeihen / 2)
		
		PrintLine(fileNO, " 20")
		
		PrintLine(fileNO, MaeX - DxfWidthY(0) + DxfSankakuTakasa)
		
		PrintLine(fileNO, " 11")
		
		PrintLine(fileNO, CadData(KabeNumber, 1) - DxfWidthX(0) + DxfSankakuTeihen / 2)
		
		PrintLine(fileNO, " 21")
		
		PrintLine(fileNO, MaeX - DxfWidthY(0) + DxfSankakuTakasa)
		PrintLine(fileNO, "  0")
		
	End Sub
	
	
	''' <summary>
	''' Same apex as SujikaiViewDXF2, but the base lies DxfSankakuTakasa more in X, so the triangle
	''' faces the opposite way along X.
	''' </summary>
	Private Sub SujikaiViewDXF4()
		'面材
		Dim MaeX As Object
		MaeX = (CadData(KabeNumber, 1) + CadData(KabeNumber, 3)) / 2
		' First edge runs from the apex to the base corner half a base length up in Y.
		PrintLine(fileNO, "LINE")
		PrintLine(fileNO, "  8")
		
		PrintLine(fileNO, "3")
		
		PrintLine(fileNO, "  6")
		
		PrintLine(fileNO, "CONTINUOUS")
		
		PrintLine(fileNO, " 62")
		
		PrintLine(fileNO, "     1")
		
		PrintLine(fileNO, " 10")
		
		PrintLine(fileNO, MaeX - DxfWidthX(0))
		
		PrintLine(fileNO, " 20")
		
		PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0))
		
		PrintLine(fileNO, " 11")
		
		PrintLine(fileNO, MaeX - DxfWidthX(0) + DxfSankakuTakasa)
		
		PrintLine(fileNO, " 21")
		
		PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0) + DxfSankakuTeihen / 2)
		PrintLine(fileNO, "  0")
		
		
		' Second edge runs from the apex to the base corner half a base length down in Y.
		PrintLine(fileNO, "LINE")
		
		PrintLine(fileNO, "  8")
		
		PrintLine(fileNO, "3")
		
		PrintLine(fileNO, "  6")
		
		PrintLine(fileNO, "CONTINUOUS")
		
		PrintLine(fileNO, " 62")
		
		PrintLine(fileNO, "     1")
		
		PrintLine(fileNO, " 10")
		
		PrintLine(fileNO, MaeX - DxfWidthX(0))
		
		PrintLine(fileNO, " 20")
		
		PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0))
		
		PrintLine(fileNO, " 11")
		
		PrintLine(fileNO, MaeX - DxfWidthX(0) + DxfSankakuTakasa)
		
		PrintLine(fileNO, " 21")
		
		PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0) - DxfSankakuTeihen / 2)
		PrintLine(fileNO, "  0")
		
		
		' Base edge at MaeX - DxfWidthX(0) + DxfSankakuTakasa closes the triangle.
		PrintLine(fileNO, "LINE")
		
		PrintLine(fileNO, "  8")
		
		PrintLine(fileNO, "3")
		
		PrintLine(fileNO, "  6")
		
		PrintLine(fileNO, "CONTINUOUS")
		
		PrintLine(fileNO, " 62")
		
		PrintLine(fileNO, "     1")
		
		PrintLine(fileNO, " 10")
		
		PrintLine(fileNO, MaeX - DxfWidthX(0) + DxfSankakuTakasa)
		
		PrintLine(fileNO, " 20")
		
		PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0) - DxfSankakuTeihen / 2)
		
		PrintLine(fileNO, " 11")
		
		PrintLine(fileNO, MaeX - DxfWidthX(0) + DxfSankakuTakasa)
		
		PrintLine(fileNO, " 21")
		
		PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0) + DxfSankakuTeihen / 2)
		PrintLine(fileNO, "  0")
		
	End Sub
End Class
