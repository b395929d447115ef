' Keeps a room-name list file in KihonFolder and loads it into either a list box or a text box,
' rebuilding the default list whenever a read fails. It also reads the binary environment settings
' and a hidden three-line file, deleting either one on error. The form's Activated and Resize
' handlers bring any open sub-form to the front, or redraw and re-lay out the drawing boards for
' the current JikuHyoji view. The file handlers share the fileNO field, and each one takes a new
' FreeFile number before it opens a file. The list loaders recover by calling 室名一覧ファイル１, which
' writes the default file only when it is absent.
Imports System.IO

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each routine assigns a fresh FreeFile number to this before opening a file, so the value
    ''' only means something between one FileOpen and its FileClose.
    ''' </summary>
    Dim fileNO As Integer

    '====  優先権ファイル（認証関連）  ===

    '　==============================    　
    '　室名一覧ファイル１．デフォルト 　
    '　==============================　
    Private Sub 室名一覧ファイル１()

        ' Dir returns an empty string when there is no match, so the defaults are written only
        ' when the file is absent; an existing or edited file is never overwritten here.
        If Dir(KihonFolder & "\室名一覧.DAT") = "" Then
            fileNO = FreeFile()
            ' Output mode creates the file, and each PrintLine writes one name per line, which is
            ' the layout both readers expect (29 lines in all).
            FileOpen(fileNO, KihonFolder & "\室名一覧.DAT", OpenMode.Output)
            PrintLine(fileNO, "玄関")
            PrintLine(fileNO, "ホール")
            PrintLine(fileNO, "廊下")
            PrintLine(fileNO, "縁側")

            PrintLine(fileNO, "和室")
            PrintLine(fileNO, "仏間")
            PrintLine(fileNO, "神棚")
            PrintLine(fileNO, "床の間")
            PrintLine(fileNO, "洋室")
            PrintLine(fileNO, "居間")
            PrintLine(fileNO, "主寝室")
            PrintLine(fileNO, "老人室")
            PrintLine(fileNO, "子供室")
            PrintLine(fileNO, "台所")
            PrintLine(fileNO, "食堂")
            PrintLine(fileNO, "便所")

            PrintLine(fileNO, "浴室")
            PrintLine(fileNO, "洗面")
            PrintLine(fileNO, "洗濯")
            PrintLine(fileNO, "脱衣")
            PrintLine(fileNO, "勝手口")
            PrintLine(fileNO, "蔵")
            PrintLine(fileNO, "倉庫")
            PrintLine(fileNO, "物置")

            PrintLine(fileNO, "押入")
            PrintLine(fileNO, "階段")
            PrintLine(fileNO, "吹抜")
            PrintLine(fileNO, "OH")
            PrintLine(fileNO, "ポーチ")
            FileClose(fileNO)

        End If

    End Sub

    '　============================＝=　
    '　室名一覧ファイル２．クリック編集用　
    '　============================＝=　
    Private Sub 室名一覧ファイル２()

        ' Any error while opening or reading jumps to L0, which replaces the file with the
        ' defaults and reads it again.
        On Error GoTo L0
        Dim INFILE As String = KihonFolder & "\室名一覧.DAT"
        fileNO = FreeFile()
        FileOpen(fileNO, INFILE, OpenMode.Input)

        ' A blank first item comes before the names, so the list holds one more entry than the
        ' file has lines; the 29-line default gives 30 items.
        Me.List室名一覧.Items.Add("")
        While Not EOF(fileNO)
            Me.List室名一覧.Items.Add(LineInput(fileNO))
        End While
        FileClose(fileNO)
        Exit Sub

L0:
        ' Closes the handle left open by the failed read so the file can be deleted.
        FileClose(fileNO)
        MessageBox.Show("室名一覧ファイルに不具合が、生じています。" & vbCr _
                        & vbCr & "今までの室名一覧ファイルを破棄し、" & vbCr _
                        & "デフォルトの室名一覧ファイルで読み込みます。", _
                        "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ' Once the file is deleted, the Dir check in 室名一覧ファイル１ sees no file and writes the
        ' defaults again.
        File.Delete(INFILE)
        '==== 再度、デフォルトのファイルを作成 ===
        室名一覧ファイル１()
        '==== デフォルトのファイルを再読み込み  ===
        Me.List室名一覧.Items.Clear()
        ' The list was cleared just before this, so items added before the error are not
        ' duplicated by the reload.
        fileNO = FreeFile()
        FileOpen(fileNO, INFILE, OpenMode.Input)
        Me.List室名一覧.Items.Add("")
        While Not EOF(fileNO)
            Me.List室名一覧.Items.Add(LineInput(fileNO))
        End While
        FileClose(fileNO)

    End Sub

    '　============================＝＝　
    '　室名一覧ファイル３．Text編集用　
    '　============================＝＝　
    Private Sub 室名一覧ファイル３()
        On Error GoTo L0
        Dim INFILE As String = KihonFolder & "\室名一覧.DAT"
        Dim InData As String
        fileNO = FreeFile()
        FileOpen(fileNO, INFILE, OpenMode.Input)
        While Not EOF(fileNO)
            InData = LineInput(fileNO)
            ' Every line gets a trailing vbCrLf, so the text ends with a line break, and any text
            ' already in the box stays in front of the file's contents.
            Me.Text部屋名編集.Text = Me.Text部屋名編集.Text & InData & vbCrLf
        End While
        FileClose(fileNO)
        Exit Sub

L0:
        FileClose(fileNO)
        MessageBox.Show("室名一覧ファイルに不具合が、生じています。" & vbCr _
                        & vbCr & "今までの室名一覧ファイルを破棄し、" & vbCr _
                        & "デフォルトの室名一覧ファイルで読み込みます。", _
                        "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ' Same recovery as the list loader, except that the text box is cleared before the reload
        ' instead of the list.
        File.Delete(INFILE)
        '==== 再度、デフォルトのファイルを作成 ===
        室名一覧ファイル１()
        '==== デフォルトのファイルを再読み込み  ===
        Me.Text部屋名編集.Clear()
        fileNO = FreeFile()
        FileOpen(fileNO, INFILE, OpenMode.Input)
        While Not EOF(fileNO)
            InData = LineInput(fileNO)
            Me.Text部屋名編集.Text = Me.Text部屋名編集.Text & InData & vbCrLf
        End While
        FileClose(fileNO)

    End Sub

    '　==============================　
    '　環境設定ファイル　は別ファイル　
    '　==============================　
    Private Sub 環境設定ファイル()

        On Error GoTo L0
        Dim INFILE As String = KihonFolder & "\耐震環境設定.dat"
        fileNO = FreeFile()
        ' FileGet fills KankyoSettei from the start of the file in binary mode, so the bytes on
        ' disk must match that structure's field layout.
        FileOpen(fileNO, INFILE, OpenMode.Binary, OpenAccess.Read)
        FileGet(fileNO, KankyoSettei)
        FileClose(fileNO)
        Exit Sub

L0:
        FileClose(fileNO)
        MessageBox.Show("環境設定ファイルに不具合が、生じています。" & vbCr _
                        & vbCr & "今までの環境設定を破棄し、" _
                        & "デフォルトの環境設定で読み込みます。", _
                        "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ' After the settings file is deleted, 初期環境設定 supplies the defaults in its place.
        File.Delete(INFILE)
        '==== デフォルトの環境設定の設定 ===
        Call 初期環境設定()

    End Sub

    Private Sub 優先権()

        On Error GoTo L0
        ZZ(0) = ""
        ZZ(1) = ""
        ZZ(2) = ""
        ' The file is kept hidden. Its attribute is reset to Normal before the read and set back
        ' to Hidden only after a successful read. A file with fewer than three lines raises an
        ' error on LineInput and goes to L0.
        SetAttr(YomikomiFileName, FileAttribute.Normal)   '====  読み取り専用を解除 ===
        ' Uses fixed file number 1, not FreeFile, so FileClose(1) in the handler closes this same
        ' handle.
        FileOpen(1, YomikomiFileName, OpenMode.Input)
        ZZ(0) = LineInput(1)
        ZZ(1) = LineInput(1)
        ZZ(2) = LineInput(1)
        FileClose(1)
        SetAttr(YomikomiFileName, FileAttribute.Hidden)
        Exit Sub

L0:
        FileClose(1)
        MessageBox.Show("優先権を書き込んだファイルに不具合が生じています。" & vbCr _
                        & "削除します。" & vbCr _
                        & vbCr & "一旦、耐震Ｃｈｅｃｋ５を終了します。", _
                        "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        SetAttr(YomikomiFileName, FileAttribute.Normal)
        File.Delete(YomikomiFileName)
        ' After the file is removed, the failure is recorded by setting YusenkenChk to True.
        YusenkenChk = True
    End Sub

    ''' <summary>
    ''' Performs the same read and recovery as 優先権; only the warning text differs, and it does not
    ''' announce that the program will end.
    ''' </summary>
    Private Sub 優先権2()

        On Error GoTo L0
        ZZ(0) = ""
        ZZ(1) = ""
        ZZ(2) = ""
        SetAttr(YomikomiFileName, FileAttribute.Normal)   '====  読み取り専用を解除 ===
        FileOpen(1, YomikomiFileName, OpenMode.Input)
        ZZ(0) = LineInput(1)
        ZZ(1) = LineInput(1)
        ZZ(2) = LineInput(1)
        FileClose(1)
        SetAttr(YomikomiFileName, FileAttribute.Hidden)
        Exit Sub

L0:
        FileClose(1)
        MessageBox.Show("優先権を書き込んだファイルに不具合が生じています。" & vbCr _
                        & "優先権のファイル削除します。", _
                        "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        SetAttr(YomikomiFileName, FileAttribute.Normal)
        File.Delete(YomikomiFileName)
        YusenkenChk = True
    End Sub

    ''' <summary>
    ''' Only the first flag that is set is handled: that form is brought in front of this one and
    ''' the handler returns, so an open sub-form stays on top whenever this window is activated.
    ''' </summary>
    Private Sub maincad_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If HelpFormChk = True Then
            HelpForm.BringToFront()
            Exit Sub
        End If
        If VersionFormChk = True Then
            Versionaa.BringToFront()
            Exit Sub
        End If
        If SekeiFormChk = True Then
            sekeisya.BringToFront()
            Exit Sub
        End If
        If KeisanKekkaFormChk = True Then
            keisan_kekka.BringToFront()
            Exit Sub
        End If
        If KankyoFormChk = True Then
            kankyo.BringToFront()
            Exit Sub
        End If
        If SetugoKekkaFormChk = True Then
            SetugoKekka.BringToFront()
            Exit Sub
        End If
        If SankoFormChk = True Then
            ' When Sankozu is 100, nothing is brought forward, but the handler still returns
            ' without redrawing.
            If Sankozu <> 100 Then
                SankozuSansyo.BringToFront()
            End If
            Exit Sub
        End If
        If InsatuFormChk = True Then
            insatu.BringToFront()
            Exit Sub
        End If
        ' With the DXF flag set, view 0 redraws as on the normal path but does not focus
        ' main_bord, while views 1 to 3 redraw through GamenSaiHyoji2 and then focus sub_bord.
        If DXF_HyojiChk = True Then
            If JikuHyoji = 0 Then
                Call ToriSinSeiri()
                Call GamenSaihyoji()
            ElseIf JikuHyoji = 1 Or JikuHyoji = 2 Or JikuHyoji = 3 Then
                Call GamenSaiHyoji2()
                sub_bord.Focus()
            End If
            Exit Sub
        End If


        If JikuHyoji = 0 Then
            Call ToriSinSeiri()
            Call GamenSaihyoji()
            main_bord.Focus()
            Exit Sub
        End If
        ' Here views 1 to 3 only receive focus; nothing is redrawn.
        If JikuHyoji = 1 Or JikuHyoji = 2 Or JikuHyoji = 3 Then
            sub_bord.Focus()
            Exit Sub
        End If

    End Sub

    '　=================　
    '　サイズ調整(本体)　
    '　=================　
    Private Sub maincad_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim Ｗサブボードサイズ As Integer = 0
        ' Centres the progress panel. For example, a form 1000 wide and a panel 300 wide give
        ' (700/2)−3 = 347.
        Panel進捗.Left = Int(((Me.Width - Panel進捗.Width) / 2) - 3)
        Panel進捗.Top = Int((Me.Height - Panel進捗.Height) / 2)

        Panelドラッグドロップ.Width = Me.Width - 30
        Panelドラッグドロップ.Height = TabControl1.Height
        Panelドラッグドロップ.Left = Int((Me.Width - Panelドラッグドロップ.Width) / 2) - 8
        Panelドラッグドロップ.Top = 55
        ' Mono moves no hidden anchored control when the window is resized, so the button is kept
        ' 18 px above the bottom edge (as the designer places it) here, shown or hidden.
        Button接合金物一覧.Top = Me.ClientSize.Height - Button接合金物一覧.Height - 18

        Ｗサブボードサイズ = (main_bord.Top + main_bord.Height) - Panel座標面積.Top
        ' The height from Panel座標面積's top to main_bord's bottom is split into two equal boards
        ' with a 10 px gap. For example, a span of 610 gives two boards of 300 each.
        sub_bord.Height = (Ｗサブボードサイズ - 10) / 2
        ShigutiMainBord.Top = sub_bord.Top + sub_bord.Height + 10
        ShigutiMainBord.Height = (Ｗサブボードサイズ - 10) / 2
        If JikuHyoji = 0 Then
            IdoHyojiChk = True
            Call GamenSaihyoji()
            Panel筋かい表.Left = main_bord.Left + main_bord.Width - Panel筋かい表.Width
            Panel筋かい表.Top = main_bord.Top
        ElseIf JikuHyoji = 1 Or JikuHyoji = 2 Or JikuHyoji = 3 Then
            Call GamenSaiHyoji2()
            Panel筋かい表.Left = sub_bord.Left + sub_bord.Width - Panel筋かい表.Width
            Panel筋かい表.Top = sub_bord.Top
        End If

        ' Group精密Box goes below GroupBox2 if it fits above the limit, and otherwise beside it. The
        ' limit is main_bord's bottom when the button is hidden and the button's top when it is
        ' shown.
        If WorkSentakuSyile = 1 Then

            If Button接合金物一覧.Visible = False Then
                ' For example, main_bord bottom 700 with GroupBox2 top 100 and height 200 leaves
                ' 397, so a box 400 high is placed beside GroupBox2 through Kabe_Button配置1.
                If Group精密Box.Height > (main_bord.Top + main_bord.Height) - GroupBox2.Top - GroupBox2.Height - 3 Then

                    Group精密Box.Top = GroupBox2.Top
                    Group精密Box.Left = GroupBox2.Left + GroupBox2.Width
                    Call Kabe_Button配置1()

                Else
                    Group精密Box.Top = GroupBox2.Top + GroupBox2.Height + 3
                    Group精密Box.Left = GroupBox2.Left - 5
                    Call Kabe_Button配置2()

                End If


            Else
                If Group精密Box.Height > (Button接合金物一覧.Top) - GroupBox2.Top - GroupBox2.Height - 6 Then
                    Group精密Box.Top = GroupBox2.Top
                    Group精密Box.Left = GroupBox2.Left + GroupBox2.Width
                    Call Kabe_Button配置1()

                Else
                    Group精密Box.Top = GroupBox2.Top + GroupBox2.Height + 3
                    Group精密Box.Left = GroupBox2.Left - 5
                    Call Kabe_Button配置2()

                End If

            End If



        Else
            ' For any other WorkSentakuSyile value, the box is not repositioned; GroupBox2 is
            ' simply narrowed to 55.
            GroupBox2.Width = 55
        End If

    End Sub

End Class
