' Computes, for up to two pairs of adjacent levels, how much of one level's line length sits over
' line length on the level below, separately for each drawing axis. Results are truncated to two
' decimals and stored in TyokaKabeRituX and TyokaKabeRituY. TyokkaRitu reads the shared CadData
' table, its LineCount and the SakuzuGosa tolerance, and writes only those two arrays. Slot 1
' compares rows whose column 8 is 2 against rows whose column 8 is 1, and slot 2 compares 3
' against 2. Kaidate decides how many slots are filled.
Option Strict Off
Option Explicit On

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "壁率の取得"
    ''' <summary>
    ''' Each of the four passes compares every qualifying row against every row, so the cost grows
    ''' with the square of LineCount.
    ''' </summary>
    Private Sub TyokkaRitu()
        Dim i As Integer
        ' All three slots are cleared first, so an early exit below leaves zeros rather than
        ' values from an earlier call; slot 0 is never written afterwards.
        For i = 0 To 2
            TyokaKabeRituX(i) = 0
            TyokaKabeRituY(i) = 0
        Next
        ' With Kaidate zero, nothing is computed and both arrays stay all zero.
        If Kaidate = 0 Then Exit Sub
        ' LineCount is tested as a Boolean, so any nonzero count enters. Rows are read from 1 to
        ' LineCount inclusive, so row 0 of CadData is never considered.
        If LineCount Then
            'X 一階壁率の取得()
            Dim j As Integer
            ' Declared as Object, these accumulate through late-bound arithmetic, which Option
            ' Strict Off permits. MenseX totals the upper-level line length and SekiX the part
            ' credited as lying over a lower-level line.
            Dim MenseX, SekiX As Object
            MenseX = 0 : SekiX = 0
            For i = 1 To LineCount
                ' On both the upper and lower side, only rows with column 0 equal to 4 and column
                ' 20 equal to 0 take part. This pass takes upper-level rows whose columns 2 and 4
                ' are equal and measures them by columns 1 and 3.
                If CadData(i, 8) = 2 And CadData(i, 0) = 4 And CadData(i, 20) = 0 And CadData(i, 2) = CadData(i, 4) Then
                    ' Every qualifying upper row adds to the denominator even when nothing below
                    ' supports it, so such a row lowers the ratio.
                    MenseX += Math.Abs(CadData(i, 1) - CadData(i, 3))
                    For j = 1 To LineCount
                        ' A lower-level row matches when it runs along the same axis and its
                        ' column 2 lies within SakuzuGosa of the upper row's. For example, with
                        ' SakuzuGosa 5 and an upper row at 100, lower rows from 95 to 105 qualify.
                        If CadData(j, 8) = 1 And CadData(j, 0) = 4 And CadData(j, 20) = 0 And CadData(j, 2) = CadData(j, 4) And CadData(j, 2) >= CadData(i, 2) - SakuzuGosa And CadData(j, 2) <= CadData(i, 2) + SakuzuGosa Then
                            ' This picks which endpoint is the low end of the lower row, so the
                            ' containment tests compare against its span in increasing order
                            ' whichever way it was drawn.
                            If CadData(j, 1) < CadData(j, 3) Then
                                ' If both upper endpoints fall inside the lower span, widened by
                                ' SakuzuGosa at each end, the full upper length is credited. For
                                ' example, a lower span of 0 to 1000 and an upper row of 200 to
                                ' 800 add 600.
                                If CadData(i, 1) >= CadData(j, 1) - SakuzuGosa And CadData(i, 3) >= CadData(j, 1) - SakuzuGosa And CadData(i, 1) <= CadData(j, 3) + SakuzuGosa And CadData(i, 3) <= CadData(j, 3) + SakuzuGosa Then
                                    SekiX += Math.Abs(CadData(i, 1) - CadData(i, 3))
                                ElseIf (CadData(j, 1) >= CadData(i, 1) - SakuzuGosa And CadData(j, 3) >= CadData(i, 1) - SakuzuGosa And CadData(j, 1) <= CadData(i, 3) + SakuzuGosa And CadData(j, 3) <= CadData(i, 3) + SakuzuGosa) Or (CadData(j, 1) >= CadData(i, 3) - SakuzuGosa And CadData(j, 3) >= CadData(i, 3) - SakuzuGosa And CadData(j, 1) <= CadData(i, 1) + SakuzuGosa And CadData(j, 3) <= CadData(i, 1) + SakuzuGosa) Then
                                    ' Otherwise, if the lower row lies wholly inside the upper
                                    ' one, only the lower row's length is credited, and either
                                    ' drawing direction of the upper row is accepted. For example,
                                    ' an upper row of 0 to 1000 over a lower row of 200 to 800
                                    ' adds 600. Partial overlaps that pass neither test add
                                    ' nothing.
                                    SekiX += Math.Abs(CadData(j, 1) - CadData(j, 3))
                                End If
                            Else
                                ' These are the same two tests with the lower row's endpoints
                                ' swapped, for lower rows drawn from high to low or of zero
                                ' length.
                                If CadData(i, 1) >= CadData(j, 3) - SakuzuGosa And CadData(i, 3) >= CadData(j, 3) - SakuzuGosa And CadData(i, 1) <= CadData(j, 1) + SakuzuGosa And CadData(i, 3) <= CadData(j, 1) + SakuzuGosa Then
                                    SekiX += Math.Abs(CadData(i, 1) - CadData(i, 3))
                                ElseIf (CadData(j, 1) >= CadData(i, 1) - SakuzuGosa And CadData(j, 3) >= CadData(i, 1) - SakuzuGosa And CadData(j, 1) <= CadData(i, 3) + SakuzuGosa And CadData(j, 3) <= CadData(i, 3) + SakuzuGosa) Or (CadData(j, 1) >= CadData(i, 3) - SakuzuGosa And CadData(j, 3) >= CadData(i, 3) - SakuzuGosa And CadData(j, 1) <= CadData(i, 1) + SakuzuGosa And CadData(j, 3) <= CadData(i, 1) + SakuzuGosa) Then
                                    SekiX += Math.Abs(CadData(j, 1) - CadData(j, 3))
                                End If
                            End If
                        End If
                    Next
                End If
            Next
            ' A level with no qualifying upper rows gets a ratio of zero instead of a division by
            ' zero.
            If MenseX = 0 Then
                TyokaKabeRituX(1) = 0
            Else
                ' Scaling by 100 and then applying Fix truncates to two decimals without rounding.
                ' For example, SekiX 2000 and MenseX 3000 give 66.66, which truncates to 66 and is
                ' stored as 0.66.
                TyokaKabeRituX(1) = Fix(SekiX / MenseX * 100) / 100
            End If
            ' The accumulators must be reset here, or the slot-1 X totals would carry into the Y
            ' result.
            MenseX = 0 : SekiX = 0
            For i = 1 To LineCount
                ' This mirrors the previous pass on the other axis: rows with equal columns 1 and
                ' 3, measured by columns 2 and 4.
                If CadData(i, 8) = 2 And CadData(i, 0) = 4 And CadData(i, 20) = 0 And CadData(i, 1) = CadData(i, 3) Then
                    MenseX += Math.Abs(CadData(i, 2) - CadData(i, 4))
                    For j = 1 To LineCount
                        ' Lower rows here must share the upper row's column 1 within SakuzuGosa,
                        ' matching the column-2 test of the previous pass.
                        If CadData(j, 8) = 1 And CadData(j, 0) = 4 And CadData(j, 20) = 0 And CadData(j, 1) = CadData(j, 3) And CadData(j, 1) >= CadData(i, 1) - SakuzuGosa And CadData(j, 1) <= CadData(i, 1) + SakuzuGosa Then
                            If CadData(j, 2) < CadData(j, 4) Then
                                If CadData(i, 2) >= CadData(j, 2) - SakuzuGosa And CadData(i, 4) >= CadData(j, 2) - SakuzuGosa And CadData(i, 2) <= CadData(j, 4) + SakuzuGosa And CadData(i, 4) <= CadData(j, 4) + SakuzuGosa Then
                                    SekiX += Math.Abs(CadData(i, 2) - CadData(i, 4))
                                ElseIf (CadData(j, 2) >= CadData(i, 2) - SakuzuGosa And CadData(j, 4) >= CadData(i, 2) - SakuzuGosa And CadData(j, 2) <= CadData(i, 4) + SakuzuGosa And CadData(j, 4) <= CadData(i, 4) + SakuzuGosa) Or (CadData(j, 2) >= CadData(i, 4) - SakuzuGosa And CadData(j, 4) >= CadData(i, 4) - SakuzuGosa And CadData(j, 2) <= CadData(i, 2) + SakuzuGosa And CadData(j, 4) <= CadData(i, 2) + SakuzuGosa) Then
                                    SekiX += Math.Abs(CadData(j, 2) - CadData(j, 4))
                                End If
                            Else
                                If CadData(i, 2) >= CadData(j, 4) - SakuzuGosa And CadData(i, 4) >= CadData(j, 4) - SakuzuGosa And CadData(i, 2) <= CadData(j, 2) + SakuzuGosa And CadData(i, 4) <= CadData(j, 2) + SakuzuGosa Then
                                    SekiX += Math.Abs(CadData(i, 2) - CadData(i, 4))
                                ElseIf (CadData(j, 2) >= CadData(i, 2) - SakuzuGosa And CadData(j, 4) >= CadData(i, 2) - SakuzuGosa And CadData(j, 2) <= CadData(i, 4) + SakuzuGosa And CadData(j, 4) <= CadData(i, 4) + SakuzuGosa) Or (CadData(j, 2) >= CadData(i, 4) - SakuzuGosa And CadData(j, 4) >= CadData(i, 4) - SakuzuGosa And CadData(j, 2) <= CadData(i, 2) + SakuzuGosa And CadData(j, 4) <= CadData(i, 2) + SakuzuGosa) Then
                                    SekiX += Math.Abs(CadData(j, 2) - CadData(j, 4))
                                End If
                            End If
                        End If
                    Next
                End If
            Next
            If MenseX = 0 Then
                TyokaKabeRituY(1) = 0
            Else
                TyokaKabeRituY(1) = Fix(SekiX / MenseX * 100) / 100
            End If
            ' Kaidate 1 stops after slot 1, leaving slot 2 of both arrays at the zero set at the
            ' start.
            If Kaidate = 1 Then Exit Sub
            'X 二階壁率の取得()

            MenseX = 0 : SekiX = 0
            ' The second level pair compares rows whose column 8 is 3 against rows whose column 8
            ' is 2, using exactly the tests applied for slot 1.
            For i = 1 To LineCount
                If CadData(i, 8) = 3 And CadData(i, 0) = 4 And CadData(i, 20) = 0 And CadData(i, 2) = CadData(i, 4) Then
                    MenseX += Math.Abs(CadData(i, 1) - CadData(i, 3))
                    For j = 1 To LineCount
                        If CadData(j, 8) = 2 And CadData(j, 0) = 4 And CadData(j, 20) = 0 And CadData(j, 2) = CadData(j, 4) And CadData(j, 2) >= CadData(i, 2) - SakuzuGosa And CadData(j, 2) <= CadData(i, 2) + SakuzuGosa Then
                            If CadData(j, 1) < CadData(j, 3) Then
                                If CadData(i, 1) >= CadData(j, 1) - SakuzuGosa And CadData(i, 3) >= CadData(j, 1) - SakuzuGosa And CadData(i, 1) <= CadData(j, 3) + SakuzuGosa And CadData(i, 3) <= CadData(j, 3) + SakuzuGosa Then
                                    SekiX += Math.Abs(CadData(i, 1) - CadData(i, 3))
                                ElseIf (CadData(j, 1) >= CadData(i, 1) - SakuzuGosa And CadData(j, 3) >= CadData(i, 1) - SakuzuGosa And CadData(j, 1) <= CadData(i, 3) + SakuzuGosa And CadData(j, 3) <= CadData(i, 3) + SakuzuGosa) Or (CadData(j, 1) >= CadData(i, 3) - SakuzuGosa And CadData(j, 3) >= CadData(i, 3) - SakuzuGosa And CadData(j, 1) <= CadData(i, 1) + SakuzuGosa And CadData(j, 3) <= CadData(i, 1) + SakuzuGosa) Then
                                    SekiX += Math.Abs(CadData(j, 1) - CadData(j, 3))
                                End If
                            Else
                                If CadData(i, 1) >= CadData(j, 3) - SakuzuGosa And CadData(i, 3) >= CadData(j, 3) - SakuzuGosa And CadData(i, 1) <= CadData(j, 1) + SakuzuGosa And CadData(i, 3) <= CadData(j, 1) + SakuzuGosa Then
                                    SekiX += Math.Abs(CadData(i, 1) - CadData(i, 3))
                                ElseIf (CadData(j, 1) >= CadData(i, 1) - SakuzuGosa And CadData(j, 3) >= CadData(i, 1) - SakuzuGosa And CadData(j, 1) <= CadData(i, 3) + SakuzuGosa And CadData(j, 3) <= CadData(i, 3) + SakuzuGosa) Or (CadData(j, 1) >= CadData(i, 3) - SakuzuGosa And CadData(j, 3) >= CadData(i, 3) - SakuzuGosa And CadData(j, 1) <= CadData(i, 1) + SakuzuGosa And CadData(j, 3) <= CadData(i, 1) + SakuzuGosa) Then
                                    SekiX += Math.Abs(CadData(j, 1) - CadData(j, 3))
                                End If
                            End If
                        End If
                    Next
                End If
            Next
            If MenseX = 0 Then
                TyokaKabeRituX(2) = 0
            Else
                ' The second pair's result goes to slot 2, with the same zero guard and
                ' two-decimal truncation.
                TyokaKabeRituX(2) = Fix(SekiX / MenseX * 100) / 100
            End If
            MenseX = 0 : SekiX = 0
            ' This is the column-1/3 axis for the second pair, and it feeds TyokaKabeRituY(2).
            For i = 1 To LineCount
                If CadData(i, 8) = 3 And CadData(i, 0) = 4 And CadData(i, 20) = 0 And CadData(i, 1) = CadData(i, 3) Then
                    MenseX += Math.Abs(CadData(i, 2) - CadData(i, 4))
                    For j = 1 To LineCount
                        If CadData(j, 8) = 2 And CadData(j, 0) = 4 And CadData(j, 20) = 0 And CadData(j, 1) = CadData(j, 3) And CadData(j, 1) >= CadData(i, 1) - SakuzuGosa And CadData(j, 1) <= CadData(i, 1) + SakuzuGosa Then
                            If CadData(j, 2) < CadData(j, 4) Then
                                If CadData(i, 2) >= CadData(j, 2) - SakuzuGosa And CadData(i, 4) >= CadData(j, 2) - SakuzuGosa And CadData(i, 2) <= CadData(j, 4) + SakuzuGosa And CadData(i, 4) <= CadData(j, 4) + SakuzuGosa Then
                                    SekiX += Math.Abs(CadData(i, 2) - CadData(i, 4))
                                ElseIf (CadData(j, 2) >= CadData(i, 2) - SakuzuGosa And CadData(j, 4) >= CadData(i, 2) - SakuzuGosa And CadData(j, 2) <= CadData(i, 4) + SakuzuGosa And CadData(j, 4) <= CadData(i, 4) + SakuzuGosa) Or (CadData(j, 2) >= CadData(i, 4) - SakuzuGosa And CadData(j, 4) >= CadData(i, 4) - SakuzuGosa And CadData(j, 2) <= CadData(i, 2) + SakuzuGosa And CadData(j, 4) <= CadData(i, 2) + SakuzuGosa) Then
                                    SekiX += Math.Abs(CadData(j, 2) - CadData(j, 4))
                                End If
                            Else
                                If CadData(i, 2) >= CadData(j, 4) - SakuzuGosa And CadData(i, 4) >= CadData(j, 4) - SakuzuGosa And CadData(i, 2) <= CadData(j, 2) + SakuzuGosa And CadData(i, 4) <= CadData(j, 2) + SakuzuGosa Then
                                    SekiX += Math.Abs(CadData(i, 2) - CadData(i, 4))
                                ElseIf (CadData(j, 2) >= CadData(i, 2) - SakuzuGosa And CadData(j, 4) >= CadData(i, 2) - SakuzuGosa And CadData(j, 2) <= CadData(i, 4) + SakuzuGosa And CadData(j, 4) <= CadData(i, 4) + SakuzuGosa) Or (CadData(j, 2) >= CadData(i, 4) - SakuzuGosa And CadData(j, 4) >= CadData(i, 4) - SakuzuGosa And CadData(j, 2) <= CadData(i, 2) + SakuzuGosa And CadData(j, 4) <= CadData(i, 2) + SakuzuGosa) Then
                                    SekiX += Math.Abs(CadData(j, 2) - CadData(j, 4))
                                End If
                            End If
                        End If
                    Next
                End If
            Next
            ' Any Kaidate other than 0 or 1 reaches this point, so values above 2 still fill only
            ' slots 1 and 2.
            If MenseX = 0 Then
                TyokaKabeRituY(2) = 0
            Else
                TyokaKabeRituY(2) = Fix(SekiX / MenseX * 100) / 100
            End If
        End If
    End Sub
#End Region
End Class
