Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The checks run in a fixed order: 3 m outline, display range, Bal, OH, porch, atrium. Each
    ''' one shows at most one message and then falls through its label into the next.
    ''' </summary>
    Private Sub TatemonogaiDataChk()
        '建物外周データよりはみ出している物をチェックする
        '
        Dim ExitFlg As Object
        ' kai holds the floor number from column 8 of the CadData row that triggered a jump, and
        ' each later check overwrites it. Only the values 1, 2 and 3 produce a message.
        Dim kai As Object
        Dim i As Integer
        ' Holds the combined outline extent of every floor up to Kaidate + 1: index 0 is the
        ' smallest X, 1 the largest X, 2 the smallest Y, 3 the largest Y. It is widened by 3000
        ' before the scan.
        Dim KakoData(3) As Object
        Dim S As String = ""
        Dim S2 As String = ""
        ' In the boundary branch, x1 and y1 end up as the box maximum and X2 and y2 as the box
        ' minimum. The 3 m check does not use them.
        Dim x1 As Single
        Dim y1 As Single
        Dim X2 As Single
        Dim y2 As Single
        '
        x1 = 0
        y1 = 0
        X2 = 0
        y2 = 0
        '

        If LineCount = 0 Then
            ' With LineCount at 0, nothing is checked and no message appears, even though the
            ' loops below would start at index 0.
            Exit Sub
        End If

        ' A zero first-floor extent ends the whole check, so the range, Bal, OH, porch and atrium
        ' checks are skipped as well.
        If MaxWidthX1(1) = 0 Or MaxWidthX2(1) = 0 Or MaxWidthY1(1) = 0 Or MaxWidthY2(1) = 0 Then
            Exit Sub
        End If
        '
        If Kaidate = 0 Then
            ' Kaidate 0 uses only the first-floor extent, 1 merges floors 1 and 2, and 2 merges
            ' floors 1 to 3. Any other value leaves KakoData unfilled.
            KakoData(0) = MaxWidthX1(1)
            KakoData(1) = MaxWidthX2(1)
            KakoData(2) = MaxWidthY1(1)
            KakoData(3) = MaxWidthY2(1)
        ElseIf Kaidate = 1 Then

            ' Low edges take the minimum and high edges the maximum, so the merged box covers both
            ' floors. Example: a floor 1 X1 of 1000 and a floor 2 X1 of 500 give 500.
            If MaxWidthX1(1) < MaxWidthX1(2) Then
                KakoData(0) = MaxWidthX1(1)
            Else
                KakoData(0) = MaxWidthX1(2)
            End If

            If MaxWidthX2(1) > MaxWidthX2(2) Then
                KakoData(1) = MaxWidthX2(1)
            Else
                KakoData(1) = MaxWidthX2(2)
            End If

            If MaxWidthY1(1) < MaxWidthY1(2) Then
                KakoData(2) = MaxWidthY1(1)
            Else
                KakoData(2) = MaxWidthY1(2)
            End If

            If MaxWidthY2(1) > MaxWidthY2(2) Then
                KakoData(3) = MaxWidthY2(1)
            Else
                KakoData(3) = MaxWidthY2(2)
            End If

        ElseIf Kaidate = 2 Then
            '
            If MaxWidthX1(1) < MaxWidthX1(2) Then
                KakoData(0) = MaxWidthX1(1)
            Else
                KakoData(0) = MaxWidthX1(2)
            End If

            ' Floor 3 is folded into the two-floor result by the same min and max rule.
            If KakoData(0) > MaxWidthX1(3) Then
                KakoData(0) = MaxWidthX1(3)
            End If
            '
            If MaxWidthX2(1) > MaxWidthX2(2) Then
                KakoData(1) = MaxWidthX2(1)
            Else
                KakoData(1) = MaxWidthX2(2)
            End If

            If KakoData(1) < MaxWidthX2(3) Then
                KakoData(1) = MaxWidthX2(3)
            End If
            '
            If MaxWidthY1(1) < MaxWidthY1(2) Then
                KakoData(2) = MaxWidthY1(1)
            Else
                KakoData(2) = MaxWidthY1(2)
            End If

            If KakoData(2) > MaxWidthY1(3) Then
                KakoData(2) = MaxWidthY1(3)
            End If
            '
            If MaxWidthY2(1) > MaxWidthY2(2) Then
                KakoData(3) = MaxWidthY2(1)
            Else
                KakoData(3) = MaxWidthY2(2)
            End If

            If KakoData(3) < MaxWidthY2(3) Then
                KakoData(3) = MaxWidthY2(3)
            End If
        End If
        '
        KakoData(0) = KakoData(0) - 3000
        KakoData(1) = KakoData(1) + 3000
        KakoData(2) = KakoData(2) - 3000
        KakoData(3) = KakoData(3) + 3000
        '
        For i = 0 To LineCount
            ' Only CadData types 1, 2, 21, 5 and 51 take part in the 3 m check.
            If CadData(i, 0) = 1 Or CadData(i, 0) = 2 Or CadData(i, 0) = 21 Or CadData(i, 0) = 5 Or CadData(i, 0) = 51 Then

                ' The floor is taken from the same line that triggers the jump. ExitFlg codes: 10
                ' left, 20 right, 30 below, 40 above; 12, 13, 22 and 23 are the matching corners.
                kai = CadData(i, 8)
                ' Columns 1 and 3 are the X values of the two endpoints, and columns 2 and 4 are
                ' the Y values. The left test comes first, so a line past both the left and right
                ' edges is reported as left.
                If CadData(i, 1) < KakoData(0) Or CadData(i, 3) < KakoData(0) Then
                    ExitFlg = 10
                    ' Adding 3000 back gives the unwidened outline edge, so a corner code is
                    ' chosen when the other coordinate is only past the outline, not 3 m past it.
                    ' Example: an outline low edge of 1000 widens to -2000, and a Y of 500 is
                    ' compared against 1000, which gives code 12.
                    If CadData(i, 2) < KakoData(2) + 3000 Or CadData(i, 4) < KakoData(2) + 3000 Then
                        ExitFlg = 12
                    ElseIf CadData(i, 2) > KakoData(3) - 3000 Or CadData(i, 4) > KakoData(3) - 3000 Then
                        ExitFlg = 13
                    End If
                    ' Leaving the loop at the first offending line means at most one 3 m warning
                    ' per run. The code after Label0 then falls through to Labels.
                    GoTo Label0

                ElseIf CadData(i, 1) > KakoData(1) Or CadData(i, 3) > KakoData(1) Then
                    ' Reached only when no endpoint is past the widened left edge. The corner test
                    ' uses the unwidened Y edges, the same way the left branch does.
                    ExitFlg = 20
                    If CadData(i, 2) < KakoData(2) + 3000 Or CadData(i, 4) < KakoData(2) + 3000 Then
                        ExitFlg = 22
                    ElseIf CadData(i, 2) > KakoData(3) - 3000 Or CadData(i, 4) > KakoData(3) - 3000 Then
                        ExitFlg = 23
                    End If
                    GoTo Label0

                ElseIf CadData(i, 2) < KakoData(2) Or CadData(i, 4) < KakoData(2) Then
                    ' The Y branches run only when both X values lie inside the widened range. A
                    ' corner code is then picked when an X value is merely past the original
                    ' outline. Example: with a left outline of 1000, an X of 800 turns code 30
                    ' into 12.
                    ExitFlg = 30
                    If CadData(i, 1) < KakoData(0) + 3000 Or CadData(i, 3) < KakoData(0) + 3000 Then
                        ExitFlg = 12
                    ElseIf CadData(i, 1) > KakoData(1) - 3000 Or CadData(i, 3) > KakoData(1) - 3000 Then
                        ExitFlg = 22
                    End If
                    GoTo Label0

                ElseIf CadData(i, 2) > KakoData(3) Or CadData(i, 4) > KakoData(3) Then
                    ' Code 40 becomes 13 or 23 by the same rule as code 30 above, with the left
                    ' corner tested before the right.
                    ExitFlg = 40
                    If CadData(i, 1) < KakoData(0) + 3000 Or CadData(i, 3) < KakoData(0) + 3000 Then
                        ExitFlg = 13
                    ElseIf CadData(i, 1) > KakoData(1) - 3000 Or CadData(i, 3) > KakoData(1) - 3000 Then
                        ExitFlg = 23
                    End If
                    GoTo Label0

                End If
            End If
        Next
        GoTo Labels

Label0:
        '３ｍ以上離れている
        If kai = 1 Then
            If ExitFlg = 10 Then
                S = "１階で、建物外周より左方向に、"
            ElseIf ExitFlg = 12 Then
                S = "１階で、建物外周より左下方向に、"
            ElseIf ExitFlg = 13 Then
                S = "１階で、建物外周より左上方向に、"
            ElseIf ExitFlg = 20 Then
                S = "１階で、建物外周より右方向に、"
            ElseIf ExitFlg = 22 Then
                S = "１階で、建物外周より右下方向に、"
            ElseIf ExitFlg = 23 Then
                S = "１階で、建物外周より右上方向に、"
            ElseIf ExitFlg = 30 Then
                S = "１階で、建物外周より下方向に、"
            ElseIf ExitFlg = 40 Then
                S = "１階で、建物外周より上方向に、"
            Else
                GoTo Labels
            End If
            '
            If 建物外周３ｍ線表示ToolStripMenuItem.Checked = False Then
                建物外周３ｍ線表示ToolStripMenuItem.Checked = True
                ' The 3 m outline display is switched on and the screen redrawn before the
                ' message, so the user can see the line that the warning refers to. The redraw is
                ' skipped if the display was already on.
                GamenSaihyoji()
            End If
            '
            MessageBox.Show(S & vbCr & "３ｍ以上離れて、壁等が存在しています。" & vbCr & _
                            vbCr & "不適切な入力では、ないでしょうか？", "注意", MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)
        ElseIf kai = 2 Then
            If ExitFlg = 10 Then
                S = "２階で、建物外周より左方向に、"
            ElseIf ExitFlg = 12 Then
                S = "２階で、建物外周より左下方向に、"
            ElseIf ExitFlg = 13 Then
                S = "２階で、建物外周より左上方向に、"
            ElseIf ExitFlg = 20 Then
                S = "２階で、建物外周より右方向に、"
            ElseIf ExitFlg = 22 Then
                S = "２階で、建物外周より右下方向に、"
            ElseIf ExitFlg = 23 Then
                S = "２階で、建物外周より右上方向に、"
            ElseIf ExitFlg = 30 Then
                S = "２階で、建物外周より下方向に、"
            ElseIf ExitFlg = 40 Then
                S = "２階で、建物外周より上方向に、"
            Else
                GoTo Labels
            End If
            '
            If 建物外周３ｍ線表示ToolStripMenuItem.Checked = False Then
                建物外周３ｍ線表示ToolStripMenuItem.Checked = True
                ' The floor 2 branch repeats the floor 1 sequence: switch on the display, redraw
                ' if needed, then warn.
                GamenSaihyoji()
            End If
            '
            MessageBox.Show(S & vbCr & "３ｍ以上離れて、壁等が存在しています。" & vbCr & _
                            vbCr & "不適切な入力では、ないでしょうか？", "注意", MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)
        ElseIf kai = 3 Then
            If ExitFlg = 10 Then
                S = "３階で、建物外周より左方向に、"
            ElseIf ExitFlg = 12 Then
                S = "３階で、建物外周より左下方向に、"
            ElseIf ExitFlg = 13 Then
                S = "３階で、建物外周より左上方向に、"
            ElseIf ExitFlg = 20 Then
                S = "３階で、建物外周より右方向に、"
            ElseIf ExitFlg = 22 Then
                S = "３階で、建物外周より右下方向に、"
            ElseIf ExitFlg = 23 Then
                S = "３階で、建物外周より右上方向に、"
            ElseIf ExitFlg = 30 Then
                S = "３階で、建物外周より下方向に、"
            ElseIf ExitFlg = 40 Then
                S = "３階で、建物外周より上方向に、"
            Else
                GoTo Labels
            End If
            '
            If 建物外周３ｍ線表示ToolStripMenuItem.Checked = False Then
                建物外周３ｍ線表示ToolStripMenuItem.Checked = True
                ' The floor 3 branch repeats the same sequence.
                GamenSaihyoji()
            End If
            '
            MessageBox.Show(S & vbCr & "３ｍ以上離れて、壁等が存在しています。" & vbCr & _
                            vbCr & "不適切な入力では、ないでしょうか？", "注意", MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)
        End If


' When KyokaiData(1, 0) equals 1000, boundary rows 1 to 4 define the allowed box. Otherwise the
' fixed square from HyojiZahyo is used instead.
Labels:
        '
        '座標範囲外部にあるデータのチェック
        '
        If KyokaiData(1, 0) = 1000 Then
            '区画データがある場合の処理
            For i = 1 To 4
                ' The first row seeds all four extremes from its first endpoint and then widens
                ' them with its second endpoint. Rows 2 to 4 only widen them.
                If i = 1 Then
                    x1 = Val(KyokaiData(1, 1))
                    ' VB names are case-insensitive, so this x2 is the same variable as X2. After
                    ' this block x1 and y1 hold the largest coordinate and X2 and y2 the smallest,
                    ' which is the reverse of what the names suggest.
                    x2 = Val(KyokaiData(1, 1))
                    y1 = Val(KyokaiData(1, 2))
                    y2 = Val(KyokaiData(1, 2))
                    If x1 < Val(KyokaiData(1, 3)) Then x1 = Val(KyokaiData(1, 3))
                    If X2 > Val(KyokaiData(1, 3)) Then X2 = Val(KyokaiData(1, 3))
                    If y1 < Val(KyokaiData(1, 4)) Then y1 = Val(KyokaiData(1, 4))
                    If y2 > Val(KyokaiData(1, 4)) Then y2 = Val(KyokaiData(1, 4))
                Else
                    ' Each of rows 2 to 4 contributes both of its endpoints. Example: a later X of
                    ' 12000 beats an earlier maximum of 10000 and becomes x1.
                    If x1 < Val(KyokaiData(i, 1)) Then x1 = Val(KyokaiData(i, 1))
                    If X2 > Val(KyokaiData(i, 1)) Then X2 = Val(KyokaiData(i, 1))

                    If x1 < Val(KyokaiData(i, 3)) Then x1 = Val(KyokaiData(i, 3))
                    If X2 > Val(KyokaiData(i, 3)) Then X2 = Val(KyokaiData(i, 3))

                    If y1 < Val(KyokaiData(i, 2)) Then y1 = Val(KyokaiData(i, 2))
                    If y2 > Val(KyokaiData(i, 2)) Then y2 = Val(KyokaiData(i, 2))

                    If y1 < Val(KyokaiData(i, 4)) Then y1 = Val(KyokaiData(i, 4))
                    If y2 > Val(KyokaiData(i, 4)) Then y2 = Val(KyokaiData(i, 4))

                End If
            Next
            ' Values are passed through Val here, unlike the 3 m check, which compares the CadData
            ' values directly.
            For i = 0 To LineCount
                ' A line is flagged if any one endpoint lies outside the boundary box. All line
                ' types are checked here, not just the ones tested in the 3 m check.
                If Val(CadData(i, 1)) > x1 Or Val(CadData(i, 1)) < X2 Then

                    GoTo Label1

                ElseIf Val(CadData(i, 3)) > x1 Or Val(CadData(i, 3)) < X2 Then

                    GoTo Label1

                ElseIf Val(CadData(i, 2)) > y1 Or Val(CadData(i, 2)) < y2 Then

                    GoTo Label1

                ElseIf Val(CadData(i, 4)) > y1 Or Val(CadData(i, 4)) < y2 Then

                    GoTo Label1

                End If
            Next
            ' Every endpoint is inside the box, so the range message is skipped.
            GoTo Label2
        Else
            '区画データがない場合の処理
            For i = 0 To LineCount
                ' Without boundary data, the allowed range is the square from -HyojiZahyo to
                ' +HyojiZahyo on both axes, centred on the origin.
                If Math.Abs(CadData(i, 1)) > HyojiZahyo Or Math.Abs(CadData(i, 2)) > HyojiZahyo Or Math.Abs(CadData(i, 3)) > HyojiZahyo Or Math.Abs(CadData(i, 4)) > HyojiZahyo Then

                    ' The first line found outside the square stops the scan, so at most one range
                    ' message is shown per run.
                    GoTo Label1
                End If
            Next
            GoTo Label2
        End If
Label1:
        '表示座標範囲線メニューのチェック
        i = 0
        If 表示座標範囲線表示ToolStripMenuItem.Checked = False Then
            表示座標範囲線表示ToolStripMenuItem.Checked = True
            i = 1
        End If
        '建物外周３ｍ線メニューのチェック
        If 建物外周３ｍ線表示ToolStripMenuItem.Checked = False Then
            建物外周３ｍ線表示ToolStripMenuItem.Checked = True
            i = 1
        End If
        '
        If i = 1 Then
            ' The redraw happens once, even when both displays were turned on, and before the
            ' message appears.
            GamenSaihyoji()
        End If

        ' After this message, control falls through into Label2, so the room-name checks still
        ' run.
        MessageBox.Show("表示座標範囲線より外部に床・壁等が存在しています。" & vbCr & vbCr & _
                         "不適切な入力では、ないでしょうか？" & vbCr & vbCr & _
                         "「編集」「表示座標範囲線外削除」で削除が、可能です。", "注意", MessageBoxButtons.OK, _
                         MessageBoxIcon.Exclamation)



Label2:

        'バルコニー屋根上チェック(「Bal」の場合)
        For i = 0 To LineCount
            ' S2 is reset on every row, so a name from an earlier row cannot match for a row that
            ' has no text name.
            S2 = ""
            ' Val of a non-numeric name is 0, so only text names are copied into S2. Names that
            ' start with a number leave S2 empty and never match a room name below.
            If (CadData(i, 0) = 2 Or CadData(i, 0) = 5) And VB.Val(CadData(i, 5)) = 0 Then
                S2 = CadData(i, 5)
            End If
            'バルコニーの場合
            If (CadData(i, 0) = 2 Or CadData(i, 0) = 5) And S2 = "Bal" And CadData(i, 8) = Kaidate + 1 Then
                kai = CadData(i, 8)
                ' Only the first matching row is reported, even if several Bal rooms exist.
                GoTo LabelBal
            End If
        Next
        ' With no Bal found, skip the message block and go to the OH check.
        GoTo Label3

LabelBal:
        ' The floor 1, 2 and 3 messages differ only in the floor number.
        If kai = 1 Then
            MessageBox.Show("１階に、「Bal」が存在しています。" & vbCr & vbCr & _
                            "これは、１階屋根の位置に、バルコニーが存在することになるので、" & _
                            "不適切な入力です。" & vbCr & vbCr & _
                            "操作説明書「バルコニーと小屋裏物置面積」を参照後、" & _
                            "削除するか、室名を変更してください。", "注意", MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)
        ElseIf kai = 2 Then
            MessageBox.Show("２階に、「Bal」が存在しています。" & vbCr & vbCr & _
                            "これは、２階屋根の位置に、バルコニーが存在することになるので、" & _
                            "不適切な入力です。" & vbCr & vbCr & _
                            "操作説明書「バルコニーと小屋裏物置面積」を参照後、" & _
                            "削除するか、室名を変更してください。", "注意", MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)
        ElseIf kai = 3 Then
            MessageBox.Show("３階に、「Bal」が存在しています。" & vbCr & vbCr & _
                            "これは、３階屋根の位置に、バルコニーが存在することになるので、" & _
                            "不適切な入力です。" & vbCr & vbCr & _
                            "操作説明書「バルコニーと小屋裏物置面積」を参照後、" & _
                            "削除するか、室名を変更してください。", "注意", MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)
        End If

' The OH check uses the same type filter, top-floor rule and first-match exit as the Bal check.
Label3:
        'オーバーハング屋根上チェック(「OH」の場合)
        For i = 0 To LineCount
            S2 = ""
            If (CadData(i, 0) = 2 Or CadData(i, 0) = 5) And VB.Val(CadData(i, 5)) = 0 Then
                S2 = CadData(i, 5)
            End If
            'オーバーハングの場合
            If (CadData(i, 0) = 2 Or CadData(i, 0) = 5) And (S2 = "OH" Or S2 = "oh" Or S2 = "Oh" _
                Or S2 = "ＯＨ" Or S2 = "ｏｈ" Or S2 = "Ｏｈ") And CadData(i, 8) = Kaidate + 1 Then
                kai = CadData(i, 8)
                GoTo LabelOH
            End If
        Next
        ' With no OH found, the message block is skipped and control goes to the porch check.
        GoTo Label4

LabelOH:
        If kai = 1 Then
            MessageBox.Show("１階に、「OH」が存在しています。" & vbCr & vbCr & _
                            "これは、１階屋根の位置に、オーバーハングが存在することになるので、" & _
                            "不適切な入力です。" & vbCr & vbCr & _
                            "削除するか、室名を変更してください。", "注意", MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)
        ElseIf kai = 2 Then
            MessageBox.Show("２階に、「OH」が存在しています。" & vbCr & vbCr & _
                            "これは、２階屋根の位置に、オーバーハングが存在することになるので、" & _
                            "不適切な入力です。" & vbCr & vbCr & _
                            "削除するか、室名を変更してください。", "注意", MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)
        ElseIf kai = 3 Then
            MessageBox.Show("３階に、「OH」が存在しています。" & vbCr & vbCr & _
                            "これは、３階屋根の位置に、オーバーハングが存在することになるので、" & _
                            "不適切な入力です。" & vbCr & vbCr & _
                            "削除するか、室名を変更してください。", "注意", MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)
        End If


' Unlike the Bal and OH checks, the porch check applies to any floor above 1, not just the top
' floor.
Label4:
        'ポーチの場合の処理（２階以上にある場合）
        For i = 0 To LineCount
            S2 = ""
            If (CadData(i, 0) = 2 Or CadData(i, 0) = 5) And VB.Val(CadData(i, 5)) = 0 Then
                S2 = CadData(i, 5)
            End If
            'ポーチの場合
            If (CadData(i, 0) = 2 Or CadData(i, 0) = 5) And (S2 = "ポーチ" Or S2 = "ﾎﾟｰﾁ") And CadData(i, 8) > 1 Then
                kai = CadData(i, 8)
                GoTo LabelPorch
            End If
        Next
        ' With no porch found above floor 1, the porch message block is skipped.
        GoTo Label5

LabelPorch:
        ' Because the scan only matches floors above 1, kai is never 1 here.
        If kai = 1 Then
            '１階部分は問題無し
        ElseIf kai = 2 Then
            MessageBox.Show("２階に、「ポーチ」が存在しています。" & vbCr & vbCr & _
                            "これは、２階の位置に、ポーチが存在することになるので、" & _
                            "不適切な入力です。" & vbCr & vbCr & _
                            "削除するか、室名を変更してください。", "注意", MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)
        ElseIf kai = 3 Then
            MessageBox.Show("３階に、「ポーチ」が存在しています。" & vbCr & vbCr & _
                            "これは、３階の位置に、ポーチが存在することになるので、" & _
                            "不適切な入力です。" & vbCr & vbCr & _
                            "削除するか、室名を変更してください。", "注意", MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)
        End If

' The atrium check only looks at floor 1, the opposite of the Bal and OH checks.
Label5:
        '吹抜の場合
        For i = 0 To LineCount
            S2 = ""
            If (CadData(i, 0) = 2 Or CadData(i, 0) = 5) And VB.Val(CadData(i, 5)) = 0 Then
                S2 = CadData(i, 5)
            End If
            '吹抜の場合
            If (CadData(i, 0) = 2 Or CadData(i, 0) = 5) And S2 = "吹抜" And CadData(i, 8) = 1 Then
                kai = CadData(i, 8)
                GoTo LabelFukinuke
            End If
        Next
        ' This return keeps the atrium message from running when no match was found.
        Exit Sub

' Only the first floor-1 atrium is reported, and this message ends the routine.
LabelFukinuke:
        If kai = 1 Then
            '１階に吹抜がある
            MessageBox.Show("１階に、「吹抜」が存在しています。" & vbCr & vbCr & _
                            "これは、１階に吹抜が存在することになるので、" & _
                            "不適切な入力です。" & vbCr & vbCr & _
                            "削除するか、室名を変更してください。", "注意", MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)
        End If
    End Sub


End Class
