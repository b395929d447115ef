Imports System.Reflection

Public Class EventsTests

    ' テキスト全選択: entering or clicking an input box selects its text only while the setting is on.
    <Fact>
    Public Sub InputBoxSelectsItsTextByTheSetting()
        Dim box = My.Forms.maincad.Text設計氏名
        box.Text = "山田太郎"
        TextSentakuChk = True
        Events.Raise(box, "Enter", EventArgs.Empty)
        Assert.Equal(4, box.SelectionLength)
        box.Select(0, 0)
        TextSentakuChk = False
        Events.Raise(box, "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 3, 3, 0))
        Assert.Equal(0, box.SelectionLength)
    End Sub

    ' A panel's MouseDown starts the drag its MouseMove carries on: the grabbed point follows the mouse.
    <Fact>
    Public Sub PanelDragStartsOnMouseDown()
        Dim p = My.Forms.maincad.Panel壁仕様設定新
        p.Location = New Point(100, 100)
        Events.Raise(p, "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 20, 5, 0))
        Events.Raise(p, "MouseMove", New MouseEventArgs(MouseButtons.Left, 0, 35, 5, 0))
        Events.Raise(p, "MouseUp", New MouseEventArgs(MouseButtons.Left, 1, 35, 5, 0))
        Assert.Equal(New Point(115, 100), p.Location)
    End Sub

    ' maincad's MouseDown in the gap between the frame view and the lower board keeps the sizes the
    ' split is moved from; a press elsewhere starts nothing.
    <Fact>
    Public Sub SplitDragStartsOnlyInTheGap()
        Dim f = My.Forms.maincad
        JikuHyoji = 1
        f.sub_bord.SetBounds(10, 60, 300, 200)
        f.ShigutiMainBord.SetBounds(10, 270, 300, 150)
        Events.Raise(f, "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 50, 100, 0))
        Assert.False(Events.Field(f, "IsDragging"))
        Events.Raise(f, "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 50, 265, 0))
        Assert.True(Events.Field(f, "IsDragging"))
        Assert.Equal(200, Events.Field(f, "SubBordhight"))
        Assert.Equal(270, Events.Field(f, "SubPaneltop"))
        Assert.Equal(150, Events.Field(f, "SubPanelHight"))
        f.GetType().GetField("IsDragging", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, False)
        JikuHyoji = 0
    End Sub

    ' SetugoKekka: the page buttons stay within the pages of the corrected-wall list (21 walls, 2
    ' pages); Check接合 switches the joint view and mirrors it to maincad; Button２階からの補正
    ' explains the "*" marks; PictureBox1's MouseDown starts the drag.
    <Fact>
    Public Sub SetugoKekkaPagesSwitchesExplainsAndDrags()
        Dim s As New SetugoKekka
        For i = 1 To 21
            s.ListBox4.Items.Add(String.Join("★", Enumerable.Repeat("1", 21)))
        Next
        s.GetType().GetField("Pcount", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(s, 1)
        Events.Raise(s.Button次頁, "Click", EventArgs.Empty)
        Events.Raise(s.Button次頁, "Click", EventArgs.Empty)
        Assert.Equal(2, Events.Field(s, "Pcount"))
        Events.Raise(s.Button前頁, "Click", EventArgs.Empty)
        Events.Raise(s.Button前頁, "Click", EventArgs.Empty)
        Assert.Equal(1, Events.Field(s, "Pcount"))

        SetugoSiyoChk = False
        s.Check接合.Checked = True
        Assert.True(SetugoSiyoChk)
        Assert.True(My.Forms.maincad.Check接合.Checked)
        Assert.Equal("接合部仕様で表示", s.ToolTip1.GetToolTip(s.Check接合))

        Dialogs.Answering()
        Events.Raise(s.Button２階からの補正, "Click", EventArgs.Empty)
        Assert.Contains("１階柱金物補正", Dialogs.Captions)

        s.Panel1.Size = New Size(200, 200)
        s.PictureBox1.SetBounds(0, 0, 600, 600)
        Events.Raise(s.PictureBox1, "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 50, 50, 0))
        Events.Raise(s.PictureBox1, "MouseMove", New MouseEventArgs(MouseButtons.Left, 0, 40, 45, 0))
        Assert.True(s.PictureBox1.Left < 0 And s.PictureBox1.Top < 0)
        s.Dispose()
    End Sub

End Class

' Raises a control's own event (as the user's action would) and reads a form's private field.
Friend Module Events
    Friend Sub Raise(c As Control, name As String, e As EventArgs)
        GetType(Control).GetMethod("On" & name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {e})
    End Sub

    Friend Function Field(o As Object, name As String) As Object
        Return o.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(o)
    End Function
End Module
