' Warns when two walls that both carry an opening meet end to end on the same floor and line, so
' they can be drawn as one opening. The one routine scans the shared CadData table: column 0 equal
' to 4 selects the rows examined, column 20 above zero marks a wall with an opening, column 8 is
' the floor, column 12 is the direction, and columns 1 to 4 are the end points. SakuzuGosa is the
' snapping tolerance. An opened wall that shares an end with an unopened wall of the same floor
' and direction is passed over. Otherwise, the first opened wall sharing an end with another
' opened wall jumps to a warning box and ends the scan.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads CadData, LineCount and SakuzuGosa and writes none of them. At most one warning appears
    ''' per call, because the first match leaves both loops through GoTo.
    ''' </summary>
    Private Sub KaikoKabeChk1()
        '有開口耐力壁に挟まれた無開口耐力壁を検索する
        Dim Row As Integer
        Dim BuKataJ As Integer
        ' RedChk1 records which branch matched: 1 for direction 1, 2 for direction 2, and 3 for
        ' slanted directions 3 and 4. RedErr picks the message text from it.
        Dim RedChk1 As Integer
        ' DevX1 and DevX2 hold the slopes of the two slanted segments. They stay 0 when a
        ' segment's two x values are equal.
        Dim DevX1 As Object
        Dim DevX2 As Object
        ' RedRoom copies column 8 of the matching row and selects the floor prefix of the message.
        Dim RedRoom As Integer
        Dim ErrMes As String
        ErrMes = ""
        ' With fewer than two rows no pair can exist, so the scan is skipped.
        If LineCount < 2 Then Exit Sub

        RedChk1 = 0
        RedRoom = 0
        For Row = 1 To LineCount
            If CadData(Row, 0) <> 4 Then Continue For  'Readはline
            ' Only rows with a nonzero column 20 go on. The pair tests below further require it to
            ' be above zero.
            If CadData(Row, 0) = 4 And CadData(Row, 20) = 0 Then Continue For  'Readはline
            ' First pass looks for an unopened wall (column 20 = 0) of the same floor and
            ' direction that shares an end with this opened wall. Any hit jumps to ErrRetu, which
            ' skips the second pass for this row, so no warning is raised for it.
            For BuKataJ = 0 To LineCount
                If CadData(Row, 0) = 4 And CadData(BuKataJ, 0) = 4 And _
                  CadData(Row, 20) > 0 And CadData(BuKataJ, 20) = 0 And _
                    CadData(Row, 8) = CadData(BuKataJ, 8) AndAlso CadData(Row, 12) = CadData(BuKataJ, 12) Then

                    ' A partner with exactly the same four coordinates is the same segment and is
                    ' not treated as a neighbour.
                    If (CadData(Row, 1) = CadData(BuKataJ, 1) And _
                        CadData(Row, 2) = CadData(BuKataJ, 2) And _
                        CadData(Row, 3) = CadData(BuKataJ, 3) And _
                        CadData(Row, 4) = CadData(BuKataJ, 4)) Then
                        Continue For
                    End If
                    ' Direction 1 segments are compared on y1 (column 2) only, so both must lie on
                    ' one horizontal line within SakuzuGosa; then any pairing of the x ends
                    ' counts. For example, Row x 0..910 and partner x 910..1820 at y 0: Row x2 =
                    ' 910 equals partner x1, the X2 branch.
                    If CadData(Row, 12) = 1 And _
                        CadData(Row, 2) >= (CadData(BuKataJ, 2) - SakuzuGosa) And CadData(Row, 2) <= (CadData(BuKataJ, 2) + SakuzuGosa) Then  'ITEMNO=20

                        If CadData(Row, 1) >= CadData(BuKataJ, 1) - SakuzuGosa And CadData(Row, 1) <= CadData(BuKataJ, 1) + SakuzuGosa Then     'X1
                            GoTo ErrRetu
                        ElseIf CadData(Row, 3) >= CadData(BuKataJ, 1) - SakuzuGosa And CadData(Row, 3) <= CadData(BuKataJ, 1) + SakuzuGosa Then  'X2
                            GoTo ErrRetu
                        ElseIf CadData(Row, 1) >= CadData(BuKataJ, 3) - SakuzuGosa And CadData(Row, 1) <= CadData(BuKataJ, 3) + SakuzuGosa Then   'Y1
                            GoTo ErrRetu
                        ElseIf CadData(Row, 3) >= CadData(BuKataJ, 3) - SakuzuGosa And CadData(Row, 3) <= CadData(BuKataJ, 3) + SakuzuGosa Then   'Y2
                            GoTo ErrRetu
                        End If
                        ' On the same line but with no touching end, the loop tries the next
                        ' partner; the later direction tests are never reached for a direction 1
                        ' row.
                        Continue For
                    End If
                    '----------------------------------------------------------------------------------------------------------------------
                    If CadData(Row, 12) = 2 And _
                      CadData(Row, 1) >= (CadData(BuKataJ, 1) - SakuzuGosa) And CadData(Row, 1) <= (CadData(BuKataJ, 1) + SakuzuGosa) Then
                        If CadData(Row, 2) >= CadData(BuKataJ, 2) - SakuzuGosa And CadData(Row, 2) <= CadData(BuKataJ, 2) + SakuzuGosa Then     'X1
                            GoTo ErrRetu
                        ElseIf CadData(Row, 4) >= CadData(BuKataJ, 2) - SakuzuGosa And CadData(Row, 4) <= CadData(BuKataJ, 2) + SakuzuGosa Then  'X2
                            GoTo ErrRetu
                        ElseIf CadData(Row, 2) >= CadData(BuKataJ, 4) - SakuzuGosa And CadData(Row, 2) <= CadData(BuKataJ, 4) + SakuzuGosa Then   'Y1
                            GoTo ErrRetu
                        ElseIf CadData(Row, 4) >= CadData(BuKataJ, 4) - SakuzuGosa And CadData(Row, 4) <= CadData(BuKataJ, 4) + SakuzuGosa Then   'Y2
                            GoTo ErrRetu
                        End If
                        Continue For
                    End If
                    '----------------------------------------------------------------------------------------------------------------------
                    If CadData(Row, 12) = 3 Or CadData(Row, 12) = 4 Then
                        '斜め-----------------------------------
                        DevX1 = 0
                        DevX2 = 0
                        ' Slope is rise over run with the ends ordered by x, so it does not depend
                        ' on drawing order: (0,0)-(100,50) and (100,50)-(0,0) both give 0.5.
                        If CadData(Row, 1) < CadData(Row, 3) Then
                            DevX1 = (CadData(Row, 4) - CadData(Row, 2)) / (CadData(Row, 3) - CadData(Row, 1))
                        ElseIf CadData(Row, 1) > CadData(Row, 3) Then
                            DevX1 = (CadData(Row, 2) - CadData(Row, 4)) / (CadData(Row, 1) - CadData(Row, 3))
                        End If
                        If CadData(BuKataJ, 1) < CadData(BuKataJ, 3) Then
                            DevX2 = (CadData(BuKataJ, 4) - CadData(BuKataJ, 2)) / (CadData(BuKataJ, 3) - CadData(BuKataJ, 1))
                        ElseIf CadData(BuKataJ, 1) > CadData(BuKataJ, 3) Then
                            DevX2 = (CadData(BuKataJ, 2) - CadData(BuKataJ, 4)) / (CadData(BuKataJ, 1) - CadData(BuKataJ, 3))
                        End If
                        ' Equal slope alone is not enough, because parallel offset segments still
                        ' fail the end-point test. For example, Row (0,0)-(100,100) and partner
                        ' (100,100)-(200,200) both have slope 1, and Row's second end equals the
                        ' partner's first end, so the second branch matches.
                        If DevX1 >= DevX2 - 0.001 And DevX1 <= DevX2 + 0.001 Then
                            If (CadData(Row, 1) >= CadData(BuKataJ, 1) - SakuzuGosa And CadData(Row, 1) <= CadData(BuKataJ, 1) + SakuzuGosa And CadData(Row, 2) >= CadData(BuKataJ, 2) - SakuzuGosa And CadData(Row, 2) <= CadData(BuKataJ, 2) + SakuzuGosa) Then
                                GoTo ErrRetu
                            ElseIf (CadData(Row, 3) >= CadData(BuKataJ, 1) - SakuzuGosa And CadData(Row, 3) <= CadData(BuKataJ, 1) + SakuzuGosa And CadData(Row, 4) >= CadData(BuKataJ, 2) - SakuzuGosa And CadData(Row, 4) <= CadData(BuKataJ, 2) + SakuzuGosa) Then
                                GoTo ErrRetu
                            ElseIf (CadData(Row, 1) >= CadData(BuKataJ, 3) - SakuzuGosa And CadData(Row, 1) <= CadData(BuKataJ, 3) + SakuzuGosa And CadData(Row, 2) >= CadData(BuKataJ, 4) - SakuzuGosa And CadData(Row, 2) <= CadData(BuKataJ, 4) + SakuzuGosa) Then
                                GoTo ErrRetu
                            ElseIf (CadData(Row, 3) >= CadData(BuKataJ, 3) - SakuzuGosa And CadData(Row, 3) <= CadData(BuKataJ, 3) + SakuzuGosa And CadData(Row, 4) >= CadData(BuKataJ, 4) - SakuzuGosa And CadData(Row, 4) <= CadData(BuKataJ, 4) + SakuzuGosa) Then
                                GoTo ErrRetu
                            End If
                        End If
                    End If
                End If

            Next


            ' The second pass is reached only when the first pass found no unopened neighbour. It
            ' runs the same tests against other opened walls; a hit records the direction and
            ' floor and leaves for RedErr, ending the whole scan.
            For BuKataJ = 0 To LineCount
                If CadData(Row, 0) = 4 And CadData(BuKataJ, 0) = 4 And _
                  CadData(Row, 20) > 0 And CadData(BuKataJ, 20) > 0 And _
                      CadData(Row, 8) = CadData(BuKataJ, 8) AndAlso CadData(Row, 12) = CadData(BuKataJ, 12) Then

                    If (CadData(Row, 1) = CadData(BuKataJ, 1) And _
                        CadData(Row, 2) = CadData(BuKataJ, 2) And _
                        CadData(Row, 3) = CadData(BuKataJ, 3) And _
                        CadData(Row, 4) = CadData(BuKataJ, 4)) Then
                        Continue For
                    End If
                    ' Same direction 1 test as the first pass; a hit here is reported as the X
                    ' direction.
                    If (CadData(Row, 12) = 1 And _
                        CadData(Row, 2) >= (CadData(BuKataJ, 2) - SakuzuGosa) And CadData(Row, 2) <= CadData(BuKataJ, 2) + SakuzuGosa) Then  'ITEMNO=20
                        If (CadData(Row, 1) >= CadData(BuKataJ, 1) - SakuzuGosa And CadData(Row, 1) <= CadData(BuKataJ, 1) + SakuzuGosa) Then              'X1
                            RedChk1 = 1
                            RedRoom = CadData(Row, 8)
                            GoTo RedErr
                        ElseIf (CadData(Row, 3) >= CadData(BuKataJ, 1) - SakuzuGosa And CadData(Row, 3) <= CadData(BuKataJ, 1) + SakuzuGosa) Then  'X2
                            RedChk1 = 1
                            RedRoom = CadData(Row, 8)
                            GoTo RedErr
                        ElseIf (CadData(Row, 1) >= CadData(BuKataJ, 3) - SakuzuGosa And CadData(Row, 1) <= CadData(BuKataJ, 3) + SakuzuGosa) Then      'Y1
                            RedChk1 = 1
                            RedRoom = CadData(Row, 8)
                            GoTo RedErr
                        ElseIf (CadData(Row, 3) >= CadData(BuKataJ, 3) - SakuzuGosa And CadData(Row, 3) <= CadData(BuKataJ, 3) + SakuzuGosa) Then      'Y2
                            RedChk1 = 1
                            RedRoom = CadData(Row, 8)
                            GoTo RedErr
                        End If
                        Continue For
                    End If
                    '----------------------------------------------------------------------------------
                    If (CadData(Row, 12) = 2 And _
                        CadData(Row, 1) >= (CadData(BuKataJ, 1) - SakuzuGosa) And CadData(Row, 1) <= (CadData(BuKataJ, 1) + SakuzuGosa)) Then
                        If (CadData(Row, 2) >= CadData(BuKataJ, 2) - SakuzuGosa And CadData(Row, 2) <= CadData(BuKataJ, 2) + SakuzuGosa) Then          'X1
                            RedChk1 = 2
                            RedRoom = CadData(Row, 8)
                            GoTo RedErr
                        ElseIf (CadData(Row, 4) >= CadData(BuKataJ, 2) - SakuzuGosa And CadData(Row, 4) <= CadData(BuKataJ, 2) + SakuzuGosa) Then  'X2
                            RedChk1 = 2
                            RedRoom = CadData(Row, 8)
                            GoTo RedErr
                        ElseIf (CadData(Row, 2) >= CadData(BuKataJ, 4) - SakuzuGosa And CadData(Row, 2) <= CadData(BuKataJ, 4) + SakuzuGosa) Then     'Y1
                            RedChk1 = 2
                            RedRoom = CadData(Row, 8)
                            GoTo RedErr
                        ElseIf (CadData(Row, 4) >= CadData(BuKataJ, 4) - SakuzuGosa And CadData(Row, 4) <= CadData(BuKataJ, 4) + SakuzuGosa) Then     'Y2
                            RedChk1 = 2
                            RedRoom = CadData(Row, 8)
                            GoTo RedErr
                        End If
                        Continue For
                    End If
                    '----------------------------------------------------------------------------------------------------------------------
                    If CadData(Row, 12) = 3 Or CadData(Row, 12) = 4 Then
                        '斜め-----------------------------------
                        DevX1 = 0
                        DevX2 = 0
                        If CadData(Row, 1) < CadData(Row, 3) Then
                            DevX1 = (CadData(Row, 4) - CadData(Row, 2)) / (CadData(Row, 3) - CadData(Row, 1))
                        ElseIf CadData(Row, 1) > CadData(Row, 3) Then
                            DevX1 = (CadData(Row, 2) - CadData(Row, 4)) / (CadData(Row, 1) - CadData(Row, 3))
                        End If
                        If CadData(BuKataJ, 1) < CadData(BuKataJ, 3) Then
                            DevX2 = (CadData(BuKataJ, 4) - CadData(BuKataJ, 2)) / (CadData(BuKataJ, 3) - CadData(BuKataJ, 1))
                        ElseIf CadData(BuKataJ, 1) > CadData(BuKataJ, 3) Then
                            DevX2 = (CadData(BuKataJ, 2) - CadData(BuKataJ, 4)) / (CadData(BuKataJ, 1) - CadData(BuKataJ, 3))
                        End If
                        If DevX1 >= DevX2 - 0.001 And DevX1 <= DevX2 + 0.001 Then
                            If (CadData(Row, 1) >= CadData(BuKataJ, 1) - SakuzuGosa And CadData(Row, 1) <= CadData(BuKataJ, 1) + SakuzuGosa And CadData(Row, 2) >= CadData(BuKataJ, 2) - SakuzuGosa And CadData(Row, 2) <= CadData(BuKataJ, 2) + SakuzuGosa) Then
                                RedChk1 = 3
                                RedRoom = CadData(Row, 8)
                                GoTo RedErr
                            ElseIf (CadData(Row, 3) >= CadData(BuKataJ, 1) - SakuzuGosa And CadData(Row, 3) <= CadData(BuKataJ, 1) + SakuzuGosa And CadData(Row, 4) >= CadData(BuKataJ, 2) - SakuzuGosa And CadData(Row, 4) <= CadData(BuKataJ, 2) + SakuzuGosa) Then
                                RedChk1 = 3
                                RedRoom = CadData(Row, 8)
                                GoTo RedErr
                            ElseIf (CadData(Row, 1) >= CadData(BuKataJ, 3) - SakuzuGosa And CadData(Row, 1) <= CadData(BuKataJ, 3) + SakuzuGosa And CadData(Row, 2) >= CadData(BuKataJ, 4) - SakuzuGosa And CadData(Row, 2) <= CadData(BuKataJ, 4) + SakuzuGosa) Then
                                RedChk1 = 3
                                RedRoom = CadData(Row, 8)
                                GoTo RedErr
                            ElseIf (CadData(Row, 3) >= CadData(BuKataJ, 3) - SakuzuGosa And CadData(Row, 3) <= CadData(BuKataJ, 3) + SakuzuGosa And CadData(Row, 4) >= CadData(BuKataJ, 4) - SakuzuGosa And CadData(Row, 4) <= CadData(BuKataJ, 4) + SakuzuGosa) Then
                                RedChk1 = 3
                                RedRoom = CadData(Row, 8)
                                GoTo RedErr
                            End If
                        End If
                    End If
                End If
            Next
' The label sits just before Next, so GoTo ErrRetu moves on to the next Row instead of leaving the
' scan.
ErrRetu:
        Next

        ' This is the normal end when no pair is found; without it, control would fall into
        ' RedErr.
        Exit Sub
' Reached only by GoTo from the second pass, with RedChk1 and RedRoom already set.
RedErr:  '開口の調べ
        ' Floors 1 to 3 give a floor prefix; any other column 8 value leaves the prefix empty.
        If RedRoom = 1 Then ErrMes = "１階　"
        If RedRoom = 2 Then ErrMes = "２階　"
        If RedRoom = 3 Then ErrMes = "３階　"
        ' Each message names the direction and says the opened walls run on across a column and
        ' should be made one opening. vbCr breaks the lines inside the box.
        If RedChk1 = 1 Then
            MessageBox.Show(ErrMes + "Ｘ方向" + vbCr + "有開口耐力壁が柱を挟んで、連続しています。" + vbCr + "１つの開口にしましょう。" + vbCr + vbCr + "「木造住宅の耐震診断と補強方法」" + vbCr + "開口低減係数参照", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        If RedChk1 = 2 Then
            MessageBox.Show(ErrMes + "Ｙ方向" + vbCr + "有開口耐力壁が柱を挟んで、連続しています。" + vbCr + "１つの開口にしましょう。" + vbCr + vbCr + "「木造住宅の耐震診断と補強方法」" + vbCr + "開口低減係数参照", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        If RedChk1 = 3 Then
            MessageBox.Show(ErrMes + "斜め方向" + vbCr + "有開口耐力壁が柱を挟んで、連続しています。" + vbCr + "１つの開口にしましょう。" + vbCr + vbCr + "「木造住宅の耐震診断と補強方法」" + vbCr + "開口低減係数参照", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
End Class
