Option Strict Off
Option Explicit On
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes six LINE entities, two triangles that share an apex at the wall's midpoint. The
    ''' caller must already have written a "  0" group code, because the first line written here is
    ''' the entity name.
    ''' </summary>
    Private Sub SujikaiViewDXF5()

        Dim zz As Object
        ' This is the midpoint Y of the wall; for example, 100 and 300 give 200. The "/" operator
        ' yields a Double even when both inputs are whole numbers.
        zz = (CadData(KabeNumber, 2) + CadData(KabeNumber, 4)) / 2


        '3/2ºÊ(×)
        PrintLine(fileNO, "LINE")
        ' Group codes and their values come in line pairs, so removing one line shifts every later
        ' value under the wrong code.
        PrintLine(fileNO, "  8")  '   8 •`‰æ–¼
        PrintLine(fileNO, "3")      'µŽ²
        PrintLine(fileNO, "  6")    '   6  ÀÝ
        PrintLine(fileNO, "CONTINUOUS")
        ' Colour number 1 is red in the standard colour index.
        PrintLine(fileNO, " 62")    '  62 / F
        PrintLine(fileNO, "     1")      '  ÔÁª°Ä
        PrintLine(fileNO, " 10")    '  10 \‚ÌŒ´“_“_
        PrintLine(fileNO, CadData(KabeNumber, 1) - DxfWidthX(0))    '  10 ÊßÀÞ²½ Ú×¸Þ
        PrintLine(fileNO, " 20")    '20 ÊßÀÞ²½ Ú×¸Þ
        PrintLine(fileNO, zz - DxfWidthY(0))     '  20    –¡‰®Œ´“_“_
        PrintLine(fileNO, " 11")    '  10 \‚ÌI“_“_
        ' Half the base width and the height set the marker size. With apex X 50, zz 200, zero
        ' offsets, width 20 and height 10, the base ends are (40,190) and (60,190).
        PrintLine(fileNO, (CadData(KabeNumber, 1) - DxfWidthX(0)) - (DxfSankakuTeihen / 2))    '  10 ÊßÀÞ²½ Ú×¸Þ
        PrintLine(fileNO, " 21")    '  20 ÊßÀÞ²½ Ú×¸Þ
        PrintLine(fileNO, zz - DxfWidthY(0) - DxfSankakuTakasa)     '  20    ”¼¶ŞÝÝÄ²½
        ' Each entity closes with "  0", so whatever is written after this routine must begin with
        ' an entity or section name.
        PrintLine(fileNO, "  0")  '   0 ´×°ºÃÞÝÁª°Ä
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")  '   8 •`‰æ–¼
        PrintLine(fileNO, "3")      'µŽ²
        PrintLine(fileNO, "  6")    '   6  ÀÝ
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")    '  62 / F
        PrintLine(fileNO, "     1")      '  ÔÁª°Ä
        PrintLine(fileNO, " 10")    '  10 \‚ÌŒ´“_“_
        PrintLine(fileNO, CadData(KabeNumber, 1) - DxfWidthX(0))    '  10 ÊßÀÞ²½ Ú×¸Þ
        PrintLine(fileNO, " 20")    '20 ÊßÀÞ²½ Ú×¸Þ
        PrintLine(fileNO, zz - DxfWidthY(0))     '  20    –¡‰®Œ´“_“_
        PrintLine(fileNO, " 11")    '  10 \‚ÌI“_“_
        PrintLine(fileNO, (CadData(KabeNumber, 1) - DxfWidthX(0)) + (DxfSankakuTeihen / 2))    '  10 ÊßÀÞ²½ Ú×¸Þ
        PrintLine(fileNO, " 21")    '  20 ÊßÀÞ²½ Ú×¸Þ
        PrintLine(fileNO, zz - DxfWidthY(0) - DxfSankakuTakasa)     '  20    ”¼¶ŞÝÝÄ²½
        PrintLine(fileNO, "  0")  '   0 ´×°ºÃÞÝÁª°Ä

        '3/2ºÊ(×)³
        'Ú
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")  '   8 •`‰æ–¼
        PrintLine(fileNO, "3")      'µŽ²
        PrintLine(fileNO, "  6")    '   6  ÀÝ
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")    '  62 / F
        PrintLine(fileNO, "     1")      '  ÔÁª°Ä
        PrintLine(fileNO, " 10")    '  10 \‚ÌŒ´“_“_
        ' Closes the lower triangle across its base.
        PrintLine(fileNO, (CadData(KabeNumber, 1) - DxfWidthX(0)) - (DxfSankakuTeihen / 2))    '  10 ÊßÀÞ²½ Ú×¸Þ
        PrintLine(fileNO, " 20")    '20 ÊßÀÞ²½ Ú×¸Þ
        PrintLine(fileNO, zz - DxfWidthY(0) - DxfSankakuTakasa)     '  20    –¡‰®Œ´“_“_
        PrintLine(fileNO, " 11")    '  10 \‚ÌI“_“_
        PrintLine(fileNO, (CadData(KabeNumber, 1) - DxfWidthX(0)) + (DxfSankakuTeihen / 2))    '  10 ÊßÀÞ²½ Ú×¸Þ
        PrintLine(fileNO, " 21")    '  20 ÊßÀÞ²½ Ú×¸Þ
        PrintLine(fileNO, zz - DxfWidthY(0) - DxfSankakuTakasa)     '  20    ”¼¶ŞÝÝÄ²½
        PrintLine(fileNO, "  0")  '   0 ´×°ºÃÞÝÁª°Ä


        '4/2ºÊ(×)
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")  '   8 •`‰æ–¼
        PrintLine(fileNO, "3")      'µŽ²
        PrintLine(fileNO, "  6")    '   6  ÀÝ
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")    '  62 / F
        PrintLine(fileNO, "     1")      '  ÔÁª°Ä
        PrintLine(fileNO, " 10")    '  10 \‚ÌŒ´“_“_
        PrintLine(fileNO, CadData(KabeNumber, 1) - DxfWidthX(0))    '  10 ÊßÀÞ²½ Ú×¸Þ
        PrintLine(fileNO, " 20")    '20 ÊßÀÞ²½ Ú×¸Þ
        PrintLine(fileNO, zz - DxfWidthY(0))     '  20    –¡‰®Œ´“_“_
        PrintLine(fileNO, " 11")    '  10 \‚ÌI“_“_
        PrintLine(fileNO, (CadData(KabeNumber, 1) - DxfWidthX(0)) - (DxfSankakuTeihen / 2))    '  10 ÊßÀÞ²½ Ú×¸Þ
        PrintLine(fileNO, " 21")    '  20 ÊßÀÞ²½ Ú×¸Þ
        ' Adding the height instead of subtracting it mirrors the triangle to the other side of
        ' the apex.
        PrintLine(fileNO, zz - DxfWidthY(0) + DxfSankakuTakasa)     '  20    ”¼¶ŞÝÝÄ²½
        PrintLine(fileNO, "  0")  '   0 ´×°ºÃÞÝÁª°Ä
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")  '   8 •`‰æ–¼
        PrintLine(fileNO, "3")      'µŽ²
        PrintLine(fileNO, "  6")    '   6  ÀÝ
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")    '  62 / F
        PrintLine(fileNO, "     1")      '  ÔÁª°Ä
        PrintLine(fileNO, " 10")    '  10 \‚ÌŒ´“_“_
        PrintLine(fileNO, CadData(KabeNumber, 1) - DxfWidthX(0))    '  10 ÊßÀÞ²½ Ú×¸Þ
        PrintLine(fileNO, " 20")    '20 ÊßÀÞ²½ Ú×¸Þ
        PrintLine(fileNO, zz - DxfWidthY(0))     '  20    –¡‰®Œ´“_“_
        PrintLine(fileNO, " 11")    '  10 \‚ÌI“_“_
        PrintLine(fileNO, (CadData(KabeNumber, 1) - DxfWidthX(0)) + (DxfSankakuTeihen / 2))    '  10 ÊßÀÞ²½ Ú×¸Þ
        PrintLine(fileNO, " 21")    '  20 ÊßÀÞ²½ Ú×¸Þ
        PrintLine(fileNO, zz - DxfWidthY(0) + DxfSankakuTakasa)     '  20    ”¼¶ŞÝÝÄ²½
        PrintLine(fileNO, "  0")  '   0 ´×°ºÃÞÝÁª°Ä

        'Ú
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")  '   8 •`‰æ–¼
        PrintLine(fileNO, "3")      'µŽ²
        PrintLine(fileNO, "  6")    '   6  ÀÝ
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")    '  62 / F
        PrintLine(fileNO, "     1")      '  ÔÁª°Ä
        PrintLine(fileNO, " 10")    '  10 \‚ÌŒ´“_“_
        ' Closes the upper triangle across its base.
        PrintLine(fileNO, (CadData(KabeNumber, 1) - DxfWidthX(0)) - (DxfSankakuTeihen / 2))    '  10 ÊßÀÞ²½ Ú×¸Þ
        PrintLine(fileNO, " 20")    '20 ÊßÀÞ²½ Ú×¸Þ
        PrintLine(fileNO, zz - DxfWidthY(0) + DxfSankakuTakasa)     '  20    –¡‰®Œ´“_“_
        PrintLine(fileNO, " 11")    '  10 \‚ÌI“_“_
        PrintLine(fileNO, (CadData(KabeNumber, 1) - DxfWidthX(0)) + (DxfSankakuTeihen / 2))    '  10 ÊßÀÞ²½ Ú×¸Þ
        PrintLine(fileNO, " 21")    '  20 ÊßÀÞ²½ Ú×¸Þ
        PrintLine(fileNO, zz - DxfWidthY(0) + DxfSankakuTakasa)     '  20    ”¼¶ŞÝÝÄ²½
        PrintLine(fileNO, "  0")  '   0 ´×°ºÃÞÝÁª°Ä

    End Sub
End Class
