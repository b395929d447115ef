' Fills the ground and foundation note box from a sample data file, and applies an origin move to
' the module's shared coordinate arrays. The sample loader prefers the copy in KihonFolder. If
' that copy is missing or fails to read, it copies the default from the application's startup
' folder and reads that instead. The origin routine adds GentenIDOX and GentenIDOY to stored
' points in place. It works on the DXF background sets or on the drawing arrays depending on the
' background-data menu item, and on every floor or only the current floor Kaisu depending on
' GenTenIDO_AllCHK.
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Text

Partial Module Module1

    ''' <summary>
    ''' Loads the first element of the sample file into maincad's text box. The KihonFolder copy is
    ''' read if it exists; if reading it fails, it is deleted, and the default from the startup
    ''' folder is copied over and read. When neither file exists, a warning is shown and the box
    ''' stays empty.
    ''' </summary>
    Public Sub サンプルファイル読込()
        ' Eleven untyped elements, indices 0 to 10, which FileGet fills in order from the binary
        ' file; only element 0 is used afterwards.
        Dim SampleData(10) '固定配列へ変更

        ' Any runtime error from here on jumps to SampleERR, including errors raised by the
        ' fallback copy further down.
        On Error GoTo SampleERR

        ' Cleared first so that a failed or missing load leaves the box blank rather than showing
        ' earlier text.
        maincad.Text地盤基礎サンプル.Text = ""

        Const SampleFILE = "\サンプル.dat"

        Dim FileNumber As Integer     'ファイル番号

        ' Dir returns a non-empty name only when the file exists, so a missing user copy skips
        ' straight to the default-copy step below.
        If Dir(KihonFolder + SampleFILE) <> "" Then
            FileNumber = FreeFile()     'ファイル番号を取得
            ' Read-only binary access; FileGet then reads each array element in sequence from the
            ' start of the file.
            FileOpen(FileNumber, KihonFolder + SampleFILE, OpenMode.Binary, OpenAccess.Read)
            FileGet(FileNumber, SampleData)
            FileClose(FileNumber)
            maincad.Text地盤基礎サンプル.Text = SampleData(0)
            ' A successful read ends here; without this exit, control would run into the error
            ' block and delete a good file.
            Exit Sub

' Reached only through On Error. There is no Resume, so after deleting the file, control falls out
' of the If into the default-copy step.
SampleERR:
            ' The failed read may have left FileNumber open, so it is closed before the file is
            ' deleted.
            FileClose(FileNumber)
            MessageBox.Show(SampleFILE + " に不具合が、生じています。" + vbCr + vbCr + "今までの " + SampleFILE + " を破棄し、" + vbCr + "デフォルトの " + SampleFILE + " で読み込みます。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Removing the broken copy lets the step below write a fresh one from the startup
            ' folder.
            IO.File.Delete(KihonFolder + SampleFILE)
        End If

        If Dir(Application.StartupPath + SampleFILE) <> "" Then
            ' When FozonHenkoChk2 is set, IO.File.Copy with overwrite True replaces any file
            ' already in KihonFolder; otherwise the VB FileCopy is used.
            If FozonHenkoChk2 Then
                'すでに存在している場合でも上書き
                IO.File.Copy(Application.StartupPath + SampleFILE, KihonFolder + SampleFILE, True)
            Else
                FileCopy(Application.StartupPath + SampleFILE, KihonFolder + SampleFILE)
            End If

            ' Same read as above, now on the freshly copied file in KihonFolder rather than on the
            ' startup copy.
            FileNumber = FreeFile()     'ファイル番号を取得
            FileOpen(FileNumber, KihonFolder + SampleFILE, OpenMode.Binary, OpenAccess.Read)
            FileGet(FileNumber, SampleData)
            FileClose(FileNumber)
            maincad.Text地盤基礎サンプル.Text = SampleData(0)
            Exit Sub
        Else
            ' Only reached when the startup folder has no default file; the box keeps the empty
            ' text set at the start.
            MessageBox.Show("地盤・基礎の診断の注意事項用　サンプル.dat が見つかりません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    ''' <summary>
    ''' Adds the origin offset GentenIDOX and GentenIDOY to stored coordinates. The offset is not
    ''' reset here, so calling twice moves the data twice. With the background-data menu item
    ''' checked, only the DXF background sets move. Otherwise only the drawing arrays and the
    ''' table-3 header cells move.
    ''' </summary>
    Public Sub GentenIDOALL()
        Dim LINECNT As Integer
        Dim SinCnt As Integer

        ' The two branches are exclusive: while background data is shown, CadData, SinData,
        ' NanameSinData, JusokuData and the tables are left untouched.
        If maincad.バックデータ表示ToolStripMenuItem.Checked = True Then

            ' All-floors mode shifts each of the three DXF sets; otherwise only the set numbered
            ' Kaisu moves, and a Kaisu outside 1 to 3 moves nothing.
            If GenTenIDO_AllCHK = True Then

                'DXFバックデータ1
                If DxfData1count > 0 Then
                    ' Rows run from 1 to the count, so row 0 is never shifted. Column 0 is the
                    ' element type: type 1 has two points in columns 1–2 and 3–4, types 2 and 3
                    ' one point in columns 1–2, and other types are skipped. Example: a type 1 row
                    ' (0, 0, 100, 50) with offset (10, -5) becomes (10, -5, 110, 45).
                    For LINECNT = 1 To DxfData1count
                        If DxfData1(LINECNT, 0) = 1 Then
                            DxfData1(LINECNT, 1) = DxfData1(LINECNT, 1) + GentenIDOX
                            DxfData1(LINECNT, 3) = DxfData1(LINECNT, 3) + GentenIDOX
                            DxfData1(LINECNT, 2) = DxfData1(LINECNT, 2) + GentenIDOY
                            DxfData1(LINECNT, 4) = DxfData1(LINECNT, 4) + GentenIDOY
                        ElseIf DxfData1(LINECNT, 0) = 2 Then
                            DxfData1(LINECNT, 1) = DxfData1(LINECNT, 1) + GentenIDOX
                            DxfData1(LINECNT, 2) = DxfData1(LINECNT, 2) + GentenIDOY
                        ElseIf DxfData1(LINECNT, 0) = 3 Then
                            DxfData1(LINECNT, 1) = DxfData1(LINECNT, 1) + GentenIDOX
                            DxfData1(LINECNT, 2) = DxfData1(LINECNT, 2) + GentenIDOY
                        End If
                    Next
                End If

                'DXFバックデータ2
                If DxfData2count > 0 Then
                    ' Same per-type rule as set 1, applied to the second background set.
                    For LINECNT = 1 To DxfData2count
                        If DxfData2(LINECNT, 0) = 1 Then
                            DxfData2(LINECNT, 1) = DxfData2(LINECNT, 1) + GentenIDOX
                            DxfData2(LINECNT, 3) = DxfData2(LINECNT, 3) + GentenIDOX
                            DxfData2(LINECNT, 2) = DxfData2(LINECNT, 2) + GentenIDOY
                            DxfData2(LINECNT, 4) = DxfData2(LINECNT, 4) + GentenIDOY
                        ElseIf DxfData2(LINECNT, 0) = 2 Then
                            DxfData2(LINECNT, 1) = DxfData2(LINECNT, 1) + GentenIDOX
                            DxfData2(LINECNT, 2) = DxfData2(LINECNT, 2) + GentenIDOY
                        ElseIf DxfData2(LINECNT, 0) = 3 Then
                            DxfData2(LINECNT, 1) = DxfData2(LINECNT, 1) + GentenIDOX
                            DxfData2(LINECNT, 2) = DxfData2(LINECNT, 2) + GentenIDOY
                        End If
                    Next
                End If

                'DXFバックデータ3
                If DxfData3count > 0 Then
                    ' Same per-type rule as set 1, applied to the third background set.
                    For LINECNT = 1 To DxfData3count
                        If DxfData3(LINECNT, 0) = 1 Then
                            DxfData3(LINECNT, 1) = DxfData3(LINECNT, 1) + GentenIDOX
                            DxfData3(LINECNT, 3) = DxfData3(LINECNT, 3) + GentenIDOX
                            DxfData3(LINECNT, 2) = DxfData3(LINECNT, 2) + GentenIDOY
                            DxfData3(LINECNT, 4) = DxfData3(LINECNT, 4) + GentenIDOY
                        ElseIf DxfData3(LINECNT, 0) = 2 Then
                            DxfData3(LINECNT, 1) = DxfData3(LINECNT, 1) + GentenIDOX
                            DxfData3(LINECNT, 2) = DxfData3(LINECNT, 2) + GentenIDOY
                        ElseIf DxfData3(LINECNT, 0) = 3 Then
                            DxfData3(LINECNT, 1) = DxfData3(LINECNT, 1) + GentenIDOX
                            DxfData3(LINECNT, 2) = DxfData3(LINECNT, 2) + GentenIDOY
                        End If
                    Next
                End If

            ElseIf Kaisu = 1 Then

                'DXFバックデータ1
                If DxfData1count > 0 Then
                    ' Current floor 1 gets the same pass over DxfData1 as the all-floors case.
                    For LINECNT = 1 To DxfData1count
                        If DxfData1(LINECNT, 0) = 1 Then
                            DxfData1(LINECNT, 1) = DxfData1(LINECNT, 1) + GentenIDOX
                            DxfData1(LINECNT, 3) = DxfData1(LINECNT, 3) + GentenIDOX
                            DxfData1(LINECNT, 2) = DxfData1(LINECNT, 2) + GentenIDOY
                            DxfData1(LINECNT, 4) = DxfData1(LINECNT, 4) + GentenIDOY
                        ElseIf DxfData1(LINECNT, 0) = 2 Then
                            DxfData1(LINECNT, 1) = DxfData1(LINECNT, 1) + GentenIDOX
                            DxfData1(LINECNT, 2) = DxfData1(LINECNT, 2) + GentenIDOY
                        ElseIf DxfData1(LINECNT, 0) = 3 Then
                            DxfData1(LINECNT, 1) = DxfData1(LINECNT, 1) + GentenIDOX
                            DxfData1(LINECNT, 2) = DxfData1(LINECNT, 2) + GentenIDOY
                        End If
                    Next
                End If
            ElseIf Kaisu = 2 Then
                'DXFバックデータ2
                If DxfData2count > 0 Then
                    ' Current floor 2 gets the same pass over DxfData2.
                    For LINECNT = 1 To DxfData2count
                        If DxfData2(LINECNT, 0) = 1 Then
                            DxfData2(LINECNT, 1) = DxfData2(LINECNT, 1) + GentenIDOX
                            DxfData2(LINECNT, 3) = DxfData2(LINECNT, 3) + GentenIDOX
                            DxfData2(LINECNT, 2) = DxfData2(LINECNT, 2) + GentenIDOY
                            DxfData2(LINECNT, 4) = DxfData2(LINECNT, 4) + GentenIDOY
                        ElseIf DxfData2(LINECNT, 0) = 2 Then
                            DxfData2(LINECNT, 1) = DxfData2(LINECNT, 1) + GentenIDOX
                            DxfData2(LINECNT, 2) = DxfData2(LINECNT, 2) + GentenIDOY
                        ElseIf DxfData2(LINECNT, 0) = 3 Then
                            DxfData2(LINECNT, 1) = DxfData2(LINECNT, 1) + GentenIDOX
                            DxfData2(LINECNT, 2) = DxfData2(LINECNT, 2) + GentenIDOY
                        End If
                    Next
                End If
            ElseIf Kaisu = 3 Then
                'DXFバックデータ3
                If DxfData3count > 0 Then
                    ' Current floor 3 gets the same pass over DxfData3.
                    For LINECNT = 1 To DxfData3count
                        If DxfData3(LINECNT, 0) = 1 Then
                            DxfData3(LINECNT, 1) = DxfData3(LINECNT, 1) + GentenIDOX
                            DxfData3(LINECNT, 3) = DxfData3(LINECNT, 3) + GentenIDOX
                            DxfData3(LINECNT, 2) = DxfData3(LINECNT, 2) + GentenIDOY
                            DxfData3(LINECNT, 4) = DxfData3(LINECNT, 4) + GentenIDOY
                        ElseIf DxfData3(LINECNT, 0) = 2 Then
                            DxfData3(LINECNT, 1) = DxfData3(LINECNT, 1) + GentenIDOX
                            DxfData3(LINECNT, 2) = DxfData3(LINECNT, 2) + GentenIDOY
                        ElseIf DxfData3(LINECNT, 0) = 3 Then
                            DxfData3(LINECNT, 1) = DxfData3(LINECNT, 1) + GentenIDOX
                            DxfData3(LINECNT, 2) = DxfData3(LINECNT, 2) + GentenIDOY
                        End If
                    Next
                End If
            End If

        Else


            ' All-floors mode moves every row regardless of its floor column; the single-floor
            ' branch below filters on column 8 instead.
            If GenTenIDO_AllCHK = True Then
                '間仕切ラインデータ
                If LineCount <> 0 Then
                    ' Both endpoints of each partition line, columns 1 to 4, move by the full
                    ' offset.
                    For SinCnt = 1 To LineCount

                        CadData(SinCnt, 1) = CadData(SinCnt, 1) + GentenIDOX
                        CadData(SinCnt, 3) = CadData(SinCnt, 3) + GentenIDOX
                        CadData(SinCnt, 2) = CadData(SinCnt, 2) + GentenIDOY
                        CadData(SinCnt, 4) = CadData(SinCnt, 4) + GentenIDOY

                    Next
                End If

                '新規立面データ
                If SinCount <> 0 Then
                    For SinCnt = 1 To SinCount

                        ' Type 1 rows get only the X offset on columns 1 and 3, type 2 rows only
                        ' the Y offset on columns 2 and 4, and other types are unchanged. Example:
                        ' a type 1 row (100, 50, 300, 50) with offset (10, 20) becomes (110, 50,
                        ' 310, 50).
                        If SinData(SinCnt, 0) = 1 Then          '水平線なら
                            SinData(SinCnt, 1) = SinData(SinCnt, 1) + GentenIDOX
                            SinData(SinCnt, 3) = SinData(SinCnt, 3) + GentenIDOX
                        ElseIf SinData(SinCnt, 0) = 2 Then      '鉛直線なら
                            SinData(SinCnt, 2) = SinData(SinCnt, 2) + GentenIDOY
                            SinData(SinCnt, 4) = SinData(SinCnt, 4) + GentenIDOY
                        End If

                    Next
                End If


                '斜め新規立面データ
                If NanameSinCount <> 0 Then
                    ' Diagonal lines have no type split: both points move in X and in Y.
                    For SinCnt = 1 To NanameSinCount

                        NanameSinData(SinCnt, 1) = NanameSinData(SinCnt, 1) + GentenIDOX
                        NanameSinData(SinCnt, 3) = NanameSinData(SinCnt, 3) + GentenIDOX
                        NanameSinData(SinCnt, 2) = NanameSinData(SinCnt, 2) + GentenIDOY
                        NanameSinData(SinCnt, 4) = NanameSinData(SinCnt, 4) + GentenIDOY

                    Next
                End If


                '住戸
                If JusokuCount <> 0 Then
                    ' Every dwelling row moves both points, with no floor filter in this mode.
                    For SinCnt = 1 To JusokuCount

                        JusokuData(SinCnt, 1) = JusokuData(SinCnt, 1) + GentenIDOX
                        JusokuData(SinCnt, 3) = JusokuData(SinCnt, 3) + GentenIDOX
                        JusokuData(SinCnt, 2) = JusokuData(SinCnt, 2) + GentenIDOY
                        JusokuData(SinCnt, 4) = JusokuData(SinCnt, 4) + GentenIDOY

                    Next
                End If

                '■表３関連付け ' 090911
                If (Kaisu = 1) Or (Kaisu = 2) Then
                    ' Both tables' header cells shift when Kaisu is 1 or 2. X values sit in column
                    ' 0 from row 2 on, and Y values in row 0 from column 2 on; cells 0 and 1 are
                    ' never touched. A SetugoTenX or SetugoTenY of zero runs no iterations.
                    For SinCnt = 0 To SetugoTenX - 1
                        ' Val turns the stored cell into a number before adding; for example
                        ' "1500" with an offset of 100 stores 1600. A cell Val cannot read counts
                        ' as 0.
                        Hyo3Kekka1(SinCnt + 2, 0) = Val(Hyo3Kekka1(SinCnt + 2, 0)) + GentenIDOX
                        Hyo3Kekka2(SinCnt + 2, 0) = Val(Hyo3Kekka2(SinCnt + 2, 0)) + GentenIDOX
                    Next
                    For SinCnt = 0 To SetugoTenY - 1
                        Hyo3Kekka1(0, SinCnt + 2) = Val(Hyo3Kekka1(0, SinCnt + 2)) + GentenIDOY
                        Hyo3Kekka2(0, SinCnt + 2) = Val(Hyo3Kekka2(0, SinCnt + 2)) + GentenIDOY
                    Next
                End If

            Else

                '間仕切ラインデータ
                If LineCount <> 0 Then
                    For SinCnt = 1 To LineCount
                        ' Only partition lines whose column 8 equals the current floor Kaisu move.
                        If CadData(SinCnt, 8) = Kaisu Then
                            CadData(SinCnt, 1) = CadData(SinCnt, 1) + GentenIDOX
                            CadData(SinCnt, 3) = CadData(SinCnt, 3) + GentenIDOX
                            CadData(SinCnt, 2) = CadData(SinCnt, 2) + GentenIDOY
                            CadData(SinCnt, 4) = CadData(SinCnt, 4) + GentenIDOY
                        End If
                    Next
                End If

                '新規立面データ
                If Kaisu = 1 Then
                    '新規立面データ
                    If SinCount <> 0 Then
                        ' SinData and NanameSinData have no floor filter here; they move only when
                        ' the current floor is 1 and stay put on any other floor.
                        For SinCnt = 1 To SinCount

                            If SinData(SinCnt, 0) = 1 Then          '水平線なら
                                SinData(SinCnt, 1) = SinData(SinCnt, 1) + GentenIDOX
                                SinData(SinCnt, 3) = SinData(SinCnt, 3) + GentenIDOX
                            ElseIf SinData(SinCnt, 0) = 2 Then      '鉛直線なら
                                SinData(SinCnt, 2) = SinData(SinCnt, 2) + GentenIDOY
                                SinData(SinCnt, 4) = SinData(SinCnt, 4) + GentenIDOY
                            End If

                        Next
                    End If

                    '斜め新規立面データ
                    If NanameSinCount <> 0 Then
                        For SinCnt = 1 To NanameSinCount

                            NanameSinData(SinCnt, 1) = NanameSinData(SinCnt, 1) + GentenIDOX
                            NanameSinData(SinCnt, 3) = NanameSinData(SinCnt, 3) + GentenIDOX
                            NanameSinData(SinCnt, 2) = NanameSinData(SinCnt, 2) + GentenIDOY
                            NanameSinData(SinCnt, 4) = NanameSinData(SinCnt, 4) + GentenIDOY

                        Next
                    End If
                End If


                '住戸
                If JusokuCount <> 0 Then
                    For SinCnt = 1 To JusokuCount
                        ' Same floor filter on column 8 as the partition lines above.
                        If JusokuData(SinCnt, 8) = Kaisu Then
                            JusokuData(SinCnt, 1) = JusokuData(SinCnt, 1) + GentenIDOX
                            JusokuData(SinCnt, 3) = JusokuData(SinCnt, 3) + GentenIDOX
                            JusokuData(SinCnt, 2) = JusokuData(SinCnt, 2) + GentenIDOY
                            JusokuData(SinCnt, 4) = JusokuData(SinCnt, 4) + GentenIDOY
                        End If
                    Next
                End If

                '■表３関連付け ' 090911
                If Kaisu = 1 Then

                    ' Floor 1 adjusts only Hyo3Kekka1's headers, using the same cell layout and
                    ' Val conversion as the all-floors case.
                    For SinCnt = 0 To SetugoTenX - 1
                        Hyo3Kekka1(SinCnt + 2, 0) = Val(Hyo3Kekka1(SinCnt + 2, 0)) + GentenIDOX
                    Next
                    For SinCnt = 0 To SetugoTenY - 1
                        Hyo3Kekka1(0, SinCnt + 2) = Val(Hyo3Kekka1(0, SinCnt + 2)) + GentenIDOY
                    Next

                ElseIf Kaisu = 2 Then

                    ' Floor 2 adjusts only Hyo3Kekka2's headers; any other floor leaves both
                    ' tables unchanged.
                    For SinCnt = 0 To SetugoTenX - 1
                        Hyo3Kekka2(SinCnt + 2, 0) = Val(Hyo3Kekka2(SinCnt + 2, 0)) + GentenIDOX
                    Next
                    For SinCnt = 0 To SetugoTenY - 1
                        Hyo3Kekka2(0, SinCnt + 2) = Val(Hyo3Kekka2(0, SinCnt + 2)) + GentenIDOY
                    Next

                End If
            End If

        End If   'バックデータ表示チェック

    End Sub

End Module
