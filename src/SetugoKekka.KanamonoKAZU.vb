' KanamonoKAZU counts how many cells of the result grids Hyo3Kekka1 and Hyo3Kekka2 match each key
' in row 0 of KanaITIRAN (columns 0 to 10), storing the counts in rows 1 and 2. When Check接合 is
' checked, only cells whose matching SetugoSiyo1 or SetugoSiyo2 flag is "1" are read.
' SetugouKeisan only calls SetugoKeisanAll.
Partial Public Class SetugoKekka
    Inherits System.Windows.Forms.Form

    Private Sub SetugouKeisan()
        SetugoKeisanAll()
    End Sub

    Private Sub KanamonoKAZU()
        ' キー値・集計
        Dim i, j, k As Integer
        Dim wk1, wk2 As String

        wk1 = "" : wk2 = ""
        ' Rows 1 and 2 are cleared before counting, so each call starts from zero, while row 0
        ' keeps its keys.
        For j = 1 To 2
            For i = 0 To 10
                KanaITIRAN(j, i) = 0
            Next
        Next
        '検索
        For k = 1 To HyoList2Count
            If HyoList1Count <> 0 Then
                For j = 1 To HyoList1Count
                    If Check接合.Checked = True Then
                        If SetugoSiyo1(j + 1, k + 1) = "1" Then
                            ' Grid indices are offset by one, so item j, column k reads cell (j+1,
                            ' k+1).
                            wk1 = Hyo3Kekka1(j + 1, k + 1)
                        Else
                            wk1 = ""
                        End If
                    Else
                        wk1 = Hyo3Kekka1(j + 1, k + 1)
                    End If
                    wk2 = wk1
                    ' A leading "*" is dropped, so "*A" is counted under key "A".
                    If Microsoft.VisualBasic.Left(wk2, 1) = "*" Then
                        wk2 = Mid(wk2, 2)
                    End If
                    For i = 0 To 10
                        ' Every column whose key matches is incremented, so a key that appears
                        ' twice is counted in both columns.
                        If wk2 = KanaITIRAN(0, i) Then
                            KanaITIRAN(1, i) = KanaITIRAN(1, i) + 1
                        End If
                    Next
                    If Check接合.Checked = True Then
                        If SetugoSiyo2(j + 1, k + 1) = "1" Then
                            wk1 = Hyo3Kekka2(j + 1, k + 1)
                        Else
                            wk1 = ""
                        End If
                    Else
                        wk1 = Hyo3Kekka2(j + 1, k + 1)
                    End If
                    wk2 = wk1
                    If Microsoft.VisualBasic.Left(wk2, 1) = "*" Then
                        wk2 = Mid(wk2, 2)
                    End If
                    For i = 0 To 10
                        If wk2 = KanaITIRAN(0, i) Then
                            ' The second grid is counted into row 2 by the same rule.
                            KanaITIRAN(2, i) = KanaITIRAN(2, i) + 1
                        End If
                    Next
                Next
            End If
        Next

    End Sub

End Class
