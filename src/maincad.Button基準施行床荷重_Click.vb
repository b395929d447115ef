' Prepares and opens the detailed floor-load settings panel. The button handler locks the menus
' and main controls, copies saved values from the Sekoreikaju array into the panel's text boxes,
' and clears the fields for floors the building lacks. It also fills the rigidity and snow fields
' from shared settings, then loads the house weight table into WorkSeko through 簡易重量ファイル. That
' loader sets YosoUmuChk only when the table cannot be obtained, and the handler reads the flag
' afterwards to choose between showing the panel and closing the form. The loader reads the copy
' under KihonFolder first, falls back to copying the one beside the executable, and retries once
' after deleting a copy that fails to read.
Imports System.IO
Partial Public Class maincad
    Inherits System.Windows.Forms.Form
    '----------------------------------------------------------------------------------------
    Private Sub Button基準施行床荷重_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        表示２ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False

        ' The menus and main input areas disabled here are not re-enabled anywhere in this
        ' handler, so the panel shown at the end is the only part left usable.
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ' DoEvents lets the disabled state paint before the long run of text box assignments
        ' below.
        Application.DoEvents()    '軽量化

        Panel入力状態.Enabled = False
        ToolStrip1.Enabled = False
        TabControl1.Enabled = False

        ' Each saved entry is copied only when Val reads it as a positive number, and Val gives 0
        ' for text it cannot parse. An empty, zero, negative or non-numeric entry therefore leaves
        ' the box as it was: "2.8" at index 3 puts 2.8 in the first-floor height box, while ""
        ' keeps the old text. This handler uses indexes 3 to 43.
        If Val(Sekoreikaju(3)) > 0 Then
            Text精密１階高.Text = Sekoreikaju(3)
        End If
        If Val(Sekoreikaju(4)) > 0 Then
            Text精密２階高.Text = Sekoreikaju(4)
        End If
        If Val(Sekoreikaju(5)) > 0 Then
            Text精密３階高.Text = Sekoreikaju(5)
        End If
        If Val(Sekoreikaju(6)) > 0 Then
            Text精荷設１階１.Text = Sekoreikaju(6)
        End If
        If Val(Sekoreikaju(7)) > 0 Then
            Text精荷設１階２.Text = Sekoreikaju(7)
        End If
        If Val(Sekoreikaju(8)) > 0 Then
            Text精荷設１階３.Text = Sekoreikaju(8)
        End If
        If Val(Sekoreikaju(9)) > 0 Then
            Text精荷設１階４.Text = Sekoreikaju(9)
        End If
        If Val(Sekoreikaju(10)) > 0 Then
            Text精荷設１階５.Text = Sekoreikaju(10)
        End If

        If Val(Sekoreikaju(11)) > 0 Then
            Text精荷設２階１.Text = Sekoreikaju(11)
        End If
        If Val(Sekoreikaju(12)) > 0 Then
            Text精荷設２階２.Text = Sekoreikaju(12)
        End If
        If Val(Sekoreikaju(13)) > 0 Then
            Text精荷設２階３.Text = Sekoreikaju(13)
        End If
        If Val(Sekoreikaju(14)) > 0 Then
            Text精荷設２階４.Text = Sekoreikaju(14)
        End If
        If Val(Sekoreikaju(15)) > 0 Then
            Text精荷設２階５.Text = Sekoreikaju(15)
        End If

        If Val(Sekoreikaju(16)) > 0 Then
            Text精荷設３階１.Text = Sekoreikaju(16)
        End If
        If Val(Sekoreikaju(17)) > 0 Then
            Text精荷設３階２.Text = Sekoreikaju(17)
        End If
        If Val(Sekoreikaju(18)) > 0 Then
            Text精荷設３階３.Text = Sekoreikaju(18)
        End If
        If Val(Sekoreikaju(19)) > 0 Then
            Text精荷設３階４.Text = Sekoreikaju(19)
        End If
        If Val(Sekoreikaju(20)) > 0 Then
            Text精荷設３階５.Text = Sekoreikaju(20)
        End If

        ' Index 21 is a single shear field between the floor blocks, indexes 22 to 27 are the
        ' sixth and seventh load entries per floor, and 28 to 43 are the area entries.
        If Val(Sekoreikaju(21)) > 0 Then
            Text精密荷せん断.Text = Sekoreikaju(21)
        End If

        If Val(Sekoreikaju(22)) > 0 Then
            Text精荷設１階６.Text = Sekoreikaju(22)
        End If
        If Val(Sekoreikaju(23)) > 0 Then
            Text精荷設１階７.Text = Sekoreikaju(23)
        End If
        If Val(Sekoreikaju(24)) > 0 Then
            Text精荷設２階６.Text = Sekoreikaju(24)
        End If
        If Val(Sekoreikaju(25)) > 0 Then
            Text精荷設２階７.Text = Sekoreikaju(25)
        End If
        If Val(Sekoreikaju(26)) > 0 Then
            Text精荷設３階６.Text = Sekoreikaju(26)
        End If
        If Val(Sekoreikaju(27)) > 0 Then
            Text精荷設３階７.Text = Sekoreikaju(27)
        End If
        If Val(Sekoreikaju(28)) > 0 Then
            Text精１階面直１.Text = Sekoreikaju(28)
        End If
        If Val(Sekoreikaju(29)) > 0 Then
            Text精１階面直２.Text = Sekoreikaju(29)
        End If
        If Val(Sekoreikaju(30)) > 0 Then
            Text精１階面直３.Text = Sekoreikaju(30)
        End If
        If Val(Sekoreikaju(31)) > 0 Then
            Text精１階面直４.Text = Sekoreikaju(31)
        End If

        If Val(Sekoreikaju(32)) > 0 Then
            Text精１層面直１.Text = Sekoreikaju(32)
        End If
        If Val(Sekoreikaju(33)) > 0 Then
            Text精１層面直２.Text = Sekoreikaju(33)
        End If
        If Val(Sekoreikaju(34)) > 0 Then
            Text精１層面直３.Text = Sekoreikaju(34)
        End If
        If Val(Sekoreikaju(35)) > 0 Then
            Text精１層面直４.Text = Sekoreikaju(35)
        End If

        If Val(Sekoreikaju(36)) > 0 Then
            Text精２層面直１.Text = Sekoreikaju(36)
        End If
        If Val(Sekoreikaju(37)) > 0 Then
            Text精２層面直２.Text = Sekoreikaju(37)
        End If
        If Val(Sekoreikaju(38)) > 0 Then
            Text精２層面直３.Text = Sekoreikaju(38)
        End If
        If Val(Sekoreikaju(39)) > 0 Then
            Text精２層面直４.Text = Sekoreikaju(39)
        End If

        If Val(Sekoreikaju(40)) > 0 Then
            Text精３層面直１.Text = Sekoreikaju(40)
        End If
        If Val(Sekoreikaju(41)) > 0 Then
            Text精３層面直２.Text = Sekoreikaju(41)
        End If
        If Val(Sekoreikaju(42)) > 0 Then
            Text精３層面直３.Text = Sekoreikaju(42)
        End If
        If Val(Sekoreikaju(43)) > 0 Then
            Text精３層面直４.Text = Sekoreikaju(43)
        End If

        ' YaneSyurui values other than 0, 1 or 2 leave the building label unchanged.
        WYaneSyuruiKaju = YaneSyuruiKaju
        '精密
        If YaneSyurui = 0 Then
            Label精密建物仕.Text = "軽い建物"
        ElseIf YaneSyurui = 1 Then
            Label精密建物仕.Text = "重い建物"
        ElseIf YaneSyurui = 2 Then
            Label精密建物仕.Text = "非常重建物"
        End If

        ' The load-setting label follows YaneSyuruiKaju only when the first first-floor load entry
        ' (index 6) is positive; otherwise it is blanked.
        If Val(Sekoreikaju(6)) > 0 Then         '仮設定軒戸用
            If YaneSyuruiKaju = 0 Then
                Label精密設定荷.Text = "軽い建物"
            ElseIf YaneSyuruiKaju = 1 Then
                Label精密設定荷.Text = "重い建物"
            ElseIf YaneSyuruiKaju = 2 Then
                Label精密設定荷.Text = "非常重建物"
            End If
        Else
            Label精密設定荷.Text = ""
        End If

        ' Upper-floor fields are cleared after being filled above, so saved values never show for
        ' a lower building. Kaidate 0 clears the second and third floors, 1 clears only the third,
        ' and any other value clears nothing.
        If Kaidate = 0 Then                 '平屋建て
            Text精密２階高.Text = ""
            Text精密３階高.Text = ""
            Text精荷設２階１.Text = ""
            Text精荷設２階２.Text = ""
            Text精荷設２階３.Text = ""
            Text精荷設２階４.Text = ""
            Text精荷設２階５.Text = ""
            Text精荷設３階１.Text = ""
            Text精荷設３階２.Text = ""
            Text精荷設３階３.Text = ""
            Text精荷設３階４.Text = ""
            Text精荷設３階５.Text = ""

            Text精荷設２階６.Text = ""
            Text精荷設２階７.Text = ""
            Text精荷設３階６.Text = ""
            Text精荷設３階７.Text = ""

            Text精２層面直１.Text = ""
            Text精２層面直２.Text = ""
            Text精２層面直３.Text = ""
            Text精２層面直４.Text = ""
            Text精３層面直１.Text = ""
            Text精３層面直２.Text = ""
            Text精３層面直３.Text = ""
            Text精３層面直４.Text = ""

        ElseIf Kaidate = 1 Then             '二階建て
            Text精密３階高.Text = ""
            Text精荷設３階１.Text = ""
            Text精荷設３階２.Text = ""
            Text精荷設３階３.Text = ""
            Text精荷設３階４.Text = ""
            Text精荷設３階５.Text = ""
            Text精荷設３階６.Text = ""
            Text精荷設３階７.Text = ""

            Text精３層面直１.Text = ""
            Text精３層面直２.Text = ""
            Text精３層面直３.Text = ""
            Text精３層面直４.Text = ""
        End If

        ' The transfer button is usable only while per-floor area calculation is on, and the check
        ' box mirrors that flag.
        If KakuMensekiKeisan = True Then
            Check精層面直入.Checked = True
            Button床面積内訳転写.Enabled = True

        Else
            Check精層面直入.Checked = False
            Button床面積内訳転写.Enabled = False

        End If


        ' The rigidity fields open only when KonKozoWarimasi is exactly 1.2. In SyokiGoseiTeigen
        ' the first index picks X (0) or Y (1) and the second picks the floor (2 or 3), shown to
        ' two decimals, so 1.234 appears as "1.23". If neither floor-count radio button is
        ' checked, the fields are left untouched.
        If KonKozoWarimasi = 1.2 Then       '剛性割増適用時
            If Radio２階建.Checked Then
                Text精密２階剛Ｘ.Enabled = True
                Text精密３階剛Ｘ.Enabled = False
                Text精密２階剛Ｙ.Enabled = True
                Text精密３階剛Ｙ.Enabled = False

                Text精密２階剛Ｘ.Text = Format(SyokiGoseiTeigen(0, 2), "0.00")
                Text精密３階剛Ｘ.Text = ""
                Text精密２階剛Ｙ.Text = Format(SyokiGoseiTeigen(1, 2), "0.00")
                Text精密３階剛Ｙ.Text = ""

            ElseIf Radio３階建.Checked Then
                Text精密２階剛Ｘ.Enabled = True
                Text精密３階剛Ｘ.Enabled = True
                Text精密２階剛Ｙ.Enabled = True
                Text精密３階剛Ｙ.Enabled = True

                Text精密２階剛Ｘ.Text = Format(SyokiGoseiTeigen(0, 2), "0.00")
                Text精密３階剛Ｘ.Text = Format(SyokiGoseiTeigen(0, 3), "0.00")
                Text精密２階剛Ｙ.Text = Format(SyokiGoseiTeigen(1, 2), "0.00")
                Text精密３階剛Ｙ.Text = Format(SyokiGoseiTeigen(1, 3), "0.00")

            End If

        Else
            Text精密２階剛Ｘ.Enabled = False
            Text精密３階剛Ｘ.Enabled = False
            Text精密２階剛Ｙ.Enabled = False
            Text精密３階剛Ｙ.Enabled = False

            Text精密２階剛Ｘ.Text = ""
            Text精密３階剛Ｘ.Text = ""
            Text精密２階剛Ｙ.Text = ""
            Text精密３階剛Ｙ.Text = ""
        End If


        Dim ii As Integer
        ' When TasetuTiku is 1 the snow group is disabled and its surcharge blanked. Otherwise the
        ' snow inputs are filled, with zero or unset values first replaced by defaults that are
        ' written back to the shared variables.
        If TasetuTiku = 1 Then
            GroupBox20.Enabled = False
            Text積雪割増.Text = ""
        Else
            GroupBox20.Enabled = True
            Text積雪割増.Text = Format(SekisetuTuika, "0.00")

            If SekisetuTaniJ = 0 Then
                SekisetuTaniJ = 3
            End If

            Text積割増計1.Text = Format(SekisetuTaniJ, "0.00")

            If SekisetuYane = 0 Then
                SekisetuYane = 0.45
            End If

            ' The roof value is shown ten times larger, so the default 0.45 appears as "4.50".
            Text積割増計2.Text = Format(SekisetuYane * 10, "0.00")
            Text積割増計5.Text = Format(SekisetuTuika, "0.00")
            Text積割増計3.Text = SekisetuNoki

            ' SekisetuJisin is replaced by 0.35, in both the box and the variable, only when it
            ' converts to an empty string; any other value is formatted to two decimals.
            Select Case CStr(SekisetuJisin)
                Case ""
                    Text積割増計4.Text = 0.35
                    SekisetuJisin = 0.35
                Case Else
                    Text積割増計4.Text = Format(SekisetuJisin, "0.00")
            End Select

            ' The snow depth is read back from its text box, and Val turns an empty or non-numeric
            ' entry into 0.
            SekisetuHukasa = Val(Text最深積雪量.Text)

            Label300.Text = "最深積雪量 = " & Text最深積雪量.Text & " m"
        End If

        'リセット
        For ii = 0 To 30
            ' Slots 0 to 30 are emptied so that lines from an earlier read cannot remain when the
            ' loader fills WorkSeko again.
            WorkSeko(ii) = ""
        Next

        ' YosoUmuChk is cleared before the load because the loader only ever sets it to True, and
        ' only on failure.
        YosoUmuChk = False
        簡易重量ファイル()

        If YosoUmuChk = True Then
        Else
            ' The panel is centred horizontally with a 3-pixel shift left: a 1000-wide form and a
            ' 600-wide panel give Left = 197.
            Panel精密荷重設定.Left = Int((Me.Width - Panel精密荷重設定.Width) / 2 - 3)
            Panel精密荷重設定.Top = 70
            Panel精密荷重設定.Visible = True
            Exit Sub
        End If
        ' Reached only when the weight table could not be loaded.
        Me.Close()
    End Sub
    '----------------------------------------------------------------------------------------
    Private Sub 簡易重量ファイル()
        ' Any runtime error below, including one raised while reading lines, jumps to
        ' File_Open_Err2.
        On Error GoTo File_Open_Err2
        '--------------- 簡易重量ファイル -------------------------------------
        Dim OyaFn As String
        Dim i As Integer
        ' retried limits the delete-and-copy recovery to one attempt, so a default table that also
        ' fails cannot loop through Resume without end.
        Dim retried As Boolean = False

        OyaFn = "\住宅簡易重量表.txt"
        '    Dir(; パス＞[, ＜属性＞])
        '     ＜属性＞省略時はシステム、隠し属性をすべて除く（＝Normal)
        '     パスが検索できないばあいは、ヌル文字列を返す。
        '--------------------------------------------------------------------------------
        If Dir(KihonFolder & OyaFn, FileAttribute.Normal) <> "" Then
            ' fileNO is a shared field, which lets the error handler close the same number. Each
            ' line read goes into the next WorkSeko slot, starting at 0.
            fileNO = FreeFile()
            FileOpen(fileNO, KihonFolder & OyaFn, OpenMode.Input)
            i = 0
            Do Until EOF(fileNO)
                WorkSeko(i) = LineInput(fileNO) '住宅簡易重量表.txt の読込み
                i = i + 1
            Loop

            FileClose(fileNO)

            Exit Sub

        End If
        '------------------------------------------------------------------------------------------
GET住宅簡易重量表:
        ' Reached either when the KihonFolder copy is missing or through Resume after a failed
        ' read. The copy beside the executable is placed in KihonFolder and then read from there,
        ' so later calls take the first branch.
        If Dir(Application.StartupPath & OyaFn, FileAttribute.Normal) <> "" Then

            ' File.Copy is told to overwrite an existing destination when FozonHenkoChk2 is set.
            If FozonHenkoChk2 = True Then
                File.Copy(Application.StartupPath & OyaFn, KihonFolder & OyaFn, True)
            Else
                FileCopy(Application.StartupPath & OyaFn, KihonFolder & OyaFn)
            End If

            fileNO = FreeFile()
            FileOpen(fileNO, KihonFolder & OyaFn, OpenMode.Input)
            i = 0
            Do Until EOF(fileNO)
                WorkSeko(i) = LineInput(fileNO) '住宅簡易重量表.txt の読込み
                i = i + 1
            Loop
            FileClose(fileNO)

            Exit Sub

        Else
            '----------------------------------------------------
            MessageBox.Show("本体フォルダに、壁要素関連のファイルがありません。" & vbCr & "再度、インストールする必要があります。",
                                    "注意",
                                    MessageBoxButtons.OK,
                                    MessageBoxIcon.Warning)
            ' Setting the flag makes the button handler close the form instead of showing the
            ' panel.
            YosoUmuChk = True
            Exit Sub

        End If
        '_________________________________________________________________

        '============================================
File_Open_Err2:
        ' The file is closed first so that the broken copy can be deleted below.
        FileClose(fileNO)

        ' A second failure after the install copy was tried ends here, and the caller closes the form.
        If retried Then
            YosoUmuChk = True
            Exit Sub
        End If
        retried = True

        Dim Mes As String
        ' Mid from position 2 drops the leading backslash, so the message shows just the file
        ' name.
        Mes = Mid(OyaFn, 2)
        MessageBox.Show(Mes & " に不具合が、生じています。" & vbCr & vbCr & "今までの " & Mes & " を破棄し、" & vbCr & "デフォルトの " & Mes & " で読み込みます。",
                               "注意",
                               MessageBoxButtons.OK,
                               MessageBoxIcon.Warning)
        簡易重量ファイル削除(KihonFolder & OyaFn)
        ' Resume clears the error state and continues at the label, which copies the default table
        ' over the deleted one.
        Resume GET住宅簡易重量表
        '==================================================================================================
    End Sub

    ''' <summary>
    ''' Deletes the given file and swallows any exception, so a missing or locked file does not
    ''' raise from within the error handler.
    ''' </summary>
    Private Sub 簡易重量ファイル削除(ByVal path As String)
        Try
            File.Delete(path)
        Catch ex As Exception
        End Try
    End Sub

End Class
