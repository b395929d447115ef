' Builds two kinds of settings: five special floor multiplier specs and values that are loaded
' from or saved to KankyoSettei slots 370 to 379, and a full set of gridlines rebuilt from
' scratch. The gridline rebuild clears SinData and its counters, then scans CadData once for
' vertical lines and once for horizontal lines. For each direction it collects distinct
' coordinates in ListBox1 and turns each one into a long gridline. It then calls DataSeiri,
' ToriSinSeiri and GamenSaihyoji in that order.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "特殊床倍率読込・保存"

    ''' <summary>
    ''' The warning only stops the load when all ten slots are empty. A partly filled set still
    ''' overwrites all ten boxes, with blank slots becoming blank text.
    ''' </summary>
    Private Sub Button特殊床倍率読込_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button特殊床倍率読込.Click
        If KankyoSettei(370) = "" And KankyoSettei(371) = "" And KankyoSettei(372) = "" And KankyoSettei(373) = "" And KankyoSettei(374) = "" And KankyoSettei(375) = "" And KankyoSettei(376) = "" And KankyoSettei(377) = "" And KankyoSettei(378) = "" And KankyoSettei(379) = "" Then
            MessageBox.Show("特殊床倍率のＤＡＴＡが保存されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If MessageBox.Show("特殊床倍率を、環境設定から、読込ます。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then
            Text床倍率仕様1.Text = KankyoSettei(370)
            Text床倍率仕様2.Text = KankyoSettei(371)
            Text床倍率仕様3.Text = KankyoSettei(372)
            Text床倍率仕様4.Text = KankyoSettei(373)
            Text床倍率仕様5.Text = KankyoSettei(374)

            Text床倍率1.Text = KankyoSettei(375)
            Text床倍率2.Text = KankyoSettei(376)
            Text床倍率3.Text = KankyoSettei(377)
            Text床倍率4.Text = KankyoSettei(378)
            Text床倍率5.Text = KankyoSettei(379)

        End If
    End Sub

    ''' <summary>
    ''' Uses the same slot mapping as the load handler, with 370 to 374 for specs and 375 to 379 for
    ''' values, so the two handlers must be changed together.
    ''' </summary>
    Private Sub Button特殊床倍率保存_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button特殊床倍率保存.Click
        If MessageBox.Show("特殊床倍率を、環境設定に、保存します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then
            KankyoSettei(370) = Text床倍率仕様1.Text
            KankyoSettei(371) = Text床倍率仕様2.Text
            KankyoSettei(372) = Text床倍率仕様3.Text
            KankyoSettei(373) = Text床倍率仕様4.Text
            KankyoSettei(374) = Text床倍率仕様5.Text

            KankyoSettei(375) = Text床倍率1.Text
            KankyoSettei(376) = Text床倍率2.Text
            KankyoSettei(377) = Text床倍率3.Text
            KankyoSettei(378) = Text床倍率4.Text
            KankyoSettei(379) = Text床倍率5.Text
        End If
    End Sub
#End Region
#Region "最初から通り芯を作る"

    Private Sub 通り芯一括作成ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 通り芯一括作成ToolStripMenuItem.Click
        通り芯一括作成確認()
    End Sub
    Private Sub 通り芯一括作成確認()
        Dim i As Integer
        Dim ii As Integer
        Dim ss As String
        Dim tt As String

        ' The default button is No, so pressing Enter cancels and leaves the existing gridlines
        ' untouched.
        If MessageBox.Show("Ｘ方向・Ｙ方向の通り芯を最初から作成します。" & vbCr & vbCr & "壁の座標に、自動で通り芯を作成しますが、" & vbCr & "その他、必要な通り芯は、手動で追加してください。" & vbCr & vbCr & "よろしいですか？" & vbCr, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Every existing gridline is discarded before the rebuild, not merged with the new ones.
        DFSinCount = 0
        SinCount = 0
        XSinCount = 0
        YSinCount = 0

        For i = 0 To 100
            For ii = 0 To 18
                SinData(i, ii) = 0
            Next
        Next

        ' ListBox1 serves as a scratch list of distinct coordinates and is cleared before each
        ' direction.
        ListBox1.Items.Clear()

        'Ｙ軸方向（縦の通り芯）作成
        For i = 1 To LineCount

            ' Only CadData rows with column 0 equal to 4, column 20 equal to 0, and equal columns
            ' 2 and 4 (a vertical line) are used.
            If CadData(i, 0) = 4 And CadData(i, 20) = 0 And CadData(i, 2) = CadData(i, 4) Then

                If ListBox1.Items.Count = 0 Then
                    ' Entries are stored with 50000 added and have it subtracted when read back,
                    ' so a line at 3640 is held as 53640.
                    ss = Val(CadData(i, 2)) + 50000 'X1=X2
                    ListBox1.Items.Add(ss)
                Else
                    For ii = 0 To ListBox1.Items.Count - 1
                        tt = Val(ListBox1.Items(ii).ToString) - 50000
                        ' With a tolerance of 5, a line at 3643 is skipped if 3640 is already
                        ' listed. The first coordinate seen is kept, and GoTo z jumps past the
                        ' Add.
                        If Val(tt) >= Val(CadData(i, 2)) - SakuzuGosa And Val(tt) <= Val(CadData(i, 2)) + SakuzuGosa Then
                            GoTo z
                        End If
                    Next
                    ss = Val(CadData(i, 2)) + 50000 'X1=X2
                    ListBox1.Items.Add(ss)
                End If
            End If
z:
        Next

        For i = 1 To ListBox1.Items.Count

            ' A vertical gridline keeps X in columns 2 and 4 and spans Y from -100000 to 100000 in
            ' columns 1 and 3. Its sequence number in column 9 starts at 1.
            SinData(i, 0) = 2
            SinData(i, 1) = -100000
            SinData(i, 3) = 100000
            SinData(i, 2) = Val(ListBox1.Items(i - 1).ToString) - 50000
            SinData(i, 4) = Val(ListBox1.Items(i - 1).ToString) - 50000
            SinData(i, 7) = 2
            SinData(i, 9) = i

        Next
        SinCount = ListBox1.Items.Count
        YSinCount = ListBox1.Items.Count

        'ListBoxのクリア
        ListBox1.Items.Clear()

        'Ｘ軸方向（横の通り芯）作成
        For i = 1 To LineCount

            ' Equal columns 1 and 3 select horizontal lines, with the same filter and tolerance as
            ' the vertical pass.
            If CadData(i, 0) = 4 And CadData(i, 20) = 0 And CadData(i, 1) = CadData(i, 3) Then

                If ListBox1.Items.Count = 0 Then
                    ss = Val(CadData(i, 1)) + 50000 'Y1=Y2
                    ListBox1.Items.Add(ss)
                Else
                    For ii = 0 To ListBox1.Items.Count - 1
                        tt = Val(ListBox1.Items(ii).ToString) - 50000
                        If Val(tt) >= Val(CadData(i, 1)) - SakuzuGosa And Val(tt) <= Val(CadData(i, 1)) + SakuzuGosa Then
                            GoTo z2
                        End If
                    Next
                    ss = Val(CadData(i, 1)) + 50000 'Y1=Y2
                    ListBox1.Items.Add(ss)
                End If
            End If
z2:
        Next
        For i = 1 To ListBox1.Items.Count

            ' Horizontal rows are appended after the vertical rows, and their sequence numbers
            ' restart at 1.
            SinData(SinCount + i, 0) = 1 '通芯ﾌﾗｸﾞ横線
            SinData(SinCount + i, 1) = Val(ListBox1.Items(i - 1).ToString) - 50000
            SinData(SinCount + i, 3) = Val(ListBox1.Items(i - 1).ToString) - 50000
            SinData(SinCount + i, 2) = -100000
            SinData(SinCount + i, 4) = 100000
            SinData(SinCount + i, 7) = 2
            SinData(SinCount + i, 9) = i

        Next
        ' SinCount becomes the total of both directions, while XSinCount holds only the horizontal
        ' count.
        SinCount = SinCount + ListBox1.Items.Count
        XSinCount = ListBox1.Items.Count

        ''データの整理
        DataSeiri()
        ''通り芯の整理
        ToriSinSeiri()

        ''画面の再表示
        GamenSaihyoji()
    End Sub

#End Region
End Class
