Public Class MaincadDesignerTests

    ' The main window as the program makes it: its boards, its autosave timer and a setting group of the first tab.
    <Fact>
    Public Sub MainWindowHasItsBoardsTimerAndSettingGroups()
        Dim f As maincad = My.Forms.maincad
        Assert.Same(f, f.main_bord.Parent)
        Assert.True(f.main_bord.Width > 0 AndAlso f.main_bord.Height > 0)
        Assert.Equal(f.Panel座標面積.Left, f.main_bord.Left)
        Assert.True(f.main_bord.Right <= f.ClientSize.Width)
        Assert.Same(f, f.sub_bord.Parent)
        Assert.NotNull(f.Timer2.Site)
        Assert.Equal(1000, f.Timer2.Interval)
        Assert.Same(f.GroupBox17, f.Radio地域係数10.Parent)
        Assert.Same(f.Panel設計概要, f.GroupBox17.Parent)
        Assert.Equal(11, f.ShapeContainer1.Shapes.Count)
    End Sub

    ' 建物概要: clicking 精密診断法１ and then 一般診断法 shows each method's tabs in order, also while the window has no
    ' focus (a window shown and gone over it, as 新規作成's message box under xvfb-run with no window manager) and the
    ' clicked radio is only the form's active control, as the mouse leaves it.
    <Fact>
    Public Sub MethodButtonsShowTheirTabsInOrder()
        Dim f As maincad = My.Forms.maincad
        f.Show() : Dialogs.Answering() : FileNew()
        f.TabControl1.SelectedTab = f.TabPage1
        Using o As New Form : o.Show() : End Using
        Dim shown = Function(r As RadioButton)
                        f.ActiveControl = r : r.PerformClick() : Application.DoEvents()
                        Return f.TabControl1.TabPages.Cast(Of TabPage)().ToArray()
                    End Function
        Assert.Equal({f.TabPage1, f.TabPage2, f.TabPage4, f.TabPage5, f.TabPage7, f.TabPage6, f.TabPage9}, shown(f.Radio精密診断))
        Assert.Equal({f.TabPage1, f.TabPage2, f.TabPage8, f.TabPage3, f.TabPage4, f.TabPage7, f.TabPage6}, shown(f.Radio一般診断))
    End Sub

    ' 仕様一覧表呼出 on the 壁の仕様 tab opens the wall-spec panel in front of the tabs: a click on its
    ' 設定, where the user sees it, sets the spec.
    <Fact>
    Public Sub WallSpecPanelOpensInFrontOfTheTabs()
        Dim m As maincad = My.Forms.maincad
        m.Show()
        Dialogs.Answering()
        FileNew()
        KihonFolder = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString())
        IO.Directory.CreateDirectory(KihonFolder)
        TaiShindan = 1 : TaiShindanKOHO = 1
        m.TabControl1.SelectedIndex = 1
        Events.Raise(m.TabControl1, "Click", EventArgs.Empty)
        Events.Raise(TopmostAt(m, m.Button壁仕様Ａ), "Click", EventArgs.Empty)
        m.Combo壁仕設新２.SelectedIndex = 0
        Events.Raise(TopmostAt(m, m.Button壁仕設新設定), "Click", EventArgs.Empty)
        Assert.Equal("筋かい 45*90", KabeYoso(0, 1))
        m.TabControl1.SelectedIndex = 0
    End Sub

    ' 接合結果一覧作成 shows inside the window when the floor's axes call for it, though the window was
    ' made smaller while the button was hidden.
    <Fact>
    Public Sub JointListButtonShowsInsideTheWindow()
        Dim m = BoardInputTests.Plan(1, "RadioButton壁入力")
        m.Height -= 100
        SinCount = 1 : SinData(1, 7) = 2
        m.RadioButton柱入力.Checked = True
        Dim b = m.Button接合金物一覧
        Assert.True(b.Visible AndAlso b.Bottom <= m.ClientSize.Height, b.Bounds.ToString() & " " & m.ClientSize.ToString())
        m.Height += 100 : SinCount = 0 : b.Visible = False
    End Sub

    ' The control that a click on the middle of c reaches: the topmost one shown there.
    Private Function TopmostAt(f As Form, c As Control) As Control
        Dim p = c.PointToScreen(New Point(c.Width \ 2, c.Height \ 2))
        Dim hit As Control = f
        Do
            Dim child = hit.GetChildAtPoint(hit.PointToClient(p), GetChildAtPointSkip.Invisible)
            If child Is Nothing Then Return hit
            hit = child
        Loop
    End Function

End Class
