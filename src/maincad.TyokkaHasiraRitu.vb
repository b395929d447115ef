' Computes, for up to two levels, the share of distinct column-type element points on one level
' that coincide with a column-type element point on the level below, storing them in
' TyokaHasiraRitu(1) and TyokaHasiraRitu(2). CadData column 8 is treated as the level number (1, 2
' or 3) and column 0 as the element kind, and only kinds 4 and 6 take part. ListBox1's items serve
' as the working set of unique points, so whatever that list shows is cleared and overwritten. Two
' points match when both X and Y differ by no more than SakuzuGosa.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub TyokkaHasiraRitu()
        'Called　From  Style_Change
        '柱間梁間の接合率を求める
        Dim LinTu As Integer
        Dim kousa As Object, LinSE As String
        Dim ItuStaX, ItuStaY As Single
        LinSE = ""
        ItuStaX = 0
        ItuStaY = 0
        '柱間は鉛直梁水平梁とも同じロジック、要素による違い無し
        For Laxis As Integer = 0 To 2
            ' Every index is reset first, so each early exit below leaves zero ratios. Index 0 is
            ' never written afterwards.
            TyokaHasiraRitu(Laxis) = 0
        Next
        If Kaidate = 0 Then Exit Sub
        If LineCount = 0 Then Exit Sub
        If TaiShindanKOHO = 3 Then Exit Sub
        ListBox1.Items.Clear()
        ' First pass: builds the unique point set for level 2. Kind 4 contributes its start
        ' (columns 1, 2) and end (columns 3, 4), while kind 6 contributes only its start.
        For LinTu = 1 To LineCount
            '柱下端と交点している数を求める
            If CadData(LinTu, 8) = 2 And (CadData(LinTu, 0) = 4 Or CadData(LinTu, 0) = 6) Then
                If ListBox1.Items.Count = 0 Then
                    ' Points are stored as text with 50000 added to each coordinate and subtracted
                    ' again on reading. For example, (120, -30) becomes "50120:49970" and reads
                    ' back as (120, -30).
                    LinSE = Val(CadData(LinTu, 1)) + 50000 & ":" & Val(CadData(LinTu, 2)) + 50000
                    ListBox1.Items.Add(LinSE)
                Else
                    For ListCount As Integer = 0 To ListBox1.Items.Count - 1
                        LinSE = ListBox1.Items(ListCount).ToString
                        ItuStaX = (Val(Microsoft.VisualBasic.Left(LinSE, InStr(LinSE, ":") - 1))) - 50000.0!
                        ItuStaY = (Val(Microsoft.VisualBasic.Mid(LinSE, InStr(LinSE, ":") + 1))) - 50000
                        ' A start point already in the set is not added again. The jump still
                        ' lands on Skipi1, so a kind 4 element's end point is examined.
                        If ItuStaX >= CadData(LinTu, 1) - SakuzuGosa And ItuStaX <= CadData(LinTu, 1) + SakuzuGosa And ItuStaY >= CadData(LinTu, 2) - SakuzuGosa And ItuStaY <= CadData(LinTu, 2) + SakuzuGosa Then GoTo Skipi1
                    Next
                    LinSE = Val(CadData(LinTu, 1)) + 50000 & ":" & Val(CadData(LinTu, 2)) + 50000
                    ListBox1.Items.Add(LinSE)
                End If
Skipi1:
                If CadData(LinTu, 0) = 4 Then
                    If ListBox1.Items.Count = 0 Then
                        LinSE = Val(CadData(LinTu, 3)) + 50000 & ":" & Val(CadData(LinTu, 4)) + 50000
                        ListBox1.Items.Add(LinSE)
                    Else
                        For ListCount As Integer = 0 To ListBox1.Items.Count - 1
                            LinSE = ListBox1.Items(ListCount).ToString
                            ItuStaX = (Val(Microsoft.VisualBasic.Left(LinSE, InStr(LinSE, ":") - 1))) - 50000
                            ItuStaY = (Val(Microsoft.VisualBasic.Mid(LinSE, InStr(LinSE, ":") + 1))) - 50000
                            ' A duplicate end point jumps straight to the next element.
                            If ItuStaX >= CadData(LinTu, 3) - SakuzuGosa And ItuStaX <= CadData(LinTu, 3) + SakuzuGosa And ItuStaY >= CadData(LinTu, 4) - SakuzuGosa And ItuStaY <= CadData(LinTu, 4) + SakuzuGosa Then GoTo Nexti1
                        Next
                        LinSE = Val(CadData(LinTu, 3)) + 50000 & ":" & Val(CadData(LinTu, 4)) + 50000
                        ListBox1.Items.Add(LinSE)
                    End If
                End If
            End If
Nexti1:
        Next
        kousa = 0
        ' For each unique level 2 point, the inner loop counts at most one matching level 1
        ' element, because it exits on the first hit. kousa is therefore the number of matched
        ' points, not the number of matches.
        For LinTu = 0 To ListBox1.Items.Count - 1
            LinSE = ListBox1.Items(LinTu).ToString
            ItuStaX = (Val(Microsoft.VisualBasic.Left(LinSE, InStr(LinSE, ":") - 1))) - 50000.0!
            ItuStaY = (Val(Microsoft.VisualBasic.Mid(LinSE, InStr(LinSE, ":") + 1))) - 50000
            For Lacs As Integer = 1 To LineCount
                '柱許可範囲内にあればKousaへ１加える
                If CadData(Lacs, 8) = 1 And (CadData(Lacs, 0) = 4 Or CadData(Lacs, 0) = 6) Then
                    If ItuStaX >= CadData(Lacs, 1) - SakuzuGosa And ItuStaX <= CadData(Lacs, 1) + SakuzuGosa And ItuStaY >= CadData(Lacs, 2) - SakuzuGosa And ItuStaY <= CadData(Lacs, 2) + SakuzuGosa Then
                        kousa += 1
                        Exit For
                    End If
                End If
                If CadData(Lacs, 8) = 1 And CadData(Lacs, 0) = 4 Then
                    If ItuStaX >= CadData(Lacs, 3) - SakuzuGosa And ItuStaX <= CadData(Lacs, 3) + SakuzuGosa And ItuStaY >= CadData(Lacs, 4) - SakuzuGosa And ItuStaY <= CadData(Lacs, 4) + SakuzuGosa Then
                        kousa += 1
                        Exit For
                    End If
                End If
            Next
        Next
        If kousa = 0 Then
            TyokaHasiraRitu(1) = 0
        Else
            ' Fix truncates to two decimals rather than rounding. For example, 3 matched of 7
            ' points gives 0.4285…, then 42.85…, then 42, then 0.42. A nonzero kousa implies a
            ' non-empty list, so the division cannot be by zero.
            TyokaHasiraRitu(1) = Fix((kousa / ListBox1.Items.Count) * 100) / 100
        End If
        ' When Kaidate is 1, only the level 2 ratio is computed and index 2 stays 0.
        If Kaidate = 1 Then Exit Sub
        ' Second pass repeats the same steps one level up: it collects level 3 points and checks
        ' them against level 2 elements.
        ListBox1.Items.Clear()
        For LinTu = 1 To LineCount
            '柱下端と交点している数を求める
            If CadData(LinTu, 8) = 3 And (CadData(LinTu, 0) = 4 Or CadData(LinTu, 0) = 6) Then
                If ListBox1.Items.Count = 0 Then
                    LinSE = Val(CadData(LinTu, 1)) + 50000 & ":" & Val(CadData(LinTu, 2)) + 50000
                    ListBox1.Items.Add(LinSE)
                Else
                    For ListCount As Integer = 0 To ListBox1.Items.Count - 1
                        LinSE = ListBox1.Items(ListCount).ToString
                        ItuStaX = (Val(Microsoft.VisualBasic.Left(LinSE, InStr(LinSE, ":") - 1))) - 50000
                        ItuStaY = (Val(Microsoft.VisualBasic.Mid(LinSE, InStr(LinSE, ":") + 1))) - 50000
                        ' Same duplicate rule as the first pass. A matched start still falls
                        ' through to Skipj1 for the end point.
                        If ItuStaX >= CadData(LinTu, 1) - SakuzuGosa And ItuStaX <= CadData(LinTu, 1) + SakuzuGosa And ItuStaY >= CadData(LinTu, 2) - SakuzuGosa And ItuStaY <= CadData(LinTu, 2) + SakuzuGosa Then GoTo Skipj1
                    Next
                    LinSE = Val(CadData(LinTu, 1)) + 50000 & ":" & Val(CadData(LinTu, 2)) + 50000
                    ListBox1.Items.Add(LinSE)
                End If
Skipj1:
                If CadData(LinTu, 0) = 4 Then
                    If ListBox1.Items.Count = 0 Then
                        LinSE = Val(CadData(LinTu, 3)) + 50000 & ":" & Val(CadData(LinTu, 4)) + 50000
                        ListBox1.Items.Add(LinSE)
                    Else
                        For ListCount As Integer = 0 To ListBox1.Items.Count - 1
                            LinSE = ListBox1.Items(ListCount).ToString
                            ItuStaX = (Val(Microsoft.VisualBasic.Left(LinSE, InStr(LinSE, ":") - 1))) - 50000
                            ItuStaY = (Val(Microsoft.VisualBasic.Mid(LinSE, InStr(LinSE, ":") + 1))) - 50000
                            If ItuStaX >= CadData(LinTu, 3) - SakuzuGosa And ItuStaX <= CadData(LinTu, 3) + SakuzuGosa And ItuStaY >= CadData(LinTu, 4) - SakuzuGosa And ItuStaY <= CadData(LinTu, 4) + SakuzuGosa Then GoTo Nextj1
                        Next
                        LinSE = Val(CadData(LinTu, 3)) + 50000 & ":" & Val(CadData(LinTu, 4)) + 50000
                        ListBox1.Items.Add(LinSE)
                    End If
                End If
            End If
Nextj1:
        Next
        kousa = 0
        For LinTu = 0 To ListBox1.Items.Count - 1
            LinSE = ListBox1.Items(LinTu).ToString
            ItuStaX = (Val(Microsoft.VisualBasic.Left(LinSE, InStr(LinSE, ":") - 1))) - 50000
            ItuStaY = (Val(Microsoft.VisualBasic.Mid(LinSE, InStr(LinSE, ":") + 1))) - 50000
            ' Each point again counts at most once, matched against level 2 elements with kind 6
            ' by start only and kind 4 by either end.
            For Lacs As Integer = 1 To LineCount
                If CadData(Lacs, 8) = 2 And (CadData(Lacs, 0) = 4 Or CadData(Lacs, 0) = 6) Then
                    If ItuStaX >= CadData(Lacs, 1) - SakuzuGosa And ItuStaX <= CadData(Lacs, 1) + SakuzuGosa And ItuStaY >= CadData(Lacs, 2) - SakuzuGosa And ItuStaY <= CadData(Lacs, 2) + SakuzuGosa Then
                        kousa += 1
                        Exit For
                    End If
                End If
                If CadData(Lacs, 8) = 2 And CadData(Lacs, 0) = 4 Then
                    If ItuStaX >= CadData(Lacs, 3) - SakuzuGosa And ItuStaX <= CadData(Lacs, 3) + SakuzuGosa And ItuStaY >= CadData(Lacs, 4) - SakuzuGosa And ItuStaY <= CadData(Lacs, 4) + SakuzuGosa Then
                        kousa += 1
                        Exit For
                    End If
                End If
            Next
        Next
        If kousa = 0 Then
            TyokaHasiraRitu(2) = 0
        Else
            ' Uses the same two-decimal truncation as index 1. ListBox1 is left holding the level
            ' 3 point set.
            TyokaHasiraRitu(2) = Fix((kousa / ListBox1.Items.Count) * 100) / 100
        End If
    End Sub
End Class
