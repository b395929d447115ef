Imports System.IO

Public Class MiscJobsTests

    Private Shared Function Shown() As maincad
        Dialogs.Answering()
        Dim m As maincad = My.Forms.maincad
        m.Show()
        Application.DoEvents()
        Return m
    End Function

    ' 環境設定: the menu item opens kankyo over a locked main window; 一括変換 gives each floor's walls
    ' the height entered, 金物等 Def puts the default hardware names back, キャンセル gives the window back.
    <Fact>
    Public Sub SettingsButtonsChangeWallsAndNames()
        Dim m = Shown()
        LineCount = 2
        CadData(1, 0) = 4 : CadData(1, 8) = 1 : CadData(1, 32) = 2.7
        CadData(2, 0) = 4 : CadData(2, 8) = 2 : CadData(2, 32) = 2.7
        m.環境設定ToolStripMenuItem.PerformClick()
        Dim k As kankyo = My.Forms.kankyo
        Assert.False(m.TabControl1.Enabled)
        k.Text壁内法１階.Text = "2.8" : k.Text壁内法２階.Text = "2.6" : k.Text壁内法３階.Text = "2.5"
        Events.Raise(k.Button1, "Click", EventArgs.Empty)
        Assert.Equal({2.8, 2.6}, {CDbl(CadData(1, 32)), CDbl(CadData(2, 32))})
        k.Text仕様１金物１.Text = ""
        Events.Raise(k.Button金物等Def, "Click", EventArgs.Empty)
        Assert.Equal("短ほぞ差し、かすがい打", k.Text仕様１金物１.Text)
        Events.Raise(k.Buttonキャンセル, "Click", EventArgs.Empty)
        Assert.True(m.TabControl1.Enabled)
        Assert.True(m.環境設定ToolStripMenuItem.Enabled)
        Assert.False(KankyoFormChk)
    End Sub

    ' 関連付 (not offered in the trial; the test sets the edition itself): 設定 makes the program the opener
    ' of .ta5n files, 解除 takes that back.
    <Fact>
    Public Sub FileAssociationIsSetAndRemoved()
        Dim m = Shown()
        PTypeChk = 759746300
        m.環境設定ToolStripMenuItem.PerformClick()
        Dim k As kankyo = My.Forms.kankyo
        Events.Raise(k.Button関連付設定, "Click", EventArgs.Empty)
        Assert.Contains(Application.ExecutablePath, kankyo.FindAssociatedCommand("a.ta5n"))
        Events.Raise(k.Button関連付解除, "Click", EventArgs.Empty)
        Assert.Equal("", kankyo.FindAssociatedCommand("a.ta5n"))
        k.Close()
        PTypeChk = 1
    End Sub

    ' 金物数量一覧: after the joint calculation (its window closed leaves the item enabled) the item opens
    ' kankyo as the table of each sign, its hardware and its count per floor ("*" counts as the plain sign).
    <Fact>
    Public Sub HardwareCountTableCountsTheJointResults()
        Dim m = Shown()
        SetugoKekkaKeisanCHK = True : m.金物数量一覧ToolStripMenuItem.Enabled = True : m.接合部仕様ToolStripMenuItem.Checked = False
        HyoList1Count = 2 : HyoList2Count = 1
        Hyo3Kekka1(2, 2) = "(ろ)" : Hyo3Kekka1(3, 2) = "*(ろ)" : Hyo3Kekka2(2, 2) = "(へ)" : Hyo3Kekka2(3, 2) = ""
        m.金物数量一覧ToolStripMenuItem.PerformClick()
        Dim k As kankyo = My.Forms.kankyo
        Assert.Equal("　金物数量一覧", k.Text)
        Assert.Equal({"(ろ)", Kanamono(1), "2", "0"}, {k.Label符号2.Text, k.Label金物2.Text, k.Label１階2.Text, k.Label２階2.Text})
        Assert.Equal("1", k.Label２階6.Text)
        k.Close()
        Assert.True(m.main_bord.Enabled)
    End Sub

    ' 金物数量一覧 of a plan with columns (CalcTests.Jiku): its cells, each one line of the font high, draw
    ' their text under Mono (dark pixels in the label's own drawing).
    <Fact>
    Public Sub HardwareCountCellsDrawTheirText()
        CalcTests.Jiku().Button接合金物一覧.PerformClick()
        My.Forms.SetugoKekka.Close()
        My.Forms.maincad.金物数量一覧ToolStripMenuItem.PerformClick()
        Dim k As kankyo = My.Forms.kankyo
        Dim inked = Function(l As Label)
                        Dim b As New Bitmap(l.Width, l.Height)
                        l.DrawToBitmap(b, l.ClientRectangle)
                        Return Enumerable.Range(0, b.Width * b.Height).Any(Function(i) b.GetPixel(i Mod b.Width, i \ b.Width).GetBrightness() < 0.5)
                    End Function
        Dim blank = {k.Label符号1, k.Label金物1, k.Label１階1, k.Label２階1}.Where(Function(l) Not inked(l)).Select(Function(l) l.Name & " " & l.Text).ToArray()
        k.Close()
        Assert.Empty(blank)
    End Sub

    ' バージョン情報: opened from the menu over a locked main window it shows the trial edition; the mail
    ' template goes to the clipboard as the list shows it; closing gives the window back.
    <Fact>
    Public Sub VersionShowsTheTrialAndTheMailTemplate()
        Dim m = Shown()
        PTypeChk = 1
        m.バージョン情報ToolStripMenuItem.PerformClick()
        Dim v As Versionaa = My.Forms.Versionaa
        Assert.False(m.Enabled)
        Assert.Equal("体 験 版", v.Label仕様２.Text)
        v.Buttonメール添付内容作成.PerformClick()
        Assert.Equal(705, v.Width)
        v.Button請求用2.PerformClick()
        Assert.Equal("1. ソフトウェア名　　　：　「耐震Ｃｈｅｃｋ５」一般診断+精密診断", v.ListBox1.Items(1))
        Dim mail = String.Concat(v.ListBox1.Items.Cast(Of String).Select(Function(s) s & vbCrLf))
        v.ButtonCopy.PerformClick()
        Assert.Equal(mail, Clipboard.GetText())
        Assert.Equal(362, v.Width)
        v.Close()
        Assert.True(m.Enabled)
    End Sub

    ' 登録 refuses a key that is not this PC's: the edition stays the trial.
    <Fact>
    Public Sub RegistrationRefusesAWrongKey()
        Dim m = Shown()
        PTypeChk = 1
        m.バージョン情報ToolStripMenuItem.PerformClick()
        Dim v As Versionaa = My.Forms.Versionaa
        v.Button登録表示.PerformClick()
        v.Text登録PC.Text = "1234-5678-9012#"
        Dialogs.Captions.Clear()
        v.Button登録.PerformClick()
        Assert.Equal({"情報", "エラー"}, Dialogs.Captions)
        Assert.Equal(1, PTypeChk)
        Assert.Equal("体 験 版", v.Label仕様２.Text)
        v.Close()
    End Sub

    ' ヘルプ: each message item shows its message.
    <Fact>
    Public Sub HelpItemsShowTheirMessages()
        Dim m = Shown()
        Dialogs.Captions.Clear()
        For Each i In {m.小屋裏物置の関係法令ToolStripMenuItem, m.柱金物補正１階ToolStripMenuItem, m.軸組と一覧ToolStripMenuItem, m.起動不具合ToolStripMenuItem, m.赤枠異常ToolStripMenuItem, m.免責ToolStripMenuItem}
            i.PerformClick()
        Next
        Assert.Equal({"小屋裏物置の関係法令", "１階柱金物補正", "情報", "情報", "情報", "プログラム使用上の免責"}, Dialogs.Captions)
    End Sub

    ' DATAフォルダをクリップボードへ puts the data folder on the clipboard; フォルダ確認 browses the default
    ' DATA folder and gives the menus back.
    <Fact>
    Public Sub DataFolderToClipboardAndFolderCheck()
        Dim m = Shown()
        DATADRIVE = KihonFolder
        m.フォルダクリップToolStripMenuItem.PerformClick()
        Assert.Equal(KihonFolder, Clipboard.GetText())
        m.フォルダ確認２ToolStripMenuItem.PerformClick()
        Assert.Equal(KihonFolder, m.OpenFileDialog1.InitialDirectory)
        Assert.Equal("ﾃﾞﾌｫﾙﾄDATAﾌｫﾙﾀﾞ内確認", m.OpenFileDialog1.Title)
        Assert.True(m.ファイルToolStripMenuItem.Enabled)
    End Sub

    ' 終了 asks first; on Yes the last running copy writes the settings file.
    <Fact>
    Public Sub ExitAsksThenSavesTheSettings()
        Dim m = Shown()
        Dim dat = KihonFolder & "\耐震環境設定.dat"
        File.Delete(dat) : File.Delete(Path.GetTempPath() & "Ta5KidoPCdai.DAT")
        Dialogs.Captions.Clear()
        m.終了ToolStripMenuItem.PerformClick()
        Assert.Equal({"確認"}, Dialogs.Captions)
        Assert.True(m.IsDisposed)
        Assert.True(File.Exists(dat))
        File.Delete(dat)
    End Sub

    ' 環境設定削除: the settings file goes and the window closes without writing it again, so the next
    ' start takes the default settings.
    <Fact>
    Public Sub SettingsDeleteLeavesTheDefaultsForTheNextStart()
        Dim m = Shown()
        Dim dat = KihonFolder & "\耐震環境設定.dat"
        m.環境設定ToolStripMenuItem.PerformClick()
        My.Forms.kankyo.Checkプリンター設定.Checked = True
        Events.Raise(My.Forms.kankyo.Button設定, "Click", EventArgs.Empty)
        Assert.True(File.Exists(dat))
        File.Delete(Path.GetTempPath() & "Ta5KidoPCdai.DAT")
        m.環境設定削除ToolStripMenuItem.PerformClick()
        Assert.True(m.IsDisposed)
        Assert.False(File.Exists(dat))
        Shown()
        Assert.False(PrinetSetteiChk)
    End Sub

    ' 異常終了後の回避措置: on Yes the work files in the temp folder go and the window closes.
    <Fact>
    Public Sub AvoidanceClearsTheWorkFilesAndCloses()
        Dim m = Shown()
        Dim temp = Path.GetTempPath()
        File.WriteAllText(temp & "Ta5work.DAT", "") : File.WriteAllText(temp & "Ta5KidoPCdai.DAT", "1" & vbCrLf & "1")
        m.回避措置ToolStripMenuItem.PerformClick()
        Assert.False(File.Exists(temp & "Ta5work.DAT"))
        Assert.False(File.Exists(temp & "Ta5KidoPCdai.DAT"))
        Assert.True(m.IsDisposed)
    End Sub

End Class
