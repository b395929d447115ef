' Handles part of the wall-specification screen of the form. Two buttons copy a wall-element entry
' between Combo壁仕設新１ and Combo壁仕設新３, but only if the entry contains a ";". A handler shared by
' three buttons picks a text file from sender.tag, TaiShindanKOHO and TaiShindan, and loads it
' into Text部屋名編集 inside Panel部屋名編集. A combo handler turns Group接合仕様低減 and the two wall-element
' combos on or off based on the chosen text. The shared HensyuName, fileNO and ComboChkNo values
' are set here for later use.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '部屋名編集
    '軸組要素追加編集と文字変数名を異なるものにした
    Private ComboChkNo

    ''' <summary>
    ''' Copies the entry from Combo壁仕設新３ into Combo壁仕設新１. Text without a ";" is refused with a
    ''' message, so "" and "abc" are refused and "abc;1" is copied.
    ''' </summary>
    Private Sub Button壁仕設新１０_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button壁仕設新１０.Click

        '内壁要素Copyから
        If Combo壁仕設新３.Text <> "" And InStr(Combo壁仕設新３.Text, ";") > 0 Then
            Combo壁仕設新１.Text = Combo壁仕設新３.Text
        Else
            MessageBox.Show(
        "内壁要素に壁基準耐力等が、書かれていません。" & vbCr &
        vbCr & "内壁要素で、もう一度、同じ内容を選択後、「内壁要素Copy」を、行ってください。",
        "Copy不可",
        MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' Does the same check as the handler above, but copies from Combo壁仕設新１ into Combo壁仕設新３.
    ''' </summary>
    Private Sub Button壁仕設新３０_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button壁仕設新３０.Click

        '外壁要素Copyから
        If Combo壁仕設新１.Text <> "" And InStr(Combo壁仕設新１.Text, ";") > 0 Then
            Combo壁仕設新３.Text = Combo壁仕設新１.Text
        Else
            MessageBox.Show(
        "外壁要素に壁基準耐力等が、書かれていません。" & vbCr &
        vbCr & "外壁要素で、もう一度、同じ内容を選択後、「外壁要素Copy」を、行ってください。",
        "Copy不可",
        MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    ''' <summary>
    ''' sender.tag is 1, 2 or 3. Each case picks one file, reads all of it into Text部屋名編集 and
    ''' records ComboChkNo as 0, 1 or 2. After the Select, the file name goes into Label99 and the
    ''' edit panel is centred and shown.
    ''' </summary>
    Private Sub Button壁要素編集_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Button壁仕設新１１.Click, Button壁仕設新２１.Click, Button壁仕設新３１.Click

        Dim tmpFAll As String = ""

        ' A case may hide Label347, so all six labels are made visible again before each opening.
        Label344.Visible = True
        Label345.Visible = True
        Label346.Visible = True
        Label347.Visible = True
        Label348.Visible = True
        Label349.Visible = True

        ' Lines are appended to this box, so it is cleared first. Without this, text from the last
        ' file would stay at the top.
        Text部屋名編集.Text = ""
        Panel壁仕様設定新.Visible = False
        '戻って、選択後、再度、開いたときに、
        'Group接合仕様低減のカーソルが最終記録の１であると、直前選択の
        'Group接合仕様低減の値が残る。
        'Button壁仕設新３１,外壁選択であるが、内壁選択となった。

        '2013/07/10　在来用壁要素を作成した７行
        Select Case sender.tag

            Case 1

                ComboChkNo = 0

                ' A TaiShindanKOHO of 3 picks the 枠組 files, and any other value picks the 在来
                ' files. TaiShindan = 1 then picks the "２" file and hides Label347. Any other
                ' TaiShindan picks the "１" file and shows it.
                If TaiShindanKOHO = 3 Then
                    If TaiShindan = 1 Then
                        HensyuName = "\新内外壁要素枠組２.txt"
                        Label346.Text = "基準耐力"
                        Label347.Visible = False
                    Else
                        HensyuName = "\新内外壁要素枠組１.txt"
                        Label346.Text = "基準耐力"
                        Label347.Visible = True
                    End If
                Else
                    If TaiShindan = 1 Then
                        HensyuName = "\新外壁要素在来２.txt"
                        Label346.Text = "基準耐力"
                        Label347.Visible = False
                    Else
                        HensyuName = "\新外壁要素在来１.txt"
                        Label346.Text = "基準耐力"
                        Label347.Visible = True
                    End If
                End If

                ' Dir returns "" when the path does not exist. The handler then stops before
                ' FileOpen, and Panel部屋名編集 is not shown.
                If Dir(KihonFolder & HensyuName) = "" Then
                    MessageBox.Show("アプリケーションのフォルダ内を、検索しましたが、" & vbCr & _
                                    vbCr & HensyuName & "　のファイルがありません。" & vbCr & _
                                    vbCr & "必ず、同ファイルを、アプリと同じフォルダに、入れて下さい。", _
                        "読込不能", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                ' FreeFile supplies a file number not yet in use. It is stored in the shared
                ' fileNO and released again by FileClose.
                fileNO = FreeFile()
                FileOpen(fileNO, KihonFolder & HensyuName, OpenMode.Input)

                ' Each line is appended with vbCrLf, so the box shows the file line for line.
                Do Until EOF(fileNO)
                    tmpFAll = LineInput(fileNO)
                    Text部屋名編集.Text = Text部屋名編集.Text & tmpFAll & vbCrLf
                Loop

                FileClose(fileNO)

                ' Removes the last vbCrLf. For lines "A" and "B" the text is "A" & vbCrLf & "B" &
                ' vbCrLf, which has length 6, and Left keeps 4 characters. An empty file gives
                ' length 0, so the cut is skipped.
                If Len(Text部屋名編集.Text) >= 2 Then
                    Text部屋名編集.Text = Strings.Left(Text部屋名編集.Text, Len(Text部屋名編集.Text) - 2)
                End If

            ' Case 2 handles the 軸組要素 files.
            Case 2

                ComboChkNo = 1

                If TaiShindanKOHO = 3 Then
                    If TaiShindan = 1 Then
                        ' No 枠組 file exists for this combination. The handler returns with the box
                        ' cleared, Panel壁仕様設定新 hidden and the edit panel not shown.
                        Exit Sub
                    Else
                        HensyuName = "\新軸組要素枠組１.txt"
                        Label346.Text = "基準耐力"
                        Label347.Visible = True
                    End If
                Else
                    If TaiShindan = 1 Then
                        HensyuName = "\新軸組要素在来２.txt"
                        Label346.Text = "基準耐力"
                        Label347.Visible = False
                    Else
                        HensyuName = "\新軸組要素在来１.txt"
                        Label346.Text = "基準耐力"
                        Label347.Visible = True
                    End If
                End If

                If Dir(KihonFolder & HensyuName) = "" Then
                    MessageBox.Show("アプリケーションのフォルダ内を、検索しましたが、" & vbCr & _
                                    vbCr & HensyuName & "　のファイルがありません。" & vbCr & _
                                    vbCr & "必ず、同ファイルを、アプリと同じフォルダに、入れて下さい。", _
                        "読込不能", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                fileNO = FreeFile()
                FileOpen(fileNO, KihonFolder & HensyuName, OpenMode.Input)

                Do Until EOF(fileNO)
                    tmpFAll = LineInput(fileNO)
                    Text部屋名編集.Text = Text部屋名編集.Text & tmpFAll & vbCrLf
                Loop

                FileClose(fileNO)

                If Len(Text部屋名編集.Text) >= 2 Then
                    Text部屋名編集.Text = Strings.Left(Text部屋名編集.Text, Len(Text部屋名編集.Text) - 2)
                End If

            ' Case 3 matches Case 1 for the 枠組 files. It differs only in reading the 内壁 在来 files
            ' where Case 1 reads the 外壁 ones.
            Case 3

                ComboChkNo = 2

                If TaiShindanKOHO = 3 Then
                    If TaiShindan = 1 Then
                        HensyuName = "\新内外壁要素枠組２.txt"
                        Label346.Text = "基準耐力"
                        Label347.Visible = False
                    Else
                        HensyuName = "\新内外壁要素枠組１.txt"
                        Label346.Text = "基準耐力"
                        Label347.Visible = True
                    End If
                Else
                    If TaiShindan = 1 Then
                        HensyuName = "\新内壁要素在来２.txt"
                        Label346.Text = "基準耐力"
                        Label347.Visible = False
                    Else
                        HensyuName = "\新内壁要素在来１.txt"
                        Label346.Text = "基準耐力"
                        Label347.Visible = True
                    End If
                End If

                If Dir(KihonFolder & HensyuName) = "" Then
                    MessageBox.Show("アプリケーションのフォルダ内を、検索しましたが、" & vbCr & _
                                    vbCr & HensyuName & "　のファイルがありません。" & vbCr & _
                                    vbCr & "必ず、同ファイルを、アプリと同じフォルダに、入れて下さい。", _
                        "読込不能", _
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                fileNO = FreeFile()
                FileOpen(fileNO, KihonFolder & HensyuName, OpenMode.Input)

                Do Until EOF(fileNO)
                    tmpFAll = LineInput(fileNO)
                    Text部屋名編集.Text = Text部屋名編集.Text & tmpFAll & vbCrLf
                Loop

                FileClose(fileNO)

                If Len(Text部屋名編集.Text) >= 2 Then
                    Text部屋名編集.Text = Strings.Left(Text部屋名編集.Text, Len(Text部屋名編集.Text) - 2)
                End If

        End Select

        ' Mid from 2 drops the leading backslash, so "\新軸組要素在来１.txt" becomes "新軸組要素在来１.txt". For a
        ' tag outside 1 to 3, HensyuName keeps its earlier value.
        Label99.Text = Mid(HensyuName, 2)
        Label99.Top = 4

        Text部屋名編集.Top = 22
        ' Centres the panel horizontally. For a form width of 1000 and a panel width of 600, the
        ' result is Int(400 / 2 - 3) = 197.
        Panel部屋名編集.Left = Int((Me.Width - Panel部屋名編集.Width) / 2 - 3)
        Panel部屋名編集.Top = 70
        Panel部屋名編集.Visible = True

    End Sub

    ''' <summary>
    ''' Group接合仕様低減 is enabled only when TaiShindan = 2 and the text contains "筋かい" but not "筋かい 鉄".
    ''' </summary>
    Private Sub Combo壁仕設新２_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo壁仕設新２.SelectedIndexChanged

        '筋かい　でも、筋かい 鉄名(釘,ビス)以外では、使えない
        If TaiShindan = 2 And (InStr(Combo壁仕設新２.Text, "筋かい") > 0 And _
            InStr(Combo壁仕設新２.Text, "筋かい 鉄") = 0) Then
            Group接合仕様低減.Enabled = True

            ' Pre-selects Radio壁仕設新４ for a "(釘)" entry and Radio壁仕設新３ for any other entry.
            If InStr(Combo壁仕設新２.Text, "(釘)") > 0 Then
                Radio壁仕設新４.Checked = True
            Else
                Radio壁仕設新３.Checked = True
            End If

        Else
            ' Radios 1 to 4 are unchecked before the group is disabled, so no earlier choice stays
            ' selected.
            Radio壁仕設新１.Checked = False
            Radio壁仕設新２.Checked = False
            Radio壁仕設新３.Checked = False
            Radio壁仕設新４.Checked = False
            Group接合仕様低減.Enabled = False
        End If


        '壁仕様不明の選択を許すのは木造軸組で、特に仮設及び地震用で無い時
        '必要もなしに使わないだろうと想うが、建て方時の壁要素としては必要
        '階段筋かい追加の時も同じで、筋かいだけ、時も必要
        '木造軸組以外では、壁仕様不明には意味が無い
        '木造軸組法の時は、木造住宅では、壁としてはあり得ず、建て方時
        '又は、地震用では必要
        If TaiShindan = 1 And InStr(Combo壁仕設新２.Text, "壁仕様不明") > 0 Then
            ' Clearing both combos also means either copy button would now refuse with its
            ' message, because the text is empty.
            Combo壁仕設新１.Text = ""
            Combo壁仕設新３.Text = ""
            Combo壁仕設新１.Enabled = False
            Combo壁仕設新３.Enabled = False
        Else
            ' Every other selection re-enables both combos, but any text cleared above is not
            ' restored.
            Combo壁仕設新１.Enabled = True
            Combo壁仕設新３.Enabled = True
        End If


    End Sub

End Class
