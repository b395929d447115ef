' Fills closed polygons, one per group number, from vertex rows held in the shared CadData table.
' For each group from 1 to YukaGoseiCount the routine scans every table row, keeps those whose
' column 0 is 13, whose column 8 equals the current Kaisu value and whose column 9 equals the
' group number, and collects their columns 1 and 2 as whole-number x,y pairs in row order. A group
' that yields between 3 and 30 vertices is filled through g with one pale solid brush, which is
' created up front and disposed after the last group. LineCount, YukaGoseiCount, Kaisu, CadData
' and g must be set before the call, and the routine assigns none of them.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Draws and returns nothing. Vertex order is the order of the matching rows in CadData, so
    ''' each polygon edge joins two consecutive matching rows, and the fill closes the shape from
    ''' the last row back to the first. Only group numbers 1 through YukaGoseiCount are looked for,
    ''' so a row whose column 9 holds any other value is never drawn. Rows that match a group but
    ''' carry a different column 8 value from Kaisu are skipped as well.
    ''' </summary>
    Private Sub YukaGoseiHyojiPaint()


        ' Late-bound scratch table of the current group's vertices: row k holds vertex k, with x
        ' in column 1 and y in column 2. Row 0 and columns 0, 3 and 4 are never written. It is not
        ' cleared between groups, so rows left over from a larger earlier group remain, but only
        ' rows 1 to k of the current group are read, and the scan has just overwritten each of
        ' those.
        Dim YukaKosu(30, 4)


        ' i is the group number being drawn, j walks the CadData rows, and k counts the vertices
        ' found so far for group i, which is also the YukaKosu row last written.
        Dim i, j, k As Integer


        ' Starting value only; before any fill, the branch that matches k replaces it with an
        ' array built from the collected vertices.
        Dim pointsLX As Point() = New Point(2) {New Point(-3000, -3000), New Point(-1000, -3000), New Point(-2500, -500)}

        ' RGB packs red into the low byte of an OLE colour and FromOle reads it back as red 245,
        ' green 255, blue 255, a very pale cyan-white. One brush serves every group and is freed
        ' after the group loop.
        Dim brushX As New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))

        ' Column index into the current CadData row: 1 for x, then 2 for y.
        Dim f2 As Integer


        ' With no table rows or no groups there is nothing to scan, so the loop is skipped. The
        ' brush is still created above and disposed below.
        If LineCount > 0 And YukaGoseiCount > 0 Then

            ' Handles each group on its own, from 1 to YukaGoseiCount inclusive.
            For i = 1 To YukaGoseiCount

                ' Resetting per group keeps one group's vertex count from carrying into the next.
                k = 0

                ' The whole table is rescanned for every group, so the cost is LineCount times
                ' YukaGoseiCount row checks: 500 rows and 20 groups make 10,000 checks. Rows are
                ' numbered from 1, so row 0 is never examined.
                For j = 1 To LineCount
                    ' A row counts as a vertex of group i only when all three tests pass: type
                    ' code 13 in column 0, the current Kaisu value in column 8, and i in column 9.
                    If CadData(j, 9) = i And CadData(j, 8) = Kaisu And CadData(j, 0) = 13 Then
                        ' k is raised before the store, so the first vertex lands in YukaKosu row
                        ' 1 and k equals the vertex count after the scan.
                        k = k + 1
                        ' The 31st match jumps straight to gotten1. That abandons the rest of the
                        ' scan and also the fill, so a group with more than 30 matching rows draws
                        ' nothing at all rather than a shortened outline. Because the jump happens
                        ' before anything is stored, row 31 is never written.
                        If k = 31 Then GoTo gotten1

                        ' Copies the row's x (column 1) and y (column 2) into the same columns of
                        ' vertex slot k.
                        For f2 = 1 To 2

                            ' Val reads the leading number of the cell's text: "12.5mm" gives
                            ' 12.5, and text with no leading number gives 0. Int then floors
                            ' toward negative infinity, so "12.9" becomes 12 and "-3.2" becomes
                            ' -4. The stored value is therefore whole before Point later converts
                            ' it to Integer, and that conversion has no fraction to round. A value
                            ' outside the Integer range would fail at that conversion.
                            YukaKosu(k, f2) = Int(Val(CadData(j, f2)))

                        Next f2


                    End If
                Next j


                ' Fewer than three vertices enclose no area, so a group with 0, 1 or 2 matching
                ' rows is skipped. The over-30 jump means k here is at most 30, so the branches
                ' below cover every count from 3 to 30.
                If k > 2 Then
                    ' In VB the array size is an upper bound, so each branch declares New Point(k
                    ' - 1) and fills exactly k elements: for k = 3, New Point(2) holds three
                    ' points.
                    If k = 3 Then

                        ' Triangle: vertices 1, 2 and 3 in the order their rows appear in the
                        ' table.
                        pointsLX = New Point(2) {New Point(YukaKosu(1, 1), YukaKosu(1, 2)), New Point(YukaKosu(2, 1), YukaKosu(2, 2)), New Point(YukaKosu(3, 1), YukaKosu(3, 2))}


                    ElseIf k = 4 Then
                        ' The array is sized to exactly k elements. A larger array would keep
                        ' default Point(0, 0) entries and add stray vertices at the origin to the
                        ' outline.
                        pointsLX = New Point(3) {New Point(YukaKosu(1, 1), YukaKosu(1, 2)), New Point(YukaKosu(2, 1), YukaKosu(2, 2)), New Point(YukaKosu(3, 1), YukaKosu(3, 2)), New Point(YukaKosu(4, 1), YukaKosu(4, 2))}


                    ElseIf k = 5 Then
                        ' Five vertices, upper bound 4. Each branch reads YukaKosu rows 1 through
                        ' k and nothing beyond, so stale rows from an earlier group stay out of
                        ' the outline.
                        pointsLX = New Point(4) {New Point(YukaKosu(1, 1), YukaKosu(1, 2)), New Point(YukaKosu(2, 1), YukaKosu(2, 2)), New Point(YukaKosu(3, 1), YukaKosu(3, 2)), New Point(YukaKosu(4, 1), YukaKosu(4, 2)), New Point(YukaKosu(5, 1), YukaKosu(5, 2))}


                    ElseIf k = 6 Then
                        ' Six vertices, upper bound 5. The x of each Point comes from column 1 and
                        ' the y from column 2, matching the copy made during the scan.
                        pointsLX = New Point(5) {New Point(YukaKosu(1, 1), YukaKosu(1, 2)), New Point(YukaKosu(2, 1), YukaKosu(2, 2)), New Point(YukaKosu(3, 1), YukaKosu(3, 2)), New Point(YukaKosu(4, 1), YukaKosu(4, 2)), New Point(YukaKosu(5, 1), YukaKosu(5, 2)), New Point(YukaKosu(6, 1), YukaKosu(6, 2))}

                    ElseIf k = 7 Then
                        pointsLX = New Point(6) {New Point(YukaKosu(1, 1), YukaKosu(1, 2)), New Point(YukaKosu(2, 1), YukaKosu(2, 2)), New Point(YukaKosu(3, 1), YukaKosu(3, 2)), New Point(YukaKosu(4, 1), YukaKosu(4, 2)), New Point(YukaKosu(5, 1), YukaKosu(5, 2)), New Point(YukaKosu(6, 1), YukaKosu(6, 2)), New Point(YukaKosu(7, 1), YukaKosu(7, 2))}

                    ElseIf k = 8 Then
                        pointsLX = New Point(7) {New Point(YukaKosu(1, 1), YukaKosu(1, 2)), New Point(YukaKosu(2, 1), YukaKosu(2, 2)), New Point(YukaKosu(3, 1), YukaKosu(3, 2)), New Point(YukaKosu(4, 1), YukaKosu(4, 2)), New Point(YukaKosu(5, 1), YukaKosu(5, 2)), New Point(YukaKosu(6, 1), YukaKosu(6, 2)), New Point(YukaKosu(7, 1), YukaKosu(7, 2)), New Point(YukaKosu(8, 1), YukaKosu(8, 2))}

                    ElseIf k = 9 Then
                        pointsLX = New Point(8) {New Point(YukaKosu(1, 1), YukaKosu(1, 2)), New Point(YukaKosu(2, 1), YukaKosu(2, 2)), New Point(YukaKosu(3, 1), YukaKosu(3, 2)), New Point(YukaKosu(4, 1), YukaKosu(4, 2)), New Point(YukaKosu(5, 1), YukaKosu(5, 2)), New Point(YukaKosu(6, 1), YukaKosu(6, 2)), New Point(YukaKosu(7, 1), YukaKosu(7, 2)), New Point(YukaKosu(8, 1), YukaKosu(8, 2)), New Point(YukaKosu(9, 1), YukaKosu(9, 2))}


                    ElseIf k = 10 Then
                        ' Ten vertices, upper bound 9. The pattern holds for every count: element
                        ' n - 1 of the array is vertex n, taken from YukaKosu row n.
                        pointsLX = New Point(9) {New Point(YukaKosu(1, 1), YukaKosu(1, 2)), New Point(YukaKosu(2, 1), YukaKosu(2, 2)), New Point(YukaKosu(3, 1), YukaKosu(3, 2)), New Point(YukaKosu(4, 1), YukaKosu(4, 2)), New Point(YukaKosu(5, 1), YukaKosu(5, 2)), New Point(YukaKosu(6, 1), YukaKosu(6, 2)), New Point(YukaKosu(7, 1), YukaKosu(7, 2)), New Point(YukaKosu(8, 1), YukaKosu(8, 2)), New Point(YukaKosu(9, 1), YukaKosu(9, 2)), New Point(YukaKosu(10, 1), YukaKosu(10, 2))}


                    ElseIf k = 11 Then
                        pointsLX = New Point(10) {New Point(YukaKosu(1, 1), YukaKosu(1, 2)), New Point(YukaKosu(2, 1), YukaKosu(2, 2)), New Point(YukaKosu(3, 1), YukaKosu(3, 2)), New Point(YukaKosu(4, 1), YukaKosu(4, 2)), New Point(YukaKosu(5, 1), YukaKosu(5, 2)), New Point(YukaKosu(6, 1), YukaKosu(6, 2)), New Point(YukaKosu(7, 1), YukaKosu(7, 2)), New Point(YukaKosu(8, 1), YukaKosu(8, 2)), New Point(YukaKosu(9, 1), YukaKosu(9, 2)), New Point(YukaKosu(10, 1), YukaKosu(10, 2)), New Point(YukaKosu(11, 1), YukaKosu(11, 2))}


                    ElseIf k = 12 Then
                        pointsLX = New Point(11) {New Point(YukaKosu(1, 1), YukaKosu(1, 2)), New Point(YukaKosu(2, 1), YukaKosu(2, 2)), New Point(YukaKosu(3, 1), YukaKosu(3, 2)), New Point(YukaKosu(4, 1), YukaKosu(4, 2)), New Point(YukaKosu(5, 1), YukaKosu(5, 2)), New Point(YukaKosu(6, 1), YukaKosu(6, 2)), New Point(YukaKosu(7, 1), YukaKosu(7, 2)), New Point(YukaKosu(8, 1), YukaKosu(8, 2)), New Point(YukaKosu(9, 1), YukaKosu(9, 2)), New Point(YukaKosu(10, 1), YukaKosu(10, 2)), New Point(YukaKosu(11, 1), YukaKosu(11, 2)), New Point(YukaKosu(12, 1), YukaKosu(12, 2))}
                    ElseIf k = 13 Then
                        pointsLX = New Point(12) {New Point(YukaKosu(1, 1), YukaKosu(1, 2)), New Point(YukaKosu(2, 1), YukaKosu(2, 2)), New Point(YukaKosu(3, 1), YukaKosu(3, 2)), New Point(YukaKosu(4, 1), YukaKosu(4, 2)), New Point(YukaKosu(5, 1), YukaKosu(5, 2)), New Point(YukaKosu(6, 1), YukaKosu(6, 2)), New Point(YukaKosu(7, 1), YukaKosu(7, 2)), New Point(YukaKosu(8, 1), YukaKosu(8, 2)), New Point(YukaKosu(9, 1), YukaKosu(9, 2)), New Point(YukaKosu(10, 1), YukaKosu(10, 2)), New Point(YukaKosu(11, 1), YukaKosu(11, 2)), New Point(YukaKosu(12, 1), YukaKosu(12, 2)), New Point(YukaKosu(13, 1), YukaKosu(13, 2))}

                    ElseIf k = 14 Then
                        pointsLX = New Point(13) {New Point(YukaKosu(1, 1), YukaKosu(1, 2)), New Point(YukaKosu(2, 1), YukaKosu(2, 2)), New Point(YukaKosu(3, 1), YukaKosu(3, 2)), New Point(YukaKosu(4, 1), YukaKosu(4, 2)), New Point(YukaKosu(5, 1), YukaKosu(5, 2)), New Point(YukaKosu(6, 1), YukaKosu(6, 2)), New Point(YukaKosu(7, 1), YukaKosu(7, 2)), New Point(YukaKosu(8, 1), YukaKosu(8, 2)), New Point(YukaKosu(9, 1), YukaKosu(9, 2)), New Point(YukaKosu(10, 1), YukaKosu(10, 2)), New Point(YukaKosu(11, 1), YukaKosu(11, 2)), New Point(YukaKosu(12, 1), YukaKosu(12, 2)), New Point(YukaKosu(13, 1), YukaKosu(13, 2)), New Point(YukaKosu(14, 1), YukaKosu(14, 2))}
                    ElseIf k = 15 Then
                        pointsLX = New Point(14) {New Point(YukaKosu(1, 1), YukaKosu(1, 2)), New Point(YukaKosu(2, 1), YukaKosu(2, 2)), New Point(YukaKosu(3, 1), YukaKosu(3, 2)), New Point(YukaKosu(4, 1), YukaKosu(4, 2)), New Point(YukaKosu(5, 1), YukaKosu(5, 2)), New Point(YukaKosu(6, 1), YukaKosu(6, 2)), New Point(YukaKosu(7, 1), YukaKosu(7, 2)), New Point(YukaKosu(8, 1), YukaKosu(8, 2)), New Point(YukaKosu(9, 1), YukaKosu(9, 2)), New Point(YukaKosu(10, 1), YukaKosu(10, 2)), New Point(YukaKosu(11, 1), YukaKosu(11, 2)), New Point(YukaKosu(12, 1), YukaKosu(12, 2)), New Point(YukaKosu(13, 1), YukaKosu(13, 2)), New Point(YukaKosu(14, 1), YukaKosu(14, 2)), New Point(YukaKosu(15, 1), YukaKosu(15, 2))}

                    ElseIf k = 16 Then
                        pointsLX = New Point(15) {New Point(YukaKosu(1, 1), YukaKosu(1, 2)), New Point(YukaKosu(2, 1), YukaKosu(2, 2)), New Point(YukaKosu(3, 1), YukaKosu(3, 2)), New Point(YukaKosu(4, 1), YukaKosu(4, 2)), New Point(YukaKosu(5, 1), YukaKosu(5, 2)), New Point(YukaKosu(6, 1), YukaKosu(6, 2)), New Point(YukaKosu(7, 1), YukaKosu(7, 2)), New Point(YukaKosu(8, 1), YukaKosu(8, 2)), New Point(YukaKosu(9, 1), YukaKosu(9, 2)), New Point(YukaKosu(10, 1), YukaKosu(10, 2)), New Point(YukaKosu(11, 1), YukaKosu(11, 2)), New Point(YukaKosu(12, 1), YukaKosu(12, 2)), New Point(YukaKosu(13, 1), YukaKosu(13, 2)), New Point(YukaKosu(14, 1), YukaKosu(14, 2)), New Point(YukaKosu(15, 1), YukaKosu(15, 2)), New Point(YukaKosu(16, 1), YukaKosu(16, 2))}
                    ElseIf k = 17 Then
                        pointsLX = New Point(16) {New Point(YukaKosu(1, 1), YukaKosu(1, 2)), New Point(YukaKosu(2, 1), YukaKosu(2, 2)), New Point(YukaKosu(3, 1), YukaKosu(3, 2)), New Point(YukaKosu(4, 1), YukaKosu(4, 2)), New Point(YukaKosu(5, 1), YukaKosu(5, 2)), New Point(YukaKosu(6, 1), YukaKosu(6, 2)), New Point(YukaKosu(7, 1), YukaKosu(7, 2)), New Point(YukaKosu(8, 1), YukaKosu(8, 2)), New Point(YukaKosu(9, 1), YukaKosu(9, 2)), New Point(YukaKosu(10, 1), YukaKosu(10, 2)), New Point(YukaKosu(11, 1), YukaKosu(11, 2)), New Point(YukaKosu(12, 1), YukaKosu(12, 2)), New Point(YukaKosu(13, 1), YukaKosu(13, 2)), New Point(YukaKosu(14, 1), YukaKosu(14, 2)), New Point(YukaKosu(15, 1), YukaKosu(15, 2)), New Point(YukaKosu(16, 1), YukaKosu(16, 2)), New Point(YukaKosu(17, 1), YukaKosu(17, 2))}
                    ElseIf k = 18 Then
                        pointsLX = New Point(17) {New Point(YukaKosu(1, 1), YukaKosu(1, 2)), New Point(YukaKosu(2, 1), YukaKosu(2, 2)), New Point(YukaKosu(3, 1), YukaKosu(3, 2)), New Point(YukaKosu(4, 1), YukaKosu(4, 2)), New Point(YukaKosu(5, 1), YukaKosu(5, 2)), New Point(YukaKosu(6, 1), YukaKosu(6, 2)), New Point(YukaKosu(7, 1), YukaKosu(7, 2)), New Point(YukaKosu(8, 1), YukaKosu(8, 2)), New Point(YukaKosu(9, 1), YukaKosu(9, 2)), New Point(YukaKosu(10, 1), YukaKosu(10, 2)), New Point(YukaKosu(11, 1), YukaKosu(11, 2)), New Point(YukaKosu(12, 1), YukaKosu(12, 2)), New Point(YukaKosu(13, 1), YukaKosu(13, 2)), New Point(YukaKosu(14, 1), YukaKosu(14, 2)), New Point(YukaKosu(15, 1), YukaKosu(15, 2)), New Point(YukaKosu(16, 1), YukaKosu(16, 2)), New Point(YukaKosu(17, 1), YukaKosu(17, 2)), New Point(YukaKosu(18, 1), YukaKosu(18, 2))}
                    ElseIf k = 19 Then
                        pointsLX = New Point(18) {New Point(YukaKosu(1, 1), YukaKosu(1, 2)), New Point(YukaKosu(2, 1), YukaKosu(2, 2)), New Point(YukaKosu(3, 1), YukaKosu(3, 2)), New Point(YukaKosu(4, 1), YukaKosu(4, 2)), New Point(YukaKosu(5, 1), YukaKosu(5, 2)), New Point(YukaKosu(6, 1), YukaKosu(6, 2)), New Point(YukaKosu(7, 1), YukaKosu(7, 2)), New Point(YukaKosu(8, 1), YukaKosu(8, 2)), New Point(YukaKosu(9, 1), YukaKosu(9, 2)), New Point(YukaKosu(10, 1), YukaKosu(10, 2)), New Point(YukaKosu(11, 1), YukaKosu(11, 2)), New Point(YukaKosu(12, 1), YukaKosu(12, 2)), New Point(YukaKosu(13, 1), YukaKosu(13, 2)), New Point(YukaKosu(14, 1), YukaKosu(14, 2)), New Point(YukaKosu(15, 1), YukaKosu(15, 2)), New Point(YukaKosu(16, 1), YukaKosu(16, 2)), New Point(YukaKosu(17, 1), YukaKosu(17, 2)), New Point(YukaKosu(18, 1), YukaKosu(18, 2)), New Point(YukaKosu(19, 1), YukaKosu(19, 2))}


                    ElseIf k = 20 Then
                        ' Twenty vertices, upper bound 19.
                        pointsLX = New Point(19) {New Point(YukaKosu(1, 1), YukaKosu(1, 2)), New Point(YukaKosu(2, 1), YukaKosu(2, 2)), New Point(YukaKosu(3, 1), YukaKosu(3, 2)), New Point(YukaKosu(4, 1), YukaKosu(4, 2)), New Point(YukaKosu(5, 1), YukaKosu(5, 2)), New Point(YukaKosu(6, 1), YukaKosu(6, 2)), New Point(YukaKosu(7, 1), YukaKosu(7, 2)), New Point(YukaKosu(8, 1), YukaKosu(8, 2)), New Point(YukaKosu(9, 1), YukaKosu(9, 2)), New Point(YukaKosu(10, 1), YukaKosu(10, 2)), New Point(YukaKosu(11, 1), YukaKosu(11, 2)), New Point(YukaKosu(12, 1), YukaKosu(12, 2)), New Point(YukaKosu(13, 1), YukaKosu(13, 2)), New Point(YukaKosu(14, 1), YukaKosu(14, 2)), New Point(YukaKosu(15, 1), YukaKosu(15, 2)), New Point(YukaKosu(16, 1), YukaKosu(16, 2)), New Point(YukaKosu(17, 1), YukaKosu(17, 2)), New Point(YukaKosu(18, 1), YukaKosu(18, 2)), New Point(YukaKosu(19, 1), YukaKosu(19, 2)), New Point(YukaKosu(20, 1), YukaKosu(20, 2))}


                    ElseIf k = 21 Then
                        pointsLX = New Point(20) {New Point(YukaKosu(1, 1), YukaKosu(1, 2)), New Point(YukaKosu(2, 1), YukaKosu(2, 2)), New Point(YukaKosu(3, 1), YukaKosu(3, 2)), New Point(YukaKosu(4, 1), YukaKosu(4, 2)), New Point(YukaKosu(5, 1), YukaKosu(5, 2)), New Point(YukaKosu(6, 1), YukaKosu(6, 2)), New Point(YukaKosu(7, 1), YukaKosu(7, 2)), New Point(YukaKosu(8, 1), YukaKosu(8, 2)), New Point(YukaKosu(9, 1), YukaKosu(9, 2)), New Point(YukaKosu(10, 1), YukaKosu(10, 2)), New Point(YukaKosu(11, 1), YukaKosu(11, 2)), New Point(YukaKosu(12, 1), YukaKosu(12, 2)), New Point(YukaKosu(13, 1), YukaKosu(13, 2)), New Point(YukaKosu(14, 1), YukaKosu(14, 2)), New Point(YukaKosu(15, 1), YukaKosu(15, 2)), New Point(YukaKosu(16, 1), YukaKosu(16, 2)), New Point(YukaKosu(17, 1), YukaKosu(17, 2)), New Point(YukaKosu(18, 1), YukaKosu(18, 2)), New Point(YukaKosu(19, 1), YukaKosu(19, 2)), New Point(YukaKosu(20, 1), YukaKosu(20, 2)), New Point(YukaKosu(21, 1), YukaKosu(21, 2))}

                    ElseIf k = 22 Then


                        ' Twenty-two vertices, upper bound 21. Adding a branch for a larger k
                        ' would also need YukaKosu's first bound and the jump limit raised
                        ' together, or the new branch could never be reached.
                        pointsLX = New Point(21) {New Point(YukaKosu(1, 1), YukaKosu(1, 2)), New Point(YukaKosu(2, 1), YukaKosu(2, 2)), New Point(YukaKosu(3, 1), YukaKosu(3, 2)), New Point(YukaKosu(4, 1), YukaKosu(4, 2)), New Point(YukaKosu(5, 1), YukaKosu(5, 2)), New Point(YukaKosu(6, 1), YukaKosu(6, 2)), New Point(YukaKosu(7, 1), YukaKosu(7, 2)), New Point(YukaKosu(8, 1), YukaKosu(8, 2)), New Point(YukaKosu(9, 1), YukaKosu(9, 2)), New Point(YukaKosu(10, 1), YukaKosu(10, 2)), New Point(YukaKosu(11, 1), YukaKosu(11, 2)), New Point(YukaKosu(12, 1), YukaKosu(12, 2)), New Point(YukaKosu(13, 1), YukaKosu(13, 2)), New Point(YukaKosu(14, 1), YukaKosu(14, 2)), New Point(YukaKosu(15, 1), YukaKosu(15, 2)), New Point(YukaKosu(16, 1), YukaKosu(16, 2)), New Point(YukaKosu(17, 1), YukaKosu(17, 2)), New Point(YukaKosu(18, 1), YukaKosu(18, 2)), New Point(YukaKosu(19, 1), YukaKosu(19, 2)), New Point(YukaKosu(20, 1), YukaKosu(20, 2)), New Point(YukaKosu(21, 1), YukaKosu(21, 2)), New Point(YukaKosu(22, 1), YukaKosu(22, 2))}


                    ElseIf k = 23 Then

                        pointsLX = New Point(22) {New Point(YukaKosu(1, 1), YukaKosu(1, 2)), New Point(YukaKosu(2, 1), YukaKosu(2, 2)), New Point(YukaKosu(3, 1), YukaKosu(3, 2)), New Point(YukaKosu(4, 1), YukaKosu(4, 2)), New Point(YukaKosu(5, 1), YukaKosu(5, 2)), New Point(YukaKosu(6, 1), YukaKosu(6, 2)), New Point(YukaKosu(7, 1), YukaKosu(7, 2)), New Point(YukaKosu(8, 1), YukaKosu(8, 2)), New Point(YukaKosu(9, 1), YukaKosu(9, 2)), New Point(YukaKosu(10, 1), YukaKosu(10, 2)), New Point(YukaKosu(11, 1), YukaKosu(11, 2)), New Point(YukaKosu(12, 1), YukaKosu(12, 2)), New Point(YukaKosu(13, 1), YukaKosu(13, 2)), New Point(YukaKosu(14, 1), YukaKosu(14, 2)), New Point(YukaKosu(15, 1), YukaKosu(15, 2)), New Point(YukaKosu(16, 1), YukaKosu(16, 2)), New Point(YukaKosu(17, 1), YukaKosu(17, 2)), New Point(YukaKosu(18, 1), YukaKosu(18, 2)), New Point(YukaKosu(19, 1), YukaKosu(19, 2)), New Point(YukaKosu(20, 1), YukaKosu(20, 2)), New Point(YukaKosu(21, 1), YukaKosu(21, 2)), New Point(YukaKosu(22, 1), YukaKosu(22, 2)), New Point(YukaKosu(23, 1), YukaKosu(23, 2))}

                    ElseIf k = 24 Then
                        pointsLX = New Point(23) {New Point(YukaKosu(1, 1), YukaKosu(1, 2)), New Point(YukaKosu(2, 1), YukaKosu(2, 2)), New Point(YukaKosu(3, 1), YukaKosu(3, 2)), New Point(YukaKosu(4, 1), YukaKosu(4, 2)), New Point(YukaKosu(5, 1), YukaKosu(5, 2)), New Point(YukaKosu(6, 1), YukaKosu(6, 2)), New Point(YukaKosu(7, 1), YukaKosu(7, 2)), New Point(YukaKosu(8, 1), YukaKosu(8, 2)), New Point(YukaKosu(9, 1), YukaKosu(9, 2)), New Point(YukaKosu(10, 1), YukaKosu(10, 2)), New Point(YukaKosu(11, 1), YukaKosu(11, 2)), New Point(YukaKosu(12, 1), YukaKosu(12, 2)), New Point(YukaKosu(13, 1), YukaKosu(13, 2)), New Point(YukaKosu(14, 1), YukaKosu(14, 2)), New Point(YukaKosu(15, 1), YukaKosu(15, 2)), New Point(YukaKosu(16, 1), YukaKosu(16, 2)), New Point(YukaKosu(17, 1), YukaKosu(17, 2)), New Point(YukaKosu(18, 1), YukaKosu(18, 2)), New Point(YukaKosu(19, 1), YukaKosu(19, 2)), New Point(YukaKosu(20, 1), YukaKosu(20, 2)), New Point(YukaKosu(21, 1), YukaKosu(21, 2)), New Point(YukaKosu(22, 1), YukaKosu(22, 2)), New Point(YukaKosu(23, 1), YukaKosu(23, 2)), New Point(YukaKosu(24, 1), YukaKosu(24, 2))}


                    ElseIf k = 25 Then
                        pointsLX = New Point(24) {New Point(YukaKosu(1, 1), YukaKosu(1, 2)), New Point(YukaKosu(2, 1), YukaKosu(2, 2)), New Point(YukaKosu(3, 1), YukaKosu(3, 2)), New Point(YukaKosu(4, 1), YukaKosu(4, 2)), New Point(YukaKosu(5, 1), YukaKosu(5, 2)), New Point(YukaKosu(6, 1), YukaKosu(6, 2)), New Point(YukaKosu(7, 1), YukaKosu(7, 2)), New Point(YukaKosu(8, 1), YukaKosu(8, 2)), New Point(YukaKosu(9, 1), YukaKosu(9, 2)), New Point(YukaKosu(10, 1), YukaKosu(10, 2)), New Point(YukaKosu(11, 1), YukaKosu(11, 2)), New Point(YukaKosu(12, 1), YukaKosu(12, 2)), New Point(YukaKosu(13, 1), YukaKosu(13, 2)), New Point(YukaKosu(14, 1), YukaKosu(14, 2)), New Point(YukaKosu(15, 1), YukaKosu(15, 2)), New Point(YukaKosu(16, 1), YukaKosu(16, 2)), New Point(YukaKosu(17, 1), YukaKosu(17, 2)), New Point(YukaKosu(18, 1), YukaKosu(18, 2)), New Point(YukaKosu(19, 1), YukaKosu(19, 2)), New Point(YukaKosu(20, 1), YukaKosu(20, 2)), New Point(YukaKosu(21, 1), YukaKosu(21, 2)), New Point(YukaKosu(22, 1), YukaKosu(22, 2)), New Point(YukaKosu(23, 1), YukaKosu(23, 2)), New Point(YukaKosu(24, 1), YukaKosu(24, 2)), New Point(YukaKosu(25, 1), YukaKosu(25, 2))}


                    ElseIf k = 26 Then
                        pointsLX = New Point(25) {New Point(YukaKosu(1, 1), YukaKosu(1, 2)), New Point(YukaKosu(2, 1), YukaKosu(2, 2)), New Point(YukaKosu(3, 1), YukaKosu(3, 2)), New Point(YukaKosu(4, 1), YukaKosu(4, 2)), New Point(YukaKosu(5, 1), YukaKosu(5, 2)), New Point(YukaKosu(6, 1), YukaKosu(6, 2)), New Point(YukaKosu(7, 1), YukaKosu(7, 2)), New Point(YukaKosu(8, 1), YukaKosu(8, 2)), New Point(YukaKosu(9, 1), YukaKosu(9, 2)), New Point(YukaKosu(10, 1), YukaKosu(10, 2)), New Point(YukaKosu(11, 1), YukaKosu(11, 2)), New Point(YukaKosu(12, 1), YukaKosu(12, 2)), New Point(YukaKosu(13, 1), YukaKosu(13, 2)), New Point(YukaKosu(14, 1), YukaKosu(14, 2)), New Point(YukaKosu(15, 1), YukaKosu(15, 2)), New Point(YukaKosu(16, 1), YukaKosu(16, 2)), New Point(YukaKosu(17, 1), YukaKosu(17, 2)), New Point(YukaKosu(18, 1), YukaKosu(18, 2)), New Point(YukaKosu(19, 1), YukaKosu(19, 2)), New Point(YukaKosu(20, 1), YukaKosu(20, 2)), New Point(YukaKosu(21, 1), YukaKosu(21, 2)), New Point(YukaKosu(22, 1), YukaKosu(22, 2)), New Point(YukaKosu(23, 1), YukaKosu(23, 2)), New Point(YukaKosu(24, 1), YukaKosu(24, 2)), New Point(YukaKosu(25, 1), YukaKosu(25, 2)), New Point(YukaKosu(26, 1), YukaKosu(26, 2))}

                    ElseIf k = 27 Then
                        pointsLX = New Point(26) {New Point(YukaKosu(1, 1), YukaKosu(1, 2)), New Point(YukaKosu(2, 1), YukaKosu(2, 2)), New Point(YukaKosu(3, 1), YukaKosu(3, 2)), New Point(YukaKosu(4, 1), YukaKosu(4, 2)), New Point(YukaKosu(5, 1), YukaKosu(5, 2)), New Point(YukaKosu(6, 1), YukaKosu(6, 2)), New Point(YukaKosu(7, 1), YukaKosu(7, 2)), New Point(YukaKosu(8, 1), YukaKosu(8, 2)), New Point(YukaKosu(9, 1), YukaKosu(9, 2)), New Point(YukaKosu(10, 1), YukaKosu(10, 2)), New Point(YukaKosu(11, 1), YukaKosu(11, 2)), New Point(YukaKosu(12, 1), YukaKosu(12, 2)), New Point(YukaKosu(13, 1), YukaKosu(13, 2)), New Point(YukaKosu(14, 1), YukaKosu(14, 2)), New Point(YukaKosu(15, 1), YukaKosu(15, 2)), New Point(YukaKosu(16, 1), YukaKosu(16, 2)), New Point(YukaKosu(17, 1), YukaKosu(17, 2)), New Point(YukaKosu(18, 1), YukaKosu(18, 2)), New Point(YukaKosu(19, 1), YukaKosu(19, 2)), New Point(YukaKosu(20, 1), YukaKosu(20, 2)), New Point(YukaKosu(21, 1), YukaKosu(21, 2)), New Point(YukaKosu(22, 1), YukaKosu(22, 2)), New Point(YukaKosu(23, 1), YukaKosu(23, 2)), New Point(YukaKosu(24, 1), YukaKosu(24, 2)), New Point(YukaKosu(25, 1), YukaKosu(25, 2)), New Point(YukaKosu(26, 1), YukaKosu(26, 2)), New Point(YukaKosu(27, 1), YukaKosu(27, 2))}
                    ElseIf k = 28 Then
                        pointsLX = New Point(27) {New Point(YukaKosu(1, 1), YukaKosu(1, 2)), New Point(YukaKosu(2, 1), YukaKosu(2, 2)), New Point(YukaKosu(3, 1), YukaKosu(3, 2)), New Point(YukaKosu(4, 1), YukaKosu(4, 2)), New Point(YukaKosu(5, 1), YukaKosu(5, 2)), New Point(YukaKosu(6, 1), YukaKosu(6, 2)), New Point(YukaKosu(7, 1), YukaKosu(7, 2)), New Point(YukaKosu(8, 1), YukaKosu(8, 2)), New Point(YukaKosu(9, 1), YukaKosu(9, 2)), New Point(YukaKosu(10, 1), YukaKosu(10, 2)), New Point(YukaKosu(11, 1), YukaKosu(11, 2)), New Point(YukaKosu(12, 1), YukaKosu(12, 2)), New Point(YukaKosu(13, 1), YukaKosu(13, 2)), New Point(YukaKosu(14, 1), YukaKosu(14, 2)), New Point(YukaKosu(15, 1), YukaKosu(15, 2)), New Point(YukaKosu(16, 1), YukaKosu(16, 2)), New Point(YukaKosu(17, 1), YukaKosu(17, 2)), New Point(YukaKosu(18, 1), YukaKosu(18, 2)), New Point(YukaKosu(19, 1), YukaKosu(19, 2)), New Point(YukaKosu(20, 1), YukaKosu(20, 2)), New Point(YukaKosu(21, 1), YukaKosu(21, 2)), New Point(YukaKosu(22, 1), YukaKosu(22, 2)), New Point(YukaKosu(23, 1), YukaKosu(23, 2)), New Point(YukaKosu(24, 1), YukaKosu(24, 2)), New Point(YukaKosu(25, 1), YukaKosu(25, 2)), New Point(YukaKosu(26, 1), YukaKosu(26, 2)), New Point(YukaKosu(27, 1), YukaKosu(27, 2)), New Point(YukaKosu(28, 1), YukaKosu(28, 2))}
                    ElseIf k = 29 Then
                        pointsLX = New Point(28) {New Point(YukaKosu(1, 1), YukaKosu(1, 2)), New Point(YukaKosu(2, 1), YukaKosu(2, 2)), New Point(YukaKosu(3, 1), YukaKosu(3, 2)), New Point(YukaKosu(4, 1), YukaKosu(4, 2)), New Point(YukaKosu(5, 1), YukaKosu(5, 2)), New Point(YukaKosu(6, 1), YukaKosu(6, 2)), New Point(YukaKosu(7, 1), YukaKosu(7, 2)), New Point(YukaKosu(8, 1), YukaKosu(8, 2)), New Point(YukaKosu(9, 1), YukaKosu(9, 2)), New Point(YukaKosu(10, 1), YukaKosu(10, 2)), New Point(YukaKosu(11, 1), YukaKosu(11, 2)), New Point(YukaKosu(12, 1), YukaKosu(12, 2)), New Point(YukaKosu(13, 1), YukaKosu(13, 2)), New Point(YukaKosu(14, 1), YukaKosu(14, 2)), New Point(YukaKosu(15, 1), YukaKosu(15, 2)), New Point(YukaKosu(16, 1), YukaKosu(16, 2)), New Point(YukaKosu(17, 1), YukaKosu(17, 2)), New Point(YukaKosu(18, 1), YukaKosu(18, 2)), New Point(YukaKosu(19, 1), YukaKosu(19, 2)), New Point(YukaKosu(20, 1), YukaKosu(20, 2)), New Point(YukaKosu(21, 1), YukaKosu(21, 2)), New Point(YukaKosu(22, 1), YukaKosu(22, 2)), New Point(YukaKosu(23, 1), YukaKosu(23, 2)), New Point(YukaKosu(24, 1), YukaKosu(24, 2)), New Point(YukaKosu(25, 1), YukaKosu(25, 2)), New Point(YukaKosu(26, 1), YukaKosu(26, 2)), New Point(YukaKosu(27, 1), YukaKosu(27, 2)), New Point(YukaKosu(28, 1), YukaKosu(28, 2)), New Point(YukaKosu(29, 1), YukaKosu(29, 2))}


                    ElseIf k = 30 Then
                        ' Thirty vertices, the largest count that reaches this point. It uses
                        ' every YukaKosu row from 1 to 30.
                        pointsLX = New Point(29) {New Point(YukaKosu(1, 1), YukaKosu(1, 2)), New Point(YukaKosu(2, 1), YukaKosu(2, 2)), New Point(YukaKosu(3, 1), YukaKosu(3, 2)), New Point(YukaKosu(4, 1), YukaKosu(4, 2)), New Point(YukaKosu(5, 1), YukaKosu(5, 2)), New Point(YukaKosu(6, 1), YukaKosu(6, 2)), New Point(YukaKosu(7, 1), YukaKosu(7, 2)), New Point(YukaKosu(8, 1), YukaKosu(8, 2)), New Point(YukaKosu(9, 1), YukaKosu(9, 2)), New Point(YukaKosu(10, 1), YukaKosu(10, 2)), New Point(YukaKosu(11, 1), YukaKosu(11, 2)), New Point(YukaKosu(12, 1), YukaKosu(12, 2)), New Point(YukaKosu(13, 1), YukaKosu(13, 2)), New Point(YukaKosu(14, 1), YukaKosu(14, 2)), New Point(YukaKosu(15, 1), YukaKosu(15, 2)), New Point(YukaKosu(16, 1), YukaKosu(16, 2)), New Point(YukaKosu(17, 1), YukaKosu(17, 2)), New Point(YukaKosu(18, 1), YukaKosu(18, 2)), New Point(YukaKosu(19, 1), YukaKosu(19, 2)), New Point(YukaKosu(20, 1), YukaKosu(20, 2)), New Point(YukaKosu(21, 1), YukaKosu(21, 2)), New Point(YukaKosu(22, 1), YukaKosu(22, 2)), New Point(YukaKosu(23, 1), YukaKosu(23, 2)), New Point(YukaKosu(24, 1), YukaKosu(24, 2)), New Point(YukaKosu(25, 1), YukaKosu(25, 2)), New Point(YukaKosu(26, 1), YukaKosu(26, 2)), New Point(YukaKosu(27, 1), YukaKosu(27, 2)), New Point(YukaKosu(28, 1), YukaKosu(28, 2)), New Point(YukaKosu(29, 1), YukaKosu(29, 2)), New Point(YukaKosu(30, 1), YukaKosu(30, 2))}
                    End If
                    ' FillPolygon closes the outline from the last point back to the first.
                    ' Winding mode fills every region the outline circles, so a self-crossing
                    ' outline such as a five-point star fills its centre too, where Alternate
                    ' would leave it empty. Only the interior is painted here, with no border, and
                    ' there is one call per group with at least three vertices.
                    g.FillPolygon(brushX, pointsLX, Drawing2D.FillMode.Winding)
                End If
' Target of the over-30 jump. It sits just before Next i, so control moves on to the next group,
' and k is reset at the top of that pass.
gotten1:


            Next i
        End If

        ' Freed once, after all groups. Each call creates and releases its own brush, whether or
        ' not any polygon was filled.
        brushX.Dispose()




    End Sub
End Class
