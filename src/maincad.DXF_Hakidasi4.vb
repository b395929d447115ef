Partial Public Class maincad
    Inherits Form

    '-------------------------------
    ' ì‚î◊ópÇÃämîFèàóù
    ' ñ{ÅXdxfÇÃê›íÉÇDXF_Hakidasi4()
    ' ñ{ÅXdxfÇÃê›íÉÇDXF_Hakidasi5()
    '-------------------------------
    Dim dInjiWW1 As Object
    Dim dInjiWW2 As Object

    '******************************************************************************
    '
    '   K_dxf-Hakidasi () 'DXFÉtÉ@ÉCÉãèëÇ´çûÇ›çÏê¨
    '
    '******************************************************************************
    Private Sub DXF_Hakidasi4()
        ' The entity starts with its name value, so the output just before this call must end with
        ' the group code line "  0". Each entity below ends with "  0" as the code for whatever
        ' entity or section follows, and the caller must write that.
        PrintLine(fileNO, "LINE")
        ' Lines come in code/value pairs: 8 layer, 6 linetype, 62 colour number, 10/20 start X/Y,
        ' 11/21 end X/Y. Codes are right-aligned to three characters.
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")    ' ÉåÉCÉÑÅ[ ñº 10240
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")  ' ê¸éÌóﬁ  10260
        PrintLine(fileNO, " 62")            'colo
        PrintLine(fileNO, "     5")         '  ôg: é´ 10280
        PrintLine(fileNO, " 10")            ' ÉXÉ^Å[ÉgX
        PrintLine(fileNO, dInjiLeft)            ' å≥
        PrintLine(fileNO, " 20")            ' ÉXÉ^Å[ÉgY
        PrintLine(fileNO, dInjiTop)         ' å≥
        PrintLine(fileNO, " 11")            ' ÉGÉìÉhX
        ' The top edge is 18100 units long. With left 1000 and top 5000 it runs from (1000,5000)
        ' to (19100,5000).
        PrintLine(fileNO, dInjiLeft + 18100)    '  å≥
        PrintLine(fileNO, " 21")            ' ÉGÉìÉhY
        PrintLine(fileNO, dInjiTop)         ' å≥
        PrintLine(fileNO, "  0")            ' ê¸èIóπ 10400

        '********** disenn med

        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")    ' ÉåÉCÉÑÅ[ ñº 10240
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")  ' ê¸éÌóﬁ  10260
        PrintLine(fileNO, " 62")            'colo
        PrintLine(fileNO, "     5")         '  ôg: é´ 10280
        PrintLine(fileNO, " 10")            ' ÉXÉ^Å[ÉgX
        PrintLine(fileNO, dInjiLeft)            ' å≥
        PrintLine(fileNO, " 20")            ' ÉXÉ^Å[ÉgY
        ' The left side runs from the WW1 height to the top. It ends at the top edge's start point
        ' so that corner closes.
        PrintLine(fileNO, dInjiWW1)         ' å≥
        PrintLine(fileNO, " 11")            ' ÉGÉìÉhX
        PrintLine(fileNO, dInjiLeft)    '  å≥
        PrintLine(fileNO, " 21")            ' ÉGÉìÉhY
        PrintLine(fileNO, dInjiTop)         ' å≥
        PrintLine(fileNO, "  0")            ' ê¸èIóπ 10400
        '********** disenn med

        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")    ' ÉåÉCÉÑÅ[ ñº 10240
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")  ' ê¸éÌóﬁ  10260
        PrintLine(fileNO, " 62")            'colo
        PrintLine(fileNO, "     5")         '  ôg: é´ 10280
        PrintLine(fileNO, " 10")            ' ÉXÉ^Å[ÉgX
        ' The right side is at left+18100 with the same heights as the left side. No line is
        ' written along WW1, so the frame stays open on that side.
        PrintLine(fileNO, dInjiLeft + 18100)            ' å≥
        PrintLine(fileNO, " 20")            ' ÉXÉ^Å[ÉgY
        PrintLine(fileNO, dInjiWW1)         ' å≥
        PrintLine(fileNO, " 11")            ' ÉGÉìÉhX
        PrintLine(fileNO, dInjiLeft + 18100)    '  å≥
        PrintLine(fileNO, " 21")            ' ÉGÉìÉhY
        PrintLine(fileNO, dInjiTop)         ' å≥
        PrintLine(fileNO, "  0")            ' ê¸èIóπ 10400

    End Sub

    '******************************************************************************
    '
    '   K_dxf-Hakidasi5() dxf figure ÉtÉ@ÉCÉãèëÇ´çûÇ›çÏê¨
    '
    ' Å°DXFÇ≈Ç…Ç∑ÇÈÇ∆ä‚ÇÕÇﬂç⁄
    ' Å°dÇ‡çΩÇÈÅBçΩÇ›ÇÕè¨Ç≥ÇﬂÇÃê¸Åiã}äpÇ™2ï™ÇÃ1Å´âΩÇÁÇ©ÇÃï®Ç≈1Å~2Å~l(l=2.5?)
    '   º
    ' Å°âEïúçΩ Å{110ÇÃíÜÇ…ìπìª18?100Ç¢ÇÍÅB ê¸é 10?300 Cotinious
    ' Å°äOç⁄ å〉 Å{10?00? åÖ

    Private Sub DXF_Hakidasi5()


        '*************************************
        '       ë´îwå ãÊå`
        '   ________

        '  ñºèÃÇÕÅA8  ÉåÉCÉÑÅ[å≥ 10660?
        '           62:Colo-no ÇÕ10260
        '           10:312Çñ≥ÇµÇ…Çﬂéﬂå`ÇÃcè¨ 10680
        '           20:312Çñ≥ÇµÇ…Çﬂéﬂå`ÇÃcè¨ 10680
        '           11:312Çñ≥ÇµÇ…Çﬂéﬂå`ÇÃâ° 10680
        '           21:312Çñ≥ÇµÇ…Çﬂéﬂå`ÇÃâ° 10680
        '*************************************
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")    ' ÉåÉCÉÑÅ[ ñº 10240
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")  ' ê¸éÌóﬁ  10260
        PrintLine(fileNO, " 62")            'colo
        PrintLine(fileNO, "     5")         '  ôg: é´ 10280
        PrintLine(fileNO, " 10")            ' ÉXÉ^Å[ÉgX
        PrintLine(fileNO, dInjiLeft)            ' å≥
        PrintLine(fileNO, " 20")            ' ÉXÉ^Å[ÉgY
        PrintLine(fileNO, dInjiTop)         ' å≥
        PrintLine(fileNO, " 11")            ' ÉGÉìÉhX
        PrintLine(fileNO, dInjiLeft + 18100)    '  å≥
        PrintLine(fileNO, " 21")            ' ÉGÉìÉhY
        PrintLine(fileNO, dInjiTop)         ' å≥
        PrintLine(fileNO, "  0")            ' ê¸èIóπ 10400
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")    ' ÉåÉCÉÑÅ[ ñº 10240
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")  ' ê¸éÌóﬁ  10260
        PrintLine(fileNO, " 62")            'colo
        PrintLine(fileNO, "     5")         '  ôg: é´ 10280
        PrintLine(fileNO, " 10")            ' ÉXÉ^Å[ÉgX
        PrintLine(fileNO, dInjiLeft)            ' å≥
        PrintLine(fileNO, " 20")            ' ÉXÉ^Å[ÉgY
        PrintLine(fileNO, dInjiWW1)         ' å≥
        PrintLine(fileNO, " 11")            ' ÉGÉìÉhX
        PrintLine(fileNO, dInjiLeft)    '  å≥
        PrintLine(fileNO, " 21")            ' ÉGÉìÉhY
        PrintLine(fileNO, dInjiTop)         ' å≥
        PrintLine(fileNO, "  0")            ' ê¸èIóπ 10400

        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")    ' ÉåÉCÉÑÅ[ ñº 10240
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")  ' ê¸éÌóﬁ  10260
        PrintLine(fileNO, " 62")            'colo
        PrintLine(fileNO, "     5")         '  ôg: é´ 10280
        PrintLine(fileNO, " 10")            ' ÉXÉ^Å[ÉgX
        PrintLine(fileNO, dInjiLeft + 18100)            ' å≥
        PrintLine(fileNO, " 20")            ' ÉXÉ^Å[ÉgY
        PrintLine(fileNO, dInjiWW1)         ' å≥
        PrintLine(fileNO, " 11")            ' ÉGÉìÉhX
        PrintLine(fileNO, dInjiLeft + 18100)    '  å≥
        PrintLine(fileNO, " 21")            ' ÉGÉìÉhY
        PrintLine(fileNO, dInjiTop)         ' å≥
        PrintLine(fileNO, "  0")            ' ê¸èIóπ 10400

        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "11")    ' ÉåÉCÉÑÅ[ ñº 10240
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")  ' ê¸éÌóﬁ  10260
        PrintLine(fileNO, " 62")            'colo
        PrintLine(fileNO, "     5")         '  ôg: é´ 10280
        PrintLine(fileNO, " 10")            ' ÉXÉ^Å[ÉgX
        ' The divider sits 9100 from the left edge and 9000 from the right. It runs from WW2, not
        ' WW1, to the top, so its lower end can differ from the sides.
        PrintLine(fileNO, dInjiLeft + 9100)            ' å≥
        PrintLine(fileNO, " 20")            ' ÉXÉ^Å[ÉgY
        PrintLine(fileNO, dInjiWW2)         ' å≥
        PrintLine(fileNO, " 11")            ' ÉGÉìÉhX
        PrintLine(fileNO, dInjiLeft + 9100)    '  å≥
        PrintLine(fileNO, " 21")            ' ÉGÉìÉhY
        PrintLine(fileNO, dInjiTop)         ' å≥
        PrintLine(fileNO, "  0")            ' ê¸èIóπ 10400

    End Sub

End Class
