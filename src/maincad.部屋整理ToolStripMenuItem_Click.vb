' Partial form class with a menu handler that tidies the floor records in the shared CadData grid.
' It first wipes quadrilateral and triangular floors whose member row count is wrong, then tests
' each remaining floor for duplication and wipes any floor reported as a duplicate. Rows are
' grouped into a floor by the id in column 9 and typed by the code in column 0. A wipe zeroes all
' 39 columns of a row, and DataSeiri runs after wipes before the floor counts are used again. Each
' duplicate test loads a center point into J_ZahyoX/J_ZahyoY, sets Kaisu, JuhukuKobetuNo and a
' mode code in JuhukuYukaSeiri, calls YukaJuhukuCHK and then reads YukaJuhukuUMU.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Center point of the floor being tested for duplication, written just before each
    ''' YukaJuhukuCHK call. They are declared As Object, so the arithmetic that fills them is
    ''' late-bound.
    ''' </summary>
    Dim J_ZahyoX, J_ZahyoY As Object

    Private Sub 部屋整理ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 部屋整理ToolStripMenuItem.Click
        Dim ichi As Integer
        Dim kai As Object
        ' CyoufukuCount counts the quadrilateral and triangular floors wiped as duplicates, both
        ' kinds together.
        Dim gyou, retu, CyoufukuCount As Integer
        ' Snapshots of Kaku4Count/Kaku3Count taken before the first wipe. They stay 0 if the user
        ' declines that phase.
        Dim Dmb4, Dmb3 As Integer
        Dim XHi As Object
        ' z serves as the row index of the duplicate wipes and also as a flag: 50000 means the
        ' duplicate phase was declined.
        Dim z As Integer
        ' Kaisu is overwritten from column 8 for every duplicate test and is put back from this
        ' copy at the end.
        Dim Kaisu_bak As Integer

        CyoufukuCount = 0
        Dmb3 = 0
        Dmb4 = 0
        Kaisu_bak = Kaisu

        If Kaku4Count = 0 And Kaku3Count = 0 Then
            MessageBox.Show("四角床・三角床が存在していませんので、" + Chr(13) + _
                            "中止します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, _
                            MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        ' The No branch is empty, so only Yes performs the count check. DataSeiri and the result
        ' report below run for either answer.
        If MessageBox.Show("四角床・三角床に不具合が生じている場合、ＤＡＴＡを整理します。" + Chr(13) + Chr(13) + _
                           "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                            MessageBoxDefaultButton.Button1) = DialogResult.No Then
        Else
            Cursor.Current = Cursors.WaitCursor

            Dmb4 = Kaku4Count
            Dmb3 = Kaku3Count

            If Kaku4Count <> 0 Then

                ' For each quadrilateral id, this counts the rows of type 2, 21 or 10 that carry
                ' the id in column 9. A complete quadrilateral has exactly four.
                For kai = 1 To Kaku4Count
                    ichi = 0
                    For gyou = 1 To LineCount
                        If (CadData(gyou, 0) = 2 Or CadData(gyou, 0) = 21 Or _
                            CadData(gyou, 0) = 10) And CadData(gyou, 9) = kai Then
                            ichi = ichi + 1
                        End If
                    Next
                    ' Any other count, including more than four rows sharing one id, wipes every
                    ' matching row. A count of zero has nothing to wipe.
                    If ichi <> 4 Then
                        For gyou = 1 To LineCount
                            If (CadData(gyou, 0) = 2 Or CadData(gyou, 0) = 21 Or _
                                CadData(gyou, 0) = 10) And CadData(gyou, 9) = kai Then
                                ' Zeroing column 0 as well means the row no longer matches any
                                ' floor type code.
                                For retu = 0 To 38
                                    CadData(gyou, retu) = 0
                                Next
                            End If
                        Next
                    End If
                Next
            End If


            If Kaku3Count <> 0 Then
                For kai = 1 To Kaku3Count
                    ichi = 0
                    For gyou = 1 To LineCount
                        If (CadData(gyou, 0) = 5 Or CadData(gyou, 0) = 51) And CadData(gyou, 9) = kai Then
                            ichi = ichi + 1
                        End If
                    Next
                    ' A triangle must consist of exactly three rows of type 5 or 51.
                    If ichi <> 3 Then
                        For gyou = 1 To LineCount
                            If (CadData(gyou, 0) = 5 Or CadData(gyou, 0) = 51) And CadData(gyou, 9) = kai Then
                                For retu = 0 To 38
                                    CadData(gyou, retu) = 0
                                Next
                            End If
                        Next
                    End If
                Next
            End If
        End If

        DataSeiri()
        Cursor.Current = Cursors.Default

        ' The counts after DataSeiri are compared with the snapshots. Example: Dmb4=10 and
        ' Kaku4Count=8 reports 2 removed. If the user declined, the snapshots are 0 and the guard
        ' above rules out both counts being 0, so the Else runs and neither message shows.
        If Dmb4 = Kaku4Count And Dmb3 = Kaku3Count Then
            MessageBox.Show("四角床・三角床に不具合は、" + Chr(13) + _
                            "生じていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, _
                             MessageBoxDefaultButton.Button1)
        Else
            If Dmb4 > Kaku4Count Then
                MessageBox.Show("四角床に、不具合が生じていましたので、" + Chr(13) & _
                                (Dmb4 - Kaku4Count) & " 箇所、削除しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, _
                                 MessageBoxDefaultButton.Button1)
            End If
            If Dmb3 > Kaku3Count Then
                MessageBox.Show("三角床に、不具合が生じていましたので、" + Chr(13) & _
                                (Dmb3 - Kaku3Count) & " 箇所、削除しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, _
                                 MessageBoxDefaultButton.Button1)
            End If
        End If

        ' Answering No stores the 50000 flag in z and skips straight to the shared cleanup, which
        ' then exits before the summary.
        If MessageBox.Show("四角床・三角床が重複している場合、ＤＡＴＡ整理します。" + Chr(13) + Chr(13) + _
                           "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                            MessageBoxDefaultButton.Button1) = DialogResult.No Then
            z = 50000
        Else

            Cursor.Current = Cursors.WaitCursor

            If Kaku4Count <> 0 Then
ORYUKA:
                ' Ids are scanned from highest to lowest. Only types 2 and 21 take part here; type
                ' 10 rows do not.
                For kai = Kaku4Count To 1 Step -1
                    ichi = 0
                    For gyou = 1 To LineCount
                        If (CadData(gyou, 0) = 2 Or CadData(gyou, 0) = 21) And CadData(gyou, 9) = kai Then
                            ichi = ichi + 1
                            ' When column 11 is 0, both endpoints (columns 1-4) of the first four
                            ' rows feed a bounding box.
                            If CadData(gyou, 11) = 0 Then
                                If ichi = 1 Then
                                    ' The first row seeds the box, with each endpoint pair ordered
                                    ' low to high.
                                    If CadData(gyou, 1) <= CadData(gyou, 3) Then
                                        VWxx1 = CadData(gyou, 1)
                                        VWxx3 = CadData(gyou, 3)
                                    Else
                                        VWxx3 = CadData(gyou, 1)
                                        VWxx1 = CadData(gyou, 3)
                                    End If
                                    If CadData(gyou, 2) <= CadData(gyou, 4) Then
                                        VWyy1 = CadData(gyou, 2)
                                        VWyy3 = CadData(gyou, 4)
                                    Else
                                        VWyy3 = CadData(gyou, 2)
                                        VWyy1 = CadData(gyou, 4)
                                    End If
                                ElseIf ichi = 2 Or ichi = 3 Or ichi = 4 Then
                                    If CadData(gyou, 1) <= CadData(gyou, 3) Then
                                        If VWxx1 > CadData(gyou, 1) Then
                                            VWxx1 = CadData(gyou, 1)
                                        End If
                                        If VWxx3 < CadData(gyou, 3) Then
                                            VWxx3 = CadData(gyou, 3)
                                        End If
                                    Else
                                        If VWxx1 > CadData(gyou, 3) Then
                                            VWxx1 = CadData(gyou, 3)
                                        End If
                                        If VWxx3 < CadData(gyou, 1) Then
                                            VWxx3 = CadData(gyou, 1)
                                        End If
                                    End If
                                    If CadData(gyou, 2) <= CadData(gyou, 4) Then
                                        If VWyy1 > CadData(gyou, 2) Then
                                            VWyy1 = CadData(gyou, 2)
                                        End If
                                        If VWyy3 < CadData(gyou, 4) Then
                                            VWyy3 = CadData(gyou, 4)
                                        End If
                                    Else
                                        If VWyy1 > CadData(gyou, 4) Then
                                            VWyy1 = CadData(gyou, 4)
                                        End If
                                        If VWyy3 < CadData(gyou, 2) Then
                                            VWyy3 = CadData(gyou, 2)
                                        End If
                                    End If
                                End If
                                If ichi = 4 Then

                                    ' The center is the box midpoint truncated toward zero to one
                                    ' decimal. Example: 1.23 and 4.56 give 5.79*10/2=28.95, Fix
                                    ' gives 28, so the result is 2.8.
                                    J_ZahyoX = Fix((((VWxx1 + VWxx3) * 10) / 2)) / 10
                                    J_ZahyoY = Fix((((VWyy1 + VWyy3) * 10) / 2)) / 10

                                    ' Kaisu comes from column 8 of the fourth row. Mode 41 marks
                                    ' the bounding-box case.
                                    Kaisu = CadData(gyou, 8)
                                    JuhukuKobetuNo = kai
                                    JuhukuYukaSeiri = 41
                                    YukaJuhukuCHK()
                                    ' On a duplicate, every row of this quadrilateral is wiped,
                                    ' DataSeiri runs and the flag is cleared for the next test.
                                    If YukaJuhukuUMU = True Then

                                        CyoufukuCount = CyoufukuCount + 1

                                        For z = 1 To LineCount
                                            If (CadData(z, 0) = 2 Or CadData(z, 0) = 21) And CadData(z, 9) = kai Then
                                                For retu = 0 To 38
                                                    CadData(z, retu) = 0
                                                Next
                                            End If
                                        Next
                                        DataSeiri()
                                        YukaJuhukuUMU = False
                                        ' The GoTo restarts the descending scan with Kaku4Count
                                        ' read again, because a For limit is fixed when the loop
                                        ' starts. When kai is not below the current count, the
                                        ' code falls through and the loop moves on to the next
                                        ' lower id.
                                        If kai < Kaku4Count Then
                                            GoTo ORYUKA
                                        End If
                                    End If
                                    ' Scanning rows stops after the fourth member, whether or not
                                    ' it was a duplicate.
                                    Exit For
                                End If
                            ElseIf CadData(gyou, 11) <> 0 Then
                                If ichi = 1 Then
                                    VWxx1 = CadData(gyou, 1)
                                    VWyy1 = CadData(gyou, 2)
                                ElseIf ichi = 2 Then
                                    VWxx2 = CadData(gyou, 1)
                                    VWyy2 = CadData(gyou, 2)
                                ElseIf ichi = 3 Then
                                    VWxx3 = CadData(gyou, 1)
                                    VWyy3 = CadData(gyou, 2)
                                ElseIf ichi = 4 Then
                                    VWxx4 = CadData(gyou, 1)
                                    VWyy4 = CadData(gyou, 2)

                                    J_ZahyoX = Fix((((VWxx1 + VWxx3) * 10) / 2)) / 10
                                    J_ZahyoY = Fix((((VWyy1 + VWyy3) * 10) / 2)) / 10

                                    Kaisu = CadData(gyou, 8)
                                    JuhukuKobetuNo = kai
                                    JuhukuYukaSeiri = 42
                                    YukaJuhukuCHK()
                                    If YukaJuhukuUMU = True Then

                                        CyoufukuCount = CyoufukuCount + 1

                                        For z = 1 To LineCount
                                            If (CadData(z, 0) = 2 Or CadData(z, 0) = 21) And CadData(z, 9) = kai Then
                                                For retu = 0 To 38
                                                    CadData(z, retu) = 0
                                                Next
                                            End If
                                        Next
                                        DataSeiri()
                                        YukaJuhukuUMU = False
                                        If kai < Kaku4Count Then
                                            GoTo ORYUKA
                                        End If
                                    End If
                                    Exit For

                                End If
                            End If

                        End If
                    Next
                Next
            End If

            If Kaku3Count <> 0 Then
NEXTKAKU:
                ' Triangles are scanned from the highest id down. The start points of their three
                ' rows are the vertices.
                For kai = Kaku3Count To 1 Step -1
                    ichi = 0
                    For gyou = 1 To LineCount
                        If (CadData(gyou, 0) = 5 Or CadData(gyou, 0) = 51) And CadData(gyou, 9) = kai Then
                            ichi = ichi + 1
                            If ichi = 1 Then
                                SankakuX(0) = CadData(gyou, 1)
                                SankakuY(0) = CadData(gyou, 2)
                            ElseIf ichi = 2 Then
                                SankakuX(1) = CadData(gyou, 1)
                                SankakuY(1) = CadData(gyou, 2)
                            ElseIf ichi = 3 Then
                                SankakuX(2) = CadData(gyou, 1)
                                SankakuY(2) = CadData(gyou, 2)
                                ' XHi is the midpoint of vertices 1 and 2. The center moves a
                                ' third of the way from it toward vertex 0, which gives the
                                ' centroid; both branches yield the same value. Example: x = 0, 3,
                                ' 6 gives XHi 4.5 and center 4.5 - 4.5/3 = 3.0, truncated to one
                                ' decimal.
                                XHi = (SankakuX(1) + SankakuX(2)) / 2
                                If SankakuX(0) < XHi Then
                                    J_ZahyoX = Fix((XHi - ((XHi - SankakuX(0)) / 3)) * 10) / 10
                                Else
                                    J_ZahyoX = Fix((XHi + ((SankakuX(0) - XHi) / 3)) * 10) / 10
                                End If
                                XHi = (SankakuY(1) + SankakuY(2)) / 2
                                If SankakuY(0) < XHi Then
                                    J_ZahyoY = Fix((XHi - ((XHi - SankakuY(0)) / 3)) * 10) / 10
                                Else
                                    J_ZahyoY = Fix((XHi + ((SankakuY(0) - XHi) / 3)) * 10) / 10
                                End If

                                ' Mode 30 marks the triangle case for YukaJuhukuCHK.
                                Kaisu = CadData(gyou, 8)
                                JuhukuKobetuNo = kai
                                JuhukuYukaSeiri = 30
                                YukaJuhukuCHK()
                                If YukaJuhukuUMU = True Then

                                    CyoufukuCount = CyoufukuCount + 1

                                    For z = 1 To LineCount
                                        If (CadData(z, 0) = 5 Or CadData(z, 0) = 51) And CadData(z, 9) = kai Then
                                            For retu = 0 To 38
                                                CadData(z, retu) = 0
                                            Next
                                        End If
                                    Next
                                    DataSeiri()
                                    YukaJuhukuUMU = False
                                    ' This is the same restart as for quadrilaterals, re-reading
                                    ' Kaku3Count after the wipe.
                                    If kai < Kaku3Count Then
                                        GoTo NEXTKAKU
                                    End If

                                End If
                                ' Scanning rows stops after the third vertex.
                                Exit For

                            End If
                        End If
                    Next
                Next
            End If
        End If
        ' The cleanup runs for both answers: the mode is reset and the saved Kaisu is restored
        ' before the redraw.
        Cursor.Current = Cursors.Default
        JuhukuYukaSeiri = 0
        Kaisu = Kaisu_bak

        GamenSaihyoji()

        ' The flag set when the duplicate phase was declined ends the handler without the summary.
        If z = 50000 Then Exit Sub

        ' The summary reports quadrilateral and triangular duplicates as one combined count.
        If CyoufukuCount = 0 Then
            MessageBox.Show("四角床・三角床の重複箇所は、有りません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, _
                            MessageBoxDefaultButton.Button1)
        Else
            MessageBox.Show("四角床・三角床の重複が、確認できましたので、" + Chr(13) + _
                             "削除しました。" + Chr(13) + Chr(13) + _
                             "箇所数＝  " & CyoufukuCount, "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, _
                             MessageBoxDefaultButton.Button1)
        End If
    End Sub
End Class
