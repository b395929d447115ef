' Keeps a most-recent-first list of up to 20 text entries in the shared KOJIFOLDA array and
' KOJIFOLDACount, and shows it in twenty fixed menu items. The list is stored in 読込記録.dat under
' KihonFolder, one entry per line. 読込記録読込 fills the array from that file and 読込記録保存 writes it back
' in index order. 読込リスト作成 puts RirekiName at index 0 and drops any other copy of it. 履歴リスト読込
' redraws the menu from the array. The clear handler empties the file, the array and the menu
' together.
Imports System.IO

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hides every item first, so entries left over from a longer earlier list vanish, then shows
    ''' one item per entry with its text trimmed.
    ''' </summary>
    Private Sub 履歴リスト読込()
        読込履歴ToolStripMenuItem.Enabled = False
        読込履歴01ToolStripMenuItem.Visible = False
        読込履歴02ToolStripMenuItem.Visible = False
        読込履歴03ToolStripMenuItem.Visible = False
        読込履歴04ToolStripMenuItem.Visible = False
        読込履歴05ToolStripMenuItem.Visible = False
        読込履歴06ToolStripMenuItem.Visible = False
        読込履歴07ToolStripMenuItem.Visible = False
        読込履歴08ToolStripMenuItem.Visible = False
        読込履歴09ToolStripMenuItem.Visible = False
        読込履歴10ToolStripMenuItem.Visible = False
        読込履歴11ToolStripMenuItem.Visible = False
        読込履歴12ToolStripMenuItem.Visible = False
        読込履歴13ToolStripMenuItem.Visible = False
        読込履歴14ToolStripMenuItem.Visible = False
        読込履歴15ToolStripMenuItem.Visible = False
        読込履歴16ToolStripMenuItem.Visible = False
        読込履歴17ToolStripMenuItem.Visible = False
        読込履歴18ToolStripMenuItem.Visible = False
        読込履歴19ToolStripMenuItem.Visible = False
        読込履歴20ToolStripMenuItem.Visible = False
        読込履歴クリアToolStripMenuItem.Visible = False

        ' With a count of zero the parent menu stays disabled and the clear item stays hidden.
        If KOJIFOLDACount > 0 Then
            For i = 0 To KOJIFOLDACount - 1
                ' Index i fills item i+1. A count above 20 finds no matching branch, so only the
                ' first twenty entries can appear.
                If i = 0 Then
                    読込履歴01ToolStripMenuItem.Visible = True
                    読込履歴01ToolStripMenuItem.Text = Trim(KOJIFOLDA(0))
                ElseIf i = 1 Then
                    読込履歴02ToolStripMenuItem.Visible = True
                    読込履歴02ToolStripMenuItem.Text = Trim(KOJIFOLDA(1))
                ElseIf i = 2 Then
                    読込履歴03ToolStripMenuItem.Visible = True
                    読込履歴03ToolStripMenuItem.Text = Trim(KOJIFOLDA(2))
                ElseIf i = 3 Then
                    読込履歴04ToolStripMenuItem.Visible = True
                    読込履歴04ToolStripMenuItem.Text = Trim(KOJIFOLDA(3))
                ElseIf i = 4 Then
                    読込履歴05ToolStripMenuItem.Visible = True
                    読込履歴05ToolStripMenuItem.Text = Trim(KOJIFOLDA(4))
                ElseIf i = 5 Then
                    読込履歴06ToolStripMenuItem.Visible = True
                    読込履歴06ToolStripMenuItem.Text = Trim(KOJIFOLDA(5))
                ElseIf i = 6 Then
                    読込履歴07ToolStripMenuItem.Visible = True
                    読込履歴07ToolStripMenuItem.Text = Trim(KOJIFOLDA(6))
                ElseIf i = 7 Then
                    読込履歴08ToolStripMenuItem.Visible = True
                    読込履歴08ToolStripMenuItem.Text = Trim(KOJIFOLDA(7))
                ElseIf i = 8 Then
                    読込履歴09ToolStripMenuItem.Visible = True
                    読込履歴09ToolStripMenuItem.Text = Trim(KOJIFOLDA(8))
                ElseIf i = 9 Then
                    読込履歴10ToolStripMenuItem.Visible = True
                    読込履歴10ToolStripMenuItem.Text = Trim(KOJIFOLDA(9))
                ElseIf i = 10 Then
                    読込履歴11ToolStripMenuItem.Visible = True
                    読込履歴11ToolStripMenuItem.Text = Trim(KOJIFOLDA(10))
                ElseIf i = 11 Then
                    読込履歴12ToolStripMenuItem.Visible = True
                    読込履歴12ToolStripMenuItem.Text = Trim(KOJIFOLDA(11))
                ElseIf i = 12 Then
                    読込履歴13ToolStripMenuItem.Visible = True
                    読込履歴13ToolStripMenuItem.Text = Trim(KOJIFOLDA(12))
                ElseIf i = 13 Then
                    読込履歴14ToolStripMenuItem.Visible = True
                    読込履歴14ToolStripMenuItem.Text = Trim(KOJIFOLDA(13))
                ElseIf i = 14 Then
                    読込履歴15ToolStripMenuItem.Visible = True
                    読込履歴15ToolStripMenuItem.Text = Trim(KOJIFOLDA(14))
                ElseIf i = 15 Then
                    読込履歴16ToolStripMenuItem.Visible = True
                    読込履歴16ToolStripMenuItem.Text = Trim(KOJIFOLDA(15))
                ElseIf i = 16 Then
                    読込履歴17ToolStripMenuItem.Visible = True
                    読込履歴17ToolStripMenuItem.Text = Trim(KOJIFOLDA(16))
                ElseIf i = 17 Then
                    読込履歴18ToolStripMenuItem.Visible = True
                    読込履歴18ToolStripMenuItem.Text = Trim(KOJIFOLDA(17))
                ElseIf i = 18 Then
                    読込履歴19ToolStripMenuItem.Visible = True
                    読込履歴19ToolStripMenuItem.Text = Trim(KOJIFOLDA(18))
                ElseIf i = 19 Then
                    読込履歴20ToolStripMenuItem.Visible = True
                    読込履歴20ToolStripMenuItem.Text = Trim(KOJIFOLDA(19))
                End If
            Next

            読込履歴クリアToolStripMenuItem.Visible = True
            読込履歴ToolStripMenuItem.Enabled = True

        End If

    End Sub

    Private Sub 読込履歴クリアToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 読込履歴クリアToolStripMenuItem.Click
        Dim i As Integer
        Dim name1 As String
        ' Choosing No returns before anything is touched, so the file, the array and the menu stay
        ' as they were.
        If MessageBox.Show("全読込履歴を削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then Exit Sub

        ' Dir returns an empty string when no normal file matches, so the delete runs only when
        ' the file exists.
        name1 = Dir(KihonFolder & "\読込記録.dat", FileAttribute.Normal)
        If name1 <> "" Then
            ' FozonHenkoChk2 picks File.Delete or Kill; both remove the same file.
            If FozonHenkoChk2 = True Then
                File.Delete(KihonFolder & "\読込記録.dat")
            Else
                Kill(KihonFolder & "\読込記録.dat")
            End If
        End If

        ' Emptying all 20 slots and zeroing the count leaves the same state that 読込記録読込 produces
        ' when the file is missing.
        For i = 0 To 19
            KOJIFOLDA(i) = ""
        Next
        KOJIFOLDACount = 0

        読込履歴ToolStripMenuItem.Enabled = False
        読込履歴01ToolStripMenuItem.Visible = False
        読込履歴02ToolStripMenuItem.Visible = False
        読込履歴03ToolStripMenuItem.Visible = False
        読込履歴04ToolStripMenuItem.Visible = False
        読込履歴05ToolStripMenuItem.Visible = False
        読込履歴06ToolStripMenuItem.Visible = False
        読込履歴07ToolStripMenuItem.Visible = False
        読込履歴08ToolStripMenuItem.Visible = False
        読込履歴09ToolStripMenuItem.Visible = False
        読込履歴10ToolStripMenuItem.Visible = False
        読込履歴11ToolStripMenuItem.Visible = False
        読込履歴12ToolStripMenuItem.Visible = False
        読込履歴13ToolStripMenuItem.Visible = False
        読込履歴14ToolStripMenuItem.Visible = False
        読込履歴15ToolStripMenuItem.Visible = False
        読込履歴16ToolStripMenuItem.Visible = False
        読込履歴17ToolStripMenuItem.Visible = False
        読込履歴18ToolStripMenuItem.Visible = False
        読込履歴19ToolStripMenuItem.Visible = False
        読込履歴20ToolStripMenuItem.Visible = False
        読込履歴クリアToolStripMenuItem.Visible = False
    End Sub

    ''' <summary>
    ''' The new array holds RirekiName at index 0, followed by the older entries in their old order.
    ''' </summary>
    Private Sub 読込リスト作成()
        Dim i As Integer
        Dim KOJIFOLDACount2 As Integer
        Dim KOJIFOLDA2 As String = ""
        Dim KOJIFOLDA9(19) As String
        For i = 0 To 19
            KOJIFOLDA9(i) = ""
        Next

        ' Slot 0 of the work array is kept for RirekiName, so the copied entries start at slot 1.
        KOJIFOLDACount2 = 1
        For i = 0 To KOJIFOLDACount - 1
            ' Drops empty slots and earlier copies of RirekiName, so the name appears only once.
            ' The match is exact and untrimmed.
            If KOJIFOLDA(i) = RirekiName Or KOJIFOLDA(i) = "" Then
                'スキップ
            Else
                KOJIFOLDA9(KOJIFOLDACount2) = KOJIFOLDA(i)
                KOJIFOLDACount2 = KOJIFOLDACount2 + 1
            End If
            ' Stops after 19 copied entries, so the total never goes above 20. With 20 older
            ' entries and no match, the last one is dropped.
            If KOJIFOLDACount2 = 20 Then
                Exit For
            End If
        Next

        For i = 0 To 19
            KOJIFOLDA(i) = ""
        Next
        ' The count is 1 plus the number copied. Example: [A,B,C] with RirekiName B copies A and
        ' C, the count becomes 3, and the result is [B,A,C]. With RirekiName D the result is
        ' [D,A,B,C] and the count is 4.
        KOJIFOLDACount = KOJIFOLDACount2
        For i = 1 To KOJIFOLDACount - 1
            KOJIFOLDA(i) = KOJIFOLDA9(i)
        Next
        ' Set after the clearing loop, which would otherwise blank it.
        KOJIFOLDA(0) = RirekiName

    End Sub

    Private Sub 読込記録読込()
        Dim i As Integer
        Dim name1, a1 As String
        Dim Num1 As Integer
        Dim KOJIFOLDA2 As String = ""
        name1 = ""
        a1 = ""
        i = 0
        Num1 = 0

        ' Any runtime error from here on, such as a failed open or read, jumps to ErrorHandler.
        On Error GoTo ErrorHandler

        ' Resetting first means a missing or short file leaves no stale entries behind.
        For i = 0 To 19
            KOJIFOLDA(i) = ""
        Next
        KOJIFOLDACount = 0

        name1 = KihonFolder & "\読込記録.dat"
        KOJIFOLDA2 = Dir(name1, FileAttribute.Normal)
        Num1 = 0
        ' A missing file leaves the list empty and the parent menu disabled.
        If KOJIFOLDA2 <> "" Then
            ' fileNO is a class-level field, shared with 読込記録保存 and with both error handlers.
            fileNO = FreeFile()

            FileOpen(fileNO, name1, OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)
            ' Reads at most 20 lines and ignores the rest. An empty file gives a count of 0. A
            ' blank line becomes an empty entry that still counts; 読込リスト作成 drops such entries
            ' later.
            While EOF(fileNO) = False
                KOJIFOLDA(Num1) = LineInput(fileNO)
                Num1 = Num1 + 1
                If Num1 = 20 Then
                    Exit While
                End If
            End While
            FileClose(fileNO)
            KOJIFOLDACount = Num1
        Else
            読込履歴ToolStripMenuItem.Enabled = False
        End If
        Exit Sub

' Any read error throws the whole list away rather than keeping the lines already read.
ErrorHandler:
        FileClose(fileNO)
        MessageBox.Show("読込記録ファイルに不具合が、生じています。" & vbCr & vbCr & "今までの読込記録を、破棄します。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        ' Deleting the file stops the next load from meeting the same error.
        File.Delete(name1)

        For i = 0 To 19
            KOJIFOLDA(i) = ""
        Next
        KOJIFOLDACount = 0
        読込履歴ToolStripMenuItem.Enabled = False
    End Sub

    ''' <summary>
    ''' Replaces the file with the current KOJIFOLDACount entries of KOJIFOLDA.
    ''' </summary>
    Private Sub 読込記録保存()
        Dim i As Integer
        Dim name1, a1 As String
        Dim Num1 As Integer
        name1 = ""
        a1 = ""
        i = 0
        Num1 = 0

        On Error GoTo ErrorHandler

        name1 = KihonFolder & "\読込記録.dat"
        a1 = Dir(name1, FileAttribute.Normal)
        ' Any existing file is removed before it is reopened for output.
        If a1 <> "" Then
            If FozonHenkoChk2 = True Then
                File.Delete(name1)
            Else
                Kill(name1)
            End If
        End If

        fileNO = FreeFile()
        FileOpen(fileNO, name1, OpenMode.Output, OpenAccess.Default, OpenShare.Default, -1)
        ' Entries are written from index 0 up, which is the order 読込記録読込 reads them back. A count
        ' of zero writes an empty file.
        For i = 0 To KOJIFOLDACount - 1
            PrintLine(fileNO, KOJIFOLDA(i))
        Next
        FileClose(fileNO)
        Exit Sub

' If the write fails, the file is deleted so that a partly written list is never read back. The
' array in memory is left as it was.
ErrorHandler:
        FileClose(fileNO)
        MessageBox.Show("読込記録ファイルに不具合が、生じています。" & vbCr & vbCr & "今までの読込記録を、破棄します。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        a1 = Dir(name1, FileAttribute.Normal)
        If a1 <> "" Then
            If FozonHenkoChk2 = True Then
                File.Delete(name1)
            Else
                Kill(name1)
            End If
        End If
    End Sub

End Class
