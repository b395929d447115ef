' Sets column 8 of each row in KenkokuSetugo1 and KenkokuSetugo2 to either 0.5 or 0.8. Both
' routines first reset rows 1 to KenkokuSetugoCount to 0.5, then raise a row to 0.8 where its
' coordinates lie within SakuzuGosa of a reference point. NanameDesumiARI takes these points from
' CadData entries, and NanameDesumiNASHI from the XWidth or YWidth pairs chosen by
' NanameSinData(NTori, 0). Since each rewrites column 8 for every row, whichever runs last decides
' the result.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Module Module1

    ''' <summary>
    ''' Column 8 stays at 0.8 once any entry matches, because a later entry that does not match
    ''' never sets it back to 0.5.
    ''' </summary>
    Public Sub NanameDesumiARI()
        Dim i As Integer
        Dim L As Integer
        For i = 1 To KenkokuSetugoCount
            KenkokuSetugo2(i, 8) = 0.5
            KenkokuSetugo1(i, 8) = 0.5
            For L = 1 To LineCount
            ' Entries with column 8 equal to 1 are tested only against KenkokuSetugo1, and those
            ' equal to 2 only against KenkokuSetugo2. All other entries are skipped.
            If CadData(L, 0) = 9 And CadData(L, 8) = 1 Then
                ' The bounds are inclusive. With SakuzuGosa 1 and CadData column 1 at 100, a
                ' column 1 value from 99 to 101 passes, and column 16 must also pass against
                ' CadData column 2.
                If KenkokuSetugo1(i, 1) >= (CadData(L, 1) - SakuzuGosa) And KenkokuSetugo1(i, 1) <= (CadData(L, 1) + SakuzuGosa) And _
                   KenkokuSetugo1(i, 16) >= (CadData(L, 2) - SakuzuGosa) And KenkokuSetugo1(i, 16) <= (CadData(L, 2) + SakuzuGosa) Then
                    KenkokuSetugo1(i, 8) = 0.8
                End If
            ElseIf CadData(L, 0) = 9 And CadData(L, 8) = 2 Then
                If KenkokuSetugo2(i, 1) >= (CadData(L, 1) - SakuzuGosa) And KenkokuSetugo2(i, 1) <= (CadData(L, 1) + SakuzuGosa) And _
                   KenkokuSetugo2(i, 16) >= (CadData(L, 2) - SakuzuGosa) And KenkokuSetugo2(i, 16) <= (CadData(L, 2) + SakuzuGosa) Then
                    KenkokuSetugo2(i, 8) = 0.8
                End If
            End If
            Next L
        Next i
    End Sub

    Public Sub NanameDesumiNASHI()
        Dim i As Integer
        For i = 1 To KenkokuSetugoCount
            KenkokuSetugo2(i, 8) = 0.5
            KenkokuSetugo1(i, 8) = 0.5
            'イ　梁筋と斜め筋が接する場合で定着の場合
            If NanameSinData(NTori, 0) = 3 Then
                ' If the two XWidth1 values are equal, no row is raised. Otherwise a row near
                ' either end of its own pair gets 0.8.
                If XWidth1(0) <> XWidth1(1) Then '半分
                    If (KenkokuSetugo2(i, 1) >= (XWidth2(0) - SakuzuGosa) And _
                        KenkokuSetugo2(i, 1) <= (XWidth2(0) + SakuzuGosa)) Or _
                       (KenkokuSetugo2(i, 1) >= (XWidth2(1) - SakuzuGosa) And _
                        KenkokuSetugo2(i, 1) <= (XWidth2(1) + SakuzuGosa)) Then
                        KenkokuSetugo2(i, 8) = 0.8
                    End If
                    If (KenkokuSetugo1(i, 1) >= (XWidth1(0) - SakuzuGosa) And _
                        KenkokuSetugo1(i, 1) <= (XWidth1(0) + SakuzuGosa)) Or _
                       (KenkokuSetugo1(i, 1) >= (XWidth1(1) - SakuzuGosa) And _
                        KenkokuSetugo1(i, 1) <= (XWidth1(1) + SakuzuGosa)) Then
                        KenkokuSetugo1(i, 8) = 0.8
                    End If
                End If
            ElseIf NanameSinData(NTori, 0) = 4 Then
                ' This is the same test, made on column 16 against the Y width pairs.
                If YWidth1(0) <> YWidth1(1) Then '分半
                    If (KenkokuSetugo2(i, 16) >= (YWidth2(0) - SakuzuGosa) And _
                        KenkokuSetugo2(i, 16) <= (YWidth2(0) + SakuzuGosa)) Or _
                       (KenkokuSetugo2(i, 16) >= (YWidth2(1) - SakuzuGosa) And _
                        KenkokuSetugo2(i, 16) <= (YWidth2(1) + SakuzuGosa)) Then
                        KenkokuSetugo2(i, 8) = 0.8
                    End If
                    If (KenkokuSetugo1(i, 16) >= (YWidth1(0) - SakuzuGosa) And _
                        KenkokuSetugo1(i, 16) <= (YWidth1(0) + SakuzuGosa)) Or _
                       (KenkokuSetugo1(i, 16) >= (YWidth1(1) - SakuzuGosa) And _
                        KenkokuSetugo1(i, 16) <= (YWidth1(1) + SakuzuGosa)) Then
                        KenkokuSetugo1(i, 8) = 0.8
                    End If
                End If
            End If
        Next i
    End Sub

End Module
