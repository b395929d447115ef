' Sets column 7 of row MMM in KenkokuSetugo1 from two code and level pairs in that row: the code
' in column 3 with its level in column 2, and the code in column 5 with its level in column 4. One
' If/ElseIf chain runs the first branch whose code sets match, so branch order decides the value
' wherever those sets overlap. When one column holds 0, 20 or 30, the other side alone gives -2,
' -0.5, 0, 0.5 or 2, and the sign depends on which column holds the code. When both columns hold
' codes, the value is 0, 0.5, 1, 2, 2.5 or 4. Only column 7 is written.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Math
Imports System.Drawing.Printing
Partial Module Module1

    '''''''''''''''''''''''''''''''''''''''''
    '
    '　最新型使用時加算（Ａ型：男性、20代40代の一部、対象者）
    '
    '''''''''''''''''''''''''''''''''''''''''
    Public Sub SetugoKeisanAllahosei21()

        ' Taken when column 3 holds any nonzero code and column 5 is 0, 20 or 30. The three blocks
        ' below run in sequence, and each later block overwrites column 7 only when its own code
        ' matches. The chain has no final Else. Rows that fit no branch keep whatever column 7
        ' held before the call, for example columns 3 and 5 both 0, or column 3 = 19 against
        ' column 5 = 3.
        If KenkokuSetugo1(MMM, 3) <> 0 And (KenkokuSetugo1(MMM, 5) = 0 Or KenkokuSetugo1(MMM, 5) = 20 Or KenkokuSetugo1(MMM, 5) = 30) Then

            '喫煙
            If KenkokuSetugo1(MMM, 3) = 1 And (KenkokuSetugo1(MMM, 2) = 1.5 Or KenkokuSetugo1(MMM, 2) = 2) Then
                ' Code 1 at level 1.5 or 2 gives -0.5, and at level 3 gives -2. Codes 5 and 6 use
                ' levels 2 or 2.5, then 3.5. Codes 2 and 6 give the same magnitudes with a
                ' positive sign. Example: column 3 = 5 at level 2.5 gives -0.5, while column 3 = 5
                ' at level 3 matches nothing here and falls to the Else.
                KenkokuSetugo1(MMM, 7) = -0.5
            ElseIf KenkokuSetugo1(MMM, 3) = 1 And KenkokuSetugo1(MMM, 2) = 3 Then
                KenkokuSetugo1(MMM, 7) = -2
            ElseIf KenkokuSetugo1(MMM, 3) = 5 And (KenkokuSetugo1(MMM, 2) = 2 Or KenkokuSetugo1(MMM, 2) = 2.5) Then
                KenkokuSetugo1(MMM, 7) = -0.5
            ElseIf KenkokuSetugo1(MMM, 3) = 5 And KenkokuSetugo1(MMM, 2) = 3.5 Then
                KenkokuSetugo1(MMM, 7) = -2
            ElseIf KenkokuSetugo1(MMM, 3) = 2 And (KenkokuSetugo1(MMM, 2) = 1.5 Or KenkokuSetugo1(MMM, 2) = 2) Then
                KenkokuSetugo1(MMM, 7) = 0.5
            ElseIf KenkokuSetugo1(MMM, 3) = 2 And KenkokuSetugo1(MMM, 2) = 3 Then
                KenkokuSetugo1(MMM, 7) = 2
            ElseIf KenkokuSetugo1(MMM, 3) = 6 And (KenkokuSetugo1(MMM, 2) = 2 Or KenkokuSetugo1(MMM, 2) = 2.5) Then
                KenkokuSetugo1(MMM, 7) = 0.5
            ElseIf KenkokuSetugo1(MMM, 3) = 6 And KenkokuSetugo1(MMM, 2) = 3.5 Then
                KenkokuSetugo1(MMM, 7) = 2
            Else
                ' The Else starts every code this block does not score, such as 31 or 40, at 0.
                ' The next two blocks have no Else, so column 3 = 40 at level 2, or a code none of
                ' the blocks lists, ends at 0.
                KenkokuSetugo1(MMM, 7) = 0
            End If

            '飲酒
            If KenkokuSetugo1(MMM, 3) = 31 Or KenkokuSetugo1(MMM, 3) = 34 Then
                ' These codes carry no level check: 31 and 34 give -0.5, 37 gives -2, 32 and 35
                ' give 0.5, and 38 gives 2. Codes 33 and 36 are not listed, so they keep the 0
                ' left above.
                KenkokuSetugo1(MMM, 7) = -0.5
            ElseIf KenkokuSetugo1(MMM, 3) = 37 Then
                KenkokuSetugo1(MMM, 7) = -2
            ElseIf KenkokuSetugo1(MMM, 3) = 32 Or KenkokuSetugo1(MMM, 3) = 35 Then
                KenkokuSetugo1(MMM, 7) = 0.5
            ElseIf KenkokuSetugo1(MMM, 3) = 38 Then
                KenkokuSetugo1(MMM, 7) = 2
            End If

            '[不規則]
            If KenkokuSetugo1(MMM, 3) = 40 And (KenkokuSetugo1(MMM, 2) = 2.5 Or KenkokuSetugo1(MMM, 2) = 3 Or KenkokuSetugo1(MMM, 2) = 3.5) Then
                ' Codes 40 and 41 score at levels 2.5 to 3.5 (magnitude 0.5) and at 4 (magnitude
                ' 2). Codes 42 and 43 score at 3 or 3.5 and at 4.5. Codes 40 and 42 are negative,
                ' 41 and 43 positive. Other levels, such as 42 at 2.5, keep the 0.
                KenkokuSetugo1(MMM, 7) = -0.5
            ElseIf KenkokuSetugo1(MMM, 3) = 40 And KenkokuSetugo1(MMM, 2) = 4 Then
                KenkokuSetugo1(MMM, 7) = -2
            ElseIf KenkokuSetugo1(MMM, 3) = 42 And (KenkokuSetugo1(MMM, 2) = 3 Or KenkokuSetugo1(MMM, 2) = 3.5) Then
                KenkokuSetugo1(MMM, 7) = -0.5
            ElseIf KenkokuSetugo1(MMM, 3) = 42 And KenkokuSetugo1(MMM, 2) = 4.5 Then
                KenkokuSetugo1(MMM, 7) = -2
            ElseIf KenkokuSetugo1(MMM, 3) = 41 And (KenkokuSetugo1(MMM, 2) = 2.5 Or KenkokuSetugo1(MMM, 2) = 3 Or KenkokuSetugo1(MMM, 2) = 3.5) Then
                KenkokuSetugo1(MMM, 7) = 0.5
            ElseIf KenkokuSetugo1(MMM, 3) = 41 And KenkokuSetugo1(MMM, 2) = 4 Then
                KenkokuSetugo1(MMM, 7) = 2
            ElseIf KenkokuSetugo1(MMM, 3) = 43 And (KenkokuSetugo1(MMM, 2) = 3 Or KenkokuSetugo1(MMM, 2) = 3.5) Then
                KenkokuSetugo1(MMM, 7) = 0.5
            ElseIf KenkokuSetugo1(MMM, 3) = 43 And KenkokuSetugo1(MMM, 2) = 4.5 Then
                KenkokuSetugo1(MMM, 7) = 2
            End If

        ElseIf (KenkokuSetugo1(MMM, 3) = 0 Or KenkokuSetugo1(MMM, 3) = 20 Or KenkokuSetugo1(MMM, 3) = 30) And KenkokuSetugo1(MMM, 5) <> 0 Then

            '喫煙
            If KenkokuSetugo1(MMM, 5) = 1 And (KenkokuSetugo1(MMM, 4) = 1.5 Or KenkokuSetugo1(MMM, 4) = 2) Then
                ' This mirrors the branch above: the code sits in column 5 with its level in
                ' column 4, and every sign is reversed. Example: column 5 = 1 at level 2 gives 0.5
                ' here, while column 3 = 1 at level 2 gave -0.5 above. Column 3 = 20 with column 5
                ' = 20 never reaches this branch, because the branch above takes it and yields 0.
                KenkokuSetugo1(MMM, 7) = 0.5
            ElseIf KenkokuSetugo1(MMM, 5) = 1 And KenkokuSetugo1(MMM, 4) = 3 Then
                KenkokuSetugo1(MMM, 7) = 2
            ElseIf KenkokuSetugo1(MMM, 5) = 5 And (KenkokuSetugo1(MMM, 4) = 2 Or KenkokuSetugo1(MMM, 4) = 2.5) Then
                KenkokuSetugo1(MMM, 7) = 0.5
            ElseIf KenkokuSetugo1(MMM, 5) = 5 And KenkokuSetugo1(MMM, 4) = 3.5 Then
                KenkokuSetugo1(MMM, 7) = 2
            ElseIf KenkokuSetugo1(MMM, 5) = 2 And (KenkokuSetugo1(MMM, 4) = 1.5 Or KenkokuSetugo1(MMM, 4) = 2) Then
                KenkokuSetugo1(MMM, 7) = -0.5
            ElseIf KenkokuSetugo1(MMM, 5) = 2 And KenkokuSetugo1(MMM, 4) = 3 Then
                KenkokuSetugo1(MMM, 7) = -2
            ElseIf KenkokuSetugo1(MMM, 5) = 6 And (KenkokuSetugo1(MMM, 4) = 2 Or KenkokuSetugo1(MMM, 4) = 2.5) Then
                KenkokuSetugo1(MMM, 7) = -0.5
            ElseIf KenkokuSetugo1(MMM, 5) = 6 And KenkokuSetugo1(MMM, 4) = 3.5 Then
                KenkokuSetugo1(MMM, 7) = -2
            Else
                ' Same baseline as in the first branch: codes left unscored keep 0 through the two
                ' overwrite-only blocks below.
                KenkokuSetugo1(MMM, 7) = 0
            End If

            '飲酒
            If KenkokuSetugo1(MMM, 5) = 31 Or KenkokuSetugo1(MMM, 5) = 34 Then
                ' Same codes as the matching block of the first branch, with signs reversed: 31
                ' and 34 give 0.5, 37 gives 2, 32 and 35 give -0.5, and 38 gives -2.
                KenkokuSetugo1(MMM, 7) = 0.5
            ElseIf KenkokuSetugo1(MMM, 5) = 37 Then
                KenkokuSetugo1(MMM, 7) = 2
            ElseIf KenkokuSetugo1(MMM, 5) = 32 Or KenkokuSetugo1(MMM, 5) = 35 Then
                KenkokuSetugo1(MMM, 7) = -0.5
            ElseIf KenkokuSetugo1(MMM, 5) = 38 Then
                KenkokuSetugo1(MMM, 7) = -2
            End If

            '[不規則]
            If KenkokuSetugo1(MMM, 5) = 40 And (KenkokuSetugo1(MMM, 4) = 2.5 Or KenkokuSetugo1(MMM, 4) = 3 Or KenkokuSetugo1(MMM, 4) = 3.5) Then
                ' The level thresholds are the same as in the first branch's 不規則 block, with signs
                ' reversed, so code 40 at level 4 gives 2 here.
                KenkokuSetugo1(MMM, 7) = 0.5
            ElseIf KenkokuSetugo1(MMM, 5) = 40 And KenkokuSetugo1(MMM, 4) = 4 Then
                KenkokuSetugo1(MMM, 7) = 2
            ElseIf KenkokuSetugo1(MMM, 5) = 42 And (KenkokuSetugo1(MMM, 4) = 3 Or KenkokuSetugo1(MMM, 4) = 3.5) Then
                KenkokuSetugo1(MMM, 7) = 0.5
            ElseIf KenkokuSetugo1(MMM, 5) = 42 And KenkokuSetugo1(MMM, 4) = 4.5 Then
                KenkokuSetugo1(MMM, 7) = 2
            ElseIf KenkokuSetugo1(MMM, 5) = 41 And (KenkokuSetugo1(MMM, 4) = 2.5 Or KenkokuSetugo1(MMM, 4) = 3 Or KenkokuSetugo1(MMM, 4) = 3.5) Then
                KenkokuSetugo1(MMM, 7) = -0.5
            ElseIf KenkokuSetugo1(MMM, 5) = 41 And KenkokuSetugo1(MMM, 4) = 4 Then
                KenkokuSetugo1(MMM, 7) = -2
            ElseIf KenkokuSetugo1(MMM, 5) = 43 And (KenkokuSetugo1(MMM, 4) = 3 Or KenkokuSetugo1(MMM, 4) = 3.5) Then
                KenkokuSetugo1(MMM, 7) = -0.5
            ElseIf KenkokuSetugo1(MMM, 5) = 43 And KenkokuSetugo1(MMM, 4) = 4.5 Then
                KenkokuSetugo1(MMM, 7) = -2
            End If

        ElseIf (KenkokuSetugo1(MMM, 3) = 1 Or KenkokuSetugo1(MMM, 3) = 5 Or KenkokuSetugo1(MMM, 3) = 31 Or KenkokuSetugo1(MMM, 3) = 34 Or KenkokuSetugo1(MMM, 3) = 37 Or KenkokuSetugo1(MMM, 3) = 40 _
        Or KenkokuSetugo1(MMM, 3) = 42) And (KenkokuSetugo1(MMM, 5) = 2 Or KenkokuSetugo1(MMM, 5) = 6 Or KenkokuSetugo1(MMM, 5) = 10 Or KenkokuSetugo1(MMM, 5) = 13 Or KenkokuSetugo1(MMM, 5) = 15 _
        Or KenkokuSetugo1(MMM, 5) = 17 Or KenkokuSetugo1(MMM, 5) = 32 Or KenkokuSetugo1(MMM, 5) = 35 Or KenkokuSetugo1(MMM, 5) = 38 Or KenkokuSetugo1(MMM, 5) = 41 Or KenkokuSetugo1(MMM, 5) = 43) Then
            ' Column 3 in {1, 5, 31, 34, 37, 40, 42} against column 5 in {2, 6, 10, 13, 15, 17,
            ' 32, 35, 38, 41, 43} is fixed at 0 before any grading. Because this test comes first,
            ' it shadows part of several later branches. For example, column 3 = 1 with column 5 =
            ' 2 also fits the next branch but gets 0 here, so moving this branch changes results.
            KenkokuSetugo1(MMM, 7) = 0

        ElseIf (KenkokuSetugo1(MMM, 3) = 1 Or KenkokuSetugo1(MMM, 3) = 2 Or KenkokuSetugo1(MMM, 3) = 5 Or KenkokuSetugo1(MMM, 3) = 6) And (KenkokuSetugo1(MMM, 5) = 1 Or KenkokuSetugo1(MMM, 5) = 2 _
        Or KenkokuSetugo1(MMM, 5) = 5 Or KenkokuSetugo1(MMM, 5) = 6) Then
            ' Both columns hold 1, 2, 5 or 6, and each side is graded by its level. A side is top
            ' at level 3 or 3.5, bottom at level 1 for codes 1 and 2 or 1.5 for codes 5 and 6, and
            ' middle otherwise. The tests run in order: top with top gives 4, bottom with bottom
            ' 0, top with bottom 2, bottom with middle 0.5, top with middle 2.5, middle with
            ' middle 1. Example: column 3 = 2 at level 1 with column 5 = 6 at level 2 is bottom
            ' with middle, giving 0.5.
            If (KenkokuSetugo1(MMM, 2) = 3 Or KenkokuSetugo1(MMM, 2) = 3.5) And (KenkokuSetugo1(MMM, 4) = 3 Or KenkokuSetugo1(MMM, 4) = 3.5) Then
                KenkokuSetugo1(MMM, 7) = 4
            ElseIf ((KenkokuSetugo1(MMM, 2) = 1 And (KenkokuSetugo1(MMM, 3) = 1 Or KenkokuSetugo1(MMM, 3) = 2)) Or (KenkokuSetugo1(MMM, 2) = 1.5 And (KenkokuSetugo1(MMM, 3) = 5 Or KenkokuSetugo1(MMM, 3) = 6))) _
            And ((KenkokuSetugo1(MMM, 4) = 1 And (KenkokuSetugo1(MMM, 5) = 1 Or KenkokuSetugo1(MMM, 5) = 2)) Or (KenkokuSetugo1(MMM, 4) = 1.5 And (KenkokuSetugo1(MMM, 5) = 5 Or KenkokuSetugo1(MMM, 5) = 6))) Then
                KenkokuSetugo1(MMM, 7) = 0
            ElseIf ((KenkokuSetugo1(MMM, 2) = 3 Or KenkokuSetugo1(MMM, 2) = 3.5) And ((KenkokuSetugo1(MMM, 4) = 1 And (KenkokuSetugo1(MMM, 5) = 1 Or KenkokuSetugo1(MMM, 5) = 2)) _
            Or (KenkokuSetugo1(MMM, 4) = 1.5 And (KenkokuSetugo1(MMM, 5) = 5 Or KenkokuSetugo1(MMM, 5) = 6)))) _
            Or ((KenkokuSetugo1(MMM, 4) = 3 Or KenkokuSetugo1(MMM, 4) = 3.5) And ((KenkokuSetugo1(MMM, 2) = 1 And (KenkokuSetugo1(MMM, 3) = 1 Or KenkokuSetugo1(MMM, 3) = 2)) _
            Or (KenkokuSetugo1(MMM, 2) = 1.5 And (KenkokuSetugo1(MMM, 3) = 5 Or KenkokuSetugo1(MMM, 3) = 6)))) Then
                ' The two earlier tests have already removed top with top and bottom with bottom,
                ' so this test catches exactly one top side against one bottom side.
                KenkokuSetugo1(MMM, 7) = 2
            ElseIf ((KenkokuSetugo1(MMM, 2) = 1 And (KenkokuSetugo1(MMM, 3) = 1 Or KenkokuSetugo1(MMM, 3) = 2)) Or (KenkokuSetugo1(MMM, 2) = 1.5 And (KenkokuSetugo1(MMM, 3) = 5 Or KenkokuSetugo1(MMM, 3) = 6))) _
            Or ((KenkokuSetugo1(MMM, 4) = 1 And (KenkokuSetugo1(MMM, 5) = 1 Or KenkokuSetugo1(MMM, 5) = 2)) Or (KenkokuSetugo1(MMM, 4) = 1.5 And (KenkokuSetugo1(MMM, 5) = 5 Or KenkokuSetugo1(MMM, 5) = 6))) Then
                KenkokuSetugo1(MMM, 7) = 0.5
            ElseIf (KenkokuSetugo1(MMM, 2) = 3 Or KenkokuSetugo1(MMM, 2) = 3.5) Or (KenkokuSetugo1(MMM, 4) = 3 Or KenkokuSetugo1(MMM, 4) = 3.5) Then
                KenkokuSetugo1(MMM, 7) = 2.5
            Else
                ' Both sides are middle, for example column 3 = 2 and column 5 = 1, both at level
                ' 2.
                KenkokuSetugo1(MMM, 7) = 1
            End If

        ElseIf (KenkokuSetugo1(MMM, 3) = 1 Or KenkokuSetugo1(MMM, 3) = 2 Or KenkokuSetugo1(MMM, 3) = 5 Or KenkokuSetugo1(MMM, 3) = 6) _
        And (KenkokuSetugo1(MMM, 5) = 31 Or KenkokuSetugo1(MMM, 5) = 32 Or KenkokuSetugo1(MMM, 5) = 34 Or KenkokuSetugo1(MMM, 5) = 35 Or KenkokuSetugo1(MMM, 5) = 37 Or KenkokuSetugo1(MMM, 5) = 38) Then
            ' Column 3 holds 1, 2, 5 or 6, and column 5 holds one of 31, 32, 34, 35, 37, 38.
            ' Column 3 = 1 or 5 against 32, 35 or 38 was already set to 0. Column 3 is graded as
            ' in the branch above. Column 5 has no level test: 37 and 38 count as top, and nothing
            ' counts as bottom, so 0 cannot result here. Example: column 3 = 2 at level 3 gives 4
            ' with column 5 = 37 and 2.5 with column 5 = 31.
            If (KenkokuSetugo1(MMM, 2) = 3 Or KenkokuSetugo1(MMM, 2) = 3.5) And (KenkokuSetugo1(MMM, 5) = 37 Or KenkokuSetugo1(MMM, 5) = 38) Then
                KenkokuSetugo1(MMM, 7) = 4
            ElseIf ((KenkokuSetugo1(MMM, 2) = 1 And (KenkokuSetugo1(MMM, 3) = 1 Or KenkokuSetugo1(MMM, 3) = 2)) Or (KenkokuSetugo1(MMM, 2) = 1.5 And (KenkokuSetugo1(MMM, 3) = 5 Or KenkokuSetugo1(MMM, 3) = 6))) _
            And (KenkokuSetugo1(MMM, 5) = 37 Or KenkokuSetugo1(MMM, 5) = 38) Then
                KenkokuSetugo1(MMM, 7) = 2
            ElseIf (KenkokuSetugo1(MMM, 2) = 1 And (KenkokuSetugo1(MMM, 3) = 1 Or KenkokuSetugo1(MMM, 3) = 2)) Or (KenkokuSetugo1(MMM, 2) = 1.5 And (KenkokuSetugo1(MMM, 3) = 5 Or KenkokuSetugo1(MMM, 3) = 6)) Then
                ' Column 3 bottom with column 5 not 37 or 38 gives 0.5, e.g. column 3 = 6 at level
                ' 1.5 with column 5 = 34.
                KenkokuSetugo1(MMM, 7) = 0.5
            ElseIf (KenkokuSetugo1(MMM, 2) = 3 Or KenkokuSetugo1(MMM, 2) = 3.5) Or (KenkokuSetugo1(MMM, 5) = 37 Or KenkokuSetugo1(MMM, 5) = 38) Then
                KenkokuSetugo1(MMM, 7) = 2.5
            Else
                KenkokuSetugo1(MMM, 7) = 1
            End If

        ElseIf (KenkokuSetugo1(MMM, 3) = 1 Or KenkokuSetugo1(MMM, 3) = 2 Or KenkokuSetugo1(MMM, 3) = 5 Or KenkokuSetugo1(MMM, 3) = 6) _
        And (KenkokuSetugo1(MMM, 5) = 40 Or KenkokuSetugo1(MMM, 5) = 41 Or KenkokuSetugo1(MMM, 5) = 42 Or KenkokuSetugo1(MMM, 5) = 43) Then
            ' Column 3 holds 1, 2, 5 or 6, and column 5 holds 40 to 43. Column 3 = 1 or 5 against
            ' 41 or 43 was already set to 0. Column 5's thresholds depend on its code: top is
            ' level 4 for 40 and 41 or 4.5 for 42 and 43, and bottom is level 2 or 2.5 for the
            ' same pairs. The outcome table matches the 1, 2, 5, 6 pairs. Example: column 3 = 2 at
            ' level 1 with column 5 = 42 at level 4.5 is bottom against top, giving 2.
            If (KenkokuSetugo1(MMM, 2) = 3 Or KenkokuSetugo1(MMM, 2) = 3.5) And ((KenkokuSetugo1(MMM, 4) = 4 And (KenkokuSetugo1(MMM, 5) = 40 Or KenkokuSetugo1(MMM, 5) = 41)) _
            Or (KenkokuSetugo1(MMM, 4) = 4.5 And (KenkokuSetugo1(MMM, 5) = 42 Or KenkokuSetugo1(MMM, 5) = 43))) Then
                KenkokuSetugo1(MMM, 7) = 4
            ElseIf ((KenkokuSetugo1(MMM, 2) = 1 And (KenkokuSetugo1(MMM, 3) = 1 Or KenkokuSetugo1(MMM, 3) = 2)) Or (KenkokuSetugo1(MMM, 2) = 1.5 And (KenkokuSetugo1(MMM, 3) = 5 Or KenkokuSetugo1(MMM, 3) = 6))) _
            And ((KenkokuSetugo1(MMM, 4) = 2 And (KenkokuSetugo1(MMM, 5) = 40 Or KenkokuSetugo1(MMM, 5) = 41)) Or (KenkokuSetugo1(MMM, 4) = 2.5 And (KenkokuSetugo1(MMM, 5) = 42 Or KenkokuSetugo1(MMM, 5) = 43))) Then
                ' Because the thresholds follow the code, column 5 = 40 at level 2.5 is middle,
                ' not bottom, and does not reach this 0.
                KenkokuSetugo1(MMM, 7) = 0
            ElseIf ((KenkokuSetugo1(MMM, 2) = 3 Or KenkokuSetugo1(MMM, 2) = 3.5) And ((KenkokuSetugo1(MMM, 4) = 2 And (KenkokuSetugo1(MMM, 5) = 40 Or KenkokuSetugo1(MMM, 5) = 41)) _
            Or (KenkokuSetugo1(MMM, 4) = 2.5 And (KenkokuSetugo1(MMM, 5) = 42 Or KenkokuSetugo1(MMM, 5) = 43)))) _
            Or (((KenkokuSetugo1(MMM, 4) = 4 And (KenkokuSetugo1(MMM, 5) = 40 Or KenkokuSetugo1(MMM, 5) = 41)) Or (KenkokuSetugo1(MMM, 4) = 4.5 And (KenkokuSetugo1(MMM, 5) = 42 Or KenkokuSetugo1(MMM, 5) = 43))) _
            And ((KenkokuSetugo1(MMM, 2) = 1 And (KenkokuSetugo1(MMM, 3) = 1 Or KenkokuSetugo1(MMM, 3) = 2)) Or (KenkokuSetugo1(MMM, 2) = 1.5 And (KenkokuSetugo1(MMM, 3) = 5 Or KenkokuSetugo1(MMM, 3) = 6)))) Then
                KenkokuSetugo1(MMM, 7) = 2
            ElseIf ((KenkokuSetugo1(MMM, 2) = 1 And (KenkokuSetugo1(MMM, 3) = 1 Or KenkokuSetugo1(MMM, 3) = 2)) Or (KenkokuSetugo1(MMM, 2) = 1.5 And (KenkokuSetugo1(MMM, 3) = 5 Or KenkokuSetugo1(MMM, 3) = 6))) _
            Or ((KenkokuSetugo1(MMM, 4) = 2 And (KenkokuSetugo1(MMM, 5) = 40 Or KenkokuSetugo1(MMM, 5) = 41)) Or (KenkokuSetugo1(MMM, 4) = 2.5 And (KenkokuSetugo1(MMM, 5) = 42 Or KenkokuSetugo1(MMM, 5) = 43))) Then
                KenkokuSetugo1(MMM, 7) = 0.5
            ElseIf (KenkokuSetugo1(MMM, 2) = 3 Or KenkokuSetugo1(MMM, 2) = 3.5) Or ((KenkokuSetugo1(MMM, 4) = 4 And (KenkokuSetugo1(MMM, 5) = 40 Or KenkokuSetugo1(MMM, 5) = 41)) _
            Or (KenkokuSetugo1(MMM, 4) = 4.5 And (KenkokuSetugo1(MMM, 5) = 42 Or KenkokuSetugo1(MMM, 5) = 43))) Then
                KenkokuSetugo1(MMM, 7) = 2.5
            Else
                KenkokuSetugo1(MMM, 7) = 1
            End If

        ElseIf (KenkokuSetugo1(MMM, 3) = 31 Or KenkokuSetugo1(MMM, 3) = 32 Or KenkokuSetugo1(MMM, 3) = 34 Or KenkokuSetugo1(MMM, 3) = 35 Or KenkokuSetugo1(MMM, 3) = 37 Or KenkokuSetugo1(MMM, 3) = 38) _
        And (KenkokuSetugo1(MMM, 5) = 1 Or KenkokuSetugo1(MMM, 5) = 2 Or KenkokuSetugo1(MMM, 5) = 5 Or KenkokuSetugo1(MMM, 5) = 6) Then
            ' This mirrors the branch that pairs 1, 2, 5, 6 with 31 to 38, with the columns
            ' swapped. Column 3's 37 or 38 counts as top, and column 3 has no bottom. Column 5
            ' holds 1, 2, 5 or 6 and is graded by column 4. Column 3 = 31, 34 or 37 against column
            ' 5 = 2 or 6 was already set to 0. Example: column 3 = 38 with column 5 = 1 at level 1
            ' gives 2.
            If (KenkokuSetugo1(MMM, 4) = 3 Or KenkokuSetugo1(MMM, 4) = 3.5) And (KenkokuSetugo1(MMM, 3) = 37 Or KenkokuSetugo1(MMM, 3) = 38) Then
                KenkokuSetugo1(MMM, 7) = 4
            ElseIf ((KenkokuSetugo1(MMM, 4) = 1 And (KenkokuSetugo1(MMM, 5) = 1 Or KenkokuSetugo1(MMM, 5) = 2)) Or (KenkokuSetugo1(MMM, 4) = 1.5 And (KenkokuSetugo1(MMM, 5) = 5 Or KenkokuSetugo1(MMM, 5) = 6))) _
            And (KenkokuSetugo1(MMM, 3) = 37 Or KenkokuSetugo1(MMM, 3) = 38) Then
                KenkokuSetugo1(MMM, 7) = 2
            ElseIf (KenkokuSetugo1(MMM, 4) = 1 And (KenkokuSetugo1(MMM, 5) = 1 Or KenkokuSetugo1(MMM, 5) = 2)) Or (KenkokuSetugo1(MMM, 4) = 1.5 And (KenkokuSetugo1(MMM, 5) = 5 Or KenkokuSetugo1(MMM, 5) = 6)) Then
                KenkokuSetugo1(MMM, 7) = 0.5
            ElseIf (KenkokuSetugo1(MMM, 4) = 3 Or KenkokuSetugo1(MMM, 4) = 3.5) Or (KenkokuSetugo1(MMM, 3) = 37 Or KenkokuSetugo1(MMM, 3) = 38) Then
                KenkokuSetugo1(MMM, 7) = 2.5
            Else
                KenkokuSetugo1(MMM, 7) = 1
            End If

        ElseIf (KenkokuSetugo1(MMM, 3) = 31 Or KenkokuSetugo1(MMM, 3) = 32 Or KenkokuSetugo1(MMM, 3) = 34 Or KenkokuSetugo1(MMM, 3) = 35 Or KenkokuSetugo1(MMM, 3) = 37 Or KenkokuSetugo1(MMM, 3) = 38) _
        And (KenkokuSetugo1(MMM, 5) = 31 Or KenkokuSetugo1(MMM, 5) = 32 Or KenkokuSetugo1(MMM, 5) = 34 Or KenkokuSetugo1(MMM, 5) = 35 Or KenkokuSetugo1(MMM, 5) = 37 Or KenkokuSetugo1(MMM, 5) = 38) Then
            ' Both columns hold one of 31, 32, 34, 35, 37, 38, and no level is read. Both sides 37
            ' or 38 gives 4, one such side gives 2.5, and neither gives 1. The earlier 0 branch
            ' takes column 3 = 31, 34 or 37 against column 5 = 32, 35 or 38. So column 3 = 37 with
            ' column 5 = 38 gives 0, while column 3 = 38 with column 5 = 37 gives 4.
            If (KenkokuSetugo1(MMM, 3) = 37 Or KenkokuSetugo1(MMM, 3) = 38) And (KenkokuSetugo1(MMM, 5) = 37 Or KenkokuSetugo1(MMM, 5) = 38) Then
                KenkokuSetugo1(MMM, 7) = 4
            ElseIf (KenkokuSetugo1(MMM, 3) = 37 Or KenkokuSetugo1(MMM, 3) = 38) Or (KenkokuSetugo1(MMM, 5) = 37 Or KenkokuSetugo1(MMM, 5) = 38) Then
                KenkokuSetugo1(MMM, 7) = 2.5
            Else
                KenkokuSetugo1(MMM, 7) = 1
            End If

        ElseIf (KenkokuSetugo1(MMM, 3) = 31 Or KenkokuSetugo1(MMM, 3) = 32 Or KenkokuSetugo1(MMM, 3) = 34 Or KenkokuSetugo1(MMM, 3) = 35 Or KenkokuSetugo1(MMM, 3) = 37 Or KenkokuSetugo1(MMM, 3) = 38) _
        And (KenkokuSetugo1(MMM, 5) = 40 Or KenkokuSetugo1(MMM, 5) = 41 Or KenkokuSetugo1(MMM, 5) = 42 Or KenkokuSetugo1(MMM, 5) = 43) Then
            ' Column 3 holds one of 31, 32, 34, 35, 37, 38, and column 5 holds 40 to 43 graded by
            ' its column 4 level. Column 3 counts as top for 37 or 38 and has no bottom, so there
            ' is no 0 or 0.5 step, and a bottom column 5 alone falls to 1. Example: column 3 = 32
            ' with column 5 = 41 at level 2 gives 1, while column 3 = 38 with the same column 5
            ' gives 2.
            If (KenkokuSetugo1(MMM, 3) = 37 Or KenkokuSetugo1(MMM, 3) = 38) And ((KenkokuSetugo1(MMM, 4) = 4 And (KenkokuSetugo1(MMM, 5) = 40 Or KenkokuSetugo1(MMM, 5) = 41)) _
            Or (KenkokuSetugo1(MMM, 4) = 4.5 And (KenkokuSetugo1(MMM, 5) = 42 Or KenkokuSetugo1(MMM, 5) = 43))) Then
                KenkokuSetugo1(MMM, 7) = 4
            ElseIf (KenkokuSetugo1(MMM, 3) = 37 Or KenkokuSetugo1(MMM, 3) = 38) And ((KenkokuSetugo1(MMM, 4) = 2 And (KenkokuSetugo1(MMM, 5) = 40 Or KenkokuSetugo1(MMM, 5) = 41)) _
            Or (KenkokuSetugo1(MMM, 4) = 2.5 And (KenkokuSetugo1(MMM, 5) = 42 Or KenkokuSetugo1(MMM, 5) = 43))) Then
                KenkokuSetugo1(MMM, 7) = 2
            ElseIf (KenkokuSetugo1(MMM, 3) = 37 Or KenkokuSetugo1(MMM, 3) = 38) Or ((KenkokuSetugo1(MMM, 4) = 4 And (KenkokuSetugo1(MMM, 5) = 40 Or KenkokuSetugo1(MMM, 5) = 41)) _
            Or (KenkokuSetugo1(MMM, 4) = 4.5 And (KenkokuSetugo1(MMM, 5) = 42 Or KenkokuSetugo1(MMM, 5) = 43))) Then
                KenkokuSetugo1(MMM, 7) = 2.5
            Else
                KenkokuSetugo1(MMM, 7) = 1
            End If

        ElseIf (KenkokuSetugo1(MMM, 5) = 1 Or KenkokuSetugo1(MMM, 5) = 2 Or KenkokuSetugo1(MMM, 5) = 5 Or KenkokuSetugo1(MMM, 5) = 6) _
        And (KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 41 Or KenkokuSetugo1(MMM, 3) = 42 Or KenkokuSetugo1(MMM, 3) = 43) Then
            ' This mirrors the branch that pairs 1, 2, 5, 6 with 40 to 43, with the columns
            ' swapped. Column 3 holds 40 to 43 and is graded by column 2 with the code-dependent
            ' thresholds. Column 5 holds 1, 2, 5 or 6 and is graded by column 4. Column 3 = 40 or
            ' 42 against column 5 = 2 or 6 was already set to 0. Example: column 3 = 41 at level 4
            ' with column 5 = 5 at level 3 is top with top, giving 4.
            If (KenkokuSetugo1(MMM, 4) = 3 Or KenkokuSetugo1(MMM, 4) = 3.5) And ((KenkokuSetugo1(MMM, 2) = 4 And (KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 41)) _
            Or (KenkokuSetugo1(MMM, 2) = 4.5 And (KenkokuSetugo1(MMM, 3) = 42 Or KenkokuSetugo1(MMM, 3) = 43))) Then
                KenkokuSetugo1(MMM, 7) = 4
            ElseIf ((KenkokuSetugo1(MMM, 4) = 1 And (KenkokuSetugo1(MMM, 5) = 1 Or KenkokuSetugo1(MMM, 5) = 2)) Or (KenkokuSetugo1(MMM, 4) = 1.5 And (KenkokuSetugo1(MMM, 5) = 5 Or KenkokuSetugo1(MMM, 5) = 6))) _
            And ((KenkokuSetugo1(MMM, 2) = 2 And (KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 41)) Or (KenkokuSetugo1(MMM, 2) = 2.5 And (KenkokuSetugo1(MMM, 3) = 42 Or KenkokuSetugo1(MMM, 3) = 43))) Then
                KenkokuSetugo1(MMM, 7) = 0
            ElseIf ((KenkokuSetugo1(MMM, 4) = 3 Or KenkokuSetugo1(MMM, 4) = 3.5) And ((KenkokuSetugo1(MMM, 2) = 2 And (KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 41)) _
            Or (KenkokuSetugo1(MMM, 2) = 2.5 And (KenkokuSetugo1(MMM, 3) = 42 Or KenkokuSetugo1(MMM, 3) = 43)))) _
            Or (((KenkokuSetugo1(MMM, 2) = 4 And (KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 41)) Or (KenkokuSetugo1(MMM, 2) = 4.5 And (KenkokuSetugo1(MMM, 3) = 42 Or KenkokuSetugo1(MMM, 3) = 43))) _
            And ((KenkokuSetugo1(MMM, 4) = 1 And (KenkokuSetugo1(MMM, 5) = 1 Or KenkokuSetugo1(MMM, 5) = 2)) Or (KenkokuSetugo1(MMM, 4) = 1.5 And (KenkokuSetugo1(MMM, 5) = 5 Or KenkokuSetugo1(MMM, 5) = 6)))) Then
                KenkokuSetugo1(MMM, 7) = 2
            ElseIf ((KenkokuSetugo1(MMM, 4) = 1 And (KenkokuSetugo1(MMM, 5) = 1 Or KenkokuSetugo1(MMM, 5) = 2)) Or (KenkokuSetugo1(MMM, 4) = 1.5 And (KenkokuSetugo1(MMM, 5) = 5 Or KenkokuSetugo1(MMM, 5) = 6))) _
            Or ((KenkokuSetugo1(MMM, 2) = 2 And (KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 41)) Or (KenkokuSetugo1(MMM, 2) = 2.5 And (KenkokuSetugo1(MMM, 3) = 42 Or KenkokuSetugo1(MMM, 3) = 43))) Then
                KenkokuSetugo1(MMM, 7) = 0.5
            ElseIf (KenkokuSetugo1(MMM, 4) = 3 Or KenkokuSetugo1(MMM, 4) = 3.5) Or ((KenkokuSetugo1(MMM, 2) = 4 And (KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 41)) _
            Or (KenkokuSetugo1(MMM, 2) = 4.5 And (KenkokuSetugo1(MMM, 3) = 42 Or KenkokuSetugo1(MMM, 3) = 43))) Then
                KenkokuSetugo1(MMM, 7) = 2.5
            Else
                KenkokuSetugo1(MMM, 7) = 1
            End If

        ElseIf (KenkokuSetugo1(MMM, 5) = 31 Or KenkokuSetugo1(MMM, 5) = 32 Or KenkokuSetugo1(MMM, 5) = 34 Or KenkokuSetugo1(MMM, 5) = 35 Or KenkokuSetugo1(MMM, 5) = 37 Or KenkokuSetugo1(MMM, 5) = 38) _
        And (KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 41 Or KenkokuSetugo1(MMM, 3) = 42 Or KenkokuSetugo1(MMM, 3) = 43) Then
            ' This mirrors the branch that pairs 31 to 38 with 40 to 43: column 5's 37 or 38
            ' counts as top, column 3 is graded by its level, and there is no 0 or 0.5 step.
            ' Column 3 = 40 or 42 against column 5 = 32, 35 or 38 was already set to 0. Example:
            ' column 3 = 43 at level 2.5 with column 5 = 37 gives 2.
            If (KenkokuSetugo1(MMM, 5) = 37 Or KenkokuSetugo1(MMM, 5) = 38) And ((KenkokuSetugo1(MMM, 2) = 4 And (KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 41)) _
            Or (KenkokuSetugo1(MMM, 2) = 4.5 And (KenkokuSetugo1(MMM, 3) = 42 Or KenkokuSetugo1(MMM, 3) = 43))) Then
                KenkokuSetugo1(MMM, 7) = 4
            ElseIf (KenkokuSetugo1(MMM, 5) = 37 Or KenkokuSetugo1(MMM, 5) = 38) And ((KenkokuSetugo1(MMM, 2) = 2 And (KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 41)) _
            Or (KenkokuSetugo1(MMM, 2) = 2.5 And (KenkokuSetugo1(MMM, 3) = 42 Or KenkokuSetugo1(MMM, 3) = 43))) Then
                KenkokuSetugo1(MMM, 7) = 2
            ElseIf (KenkokuSetugo1(MMM, 5) = 37 Or KenkokuSetugo1(MMM, 5) = 38) Or ((KenkokuSetugo1(MMM, 2) = 4 And (KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 41)) _
            Or (KenkokuSetugo1(MMM, 2) = 4.5 And (KenkokuSetugo1(MMM, 3) = 42 Or KenkokuSetugo1(MMM, 3) = 43))) Then
                KenkokuSetugo1(MMM, 7) = 2.5
            Else
                KenkokuSetugo1(MMM, 7) = 1
            End If

        ElseIf (KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 41 Or KenkokuSetugo1(MMM, 3) = 42 Or KenkokuSetugo1(MMM, 3) = 43) _
        And (KenkokuSetugo1(MMM, 5) = 40 Or KenkokuSetugo1(MMM, 5) = 41 Or KenkokuSetugo1(MMM, 5) = 42 Or KenkokuSetugo1(MMM, 5) = 43) Then
            ' Both columns hold 40 to 43, each graded by its own level with the code-dependent
            ' thresholds and scored with the same table as the 1, 2, 5, 6 pairs. Column 3 = 40 or
            ' 42 against column 5 = 41 or 43 was already set to 0. Example: column 3 = 41 at level
            ' 3 (middle) with column 5 = 40 at level 4 (top) gives 2.5.
            If ((KenkokuSetugo1(MMM, 2) = 4 And (KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 41)) Or (KenkokuSetugo1(MMM, 2) = 4.5 And (KenkokuSetugo1(MMM, 3) = 42 Or KenkokuSetugo1(MMM, 3) = 43))) _
            And ((KenkokuSetugo1(MMM, 4) = 4 And (KenkokuSetugo1(MMM, 5) = 40 Or KenkokuSetugo1(MMM, 5) = 41)) Or (KenkokuSetugo1(MMM, 4) = 4.5 And (KenkokuSetugo1(MMM, 5) = 42 Or KenkokuSetugo1(MMM, 5) = 43))) Then
                KenkokuSetugo1(MMM, 7) = 4
            ElseIf ((KenkokuSetugo1(MMM, 2) = 2 And (KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 41)) Or (KenkokuSetugo1(MMM, 2) = 2.5 And (KenkokuSetugo1(MMM, 3) = 42 Or KenkokuSetugo1(MMM, 3) = 43))) _
            And ((KenkokuSetugo1(MMM, 4) = 2 And (KenkokuSetugo1(MMM, 5) = 40 Or KenkokuSetugo1(MMM, 5) = 41)) Or (KenkokuSetugo1(MMM, 4) = 2.5 And (KenkokuSetugo1(MMM, 5) = 42 Or KenkokuSetugo1(MMM, 5) = 43))) Then
                ' Both sides are bottom, e.g. column 3 = 43 at level 2.5 with column 5 = 40 at
                ' level 2.
                KenkokuSetugo1(MMM, 7) = 0
            ElseIf (((KenkokuSetugo1(MMM, 2) = 4 And (KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 41)) Or (KenkokuSetugo1(MMM, 2) = 4.5 And (KenkokuSetugo1(MMM, 3) = 42 Or KenkokuSetugo1(MMM, 3) = 43))) And ((KenkokuSetugo1(MMM, 4) = 2 And (KenkokuSetugo1(MMM, 5) = 40 Or KenkokuSetugo1(MMM, 5) = 41)) _
            Or (KenkokuSetugo1(MMM, 4) = 2.5 And (KenkokuSetugo1(MMM, 5) = 42 Or KenkokuSetugo1(MMM, 5) = 43)))) _
            Or (((KenkokuSetugo1(MMM, 4) = 4 And (KenkokuSetugo1(MMM, 5) = 40 Or KenkokuSetugo1(MMM, 5) = 41)) Or (KenkokuSetugo1(MMM, 4) = 4.5 And (KenkokuSetugo1(MMM, 5) = 42 Or KenkokuSetugo1(MMM, 5) = 43))) And ((KenkokuSetugo1(MMM, 2) = 2 And (KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 41)) _
            Or (KenkokuSetugo1(MMM, 2) = 2.5 And (KenkokuSetugo1(MMM, 3) = 42 Or KenkokuSetugo1(MMM, 3) = 43)))) Then
                KenkokuSetugo1(MMM, 7) = 2
            ElseIf ((KenkokuSetugo1(MMM, 2) = 2 And (KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 41)) Or (KenkokuSetugo1(MMM, 2) = 2.5 And (KenkokuSetugo1(MMM, 3) = 42 Or KenkokuSetugo1(MMM, 3) = 43))) _
            Or ((KenkokuSetugo1(MMM, 4) = 2 And (KenkokuSetugo1(MMM, 5) = 40 Or KenkokuSetugo1(MMM, 5) = 41)) Or (KenkokuSetugo1(MMM, 4) = 2.5 And (KenkokuSetugo1(MMM, 5) = 42 Or KenkokuSetugo1(MMM, 5) = 43))) Then
                KenkokuSetugo1(MMM, 7) = 0.5
            ElseIf ((KenkokuSetugo1(MMM, 2) = 4 And (KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 41)) Or (KenkokuSetugo1(MMM, 2) = 4.5 And (KenkokuSetugo1(MMM, 3) = 42 Or KenkokuSetugo1(MMM, 3) = 43))) _
            Or ((KenkokuSetugo1(MMM, 4) = 4 And (KenkokuSetugo1(MMM, 5) = 40 Or KenkokuSetugo1(MMM, 5) = 41)) Or (KenkokuSetugo1(MMM, 4) = 4.5 And (KenkokuSetugo1(MMM, 5) = 42 Or KenkokuSetugo1(MMM, 5) = 43))) Then
                KenkokuSetugo1(MMM, 7) = 2.5
            Else
                KenkokuSetugo1(MMM, 7) = 1
            End If

        ElseIf (KenkokuSetugo1(MMM, 3) = 2 Or KenkokuSetugo1(MMM, 3) = 6) And (KenkokuSetugo1(MMM, 5) = 3 Or KenkokuSetugo1(MMM, 5) = 4 _
        Or (KenkokuSetugo1(MMM, 5) >= 7 And KenkokuSetugo1(MMM, 5) <= 18) Or KenkokuSetugo1(MMM, 5) = 33 Or KenkokuSetugo1(MMM, 5) = 36 Or KenkokuSetugo1(MMM, 5) = 39 _
        Or KenkokuSetugo1(MMM, 5) >= 44) Then
            ' Column 3 is 2 or 6, and column 5 holds a code that none of the graded groups covers:
            ' 3, 4, any value from 7 to 18 inclusive, 33, 36, 39, or 44 and up. Only column 3 is
            ' graded. Level 3 or 3.5 gives 2. Level 1 with code 2, or 1.5 with code 6, gives 0,
            ' because And binds tighter than Or in that test. Any other level gives 0.5. Example:
            ' column 3 = 6 at level 2 with column 5 = 12 gives 0.5.
            If (KenkokuSetugo1(MMM, 2) = 3 Or KenkokuSetugo1(MMM, 2) = 3.5) Then
                KenkokuSetugo1(MMM, 7) = 2
            ElseIf (KenkokuSetugo1(MMM, 2) = 1 And KenkokuSetugo1(MMM, 3) = 2 Or KenkokuSetugo1(MMM, 2) = 1.5 And KenkokuSetugo1(MMM, 3) = 6) Then
                KenkokuSetugo1(MMM, 7) = 0
            Else
                KenkokuSetugo1(MMM, 7) = 0.5
            End If

        ElseIf (KenkokuSetugo1(MMM, 3) = 1 Or KenkokuSetugo1(MMM, 3) = 5) And (KenkokuSetugo1(MMM, 5) = 3 Or KenkokuSetugo1(MMM, 5) = 4 Or KenkokuSetugo1(MMM, 5) = 7 Or KenkokuSetugo1(MMM, 5) = 8 Or KenkokuSetugo1(MMM, 5) = 9 _
        Or KenkokuSetugo1(MMM, 5) = 10 Or KenkokuSetugo1(MMM, 5) = 11 Or KenkokuSetugo1(MMM, 5) = 18 Or KenkokuSetugo1(MMM, 5) = 12 Or KenkokuSetugo1(MMM, 5) = 13 Or KenkokuSetugo1(MMM, 5) = 14 _
        Or KenkokuSetugo1(MMM, 5) = 15 Or KenkokuSetugo1(MMM, 5) = 16 Or KenkokuSetugo1(MMM, 5) = 17 Or KenkokuSetugo1(MMM, 5) = 33 Or KenkokuSetugo1(MMM, 5) = 36 Or KenkokuSetugo1(MMM, 5) = 39 _
        Or KenkokuSetugo1(MMM, 5) >= 44) Then
            ' Column 3 = 1 or 5 against the same ungraded column 5 codes gives 0 with no level
            ' read.
            KenkokuSetugo1(MMM, 7) = 0

        ElseIf (KenkokuSetugo1(MMM, 3) = 31 Or KenkokuSetugo1(MMM, 3) = 32 Or KenkokuSetugo1(MMM, 3) = 34 Or KenkokuSetugo1(MMM, 3) = 35 Or KenkokuSetugo1(MMM, 3) = 37 Or KenkokuSetugo1(MMM, 3) = 38) _
        And (KenkokuSetugo1(MMM, 5) = 3 Or KenkokuSetugo1(MMM, 5) = 4 Or KenkokuSetugo1(MMM, 5) = 7 Or KenkokuSetugo1(MMM, 5) = 8 Or KenkokuSetugo1(MMM, 5) = 9 _
        Or KenkokuSetugo1(MMM, 5) = 10 Or KenkokuSetugo1(MMM, 5) = 11 Or KenkokuSetugo1(MMM, 5) = 18 Or KenkokuSetugo1(MMM, 5) = 12 Or KenkokuSetugo1(MMM, 5) = 13 Or KenkokuSetugo1(MMM, 5) = 14 _
        Or KenkokuSetugo1(MMM, 5) = 15 Or KenkokuSetugo1(MMM, 5) = 16 Or KenkokuSetugo1(MMM, 5) = 17 Or KenkokuSetugo1(MMM, 5) = 33 Or KenkokuSetugo1(MMM, 5) = 36 Or KenkokuSetugo1(MMM, 5) = 39 _
        Or KenkokuSetugo1(MMM, 5) >= 44) Then
            ' Column 3 holds one of 31, 32, 34, 35, 37, 38 against an ungraded column 5 code, and
            ' no level is read. Codes 31, 34 and 37 give 0, 38 gives 2, and 32 and 35 give 0.5.
            If (KenkokuSetugo1(MMM, 3) = 31 Or KenkokuSetugo1(MMM, 3) = 34 Or KenkokuSetugo1(MMM, 3) = 37) Then
                KenkokuSetugo1(MMM, 7) = 0
            ElseIf (KenkokuSetugo1(MMM, 3) = 38) Then
                KenkokuSetugo1(MMM, 7) = 2
            Else
                KenkokuSetugo1(MMM, 7) = 0.5
            End If

        ElseIf (KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 41 Or KenkokuSetugo1(MMM, 3) = 42 Or KenkokuSetugo1(MMM, 3) = 43) _
        And (KenkokuSetugo1(MMM, 5) = 3 Or KenkokuSetugo1(MMM, 5) = 4 Or KenkokuSetugo1(MMM, 5) = 7 Or KenkokuSetugo1(MMM, 5) = 8 Or KenkokuSetugo1(MMM, 5) = 9 _
        Or KenkokuSetugo1(MMM, 5) = 10 Or KenkokuSetugo1(MMM, 5) = 11 Or KenkokuSetugo1(MMM, 5) = 18 Or KenkokuSetugo1(MMM, 5) = 12 Or KenkokuSetugo1(MMM, 5) = 13 Or KenkokuSetugo1(MMM, 5) = 14 _
        Or KenkokuSetugo1(MMM, 5) = 15 Or KenkokuSetugo1(MMM, 5) = 16 Or KenkokuSetugo1(MMM, 5) = 17 Or KenkokuSetugo1(MMM, 5) = 33 Or KenkokuSetugo1(MMM, 5) = 36 Or KenkokuSetugo1(MMM, 5) = 39 _
        Or KenkokuSetugo1(MMM, 5) >= 44) Then
            ' Column 3 holds 40 to 43 against an ungraded column 5 code. Codes 40 and 42 give 0 at
            ' any level. Codes 41 and 43 are graded by column 2 with the code-dependent
            ' thresholds: top gives 2, bottom gives 0, and other levels give 0.5. Example: column
            ' 3 = 41 gives 0.5 at level 3 and 2 at level 4.
            If (KenkokuSetugo1(MMM, 3) = 40 Or KenkokuSetugo1(MMM, 3) = 42) Then
                KenkokuSetugo1(MMM, 7) = 0
            ElseIf (KenkokuSetugo1(MMM, 3) = 41 And KenkokuSetugo1(MMM, 2) = 4 Or KenkokuSetugo1(MMM, 3) = 43 And KenkokuSetugo1(MMM, 2) = 4.5) Then
                KenkokuSetugo1(MMM, 7) = 2
            ElseIf (KenkokuSetugo1(MMM, 3) = 41 And KenkokuSetugo1(MMM, 2) = 2 Or KenkokuSetugo1(MMM, 3) = 43 And KenkokuSetugo1(MMM, 2) = 2.5) Then
                KenkokuSetugo1(MMM, 7) = 0
            Else
                KenkokuSetugo1(MMM, 7) = 0.5
            End If

        ElseIf (KenkokuSetugo1(MMM, 3) = 3 Or KenkokuSetugo1(MMM, 3) = 4 Or KenkokuSetugo1(MMM, 3) = 7 Or KenkokuSetugo1(MMM, 3) = 8 Or KenkokuSetugo1(MMM, 3) = 9 _
        Or KenkokuSetugo1(MMM, 3) = 10 Or KenkokuSetugo1(MMM, 3) = 11 Or KenkokuSetugo1(MMM, 3) = 18 Or KenkokuSetugo1(MMM, 3) = 12 Or KenkokuSetugo1(MMM, 3) = 13 Or KenkokuSetugo1(MMM, 3) = 14 _
        Or KenkokuSetugo1(MMM, 3) = 15 Or KenkokuSetugo1(MMM, 3) = 16 Or KenkokuSetugo1(MMM, 3) = 17 Or KenkokuSetugo1(MMM, 3) = 33 Or KenkokuSetugo1(MMM, 3) = 36 Or KenkokuSetugo1(MMM, 3) = 39 _
        Or KenkokuSetugo1(MMM, 3) >= 44) And (KenkokuSetugo1(MMM, 5) = 1 Or KenkokuSetugo1(MMM, 5) = 5) Then
            ' In the remaining branches column 3 holds an ungraded code, which these tests list
            ' one by one, so a value such as 7.5 matches none of them, and only column 5 decides.
            ' With column 5 = 1 or 5, column 4 level 3 or 3.5 gives 2. Level 1 with code 1, or 1.5
            ' with code 5, gives 0. Anything else gives 0.5.
            If (KenkokuSetugo1(MMM, 4) = 3 Or KenkokuSetugo1(MMM, 4) = 3.5) Then
                KenkokuSetugo1(MMM, 7) = 2
            ElseIf (KenkokuSetugo1(MMM, 4) = 1 And KenkokuSetugo1(MMM, 5) = 1 Or KenkokuSetugo1(MMM, 4) = 1.5 And KenkokuSetugo1(MMM, 5) = 5) Then
                KenkokuSetugo1(MMM, 7) = 0
            Else
                KenkokuSetugo1(MMM, 7) = 0.5
            End If

        ElseIf (KenkokuSetugo1(MMM, 3) = 3 Or KenkokuSetugo1(MMM, 3) = 4 Or KenkokuSetugo1(MMM, 3) = 7 Or KenkokuSetugo1(MMM, 3) = 8 Or KenkokuSetugo1(MMM, 3) = 9 _
        Or KenkokuSetugo1(MMM, 3) = 10 Or KenkokuSetugo1(MMM, 3) = 11 Or KenkokuSetugo1(MMM, 3) = 18 Or KenkokuSetugo1(MMM, 3) = 12 Or KenkokuSetugo1(MMM, 3) = 13 Or KenkokuSetugo1(MMM, 3) = 14 _
        Or KenkokuSetugo1(MMM, 3) = 15 Or KenkokuSetugo1(MMM, 3) = 16 Or KenkokuSetugo1(MMM, 3) = 17 Or KenkokuSetugo1(MMM, 3) = 33 Or KenkokuSetugo1(MMM, 3) = 36 Or KenkokuSetugo1(MMM, 3) = 39 _
        Or KenkokuSetugo1(MMM, 3) >= 44) And (KenkokuSetugo1(MMM, 5) = 9 Or KenkokuSetugo1(MMM, 5) = 12 Or KenkokuSetugo1(MMM, 5) = 14 Or KenkokuSetugo1(MMM, 5) = 16) Then
            ' Only column 5 = 9 at column 4 level 5 gives 2. Any other combination gives 0.5, so
            ' 12 at level 5 gives 0.5.
            If (KenkokuSetugo1(MMM, 5) = 9 And KenkokuSetugo1(MMM, 4) = 5) Then
                KenkokuSetugo1(MMM, 7) = 2
            Else
                KenkokuSetugo1(MMM, 7) = 0.5
            End If

        ElseIf (KenkokuSetugo1(MMM, 3) = 3 Or KenkokuSetugo1(MMM, 3) = 4 Or KenkokuSetugo1(MMM, 3) = 7 Or KenkokuSetugo1(MMM, 3) = 8 Or KenkokuSetugo1(MMM, 3) = 9 _
        Or KenkokuSetugo1(MMM, 3) = 10 Or KenkokuSetugo1(MMM, 3) = 11 Or KenkokuSetugo1(MMM, 3) = 18 Or KenkokuSetugo1(MMM, 3) = 12 Or KenkokuSetugo1(MMM, 3) = 13 Or KenkokuSetugo1(MMM, 3) = 14 _
        Or KenkokuSetugo1(MMM, 3) = 15 Or KenkokuSetugo1(MMM, 3) = 16 Or KenkokuSetugo1(MMM, 3) = 17 Or KenkokuSetugo1(MMM, 3) = 33 Or KenkokuSetugo1(MMM, 3) = 36 Or KenkokuSetugo1(MMM, 3) = 39 _
        Or KenkokuSetugo1(MMM, 3) >= 44) And (KenkokuSetugo1(MMM, 5) = 2 Or KenkokuSetugo1(MMM, 5) = 6 Or KenkokuSetugo1(MMM, 5) = 10 Or KenkokuSetugo1(MMM, 5) = 13 Or KenkokuSetugo1(MMM, 5) = 15 _
        Or KenkokuSetugo1(MMM, 5) = 17) Then
            ' Column 5 = 2, 6, 10, 13, 15 or 17 gives 0 with no level read.
            KenkokuSetugo1(MMM, 7) = 0

        ElseIf (KenkokuSetugo1(MMM, 3) = 3 Or KenkokuSetugo1(MMM, 3) = 4 Or KenkokuSetugo1(MMM, 3) = 7 Or KenkokuSetugo1(MMM, 3) = 8 Or KenkokuSetugo1(MMM, 3) = 9 _
        Or KenkokuSetugo1(MMM, 3) = 10 Or KenkokuSetugo1(MMM, 3) = 11 Or KenkokuSetugo1(MMM, 3) = 18 Or KenkokuSetugo1(MMM, 3) = 12 Or KenkokuSetugo1(MMM, 3) = 13 Or KenkokuSetugo1(MMM, 3) = 14 _
        Or KenkokuSetugo1(MMM, 3) = 15 Or KenkokuSetugo1(MMM, 3) = 16 Or KenkokuSetugo1(MMM, 3) = 17 Or KenkokuSetugo1(MMM, 3) = 33 Or KenkokuSetugo1(MMM, 3) = 36 Or KenkokuSetugo1(MMM, 3) = 39 _
        Or KenkokuSetugo1(MMM, 3) >= 44) And (KenkokuSetugo1(MMM, 5) = 31 Or KenkokuSetugo1(MMM, 5) = 32 Or KenkokuSetugo1(MMM, 5) = 34 Or KenkokuSetugo1(MMM, 5) = 35 Or KenkokuSetugo1(MMM, 5) = 37 _
        Or KenkokuSetugo1(MMM, 5) = 38) Then
            ' Column 5 holds one of 31, 32, 34, 35, 37, 38, and no level is read. Codes 32, 35 and
            ' 38 give 0, 37 gives 2, and 31 and 34 give 0.5. This reverses the column 3 case
            ' above, where 38 gave 2 and 31, 34 and 37 gave 0.
            If (KenkokuSetugo1(MMM, 5) = 32 Or KenkokuSetugo1(MMM, 5) = 35 Or KenkokuSetugo1(MMM, 5) = 38) Then
                KenkokuSetugo1(MMM, 7) = 0
            ElseIf (KenkokuSetugo1(MMM, 5) = 37) Then
                KenkokuSetugo1(MMM, 7) = 2
            Else
                KenkokuSetugo1(MMM, 7) = 0.5
            End If

        ElseIf (KenkokuSetugo1(MMM, 3) = 3 Or KenkokuSetugo1(MMM, 3) = 4 Or KenkokuSetugo1(MMM, 3) = 7 Or KenkokuSetugo1(MMM, 3) = 8 Or KenkokuSetugo1(MMM, 3) = 9 _
        Or KenkokuSetugo1(MMM, 3) = 10 Or KenkokuSetugo1(MMM, 3) = 11 Or KenkokuSetugo1(MMM, 3) = 18 Or KenkokuSetugo1(MMM, 3) = 12 Or KenkokuSetugo1(MMM, 3) = 13 Or KenkokuSetugo1(MMM, 3) = 14 _
        Or KenkokuSetugo1(MMM, 3) = 15 Or KenkokuSetugo1(MMM, 3) = 16 Or KenkokuSetugo1(MMM, 3) = 17 Or KenkokuSetugo1(MMM, 3) = 33 Or KenkokuSetugo1(MMM, 3) = 36 Or KenkokuSetugo1(MMM, 3) = 39 _
        Or KenkokuSetugo1(MMM, 3) >= 44) And (KenkokuSetugo1(MMM, 5) = 40 Or KenkokuSetugo1(MMM, 5) = 41 Or KenkokuSetugo1(MMM, 5) = 42 Or KenkokuSetugo1(MMM, 5) = 43) Then
            ' Column 5 holds 40 to 43. Codes 41 and 43 give 0 at any level. Codes 40 and 42 are
            ' graded by column 4: level 4 or 4.5 gives 2, level 2 or 2.5 gives 0, and other levels
            ' give 0.5. This reverses the column 3 case above. The chain ends here with no Else,
            ' so unmatched rows keep their old column 7.
            If (KenkokuSetugo1(MMM, 5) = 41 Or KenkokuSetugo1(MMM, 5) = 43) Then
                KenkokuSetugo1(MMM, 7) = 0
            ElseIf (KenkokuSetugo1(MMM, 5) = 40 And KenkokuSetugo1(MMM, 4) = 4 Or KenkokuSetugo1(MMM, 5) = 42 And KenkokuSetugo1(MMM, 4) = 4.5) Then
                KenkokuSetugo1(MMM, 7) = 2
            ElseIf (KenkokuSetugo1(MMM, 5) = 40 And KenkokuSetugo1(MMM, 4) = 2 Or KenkokuSetugo1(MMM, 5) = 42 And KenkokuSetugo1(MMM, 4) = 2.5) Then
                KenkokuSetugo1(MMM, 7) = 0
            Else
                KenkokuSetugo1(MMM, 7) = 0.5
            End If
        End If

    End Sub
End Module
