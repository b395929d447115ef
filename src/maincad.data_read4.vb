' Loads a saved drawing file into the form's shared state and refreshes the screen. The file is
' read from one of three sources, as a binary file, into two large object arrays. Values at fixed
' indexes are then copied into form-level fields and the CadData, SinData and NanameSinData
' tables. The wall and line records are renumbered and normalized, and the option buttons and
' toolbar are set to match. Any runtime error goes to a handler that closes the file and falls
' back to FileNew.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Public Sub data_read4()
        ' ChkData and LChkData each have indices 0 to 36000. They are read one after the other, so
        ' LChkData continues in the file where ChkData ends.
        Dim ChkData(36000), LChkData(36000) As Object, i, j, ii, kk As Integer, strin As String
        Dim K_LineLoad() As Object, Kaku3_Count As Object
        strin = "" : ReDim K_LineLoad(0 To 500) : Kaku3_Count = 0 : For i = 0 To 500 : K_LineLoad(i) = "" : Next i

        ' From here on, any error jumps to label 70, including a type mismatch while the values
        ' are unpacked.
        On Error GoTo 70
        Cursor.Current = Cursors.WaitCursor


        ' FileChk picks the source: 110 uses the first ListBox1 item, 111 uses RirekiName, and any
        ' other value uses the dialog's file name. Apart from the source, the three branches are
        ' identical.
        If FileChk = 110 Then

            Dim fname As String = ListBox1.Items(0).ToString

            ' Dir returns an empty string when no file matches. The jump to HRN then shows the
            ' panels again without loading anything.
            If Dir(fname, FileAttribute.Normal) = "" Then
                Cursor.Current = Cursors.Default
                MessageBox.Show("ファイルがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                GoTo HRN
            End If

            Application.DoEvents()
            Panel設計概要.Visible = False : Group上部構造評点一般.Visible = False : Group上部構造評点精密.Visible = False

            ' fileNO is a form field, so the error handler at 70 can close the same file number.
            fileNO = FreeFile()

            FileOpen(fileNO, fname, OpenMode.Binary, OpenAccess.Read)
            FileGet(fileNO, ChkData) : FileGet(fileNO, LChkData)
            FileClose(fileNO)
        ElseIf FileChk = 111 Then

            Dim fname As String = RirekiName

            If Dir(fname, FileAttribute.Normal) = "" Then
                Cursor.Current = Cursors.Default
                MessageBox.Show("ファイルがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                GoTo HRN
            End If

            Application.DoEvents()
            Panel設計概要.Visible = False : Group上部構造評点一般.Visible = False : Group上部構造評点精密.Visible = False

            fileNO = FreeFile()

            FileOpen(fileNO, fname, OpenMode.Binary, OpenAccess.Read)
            FileGet(fileNO, ChkData) : FileGet(fileNO, LChkData)
            FileClose(fileNO)

        Else

            Dim fname As String = OpenFileDialog1.FileName

            If Dir(fname, FileAttribute.Normal) = "" Then
                Cursor.Current = Cursors.Default
                MessageBox.Show("ファイルがありません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                GoTo HRN
            End If

            Application.DoEvents()
            Panel設計概要.Visible = False : Group上部構造評点一般.Visible = False : Group上部構造評点精密.Visible = False

            fileNO = FreeFile()

            FileOpen(fileNO, OpenFileDialog1.FileName, OpenMode.Binary, OpenAccess.Read)
            FileGet(fileNO, ChkData) : FileGet(fileNO, LChkData)
            FileClose(fileNO)

        End If

        ' DFSinCount keeps a copy of the SinCount value that was loaded.
        Kaidate = ChkData(22) : JibanSyurui = ChkData(23) : LineCount = ChkData(26) : Kaku4Count = ChkData(27) : SinCount = ChkData(28) : DFSinCount = SinCount
        If SinCount > 0 Then
            XSinCount = ChkData(29) : YSinCount = ChkData(30)
            ' SinData row i takes 19 values from a 20-slot block. Row 1 reads indices 22000 to
            ' 22018, and row 100 reads 23980 to 23998.
            For i = 1 To 100 : For j = 0 To 18 : SinData(i, j) = ChkData(i * 20 + 21980 + j) : Next j : Next i
        End If
        ' This block is read only for the first header tag, or for the second tag when the number
        ' that Val parses from ChkData(1), starting at character 4, is greater than 1.55. For
        ' example, "1.60" gives 1.6.
        If ChkData(0) = "壁Ｃｈｅｃｋ５" Or (ChkData(0) = "壁ＣｈｅｃｋⅡ" And Val(Trim(Mid$(ChkData(1), 4))) > 1.55) Then
            NanameSinCount = LChkData(34000)
            If NanameSinCount > 0 Then
                ' Row i reads LChkData(i*10+34000) onward, so row 1 uses 34010 to 34019 and row 20
                ' uses 34200 to 34209.
                For i = 1 To 20 : For j = 0 To 9 : NanameSinData(i, j) = LChkData(i * 10 + 34000 + j) : Next j : Next i
            End If
        End If
        DfGRID = ChkData(31) * 4
        ' Record ii sits in a 20-slot block, so ii=1 starts at 200 and ii=1000 starts at 20180.
        ' Only the first 16 slots are copied. Records with one of the listed type codes are
        ' skipped, and their CadData row is left as it was. i numbers each type-4 record in column
        ' 11, and the final count becomes KabeCount.
        i = 0 : For ii = 1 To 1000
            If ChkData(ii * 20 + 180) = 200 Or ChkData(ii * 20 + 180) = 8 Or ChkData(ii * 20 + 180) = 9 Or ChkData(ii * 20 + 180) = 6 Or ChkData(ii * 20 + 180) = 41 Then GoTo 60
            For j = 0 To 15 : CadData(ii, j) = ChkData(ii * 20 + 180 + j) : Next j
            If CadData(ii, 0) = 4 Then i = i + 1 : CadData(ii, 11) = i
60:     Next ii : KabeCount = i

        If Kaidate = 0 Then
            Radio平家建.Checked = True
        ElseIf Kaidate = 1 Then
            Radio２階建.Checked = True
        ElseIf Kaidate = 2 Then
            Radio３階建.Checked = True
        End If
        If JibanSyurui = 0 Then
            Radio１種地盤.Checked = True
        ElseIf JibanSyurui = 1 Then
            Radio２種地盤.Checked = True
        ElseIf JibanSyurui = 2 Then
            Radio３種地盤.Checked = True
        End If
        Text１間寸法.Text = Format(DfGRID, "0.0")

        ' For each kk, rows of type 5 whose column 9 equals kk are relabeled with a group number,
        ' three rows per number. For example, three rows with kk=1 all get 1, and then i becomes
        ' 2. If a kk has fewer than three rows, j carries over into the next kk.
        i = 0 : j = 0 : For kk = 1 To 50
            For ii = 1 To LineCount
                If CadData(ii, 0) = 5 And CadData(ii, 9) = kk Then
                    If j = 0 And i = 0 Then i = 1
                    j = j + 1 : CadData(ii, 9) = i
                    Kaku3Count = i
                    If j = 3 Then i = i + 1 : j = 0 : Exit For
                End If
            Next ii
        Next kk
        ' Type-4 rows are oriented. If columns 1 and 3 are equal, columns 2 and 4 are put in
        ' ascending order and the row is marked 2. If columns 2 and 4 are equal, columns 1 and 3
        ' are ordered and the row is marked 1. Otherwise the row gets 3 when the 1–3 span is at
        ' least the 2–4 span, else 4. ChkData(30000) is used as a swap temporary. For example,
        ' (5,10)-(5,2) becomes (5,2)-(5,10) and is marked 2.
        If LineCount <> 0 Then
            For ii = 1 To LineCount
                If CadData(ii, 0) = 4 Then
                    If CadData(ii, 1) = CadData(ii, 3) Then
                        If CadData(ii, 2) > CadData(ii, 4) Then ChkData(30000) = CadData(ii, 2) : CadData(ii, 2) = CadData(ii, 4) : CadData(ii, 4) = ChkData(30000)
                        CadData(ii, 12) = 2
                    ElseIf CadData(ii, 2) = CadData(ii, 4) Then
                        If CadData(ii, 1) > CadData(ii, 3) Then ChkData(30000) = CadData(ii, 1) : CadData(ii, 1) = CadData(ii, 3) : CadData(ii, 3) = ChkData(30000)
                        CadData(ii, 12) = 1
                    Else
                        If Math.Abs(CadData(ii, 1) - CadData(ii, 3)) >= Math.Abs(CadData(ii, 2) - CadData(ii, 4)) Then
                            CadData(ii, 12) = 3
                        Else
                            CadData(ii, 12) = 4
                        End If
                    End If
                    ' These assignments overwrite loaded values with fixed defaults. Column 32 is
                    ' looked up in UtinoriKabeTaka using column 8.
                    CadData(ii, 5) = 0 : CadData(ii, 6) = 2 : CadData(ii, 7) = 59 : CadData(ii, 9) = 20 : CadData(ii, 10) = 0
                    CadData(ii, 13) = 0 : CadData(ii, 14) = 0 : CadData(ii, 15) = 0 : CadData(ii, 16) = WWSetugoNo(1) : CadData(ii, 18) = 1
                    CadData(ii, 20) = 0 : CadData(ii, 21) = 0 : CadData(ii, 23) = 1 : CadData(ii, 32) = UtinoriKabeTaka(CadData(ii, 8))
                End If

            Next ii
        End If
        TabControl1.Visible = True
        TabControl1.SelectedTab = TabControl1.TabPages.Item(0)
        ToolStrip概要.Checked = True

        ToolStrip概要.Image = My.Resources.Settei2

        ToolStrip１階.Image = My.Resources.K1f1
        ToolStrip２階.Image = My.Resources.K2f1
        ToolStrip３階.Image = My.Resources.K3f1
        ToolStrip計算結果.Image = My.Resources.keisan01
        ToolStripＸ方向軸組.Image = My.Resources.Xjiku1
        ToolStripＹ方向軸組.Image = My.Resources.Yjiku1
        ToolStrip斜め軸組.Image = My.Resources.Njiku1

        ' Kaidate 0 enables only the first floor button, 1 enables the first two, and 2 enables
        ' all three.
        Select Case Kaidate
            Case 0
                ToolStrip１階.Enabled = True : ToolStrip２階.Enabled = False : ToolStrip３階.Enabled = False
            Case 1
                ToolStrip１階.Enabled = True : ToolStrip２階.Enabled = True : ToolStrip３階.Enabled = False
            Case 2
                ToolStrip１階.Enabled = True : ToolStrip２階.Enabled = True : ToolStrip３階.Enabled = True
        End Select
        ' After a successful load, HozonCHK is False and that value is copied into the six other
        ' flags.
        SaisyoChk = True : HozonCHK = False : stuvwxy = HozonCHK : stuuwxy = HozonCHK : stuvvxy = HozonCHK : stuvxxy = HozonCHK
        sttvwxy = HozonCHK : stuwwxy = HozonCHK : GaiyoSetteiCHK = False
        Cursor.Current = Cursors.Default
' Both a successful load and a missing file reach HRN. Exit Sub keeps the error handler below from
' running.
HRN:    Label支持１階面1.Text = ""
        Panel設計概要.Visible = True : Group上部構造評点一般.Visible = True : Exit Sub
70:     FileClose(fileNO) : Cursor.Current = Cursors.Default
        If SaisyoYomiChk = False Then MessageBox.Show("読込ファイルの形式が違います。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Panel進捗.Visible = False : GamenHyojiChk = True : Call FileNew() : GamenHyojiChk = False

    End Sub
End Class
