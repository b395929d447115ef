Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills each composite floor area of the storey MMkai on g, with no outline. Areas are
    ''' numbered 1 to YukaGoseiCount, and each is built from the CadData rows that belong to it. The
    ''' fill is opaque in both colour modes, so it covers whatever g already holds inside the area.
    ''' Anything meant to show over the shading has to be drawn after this call.
    ''' </summary>
    Private Sub 床剛性表示下塗り(ByVal g As Drawing.Graphics)

        ' xy holds the corners of one area at a time: row k is the k-th corner found, column 1 is
        ' its x and column 2 is its y. Its rows run up to 30, which caps the corner count.
        Dim xy(30, 4)
        ' cnt counts the corners found for the current area, and after the row scan it also picks
        ' which copy branch runs. yukaNo is compared straight against CadData column 9, so area
        ' numbers in the data must be whole numbers from 1 to YukaGoseiCount to be found. lineNo
        ' and col are plain loop counters.
        Dim col As Integer, lineNo As Integer, yukaNo As Integer, cnt As Integer

        ' RGB packs the three components into an OLE colour value, and FromOle reads it back as a
        ' Color with the same red, green and blue and full opacity.
        Dim myBrush As System.Drawing.SolidBrush
        ' Colour printing shades the areas pale cyan (red 245, green 255, blue 255). Otherwise the
        ' fill is white, so the areas still mask what lies beneath them without printing a tint.
        If Checkカラー印刷.Checked = True Then
            ' One brush is made per call and reused for every area, so a colour change here
            ' applies to all areas alike.
            myBrush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(245, 255, 255)))
        Else
            ' Either branch leaves myBrush set, so FillPolygon below always gets a brush,
            ' whichever mode is chosen.
            myBrush = New System.Drawing.SolidBrush(System.Drawing.Color.White)
        End If
        ' pp is the working point array that every branch below rebuilds. Giving it bounds 0 to 2
        ' here means it already holds an array before any area has been read.
        Dim pp(2) As Drawing.Point
        ' Each branch from cnt = 3 to cnt = 30 builds pp afresh and assigns pot before FillPolygon
        ' reads it, so these corners never form part of an area's outline. Any branch added later
        ' must also assign pot. Otherwise the fill reuses the points of the previous area.
        pp(0) = New Point(-3000, -3000)
        pp(1) = New Point(-1000, -3000)
        pp(2) = New Point(-2500, -500)

        ' Declared without bounds, pot holds Nothing until the next line gives it an array.
        Dim pot() As Drawing.Point
        ' Arrays are reference types, so this line shares the array rather than copying it. pot
        ' and pp name the same array until a ReDim gives pp a new one.
        pot = pp
        ' Nothing is drawn when either count is zero or negative. Both counts are 1-based: areas
        ' run from 1 to YukaGoseiCount and CadData rows from 1 to LineCount, so row 0 of CadData
        ' is never read.
        If LineCount > 0 And YukaGoseiCount > 0 Then
            ' Each area is scanned against every CadData row, so the work grows as YukaGoseiCount
            ' times LineCount. An area number with no matching rows costs a full scan and draws
            ' nothing.
            For yukaNo = 1 To YukaGoseiCount
                ' cnt restarts for each area. xy is not cleared between areas, but afterwards only
                ' rows 1 to cnt are read, and every one of them was just written for this area. So
                ' the corners of an earlier area never leak into a later one.
                cnt = 0
                ' CadData must have rows up to LineCount and columns 0 to 9, or the reads below
                ' throw IndexOutOfRangeException. Rows on other storeys are skipped even when
                ' column 9 matches, so area 1 on one storey and area 1 on another are separate
                ' outlines.
                For lineNo = 1 To LineCount
                    ' A row counts as a corner of this area only when column 9 equals the area
                    ' number, column 8 equals MMkai and column 0 is 13. Corners are taken in the
                    ' order their rows appear in CadData, and the outline visits them in that
                    ' order. Rows out of sequence therefore give a crossed outline rather than an
                    ' error.
                    If CadData(lineNo, 9) = yukaNo And CadData(lineNo, 8) = MMkai And CadData(lineNo, 0) = 13 Then
                        ' cnt is raised before the overflow test and then used as the xy row, so
                        ' corners go to rows 1, 2, 3 and so on, and row 0 of xy is never written.
                        ' When cnt reaches 31, rows 1 to 30 are already full.
                        cnt = cnt + 1
                        ' A 31st matching corner abandons this floor area altogether. The jump
                        ' skips the drawing step, so an area with more than 30 corners is left
                        ' unshaded rather than drawn from its first 30 corners. This limit, the 30
                        ' rows of xy and the last branch below (cnt = 30) must stay in step; none
                        ' of the three can grow alone.
                        If cnt = 31 Then GoTo nexty
                        ' The same column number indexes both CadData and xy, so CadData column 1
                        ' goes to xy column 1 and column 2 goes to xy column 2.
                        For col = 1 To 2
                            ' Columns 1 and 2 of the row give x then y. Val reads the leading
                            ' number of the text and stops at the first character it cannot parse.
                            ' For example, "1,234" gives 1, and text with no number gives 0
                            ' instead of being rejected. Int then rounds down, not toward zero:
                            ' 12.7 becomes 12 and -12.3 becomes -13.
                            xy(cnt, col) = Int(Val(CadData(lineNo, col)))
                        Next col
                    End If
                Next lineNo
                ' Fewer than three corners cannot enclose an area. An area with zero, one or two
                ' matching rows on this storey draws nothing and raises no error.
                If cnt > 2 Then
                    ' Each branch copies rows 1 to cnt of xy into a new array of exactly cnt
                    ' points. It shifts from the 1-based rows of xy to the 0-based array that
                    ' FillPolygon takes, so row 1 becomes pp(0) and row cnt becomes pp(cnt - 1).
                    ' FillPolygon uses every element. An array longer than cnt would add corners
                    ' at (0, 0), because that is the value of a Point that is never set.
                    If cnt = 3 Then
                        ' ReDim makes a fresh array, so the array that pot held for the previous
                        ' area is left as it was; pot then takes the new one.
                        ReDim pp(2)
                        ' xy holds Object values, so each one is converted to Integer when the
                        ' Point is built. A coordinate beyond the Integer range throws an
                        ' OverflowException here rather than being clipped.
                        pp(0) = New Point(xy(1, 1), xy(1, 2))
                        ' Int has already made each value a whole number, stored as a Double, so
                        ' converting it to Integer for the Point drops nothing. For example, text
                        ' "4500.9" became 4500 during the scan and arrives here as exactly 4500.
                        pp(1) = New Point(xy(2, 1), xy(2, 2))
                        pp(2) = New Point(xy(3, 1), xy(3, 2))
                        ' From here pot refers to this three-point array. If this assignment were
                        ' left out, FillPolygon would receive the array built for the previous
                        ' area, or the starting triangle for the first area drawn.
                        pot = pp
                    ElseIf cnt = 4 Then
                        ' Worked example: rows of area 1 holding (0, 0), (6000, 0), (6000, 4000)
                        ' and (0, 4000) give cnt = 4, so this branch runs. pp(0) to pp(3) then
                        ' take those four corners in order, and the fill covers a 6000 by 4000
                        ' rectangle.
                        ReDim pp(3)
                        pp(0) = New Point(xy(1, 1), xy(1, 2))
                        pp(1) = New Point(xy(2, 1), xy(2, 2))
                        pp(2) = New Point(xy(3, 1), xy(3, 2))
                        pp(3) = New Point(xy(4, 1), xy(4, 2))
                        pot = pp
                    ElseIf cnt = 5 Then
                        ' Each ReDim upper bound is cnt - 1. Here 5 - 1 = 4 gives indices 0 to 4,
                        ' which is exactly five corners.
                        ReDim pp(4)
                        pp(0) = New Point(xy(1, 1), xy(1, 2))
                        pp(1) = New Point(xy(2, 1), xy(2, 2))
                        pp(2) = New Point(xy(3, 1), xy(3, 2))
                        pp(3) = New Point(xy(4, 1), xy(4, 2))
                        pp(4) = New Point(xy(5, 1), xy(5, 2))
                        pot = pp
                    ElseIf cnt = 6 Then
                        ' Six corners fit, for example, an L-shape. The corners (0, 0), (6000, 0),
                        ' (6000, 2000), (3000, 2000), (3000, 4000) and (0, 4000), in that order,
                        ' fill the L without crossing itself.
                        ReDim pp(5)
                        pp(0) = New Point(xy(1, 1), xy(1, 2))
                        pp(1) = New Point(xy(2, 1), xy(2, 2))
                        pp(2) = New Point(xy(3, 1), xy(3, 2))
                        pp(3) = New Point(xy(4, 1), xy(4, 2))
                        pp(4) = New Point(xy(5, 1), xy(5, 2))
                        pp(5) = New Point(xy(6, 1), xy(6, 2))
                        pot = pp
                    ElseIf cnt = 7 Then
                        ' Corner order may run clockwise or anticlockwise. With winding fill, an
                        ' outline that does not cross itself shades the same region either way.
                        ReDim pp(6)
                        pp(0) = New Point(xy(1, 1), xy(1, 2))
                        pp(1) = New Point(xy(2, 1), xy(2, 2))
                        pp(2) = New Point(xy(3, 1), xy(3, 2))
                        pp(3) = New Point(xy(4, 1), xy(4, 2))
                        pp(4) = New Point(xy(5, 1), xy(5, 2))
                        pp(5) = New Point(xy(6, 1), xy(6, 2))
                        pp(6) = New Point(xy(7, 1), xy(7, 2))
                        pot = pp

                    ElseIf cnt = 8 Then
                        ' If two matching rows carry the same coordinates, both count as corners
                        ' and use up a slot toward the 30-corner limit. The repeated point only
                        ' adds a zero-length edge, so the filled shape stays the same.
                        ReDim pp(7)
                        pp(0) = New Point(xy(1, 1), xy(1, 2))
                        pp(1) = New Point(xy(2, 1), xy(2, 2))
                        pp(2) = New Point(xy(3, 1), xy(3, 2))
                        pp(3) = New Point(xy(4, 1), xy(4, 2))
                        pp(4) = New Point(xy(5, 1), xy(5, 2))
                        pp(5) = New Point(xy(6, 1), xy(6, 2))
                        pp(6) = New Point(xy(7, 1), xy(7, 2))
                        pp(7) = New Point(xy(8, 1), xy(8, 2))
                        pot = pp

                    ElseIf cnt = 9 Then
                        ' A corner that lies on the straight line between its neighbours adds no
                        ' visible change to the fill. It still counts toward cnt and toward the
                        ' limit.
                        ReDim pp(8)
                        pp(0) = New Point(xy(1, 1), xy(1, 2))
                        pp(1) = New Point(xy(2, 1), xy(2, 2))
                        pp(2) = New Point(xy(3, 1), xy(3, 2))
                        pp(3) = New Point(xy(4, 1), xy(4, 2))
                        pp(4) = New Point(xy(5, 1), xy(5, 2))
                        pp(5) = New Point(xy(6, 1), xy(6, 2))
                        pp(6) = New Point(xy(7, 1), xy(7, 2))
                        pp(7) = New Point(xy(8, 1), xy(8, 2))
                        pp(8) = New Point(xy(9, 1), xy(9, 2))
                        pot = pp
                    ElseIf cnt = 10 Then
                        ' Every branch follows one pattern: pp(i) takes row i + 1 of xy, and the
                        ' ReDim bound equals the last pp index, which is cnt - 1. Editing a branch
                        ' without keeping those offsets shifts the corners or leaves unset points
                        ' at (0, 0).
                        ReDim pp(9)
                        pp(0) = New Point(xy(1, 1), xy(1, 2))
                        pp(1) = New Point(xy(2, 1), xy(2, 2))
                        pp(2) = New Point(xy(3, 1), xy(3, 2))
                        pp(3) = New Point(xy(4, 1), xy(4, 2))
                        pp(4) = New Point(xy(5, 1), xy(5, 2))
                        pp(5) = New Point(xy(6, 1), xy(6, 2))
                        pp(6) = New Point(xy(7, 1), xy(7, 2))
                        pp(7) = New Point(xy(8, 1), xy(8, 2))
                        pp(8) = New Point(xy(9, 1), xy(9, 2))
                        ' The last corner, pp(9), comes from row cnt = 10. FillPolygon then closes
                        ' the outline from it back to pp(0).
                        pp(9) = New Point(xy(10, 1), xy(10, 2))
                        pot = pp

                    ElseIf cnt = 11 Then
                        ReDim pp(10)
                        pp(0) = New Point(xy(1, 1), xy(1, 2))
                        pp(1) = New Point(xy(2, 1), xy(2, 2))
                        pp(2) = New Point(xy(3, 1), xy(3, 2))
                        pp(3) = New Point(xy(4, 1), xy(4, 2))
                        pp(4) = New Point(xy(5, 1), xy(5, 2))
                        pp(5) = New Point(xy(6, 1), xy(6, 2))
                        pp(6) = New Point(xy(7, 1), xy(7, 2))
                        pp(7) = New Point(xy(8, 1), xy(8, 2))
                        pp(8) = New Point(xy(9, 1), xy(9, 2))
                        pp(9) = New Point(xy(10, 1), xy(10, 2))
                        pp(10) = New Point(xy(11, 1), xy(11, 2))
                        pot = pp

                    ElseIf cnt = 12 Then
                        ReDim pp(11)
                        pp(0) = New Point(xy(1, 1), xy(1, 2))
                        pp(1) = New Point(xy(2, 1), xy(2, 2))
                        pp(2) = New Point(xy(3, 1), xy(3, 2))
                        pp(3) = New Point(xy(4, 1), xy(4, 2))
                        pp(4) = New Point(xy(5, 1), xy(5, 2))
                        pp(5) = New Point(xy(6, 1), xy(6, 2))
                        pp(6) = New Point(xy(7, 1), xy(7, 2))
                        pp(7) = New Point(xy(8, 1), xy(8, 2))
                        pp(8) = New Point(xy(9, 1), xy(9, 2))
                        pp(9) = New Point(xy(10, 1), xy(10, 2))
                        pp(10) = New Point(xy(11, 1), xy(11, 2))
                        pp(11) = New Point(xy(12, 1), xy(12, 2))
                        pot = pp

                    ElseIf cnt = 13 Then
                        ReDim pp(12)
                        pp(0) = New Point(xy(1, 1), xy(1, 2))
                        pp(1) = New Point(xy(2, 1), xy(2, 2))
                        pp(2) = New Point(xy(3, 1), xy(3, 2))
                        pp(3) = New Point(xy(4, 1), xy(4, 2))
                        pp(4) = New Point(xy(5, 1), xy(5, 2))
                        pp(5) = New Point(xy(6, 1), xy(6, 2))
                        pp(6) = New Point(xy(7, 1), xy(7, 2))
                        pp(7) = New Point(xy(8, 1), xy(8, 2))
                        pp(8) = New Point(xy(9, 1), xy(9, 2))
                        pp(9) = New Point(xy(10, 1), xy(10, 2))
                        pp(10) = New Point(xy(11, 1), xy(11, 2))
                        pp(11) = New Point(xy(12, 1), xy(12, 2))
                        pp(12) = New Point(xy(13, 1), xy(13, 2))
                        pot = pp

                    ElseIf cnt = 14 Then
                        ReDim pp(13)
                        pp(0) = New Point(xy(1, 1), xy(1, 2))
                        pp(1) = New Point(xy(2, 1), xy(2, 2))
                        pp(2) = New Point(xy(3, 1), xy(3, 2))
                        pp(3) = New Point(xy(4, 1), xy(4, 2))
                        pp(4) = New Point(xy(5, 1), xy(5, 2))
                        pp(5) = New Point(xy(6, 1), xy(6, 2))
                        pp(6) = New Point(xy(7, 1), xy(7, 2))
                        pp(7) = New Point(xy(8, 1), xy(8, 2))
                        pp(8) = New Point(xy(9, 1), xy(9, 2))
                        pp(9) = New Point(xy(10, 1), xy(10, 2))
                        pp(10) = New Point(xy(11, 1), xy(11, 2))
                        pp(11) = New Point(xy(12, 1), xy(12, 2))
                        pp(12) = New Point(xy(13, 1), xy(13, 2))
                        pp(13) = New Point(xy(14, 1), xy(14, 2))
                        pot = pp

                    ElseIf cnt = 15 Then
                        ReDim pp(14)
                        pp(0) = New Point(xy(1, 1), xy(1, 2))
                        pp(1) = New Point(xy(2, 1), xy(2, 2))
                        pp(2) = New Point(xy(3, 1), xy(3, 2))
                        pp(3) = New Point(xy(4, 1), xy(4, 2))
                        pp(4) = New Point(xy(5, 1), xy(5, 2))
                        pp(5) = New Point(xy(6, 1), xy(6, 2))
                        pp(6) = New Point(xy(7, 1), xy(7, 2))
                        pp(7) = New Point(xy(8, 1), xy(8, 2))
                        pp(8) = New Point(xy(9, 1), xy(9, 2))
                        pp(9) = New Point(xy(10, 1), xy(10, 2))
                        pp(10) = New Point(xy(11, 1), xy(11, 2))
                        pp(11) = New Point(xy(12, 1), xy(12, 2))
                        pp(12) = New Point(xy(13, 1), xy(13, 2))
                        pp(13) = New Point(xy(14, 1), xy(14, 2))
                        pp(14) = New Point(xy(15, 1), xy(15, 2))
                        pot = pp

                    ElseIf cnt = 16 Then
                        ReDim pp(15)
                        pp(0) = New Point(xy(1, 1), xy(1, 2))
                        pp(1) = New Point(xy(2, 1), xy(2, 2))
                        pp(2) = New Point(xy(3, 1), xy(3, 2))
                        pp(3) = New Point(xy(4, 1), xy(4, 2))
                        pp(4) = New Point(xy(5, 1), xy(5, 2))
                        pp(5) = New Point(xy(6, 1), xy(6, 2))
                        pp(6) = New Point(xy(7, 1), xy(7, 2))
                        pp(7) = New Point(xy(8, 1), xy(8, 2))
                        pp(8) = New Point(xy(9, 1), xy(9, 2))
                        pp(9) = New Point(xy(10, 1), xy(10, 2))
                        pp(10) = New Point(xy(11, 1), xy(11, 2))
                        pp(11) = New Point(xy(12, 1), xy(12, 2))
                        pp(12) = New Point(xy(13, 1), xy(13, 2))
                        pp(13) = New Point(xy(14, 1), xy(14, 2))
                        pp(14) = New Point(xy(15, 1), xy(15, 2))
                        pp(15) = New Point(xy(16, 1), xy(16, 2))
                        pot = pp

                    ElseIf cnt = 17 Then
                        ReDim pp(16)
                        pp(0) = New Point(xy(1, 1), xy(1, 2))
                        pp(1) = New Point(xy(2, 1), xy(2, 2))
                        pp(2) = New Point(xy(3, 1), xy(3, 2))
                        pp(3) = New Point(xy(4, 1), xy(4, 2))
                        pp(4) = New Point(xy(5, 1), xy(5, 2))
                        pp(5) = New Point(xy(6, 1), xy(6, 2))
                        pp(6) = New Point(xy(7, 1), xy(7, 2))
                        pp(7) = New Point(xy(8, 1), xy(8, 2))
                        pp(8) = New Point(xy(9, 1), xy(9, 2))
                        pp(9) = New Point(xy(10, 1), xy(10, 2))
                        pp(10) = New Point(xy(11, 1), xy(11, 2))
                        pp(11) = New Point(xy(12, 1), xy(12, 2))
                        pp(12) = New Point(xy(13, 1), xy(13, 2))
                        pp(13) = New Point(xy(14, 1), xy(14, 2))
                        pp(14) = New Point(xy(15, 1), xy(15, 2))
                        pp(15) = New Point(xy(16, 1), xy(16, 2))
                        pp(16) = New Point(xy(17, 1), xy(17, 2))
                        pot = pp

                    ElseIf cnt = 18 Then
                        ReDim pp(17)
                        pp(0) = New Point(xy(1, 1), xy(1, 2))
                        pp(1) = New Point(xy(2, 1), xy(2, 2))
                        pp(2) = New Point(xy(3, 1), xy(3, 2))
                        pp(3) = New Point(xy(4, 1), xy(4, 2))
                        pp(4) = New Point(xy(5, 1), xy(5, 2))
                        pp(5) = New Point(xy(6, 1), xy(6, 2))
                        pp(6) = New Point(xy(7, 1), xy(7, 2))
                        pp(7) = New Point(xy(8, 1), xy(8, 2))
                        pp(8) = New Point(xy(9, 1), xy(9, 2))
                        pp(9) = New Point(xy(10, 1), xy(10, 2))
                        pp(10) = New Point(xy(11, 1), xy(11, 2))
                        pp(11) = New Point(xy(12, 1), xy(12, 2))
                        pp(12) = New Point(xy(13, 1), xy(13, 2))
                        pp(13) = New Point(xy(14, 1), xy(14, 2))
                        pp(14) = New Point(xy(15, 1), xy(15, 2))
                        pp(15) = New Point(xy(16, 1), xy(16, 2))
                        pp(16) = New Point(xy(17, 1), xy(17, 2))
                        pp(17) = New Point(xy(18, 1), xy(18, 2))
                        pot = pp

                    ElseIf cnt = 19 Then
                        ReDim pp(18)
                        pp(0) = New Point(xy(1, 1), xy(1, 2))
                        pp(1) = New Point(xy(2, 1), xy(2, 2))
                        pp(2) = New Point(xy(3, 1), xy(3, 2))
                        pp(3) = New Point(xy(4, 1), xy(4, 2))
                        pp(4) = New Point(xy(5, 1), xy(5, 2))
                        pp(5) = New Point(xy(6, 1), xy(6, 2))
                        pp(6) = New Point(xy(7, 1), xy(7, 2))
                        pp(7) = New Point(xy(8, 1), xy(8, 2))
                        pp(8) = New Point(xy(9, 1), xy(9, 2))
                        pp(9) = New Point(xy(10, 1), xy(10, 2))
                        pp(10) = New Point(xy(11, 1), xy(11, 2))
                        pp(11) = New Point(xy(12, 1), xy(12, 2))
                        pp(12) = New Point(xy(13, 1), xy(13, 2))
                        pp(13) = New Point(xy(14, 1), xy(14, 2))
                        pp(14) = New Point(xy(15, 1), xy(15, 2))
                        pp(15) = New Point(xy(16, 1), xy(16, 2))
                        pp(16) = New Point(xy(17, 1), xy(17, 2))
                        pp(17) = New Point(xy(18, 1), xy(18, 2))
                        pp(18) = New Point(xy(19, 1), xy(19, 2))
                        pot = pp

                    ElseIf cnt = 20 Then
                        ' The chain tests cnt in ascending order, and exactly one branch matches
                        ' each value from 3 to 30. Values 0 to 2 never get past the cnt > 2 test,
                        ' and 31 never reaches this chain because of the earlier jump.
                        ReDim pp(19)
                        pp(0) = New Point(xy(1, 1), xy(1, 2))
                        pp(1) = New Point(xy(2, 1), xy(2, 2))
                        pp(2) = New Point(xy(3, 1), xy(3, 2))
                        pp(3) = New Point(xy(4, 1), xy(4, 2))
                        pp(4) = New Point(xy(5, 1), xy(5, 2))
                        pp(5) = New Point(xy(6, 1), xy(6, 2))
                        pp(6) = New Point(xy(7, 1), xy(7, 2))
                        pp(7) = New Point(xy(8, 1), xy(8, 2))
                        pp(8) = New Point(xy(9, 1), xy(9, 2))
                        pp(9) = New Point(xy(10, 1), xy(10, 2))
                        pp(10) = New Point(xy(11, 1), xy(11, 2))
                        pp(11) = New Point(xy(12, 1), xy(12, 2))
                        pp(12) = New Point(xy(13, 1), xy(13, 2))
                        pp(13) = New Point(xy(14, 1), xy(14, 2))
                        pp(14) = New Point(xy(15, 1), xy(15, 2))
                        pp(15) = New Point(xy(16, 1), xy(16, 2))
                        pp(16) = New Point(xy(17, 1), xy(17, 2))
                        pp(17) = New Point(xy(18, 1), xy(18, 2))
                        pp(18) = New Point(xy(19, 1), xy(19, 2))
                        pp(19) = New Point(xy(20, 1), xy(20, 2))
                        pot = pp

                    ElseIf cnt = 21 Then
                        ReDim pp(20)
                        pp(0) = New Point(xy(1, 1), xy(1, 2))
                        pp(1) = New Point(xy(2, 1), xy(2, 2))
                        pp(2) = New Point(xy(3, 1), xy(3, 2))
                        pp(3) = New Point(xy(4, 1), xy(4, 2))
                        pp(4) = New Point(xy(5, 1), xy(5, 2))
                        pp(5) = New Point(xy(6, 1), xy(6, 2))
                        pp(6) = New Point(xy(7, 1), xy(7, 2))
                        pp(7) = New Point(xy(8, 1), xy(8, 2))
                        pp(8) = New Point(xy(9, 1), xy(9, 2))
                        pp(9) = New Point(xy(10, 1), xy(10, 2))
                        pp(10) = New Point(xy(11, 1), xy(11, 2))
                        pp(11) = New Point(xy(12, 1), xy(12, 2))
                        pp(12) = New Point(xy(13, 1), xy(13, 2))
                        pp(13) = New Point(xy(14, 1), xy(14, 2))
                        pp(14) = New Point(xy(15, 1), xy(15, 2))
                        pp(15) = New Point(xy(16, 1), xy(16, 2))
                        pp(16) = New Point(xy(17, 1), xy(17, 2))
                        pp(17) = New Point(xy(18, 1), xy(18, 2))
                        pp(18) = New Point(xy(19, 1), xy(19, 2))
                        pp(19) = New Point(xy(20, 1), xy(20, 2))
                        pp(20) = New Point(xy(21, 1), xy(21, 2))
                        pot = pp

                    ElseIf cnt = 22 Then
                        ReDim pp(21)
                        pp(0) = New Point(xy(1, 1), xy(1, 2))
                        pp(1) = New Point(xy(2, 1), xy(2, 2))
                        pp(2) = New Point(xy(3, 1), xy(3, 2))
                        pp(3) = New Point(xy(4, 1), xy(4, 2))
                        pp(4) = New Point(xy(5, 1), xy(5, 2))
                        pp(5) = New Point(xy(6, 1), xy(6, 2))
                        pp(6) = New Point(xy(7, 1), xy(7, 2))
                        pp(7) = New Point(xy(8, 1), xy(8, 2))
                        pp(8) = New Point(xy(9, 1), xy(9, 2))
                        pp(9) = New Point(xy(10, 1), xy(10, 2))
                        pp(10) = New Point(xy(11, 1), xy(11, 2))
                        pp(11) = New Point(xy(12, 1), xy(12, 2))
                        pp(12) = New Point(xy(13, 1), xy(13, 2))
                        pp(13) = New Point(xy(14, 1), xy(14, 2))
                        pp(14) = New Point(xy(15, 1), xy(15, 2))
                        pp(15) = New Point(xy(16, 1), xy(16, 2))
                        pp(16) = New Point(xy(17, 1), xy(17, 2))
                        pp(17) = New Point(xy(18, 1), xy(18, 2))
                        pp(18) = New Point(xy(19, 1), xy(19, 2))
                        pp(19) = New Point(xy(20, 1), xy(20, 2))
                        pp(20) = New Point(xy(21, 1), xy(21, 2))
                        pp(21) = New Point(xy(22, 1), xy(22, 2))
                        pot = pp

                    ElseIf cnt = 23 Then
                        ReDim pp(22)
                        pp(0) = New Point(xy(1, 1), xy(1, 2))
                        pp(1) = New Point(xy(2, 1), xy(2, 2))
                        pp(2) = New Point(xy(3, 1), xy(3, 2))
                        pp(3) = New Point(xy(4, 1), xy(4, 2))
                        pp(4) = New Point(xy(5, 1), xy(5, 2))
                        pp(5) = New Point(xy(6, 1), xy(6, 2))
                        pp(6) = New Point(xy(7, 1), xy(7, 2))
                        pp(7) = New Point(xy(8, 1), xy(8, 2))
                        pp(8) = New Point(xy(9, 1), xy(9, 2))
                        pp(9) = New Point(xy(10, 1), xy(10, 2))
                        pp(10) = New Point(xy(11, 1), xy(11, 2))
                        pp(11) = New Point(xy(12, 1), xy(12, 2))
                        pp(12) = New Point(xy(13, 1), xy(13, 2))
                        pp(13) = New Point(xy(14, 1), xy(14, 2))
                        pp(14) = New Point(xy(15, 1), xy(15, 2))
                        pp(15) = New Point(xy(16, 1), xy(16, 2))
                        pp(16) = New Point(xy(17, 1), xy(17, 2))
                        pp(17) = New Point(xy(18, 1), xy(18, 2))
                        pp(18) = New Point(xy(19, 1), xy(19, 2))
                        pp(19) = New Point(xy(20, 1), xy(20, 2))
                        pp(20) = New Point(xy(21, 1), xy(21, 2))
                        pp(21) = New Point(xy(22, 1), xy(22, 2))
                        pp(22) = New Point(xy(23, 1), xy(23, 2))
                        pot = pp

                    ElseIf cnt = 24 Then
                        ReDim pp(23)
                        pp(0) = New Point(xy(1, 1), xy(1, 2))
                        pp(1) = New Point(xy(2, 1), xy(2, 2))
                        pp(2) = New Point(xy(3, 1), xy(3, 2))
                        pp(3) = New Point(xy(4, 1), xy(4, 2))
                        pp(4) = New Point(xy(5, 1), xy(5, 2))
                        pp(5) = New Point(xy(6, 1), xy(6, 2))
                        pp(6) = New Point(xy(7, 1), xy(7, 2))
                        pp(7) = New Point(xy(8, 1), xy(8, 2))
                        pp(8) = New Point(xy(9, 1), xy(9, 2))
                        pp(9) = New Point(xy(10, 1), xy(10, 2))
                        pp(10) = New Point(xy(11, 1), xy(11, 2))
                        pp(11) = New Point(xy(12, 1), xy(12, 2))
                        pp(12) = New Point(xy(13, 1), xy(13, 2))
                        pp(13) = New Point(xy(14, 1), xy(14, 2))
                        pp(14) = New Point(xy(15, 1), xy(15, 2))
                        pp(15) = New Point(xy(16, 1), xy(16, 2))
                        pp(16) = New Point(xy(17, 1), xy(17, 2))
                        pp(17) = New Point(xy(18, 1), xy(18, 2))
                        pp(18) = New Point(xy(19, 1), xy(19, 2))
                        pp(19) = New Point(xy(20, 1), xy(20, 2))
                        pp(20) = New Point(xy(21, 1), xy(21, 2))
                        pp(21) = New Point(xy(22, 1), xy(22, 2))
                        pp(22) = New Point(xy(23, 1), xy(23, 2))
                        pp(23) = New Point(xy(24, 1), xy(24, 2))
                        pot = pp

                    ElseIf cnt = 25 Then
                        ReDim pp(24)
                        pp(0) = New Point(xy(1, 1), xy(1, 2))
                        pp(1) = New Point(xy(2, 1), xy(2, 2))
                        pp(2) = New Point(xy(3, 1), xy(3, 2))
                        pp(3) = New Point(xy(4, 1), xy(4, 2))
                        pp(4) = New Point(xy(5, 1), xy(5, 2))
                        pp(5) = New Point(xy(6, 1), xy(6, 2))
                        pp(6) = New Point(xy(7, 1), xy(7, 2))
                        pp(7) = New Point(xy(8, 1), xy(8, 2))
                        pp(8) = New Point(xy(9, 1), xy(9, 2))
                        pp(9) = New Point(xy(10, 1), xy(10, 2))
                        pp(10) = New Point(xy(11, 1), xy(11, 2))
                        pp(11) = New Point(xy(12, 1), xy(12, 2))
                        pp(12) = New Point(xy(13, 1), xy(13, 2))
                        pp(13) = New Point(xy(14, 1), xy(14, 2))
                        pp(14) = New Point(xy(15, 1), xy(15, 2))
                        pp(15) = New Point(xy(16, 1), xy(16, 2))
                        pp(16) = New Point(xy(17, 1), xy(17, 2))
                        pp(17) = New Point(xy(18, 1), xy(18, 2))
                        pp(18) = New Point(xy(19, 1), xy(19, 2))
                        pp(19) = New Point(xy(20, 1), xy(20, 2))
                        pp(20) = New Point(xy(21, 1), xy(21, 2))
                        pp(21) = New Point(xy(22, 1), xy(22, 2))
                        pp(22) = New Point(xy(23, 1), xy(23, 2))
                        pp(23) = New Point(xy(24, 1), xy(24, 2))
                        pp(24) = New Point(xy(25, 1), xy(25, 2))
                        pot = pp

                    ElseIf cnt = 26 Then
                        ReDim pp(25)
                        pp(0) = New Point(xy(1, 1), xy(1, 2))
                        pp(1) = New Point(xy(2, 1), xy(2, 2))
                        pp(2) = New Point(xy(3, 1), xy(3, 2))
                        pp(3) = New Point(xy(4, 1), xy(4, 2))
                        pp(4) = New Point(xy(5, 1), xy(5, 2))
                        pp(5) = New Point(xy(6, 1), xy(6, 2))
                        pp(6) = New Point(xy(7, 1), xy(7, 2))
                        pp(7) = New Point(xy(8, 1), xy(8, 2))
                        pp(8) = New Point(xy(9, 1), xy(9, 2))
                        pp(9) = New Point(xy(10, 1), xy(10, 2))
                        pp(10) = New Point(xy(11, 1), xy(11, 2))
                        pp(11) = New Point(xy(12, 1), xy(12, 2))
                        pp(12) = New Point(xy(13, 1), xy(13, 2))
                        pp(13) = New Point(xy(14, 1), xy(14, 2))
                        pp(14) = New Point(xy(15, 1), xy(15, 2))
                        pp(15) = New Point(xy(16, 1), xy(16, 2))
                        pp(16) = New Point(xy(17, 1), xy(17, 2))
                        pp(17) = New Point(xy(18, 1), xy(18, 2))
                        pp(18) = New Point(xy(19, 1), xy(19, 2))
                        pp(19) = New Point(xy(20, 1), xy(20, 2))
                        pp(20) = New Point(xy(21, 1), xy(21, 2))
                        pp(21) = New Point(xy(22, 1), xy(22, 2))
                        pp(22) = New Point(xy(23, 1), xy(23, 2))
                        pp(23) = New Point(xy(24, 1), xy(24, 2))
                        pp(24) = New Point(xy(25, 1), xy(25, 2))
                        pp(25) = New Point(xy(26, 1), xy(26, 2))
                        pot = pp

                    ElseIf cnt = 27 Then
                        ReDim pp(26)
                        pp(0) = New Point(xy(1, 1), xy(1, 2))
                        pp(1) = New Point(xy(2, 1), xy(2, 2))
                        pp(2) = New Point(xy(3, 1), xy(3, 2))
                        pp(3) = New Point(xy(4, 1), xy(4, 2))
                        pp(4) = New Point(xy(5, 1), xy(5, 2))
                        pp(5) = New Point(xy(6, 1), xy(6, 2))
                        pp(6) = New Point(xy(7, 1), xy(7, 2))
                        pp(7) = New Point(xy(8, 1), xy(8, 2))
                        pp(8) = New Point(xy(9, 1), xy(9, 2))
                        pp(9) = New Point(xy(10, 1), xy(10, 2))
                        pp(10) = New Point(xy(11, 1), xy(11, 2))
                        pp(11) = New Point(xy(12, 1), xy(12, 2))
                        pp(12) = New Point(xy(13, 1), xy(13, 2))
                        pp(13) = New Point(xy(14, 1), xy(14, 2))
                        pp(14) = New Point(xy(15, 1), xy(15, 2))
                        pp(15) = New Point(xy(16, 1), xy(16, 2))
                        pp(16) = New Point(xy(17, 1), xy(17, 2))
                        pp(17) = New Point(xy(18, 1), xy(18, 2))
                        pp(18) = New Point(xy(19, 1), xy(19, 2))
                        pp(19) = New Point(xy(20, 1), xy(20, 2))
                        pp(20) = New Point(xy(21, 1), xy(21, 2))
                        pp(21) = New Point(xy(22, 1), xy(22, 2))
                        pp(22) = New Point(xy(23, 1), xy(23, 2))
                        pp(23) = New Point(xy(24, 1), xy(24, 2))
                        pp(24) = New Point(xy(25, 1), xy(25, 2))
                        pp(25) = New Point(xy(26, 1), xy(26, 2))
                        pp(26) = New Point(xy(27, 1), xy(27, 2))
                        pot = pp

                    ElseIf cnt = 28 Then
                        ReDim pp(27)
                        pp(0) = New Point(xy(1, 1), xy(1, 2))
                        pp(1) = New Point(xy(2, 1), xy(2, 2))
                        pp(2) = New Point(xy(3, 1), xy(3, 2))
                        pp(3) = New Point(xy(4, 1), xy(4, 2))
                        pp(4) = New Point(xy(5, 1), xy(5, 2))
                        pp(5) = New Point(xy(6, 1), xy(6, 2))
                        pp(6) = New Point(xy(7, 1), xy(7, 2))
                        pp(7) = New Point(xy(8, 1), xy(8, 2))
                        pp(8) = New Point(xy(9, 1), xy(9, 2))
                        pp(9) = New Point(xy(10, 1), xy(10, 2))
                        pp(10) = New Point(xy(11, 1), xy(11, 2))
                        pp(11) = New Point(xy(12, 1), xy(12, 2))
                        pp(12) = New Point(xy(13, 1), xy(13, 2))
                        pp(13) = New Point(xy(14, 1), xy(14, 2))
                        pp(14) = New Point(xy(15, 1), xy(15, 2))
                        pp(15) = New Point(xy(16, 1), xy(16, 2))
                        pp(16) = New Point(xy(17, 1), xy(17, 2))
                        pp(17) = New Point(xy(18, 1), xy(18, 2))
                        pp(18) = New Point(xy(19, 1), xy(19, 2))
                        pp(19) = New Point(xy(20, 1), xy(20, 2))
                        pp(20) = New Point(xy(21, 1), xy(21, 2))
                        pp(21) = New Point(xy(22, 1), xy(22, 2))
                        pp(22) = New Point(xy(23, 1), xy(23, 2))
                        pp(23) = New Point(xy(24, 1), xy(24, 2))
                        pp(24) = New Point(xy(25, 1), xy(25, 2))
                        pp(25) = New Point(xy(26, 1), xy(26, 2))
                        pp(26) = New Point(xy(27, 1), xy(27, 2))
                        pp(27) = New Point(xy(28, 1), xy(28, 2))
                        pot = pp

                    ElseIf cnt = 29 Then
                        ReDim pp(28)
                        pp(0) = New Point(xy(1, 1), xy(1, 2))
                        pp(1) = New Point(xy(2, 1), xy(2, 2))
                        pp(2) = New Point(xy(3, 1), xy(3, 2))
                        pp(3) = New Point(xy(4, 1), xy(4, 2))
                        pp(4) = New Point(xy(5, 1), xy(5, 2))
                        pp(5) = New Point(xy(6, 1), xy(6, 2))
                        pp(6) = New Point(xy(7, 1), xy(7, 2))
                        pp(7) = New Point(xy(8, 1), xy(8, 2))
                        pp(8) = New Point(xy(9, 1), xy(9, 2))
                        pp(9) = New Point(xy(10, 1), xy(10, 2))
                        pp(10) = New Point(xy(11, 1), xy(11, 2))
                        pp(11) = New Point(xy(12, 1), xy(12, 2))
                        pp(12) = New Point(xy(13, 1), xy(13, 2))
                        pp(13) = New Point(xy(14, 1), xy(14, 2))
                        pp(14) = New Point(xy(15, 1), xy(15, 2))
                        pp(15) = New Point(xy(16, 1), xy(16, 2))
                        pp(16) = New Point(xy(17, 1), xy(17, 2))
                        pp(17) = New Point(xy(18, 1), xy(18, 2))
                        pp(18) = New Point(xy(19, 1), xy(19, 2))
                        pp(19) = New Point(xy(20, 1), xy(20, 2))
                        pp(20) = New Point(xy(21, 1), xy(21, 2))
                        pp(21) = New Point(xy(22, 1), xy(22, 2))
                        pp(22) = New Point(xy(23, 1), xy(23, 2))
                        pp(23) = New Point(xy(24, 1), xy(24, 2))
                        pp(24) = New Point(xy(25, 1), xy(25, 2))
                        pp(25) = New Point(xy(26, 1), xy(26, 2))
                        pp(26) = New Point(xy(27, 1), xy(27, 2))
                        pp(27) = New Point(xy(28, 1), xy(28, 2))
                        pp(28) = New Point(xy(29, 1), xy(29, 2))
                        pot = pp

                    ElseIf cnt = 30 Then
                        ' This branch reads row 30, the last row xy has. No count larger than 30
                        ' can reach here, because the scan leaves the area as soon as cnt becomes
                        ' 31.
                        ReDim pp(29)
                        pp(0) = New Point(xy(1, 1), xy(1, 2))
                        pp(1) = New Point(xy(2, 1), xy(2, 2))
                        pp(2) = New Point(xy(3, 1), xy(3, 2))
                        pp(3) = New Point(xy(4, 1), xy(4, 2))
                        pp(4) = New Point(xy(5, 1), xy(5, 2))
                        pp(5) = New Point(xy(6, 1), xy(6, 2))
                        pp(6) = New Point(xy(7, 1), xy(7, 2))
                        pp(7) = New Point(xy(8, 1), xy(8, 2))
                        pp(8) = New Point(xy(9, 1), xy(9, 2))
                        pp(9) = New Point(xy(10, 1), xy(10, 2))
                        pp(10) = New Point(xy(11, 1), xy(11, 2))
                        pp(11) = New Point(xy(12, 1), xy(12, 2))
                        pp(12) = New Point(xy(13, 1), xy(13, 2))
                        pp(13) = New Point(xy(14, 1), xy(14, 2))
                        pp(14) = New Point(xy(15, 1), xy(15, 2))
                        pp(15) = New Point(xy(16, 1), xy(16, 2))
                        pp(16) = New Point(xy(17, 1), xy(17, 2))
                        pp(17) = New Point(xy(18, 1), xy(18, 2))
                        pp(18) = New Point(xy(19, 1), xy(19, 2))
                        pp(19) = New Point(xy(20, 1), xy(20, 2))
                        pp(20) = New Point(xy(21, 1), xy(21, 2))
                        pp(21) = New Point(xy(22, 1), xy(22, 2))
                        pp(22) = New Point(xy(23, 1), xy(23, 2))
                        pp(23) = New Point(xy(24, 1), xy(24, 2))
                        pp(24) = New Point(xy(25, 1), xy(25, 2))
                        pp(25) = New Point(xy(26, 1), xy(26, 2))
                        pp(26) = New Point(xy(27, 1), xy(27, 2))
                        pp(27) = New Point(xy(28, 1), xy(28, 2))
                        pp(28) = New Point(xy(29, 1), xy(29, 2))
                        ' pp(29) takes xy row 30, the deepest read of xy anywhere in the method. A
                        ' row 31 would be outside the array's bounds.
                        pp(29) = New Point(xy(30, 1), xy(30, 2))
                        ' As in every other branch, pot must take the new array before the fill
                        ' that follows.
                        pot = pp

                    End If

                    ' Winding fill shades every region the outline encloses, including regions it
                    ' encloses more than once. Alternate mode would leave those regions empty, so
                    ' a self-crossing or doubled-back outline comes out solid here. FillPolygon
                    ' joins the last corner back to the first, so the stored corners need not
                    ' repeat the first one.
                    g.FillPolygon(myBrush, pot, System.Drawing.Drawing2D.FillMode.Winding)

                End If
' Reached both after a drawn area and from the jump for an area with too many corners; either way
' the next area starts with cnt reset to 0.
nexty:
            Next yukaNo
        End If
        ' The brush is disposed once, after every area, including when a count of zero skipped the
        ' loop entirely. g is not disposed here, so the caller keeps it. All areas share one
        ' colour, so where areas overlap, the order they were filled in does not change the
        ' printed result.
        myBrush.Dispose()
    End Sub


End Class
