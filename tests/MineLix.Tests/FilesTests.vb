Imports System.IO
Imports System.Reflection

Public Class FilesTests
    Private Shared ReadOnly Data As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../data/")
    Private Shared ReadOnly Work As String = Path.GetTempPath() & "MineLixFiles/"

    ' 新規作成: after Yes the plan, its file name and the title are those of a new plan.
    <Fact>
    Public Sub NewPlanEmptiesThePlan()
        Dim m = Main()
        Plan()
        FileName = "plan.ta5n"
        m.新規作成ToolStripMenuItem.PerformClick()
        Assert.Equal(0, LineCount)
        Assert.Equal("", FileName)
        Assert.DoesNotContain("　", m.Text)            ' the plain title, no file name after it
    End Sub

    ' 新規作成 for product type 10 (general diagnosis only): the detailed diagnosis stays unavailable
    ' after the sample load too.
    <Fact>
    Public Sub NewPlanOfTypeTenOffersNoDetailedDiagnosis()
        Dim m = Main()
        PTypeChk = 10
        FileNew()
        PTypeChk = 1
        Assert.False(m.Radio精密診断.Enabled)
    End Sub

    ' 開く: the sample plan (written by 名前を付けて保存) comes back row by row; its folder and name go
    ' to DATADRIVE and FileName and to the top of 読込履歴, whose item reads it again.
    <Fact>
    Public Sub OpenReadsThePlanAndHistoryReopensIt()
        Dim m = Main()
        Dim f = Sample("plan.ta5n")
        Open(m, f)
        AssertPlan()
        Assert.Equal("plan.ta5n", FileName)
        Assert.Equal(Win(Work).TrimEnd("\"c), DATADRIVE)
        Assert.Equal(Win(f), KOJIFOLDA(0))
        FileNew()
        Item(m.読込履歴01ToolStripMenuItem, "MouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        AssertPlan()
    End Sub

    ' A Converter file keeps the client's name of a .tv3 and takes it from the title's place in a
    ' .tv5, however it is opened: by 開く, dropped on the help panel or from 読込履歴.
    <Fact>
    Public Sub ConverterFilesKeepTheClientOpenedAnyWay()
        Dim m = Main()
        File.Copy(Sample("plan.ta5n"), Work & "plan.tv3", True)
        File.Copy(Work & "plan.ta5n", Work & "plan.tv5", True)
        Open(m, Work & "plan.tv5")
        Assert.Equal("Note", EhimeSyosiki(3))
        m.ToolStripヘルプ.PerformClick()
        Events.Raise(m.Panelドラッグドロップ, "DragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, {Work & "plan.tv3"}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        Assert.Equal("Client", EhimeSyosiki(3))
        Open(m, Work & "plan.tv5")
        Item(m.読込履歴02ToolStripMenuItem, "MouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Assert.Equal("Client", EhimeSyosiki(3))
        AssertPlan()
    End Sub

    ' A file that is not a plan: 開く says its format is wrong and leaves a new plan.
    <Fact>
    Public Sub OpenRefusesABrokenFile()
        Dim m = Main()
        Plan()
        Directory.CreateDirectory(Work)
        File.WriteAllText(Work & "broken.ta5n", "not a plan")
        Open(m, Work & "broken.ta5n")
        Assert.Contains("読込ファイルの形式が違います。", Dialogs.Messages)
        Assert.Equal(0, LineCount)
    End Sub

    ' AUTO開く reads the autosave in the data folder and keeps its name for the next save.
    <Fact>
    Public Sub AutoOpenReadsTheAutosave()
        Dim m = Main()
        File.Copy(Sample("plan.ta5n"), KihonFolder & "\AUTOSAVE.ta5n", True)
        m.AUTO開くToolStripMenuItem.Visible = True
        m.AUTO開くToolStripMenuItem.PerformClick()
        File.Delete(KihonFolder & "\AUTOSAVE.ta5n")
        AssertPlan()
        Assert.Equal("AUTOSAVE.ta5n", FileName)
    End Sub

    ' ToolStripヘルプ shows the drop panel; a plan dropped on it is read and the panel goes away.
    <Fact>
    Public Sub DropOnHelpPanelOpensThePlan()
        Dim m = Main()
        m.ToolStripヘルプ.PerformClick()
        Assert.True(m.Panelドラッグドロップ.Visible)
        Dim d As New DragEventArgs(New DataObject(DataFormats.FileDrop, {Sample("plan.ta5n")}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)
        Events.Raise(m.Panelドラッグドロップ, "DragEnter", d)
        Assert.Equal(DragDropEffects.Copy, d.Effect)
        Events.Raise(m.Panelドラッグドロップ, "DragDrop", d)
        AssertPlan()
        Assert.False(m.Panelドラッグドロップ.Visible)
    End Sub

    ' デフォルトフォルダ makes the data folder the default one and, on the second Yes, the old one the
    ' backup; 退避フォルダ swaps them back. Each then opens a plan starting in the chosen folder.
    <Fact>
    Public Sub FolderMenusSwapDataAndBackupFolders()
        Dim m = Main()
        Dim f = Sample("plan.ta5n"), taihi = Work & "taihi"
        Directory.CreateDirectory(taihi)
        DATADRIVE = Win(taihi) : TaihiDRIVE = ""
        Dialogs.Files.Enqueue(f)
        m.デフォルトフォルダToolStripMenuItem.PerformClick()
        Assert.Equal(Win(taihi), TaihiDRIVE)
        Assert.Equal(KihonFolder, m.OpenFileDialog1.InitialDirectory)
        Dialogs.Files.Enqueue(f)
        m.退避フォルダToolStripMenuItem.PerformClick()
        Assert.Equal(Win(Work).TrimEnd("\"c), TaihiDRIVE)
        Assert.Equal(Win(taihi), m.OpenFileDialog1.InitialDirectory)
        AssertPlan()
    End Sub

    ' The trial edition refuses each save and the DXF output before any file dialog opens.
    <Fact>
    Public Sub TrialRefusesSavesAndDxfOutput()
        Dim m = Floor1()
        Dialogs.Messages.Clear()
        Dialogs.Files.Enqueue(Work & "trial.ta5n")
        For Each i In {m.上書き保存ToolStripMenuItem, m.名前を付けて保存ToolStripMenuItem, m.耐震Ⅲ保存ToolStripMenuItem, m.倒壊解析用ToolStripMenuItem, m.ＤＸＦ出力当階ToolStripMenuItem, m.ＤＸＦ出力全階ToolStripMenuItem}
            i.PerformClick()
        Next
        Assert.Equal(4, Dialogs.Messages.Where(Function(s) s = "体験版なので、保存できません。").Count())
        Assert.Equal(2, Dialogs.Messages.Where(Function(s) s = "体験版なので、出力できません。").Count())
        Assert.Equal(1, Dialogs.Files.Count)
    End Sub

    ' Behind the check (an edition held registered by the test) 名前を付けて保存, 耐震Ⅲ用保存 and
    ' 倒壊解析用データ出力 write their files; 開く reads the .ta3 and .ta5n back, and 上書き保存 stores
    ' a change in the .ta5n.
    <Fact>
    Public Sub SavesBehindTheCheckAreReadBack()
        Dim m = Floor1()
        Clean("saved.ta5n", "saved.$a5n", "saved.ta3", "saved.ta5w")
        SetugoKekkaKeisanCHK = True
        Registered(Sub()
                       Save(m.名前を付けて保存ToolStripMenuItem, "saved.ta5n")
                       Save(m.耐震Ⅲ保存ToolStripMenuItem, "saved.ta3")
                       Save(m.倒壊解析用ToolStripMenuItem, "saved.ta5w")
                   End Sub)
        Assert.True(File.Exists(Work & "saved.ta5w"))
        Open(m, Work & "saved.ta3")
        AssertPlan()
        Open(m, Work & "saved.ta5n")
        AssertPlan()
        CadData(5, 3) = 910
        Registered(Sub() m.上書き保存ToolStripMenuItem.PerformClick())
        Open(m, Work & "saved.ta5n")
        Assert.Equal(910.0, CDbl(CadData(5, 3)))
    End Sub

    ' 新規ＤＸＦ読込 on the 1st floor keeps the lines, the circle and the short text (a text of
    ' DxfMojiSu letters or more is not read) and moves the chosen 原点 to (0, 0): the drawing spans x
    ' 1000 to 4640 and y 2000 to 4730, its first line starts at (1000, 2000).
    <Fact>
    Public Sub DxfImportPlacesEachOrigin()
        Dim m = Floor1()
        DxfMojiSu = 10
        For Each o In {(m.原点左上ToolStripMenuItem, 0, -2730), (m.原点右上ToolStripMenuItem, -3640, -2730), (m.原点左下ToolStripMenuItem, 0, 0),
                       (m.原点右下ToolStripMenuItem, -3640, 0), (m.原点中央ToolStripMenuItem, -1820, -1365)}
            Dialogs.Files.Enqueue(Sample("plan.dxf"))
            o.Item1.PerformClick()
            Assert.Equal(5, CInt(DxfData1count))
            Assert.Equal({1.0, o.Item2, o.Item3}, {CDbl(DxfData1(1, 0)), CDbl(DxfData1(1, 1)), CDbl(DxfData1(1, 2))})
        Next
        Assert.Equal("LDK", DxfData1(5, 6))
    End Sub

    ' 読込バックデータ保存 keeps the read DXF in WorkBack.Datn, 破棄 drops it and 保存ＤＡＴＡ読込 brings
    ' it back.
    <Fact>
    Public Sub BackDataIsSavedDiscardedAndReadBack()
        Dim m = Floor1()
        DxfMojiSu = 10
        Dialogs.Files.Enqueue(Sample("plan.dxf"))
        m.原点左下ToolStripMenuItem.PerformClick()
        m.読込バックデータ保存ToolStripMenuItem.PerformClick()
        m.読込バックデータ破棄ToolStripMenuItem.PerformClick()
        Assert.Equal(0, CInt(DxfData1count))
        m.保存ＤＡＴＡ読込ToolStripMenuItem.PerformClick()
        File.Delete(KihonFolder & "\WorkBack.Datn")
        Assert.Equal(5, CInt(DxfData1count))
        Assert.Equal({1.0, 3640.0, 0.0}, {CDbl(DxfData1(1, 0)), CDbl(DxfData1(1, 3)), CDbl(DxfData1(1, 4))})
    End Sub

    ' Behind the check 平面図ＤＸＦ出力 writes the shown floor, and 全階 one file per floor; 新規ＤＸＦ読込
    ' reads the 1st floor back: the room's 4 lines, the walls' 16 and their 2 labels. Its first line,
    ' the room's left edge, comes 100 and 50 in from the lower left that a label and a wall reach.
    <Fact>
    Public Sub DxfOutputIsReadBack()
        Dim m = Floor1()
        DxfMojiSu = 10
        Clean("floor.dxf", "all1.dxf", "all2.dxf")
        Registered(Sub()
                       Save(m.ＤＸＦ出力当階ToolStripMenuItem, "floor.dxf")
                       Kaidate = 1
                       Dialogs.Files.Enqueue(Work & "all1.dxf")
                       Save(m.ＤＸＦ出力全階ToolStripMenuItem, "all2.dxf")
                   End Sub)
        Assert.True(File.Exists(Work & "all1.dxf") And File.Exists(Work & "all2.dxf"))
        Dialogs.Files.Enqueue(Work & "floor.dxf")
        m.原点左下ToolStripMenuItem.PerformClick()
        Assert.Equal(22, CInt(DxfData1count))
        Assert.Equal({1.0, 100, 50, 100, 2780}, {CDbl(DxfData1(1, 0)), CDbl(DxfData1(1, 1)), CDbl(DxfData1(1, 2)), CDbl(DxfData1(1, 3)), CDbl(DxfData1(1, 4))})
    End Sub

    ' A one-storey plan: a 3640 x 2730 room (four floor edges) and two walls of 1820 from (0, 0),
    ' with a client's name and a title (EhimeSyosiki 3 and 8).
    Private Shared Sub Plan()
        FileNew()
        Dim rows = {{2, 0, 0, 0, 2730}, {2, 3640, 0, 3640, 2730}, {2, 0, 0, 3640, 0}, {2, 0, 2730, 3640, 2730}, {4, 0, 0, 1820, 0}, {4, 0, 0, 0, 1820}}
        For i = 1 To 6
            For c = 0 To 4 : CadData(i, c) = rows(i - 1, c) : Next
            CadData(i, 8) = 1 : CadData(i, 9) = 1
        Next
        For i = 5 To 6
            CadData(i, 7) = 10 : CadData(i, 12) = i - 4 : CadData(i, 14) = 2.0 : CadData(i, 15) = 2.0
            CadData(i, 16) = 1 : CadData(i, 18) = 1 : CadData(i, 20) = 0 : CadData(i, 21) = 0 : CadData(i, 23) = 1
        Next
        LineCount = 6 : Kaidate = 0 : TaiShindan = 1
        EhimeSyosiki(3) = "Client" : EhimeSyosiki(8) = "Note"
    End Sub

    Private Shared Sub AssertPlan()
        Assert.Equal(6, LineCount)
        Assert.Equal({4.0, 0, 0, 0, 1820}, Board.Row(6, 0, 1, 2, 3, 4))
        Assert.Equal({2.0, 3640, 0, 3640, 2730}, Board.Row(2, 0, 1, 2, 3, 4))
    End Sub

    Private Shared Function Main() As maincad
        Dim m As maincad = My.Forms.maincad
        m.Show()
        Dialogs.Answering()
        Application.DoEvents()
        Dialogs.Files.Clear()
        Dialogs.Messages.Clear()
        PTypeChk = 1
        Return m
    End Function

    ' The plan on the 1st floor's view, where the DXF menus are enabled.
    Private Shared Function Floor1() As maincad
        Dim m = Main()
        Plan()
        m.ToolStrip１階.PerformClick()
        Application.DoEvents()
        Return m
    End Function

    ' Runs a job as a registered edition: the test holds the edition variable at a registered value
    ' (where a check finds no key and closes the main window, the test answers No and puts the value
    ' back) and blanks the stored request numbers, as the program's own reset does, since the checks
    ' cut them with TegWbb, which stays 0 here.
    Private Shared Sub Registered(job As Action)
        Dim m = My.Forms.maincad
        For k = 1 To 4
            SaveSetting("MineLix", "Settei", "Ktsc0" & k, "")
            Microsoft.Win32.Registry.CurrentUser.CreateSubKey(abkTaPw).SetValue("ProNo0" & k, "")
        Next
        Dialogs.Refusing = "終了します"
        AddHandler m.FormClosing, AddressOf Hold
        Hold(Nothing, Nothing)
        Try
            job()
        Finally
            RemoveHandler m.FormClosing, AddressOf Hold
            Dialogs.Refusing = Nothing
            PTypeChk = 1
        End Try
    End Sub

    Private Shared Sub Hold(sender As Object, e As FormClosingEventArgs)
        PTypeChk = 759746300
    End Sub

    Private Shared Sub Save(item As ToolStripMenuItem, name As String)
        Dialogs.Files.Enqueue(Work & name)
        item.PerformClick()
    End Sub

    Private Shared Sub Open(m As maincad, file As String)
        Dialogs.Files.Enqueue(file)
        m.開くToolStripMenuItem.PerformClick()
    End Sub

    ' A copy of a sample file in the work folder (開く leaves a lock file beside what it reads).
    Private Shared Function Sample(name As String) As String
        Directory.CreateDirectory(Work)
        File.Copy(Data & name, Work & name, True)
        Return Work & name
    End Function

    Private Shared Sub Clean(ParamArray names() As String)
        Directory.CreateDirectory(Work)
        For Each n In names : File.Delete(Work & n) : Next
    End Sub

    Private Shared Function Win(p As String) As String
        Return p.Replace("/", "\")
    End Function

    Private Shared Sub Item(i As ToolStripItem, name As String, e As EventArgs)
        GetType(ToolStripItem).GetMethod("On" & name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(i, {e})
    End Sub

    ' 上書き保存 writes the file's header as 名前を付けて保存 does, so what the reader takes only from a
    ' current file (here the floors' stiffness reduction) comes back when the plan is opened again.
    <Fact>
    Public Sub OverwriteKeepsTheHeaderOfTheFile()
        Dim m = Floor1()
        Clean("over.ta5n", "over.$a5n")
        SetugoKekkaKeisanCHK = True
        SyokiGoseiTeigen(0, 2) = 0.55
        Registered(Sub()
                       Save(m.名前を付けて保存ToolStripMenuItem, "over.ta5n")
                       m.上書き保存ToolStripMenuItem.PerformClick()
                   End Sub)
        Open(m, Work & "over.ta5n")
        Assert.Equal(0.55, CDbl(SyokiGoseiTeigen(0, 2)), 3)
    End Sub

    ' 開く of a plan another PC holds: declined, the floor view keeps its menus; opened read-only, the
    ' lock this PC held on the plan open before is given up.
    <Fact>
    Public Sub OpenOfAPlanHeldElsewhereGivesUpTheOwnLock()
        Dim m = Main()
        Dim f = Sample("plan.ta5n")
        Open(m, f)
        File.Copy(f, Work & "held.ta5n", True)
        File.WriteAllLines(Work & "held.$a5n", {"OTHERPC", "d", "t"})
        m.ToolStrip１階.PerformClick()
        Dialogs.Refusing = "読込専用"
        Open(m, Work & "held.ta5n")
        Dialogs.Refusing = Nothing
        Assert.True(m.編集ToolStripMenuItem.Enabled)
        Open(m, Work & "held.ta5n")
        File.Delete(Work & "held.$a5n")
        Assert.False(File.Exists(Work & "plan.$a5n"))
    End Sub

    ' 新規ＤＸＦ読込 of a file too deep in folders is refused with the menus all given back.
    <Fact>
    Public Sub DxfImportTooDeepGivesTheMenusBack()
        Dim m = Floor1()
        Dim deep = Work & "a/b/c/d/e/f/g/h/i/"
        Directory.CreateDirectory(deep)
        File.Copy(Data & "plan.dxf", deep & "plan.dxf", True)
        Dialogs.Files.Enqueue(deep & "plan.dxf")
        m.原点左下ToolStripMenuItem.PerformClick()
        Assert.Contains("フォルダの階層が深すぎて、読込できません。", Dialogs.Messages)
        Assert.True(m.編集ToolStripMenuItem.Enabled And m.表示ToolStripMenuItem.Enabled)
    End Sub

    ' 平面図ＤＸＦ出力 of a floor without floor edges (made auxiliary lines here) writes the same file
    ' each time: the walls do not move on between exports.
    <Fact>
    Public Sub DxfOutputWithoutOutlineStaysInPlace()
        Dim m = Floor1()
        For i = 1 To 4 : CadData(i, 0) = 1 : Next
        Clean("same1.dxf", "same2.dxf")
        Registered(Sub()
                       Save(m.ＤＸＦ出力当階ToolStripMenuItem, "same1.dxf")
                       Save(m.ＤＸＦ出力当階ToolStripMenuItem, "same2.dxf")
                   End Sub)
        Assert.Equal(File.ReadAllText(Work & "same1.dxf"), File.ReadAllText(Work & "same2.dxf"))
    End Sub

    ' A 読込履歴 entry of a format that can't be read (a saved .ta5w): the unsaved data is asked about
    ' once, the entry is refused and the menus come back.
    <Fact>
    Public Sub HistoryEntryOfAnotherFormatLeavesTheMenusOn()
        Dim m = Main()
        Clean("out.ta5w")
        File.WriteAllText(Work & "out.ta5w", "")
        KOJIFOLDA(0) = Work & "out.ta5w"
        HozonCHK = True
        Item(m.読込履歴01ToolStripMenuItem, "MouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        HozonCHK = False
        Assert.Equal(1, Dialogs.Messages.Where(Function(s) s.StartsWith("保存されていないＤＡＴＡ")).Count())
        Assert.True(m.ファイルToolStripMenuItem.Enabled And m.main_bord.Enabled)
    End Sub

    ' 保存ＤＡＴＡ読込 of a cut-off WorkBack.Datn closes the file (a second try takes the same file
    ' number) and starts the autosave again.
    <Fact>
    Public Sub BrokenBackDataIsClosedAndAutosaveRuns()
        Dim m = Main()
        File.WriteAllBytes(KihonFolder & "\WorkBack.Datn", {8, 0, 3})
        Dim jido = JidoHozonChk, timer = m.Timer2.Enabled, n As New List(Of Object)
        JidoHozonChk = True
        Try
            For k = 1 To 2
                Assert.ThrowsAny(Of Exception)(Sub() m.保存ＤＡＴＡ読込ToolStripMenuItem.PerformClick())
                n.Add(Events.Field(m, "fileNO"))
            Next
            Assert.True(m.Timer2.Enabled)
        Finally
            JidoHozonChk = jido : m.Timer2.Enabled = timer
            File.Delete(KihonFolder & "\WorkBack.Datn")
        End Try
        Assert.Equal(n(0), n(1))
    End Sub

    ' A 読込履歴 entry of a .taw is read from the entry's path, not from the name last given to 開く.
    <Fact>
    Public Sub HistoryEntryOfATawReadsThatFile()
        Dim m = Main()
        File.Copy(Sample("plan.ta5n"), Work & "plan.taw", True)
        KOJIFOLDA(0) = Win(Work & "plan.taw")
        m.OpenFileDialog1.FileName = Work & "gone.taw"
        Item(m.読込履歴01ToolStripMenuItem, "MouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Assert.DoesNotContain("ファイルがありません。", Dialogs.Messages)
        AssertPlan()
    End Sub

    ' A plan saved with the required strength of the 精算法 (表3.1 off), opened where the settings take
    ' 表3.1: Yes to the file's setting computes with the file's.
    <Fact>
    Public Sub OpenAdoptsTheFilesRequiredStrengthOnYes()
        Dim m = Floor1()
        Clean("seisan.ta5n", "seisan.$a5n")
        SetugoKekkaKeisanCHK = True
        TairyokuKeisan = 3 : RyakuHituyoTairyoku = False : Jusoku31Chk = False
        Registered(Sub() Save(m.名前を付けて保存ToolStripMenuItem, "seisan.ta5n"))
        Jusoku31Chk = True
        Open(m, Work & "seisan.ta5n")
        Assert.Contains(Dialogs.Messages, Function(s) s.StartsWith("「精算法による必要耐力」"))
        Assert.False(Jusoku31Chk)
        Jusoku31Chk = True
    End Sub

End Class
