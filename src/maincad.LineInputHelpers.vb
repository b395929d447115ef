' Partial code of the maincad form for entering lines. LineNyuryoku stores the dragged points
' PX1,PY1 and PX3,PY3 into row LineCount of CadData as ordered endpoints (columns 1–4) at 0.1
' precision. 水平垂直線確認 then checks that row for a line that is almost, but not exactly, vertical or
' horizontal, and lets the user discard it. OffSetBordHyoji and SeisinKanamonoInput both toggle
' OffsetBord on HeikoHukusyaChk. When it is False they set HiutiChk to 2 or 3 and show OffsetBord;
' when True they re-enable the main controls, clear the flag and close OffsetBord.
Imports System.Math

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub 水平垂直線確認()

        'インプットドラッグダウン用

        Dim PCount As Integer
        PCount = CadData(LineCount, 0)

        ' The X test runs first, so a line whose X and Y both differ by less than 100 only gets
        ' the "not vertical" prompt. For example, X 1000 and 1050 differ by 50, which gives PCount
        ' 1.
        If CadData(LineCount, 1) <> CadData(LineCount, 3) And Abs(CadData(LineCount, 1) - CadData(LineCount, 3)) < 100 Then
            PCount = 1
        ElseIf CadData(LineCount, 2) <> CadData(LineCount, 4) And Abs(CadData(LineCount, 2) - CadData(LineCount, 4)) < 100 Then
            PCount = 2
        Else
            Exit Sub
        End If


        Select Case PCount

            Case 1
                If MessageBox.Show(
                "入力されたラインは、垂直ではありません。" & vbCr &
                "誤差 < 100mm" & vbCr & vbCr &
                "登録しますか？",
                "確認",
                 MessageBoxButtons.YesNo,
                 MessageBoxIcon.Question,
                 MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.No Then

                    ' Answering No zeroes columns 0 to 38 of the row before DataSeiri and
                    ' GamenSaihyoji run, so the rejected line is not kept; Yes leaves the row as
                    ' stored.
                    For IM As Integer = 0 To 38
                        CadData(LineCount, IM) = 0
                    Next

                    DataSeiri()
                    GamenSaihyoji()
                    Exit Sub


                End If

            Case 2
                If MessageBox.Show(
                "入力されたラインは、水平ではありません。" & vbCr &
                "誤差 < 100mm" & vbCr & vbCr &
                "登録しますか？",
                "確認",
                 MessageBoxButtons.YesNo,
                 MessageBoxIcon.Question,
                 MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.No Then

                    For IM As Integer = 0 To 38
                        CadData(LineCount, IM) = 0
                    Next

                    DataSeiri()
                    GamenSaihyoji()
                    Exit Sub

                End If

        End Select

    End Sub


    ''' <summary>
    ''' Equality tests truncate to 0.1 (Int(PY*10)/10), while stored values add 0.1 on the ×10 scale
    ''' before Int, so a value such as 123.3999 is stored as 123.4 rather than 123.3. For example,
    ''' 123.46 gives 1234.7, then 1234, stored as 123.4.
    ''' </summary>
    Private Sub LineNyuryoku()

        '水平直交、45度確認
        If ((Int(PY1 * 10) / 10) = (Int(PY3 * 10) / 10)) Then   '角度が水平のとき

            ' For a horizontal line both stored Y values come from PY1, and the points are ordered
            ' so that column 1 holds the smaller X.
            If PX1 < PX3 Then

                CadData(LineCount, 1) = Int(PX1 * 10 + 0.1) / 10
                CadData(LineCount, 2) = Int(PY1 * 10 + 0.1) / 10
                CadData(LineCount, 3) = Int(PX3 * 10 + 0.1) / 10
                CadData(LineCount, 4) = Int(PY1 * 10 + 0.1) / 10
            Else


                CadData(LineCount, 1) = Int(PX3 * 10 + 0.1) / 10
                CadData(LineCount, 2) = Int(PY1 * 10 + 0.1) / 10
                CadData(LineCount, 3) = Int(PX1 * 10 + 0.1) / 10
                CadData(LineCount, 4) = Int(PY1 * 10 + 0.1) / 10

            End If

        ElseIf ((Int(PX1 * 10) / 10) = (Int(PX3 * 10) / 10)) Then   '角度が垂直のとき

            ' For a vertical line both stored X values come from PX1, and column 2 holds the
            ' smaller Y.
            If PY1 < PY3 Then
                CadData(LineCount, 1) = Int(PX1 * 10 + 0.1) / 10
                CadData(LineCount, 2) = Int(PY1 * 10 + 0.1) / 10
                CadData(LineCount, 3) = Int(PX1 * 10 + 0.1) / 10
                CadData(LineCount, 4) = Int(PY3 * 10 + 0.1) / 10
            Else

                CadData(LineCount, 1) = Int(PX1 * 10 + 0.1) / 10
                CadData(LineCount, 2) = Int(PY3 * 10 + 0.1) / 10
                CadData(LineCount, 3) = Int(PX1 * 10 + 0.1) / 10
                CadData(LineCount, 4) = Int(PY1 * 10 + 0.1) / 10
            End If

        ElseIf Abs(PX1 - PX3) >= Abs(PY1 - PY3) Then    '角度が水平寄り

            ' When |dx| >= |dy| the slant is kept, with the endpoints swapped as a pair so that
            ' the start has the smaller X. A tie such as dx = dy = 5 lands here.
            If PX1 < PX3 Then

                CadData(LineCount, 1) = Int(PX1 * 10 + 0.1) / 10
                CadData(LineCount, 2) = Int(PY1 * 10 + 0.1) / 10
                CadData(LineCount, 3) = Int(PX3 * 10 + 0.1) / 10
                CadData(LineCount, 4) = Int(PY3 * 10 + 0.1) / 10
            Else

                CadData(LineCount, 1) = Int(PX3 * 10 + 0.1) / 10
                CadData(LineCount, 2) = Int(PY3 * 10 + 0.1) / 10
                CadData(LineCount, 3) = Int(PX1 * 10 + 0.1) / 10
                CadData(LineCount, 4) = Int(PY1 * 10 + 0.1) / 10
            End If

        Else    '角度が垂直寄り

            ' Otherwise the pair is ordered by Y, so column 2 holds the smaller Y.
            If PY1 < PY3 Then


                CadData(LineCount, 1) = Int(PX1 * 10 + 0.1) / 10
                CadData(LineCount, 2) = Int(PY1 * 10 + 0.1) / 10
                CadData(LineCount, 3) = Int(PX3 * 10 + 0.1) / 10
                CadData(LineCount, 4) = Int(PY3 * 10 + 0.1) / 10
            Else

                CadData(LineCount, 1) = Int(PX3 * 10 + 0.1) / 10

                CadData(LineCount, 2) = Int(PY3 * 10 + 0.1) / 10
                CadData(LineCount, 3) = Int(PX1 * 10 + 0.1) / 10
                CadData(LineCount, 4) = Int(PY1 * 10 + 0.1) / 10
            End If
        End If


    End Sub

    Private Sub OffSetBordHyoji()

        'OffsetBord表示・非表示

        If HeikoHukusyaChk = False Then

            ' Hiuchi settings run before HiutiChk is set to 2 and OffsetBord opens.
            HiuchiSettei()
            HiutiChk = 2
            OffsetBord.Show()

        Else

            ' Pending window messages are processed before the controls are re-enabled.
            System.Windows.Forms.Application.DoEvents()

            Panel入力状態.Enabled = True
            GroupBox1.Enabled = True
            GroupBox2.Enabled = True
            ToolStrip1.Enabled = True
            main_bord.Enabled = True
            HeikoHukusyaChk = False


            RadioButton選択.Checked = True
            OffsetBord.Close()


        End If


    End Sub

    Private Sub SeisinKanamonoInput()

        '整針金物入力表示・非表示

        If HeikoHukusyaChk = False Then


            ファイルToolStripMenuItem.Enabled = False
            読込履歴ToolStripMenuItem.Enabled = False
            編集ToolStripMenuItem.Enabled = False
            表示ToolStripMenuItem.Enabled = False
            印刷ToolStripMenuItem.Enabled = False
            環境設定ToolStripMenuItem.Enabled = False
            ヘルプToolStripMenuItem.Enabled = False

            ' The main controls stay disabled while OffsetBord runs in mode 3, so input goes only
            ' through its OK or Cancel, as the status text tells the user.
            GroupBox1.Enabled = False
            GroupBox2.Enabled = False
            ToolStrip1.Enabled = False
            main_bord.Enabled = False
            ToolStripStatusLabel1.Text = "　金具方向選択後「ＯＫ」をクリック、終了は「キャンセル」"

            HiutiChk = 3
            OffsetBord.Show()

        Else

            System.Windows.Forms.Application.DoEvents()

            Panel入力状態.Enabled = True
            GroupBox1.Enabled = True
            GroupBox2.Enabled = True
            ToolStrip1.Enabled = True
            main_bord.Enabled = True
            HeikoHukusyaChk = False


            RadioButton選択.Checked = True
            OffsetBord.Close()


        End If


    End Sub

End Class
