' Scans the line table held in CadData (rows 1 to LineCount) for lines of kind 4 shorter than 899
' and records, for each value 1 to 3 in column 8, whether such a line exists in three shapes:
' equal columns 2 and 4, equal columns 1 and 3, or neither equal. Each scan clears its own three
' flags first, so each call reflects only the current table. The help click shows a drag-and-drop
' panel and disables the rest of the form; the button click or a double-click on the panel hides
' it and turns the controls back on.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Length comes from columns 1 to 4 as two points and is truncated by Fix before the test, so
    ''' 898.9 becomes 898 and is counted while 899.5 becomes 899 and is not. Column 13 must be a
    ''' whole value 1 to 9, and a column 8 value outside 1 to 3 sets no flag. A flag, once set,
    ''' stays true for the rest of the loop.
    ''' </summary>
    Private Sub Sujikai900MimanX()
        Sujikai900MimanChkX1 = False
        Sujikai900MimanChkX2 = False
        Sujikai900MimanChkX3 = False

        If LineCount > 0 Then
            For K = 1 To LineCount
                If (CadData(K, 0) = 4) And _
                    CadData(K, 2) = CadData(K, 4) And _
                    Fix(Math.Sqrt((CadData(K, 3) - CadData(K, 1)) ^ 2 + _
                                  (CadData(K, 4) - CadData(K, 2)) ^ 2)) < 899.0# Then
                    If CadData(K, 13) = 1 Or CadData(K, 13) = 2 Or CadData(K, 13) = 3 Or _
                          CadData(K, 13) = 4 Or CadData(K, 13) = 5 Or CadData(K, 13) = 6 Or _
                          CadData(K, 13) = 7 Or CadData(K, 13) = 8 Or CadData(K, 13) = 9 Then
                        If CadData(K, 8) = 1 Then
                            Sujikai900MimanChkX1 = True
                        ElseIf CadData(K, 8) = 2 Then
                            Sujikai900MimanChkX2 = True
                        ElseIf CadData(K, 8) = 3 Then
                            Sujikai900MimanChkX3 = True
                        End If
                    End If
                End If
            Next K
        End If
    End Sub

    ''' <summary>
    ''' Same test as the previous scan but keyed on columns 1 and 3 being equal. A zero-length line,
    ''' where both pairs are equal, sets flags here and in the previous scan.
    ''' </summary>
    Private Sub Sujikai900MimanY()
        Sujikai900MimanChkY1 = False
        Sujikai900MimanChkY2 = False
        Sujikai900MimanChkY3 = False

        If LineCount > 0 Then
            For K = 1 To LineCount
                If (CadData(K, 0) = 4) And _
                    CadData(K, 1) = CadData(K, 3) And _
                    Fix(Math.Sqrt((CadData(K, 3) - CadData(K, 1)) ^ 2 + _
                                  (CadData(K, 4) - CadData(K, 2)) ^ 2)) < 899.0# Then
                    If CadData(K, 13) = 1 Or CadData(K, 13) = 2 Or CadData(K, 13) = 3 Or _
                          CadData(K, 13) = 4 Or CadData(K, 13) = 5 Or CadData(K, 13) = 6 Or _
                          CadData(K, 13) = 7 Or CadData(K, 13) = 8 Or CadData(K, 13) = 9 Then
                        If CadData(K, 8) = 1 Then
                            Sujikai900MimanChkY1 = True
                        ElseIf CadData(K, 8) = 2 Then
                            Sujikai900MimanChkY2 = True
                        ElseIf CadData(K, 8) = 3 Then
                            Sujikai900MimanChkY3 = True
                        End If
                    End If
                End If
            Next K
        End If
    End Sub

    ''' <summary>
    ''' Requires both coordinate pairs to differ, so lines counted by either of the two scans above,
    ''' including zero-length ones, never set these flags.
    ''' </summary>
    Private Sub Sujikai900MimanN()
        Sujikai900MimanChkN1 = False
        Sujikai900MimanChkN2 = False
        Sujikai900MimanChkN3 = False

        If LineCount > 0 Then
            For K = 1 To LineCount
                If (CadData(K, 0) = 4) And _
                    CadData(K, 1) <> CadData(K, 3) And _
                    CadData(K, 2) <> CadData(K, 4) And _
                    Fix(Math.Sqrt((CadData(K, 3) - CadData(K, 1)) ^ 2 + _
                                  (CadData(K, 4) - CadData(K, 2)) ^ 2)) < 899.0# Then
                    If CadData(K, 13) = 1 Or CadData(K, 13) = 2 Or CadData(K, 13) = 3 Or _
                          CadData(K, 13) = 4 Or CadData(K, 13) = 5 Or CadData(K, 13) = 6 Or _
                          CadData(K, 13) = 7 Or CadData(K, 13) = 8 Or CadData(K, 13) = 9 Then
                        If CadData(K, 8) = 1 Then
                            Sujikai900MimanChkN1 = True
                        ElseIf CadData(K, 8) = 2 Then
                            Sujikai900MimanChkN2 = True
                        ElseIf CadData(K, 8) = 3 Then
                            Sujikai900MimanChkN3 = True
                        End If
                    End If
                End If
            Next K
        End If
    End Sub

    Private Sub ToolStripヘルプ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripヘルプ.Click
        ' The prompt appears only while HozonCHK is set; its default button is No, so pressing
        ' Enter cancels and leaves the form as it was.
        If HozonCHK AndAlso _
            MessageBox.Show("保存されていないＤＡＴＡが有ります。" & vbCr & vbCr & "続けますか？", "確　認", _
                            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Return
        End If
        ' Showing the panel while disabling menus, group boxes, toolbar, board and tabs leaves the
        ' panel as the only usable part of the form.
        Panelドラッグドロップ.Visible = True
        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ToolStrip1.Enabled = False
        main_bord.Enabled = False
        TabControl1.Enabled = False
    End Sub

    ''' <summary>
    ''' Runs for both the button click and a double-click on the panel, and undoes the lockdown set
    ''' up by the help click.
    ''' </summary>
    Private Sub ButtonDragDrop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panelドラッグドロップ.DoubleClick, ButtonDragDrop.Click
        Panelドラッグドロップ.Visible = False
        ファイルToolStripMenuItem.Enabled = True
        ' The history menu is re-enabled only when KOJIFOLDACount is positive; otherwise it stays
        ' disabled after the panel closes.
        If KOJIFOLDACount > 0 Then
            読込履歴ToolStripMenuItem.Enabled = True
        End If
        編集ToolStripMenuItem.Enabled = True
        表示ToolStripMenuItem.Enabled = True
        印刷ToolStripMenuItem.Enabled = True
        環境設定ToolStripMenuItem.Enabled = True
        ヘルプToolStripMenuItem.Enabled = True
        GroupBox1.Enabled = True
        GroupBox2.Enabled = True
        ToolStrip1.Enabled = True
        main_bord.Enabled = True
        TabControl1.Enabled = True
    End Sub

End Class
