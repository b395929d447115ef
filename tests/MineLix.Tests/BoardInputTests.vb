Public Class BoardInputTests

    ' 壁入力: a 壁01 drawn with two clicks on floor 1 is one wall row (kind 4, wall ①), shows in the
    ' wall list and 戻る takes it back.
    <Fact>
    Public Sub WallIsStoredAndUndone()
        Dim m = Plan(1, "RadioButton壁入力")
        Board.Click(m, 0, 0)
        Board.Click(m, 1820, 0)
        Assert.Equal(1, LineCount)
        Assert.Equal(New Double() {4, 0, 0, 1820, 0, 10, 1, 1, 1}, Board.Row(1, 0, 1, 2, 3, 4, 7, 8, 9, 12))
        m.ToolStrip戻る.PerformClick()
        Assert.Equal(0, LineCount)
    End Sub

    ' Opens the plan of a floor in a fresh drawing with the grid snap at 455 and the given input kind.
    Private Shared Function Plan(kai As Integer, radio As String) As maincad
        Dim m As maincad = My.Forms.maincad
        m.Show()
        Dialogs.Answering()
        FileNew()
        If kai = 1 Then m.ToolStrip１階.PerformClick() Else m.ToolStrip２階.PerformClick()
        GRID = 455
        DirectCast(m.Controls.Find(radio, True)(0), RadioButton).Checked = True
        Application.DoEvents()
        Return m
    End Function

End Class

' Mouse actions on the drawing board, at drawing coordinates (mm).
Friend Module Board
    Friend Function Px(m As maincad, x As Double, y As Double) As Point
        Dim w = Int(m.main_bord.Width / scaleFactor), h = Int(m.main_bord.Height / scaleFactor)
        Return New Point(CInt((x - Int(-w / 2 - w * GentenX)) * scaleFactor), CInt((Int(h / 2 + h * GentenY) - y) * scaleFactor))
    End Function

    Friend Sub Click(m As maincad, x As Double, y As Double, Optional b As MouseButtons = MouseButtons.Left)
        Drag(m, x, y, x, y, b)
    End Sub

    ' Presses at one point and lets go at another, moving over the board between.
    Friend Sub Drag(m As maincad, x1 As Double, y1 As Double, x2 As Double, y2 As Double, Optional b As MouseButtons = MouseButtons.Left)
        Dim p1 = Px(m, x1, y1), p2 = Px(m, x2, y2)
        Events.Raise(m.main_bord, "MouseDown", New MouseEventArgs(b, 1, p1.X, p1.Y, 0))
        Events.Raise(m.main_bord, "MouseMove", New MouseEventArgs(b, 0, p2.X, p2.Y, 0))
        Events.Raise(m.main_bord, "MouseUp", New MouseEventArgs(b, 1, p2.X, p2.Y, 0))
    End Sub

    Friend Function Row(i As Integer, ParamArray cols() As Integer) As Double()
        Return cols.Select(Function(c) CDbl(Val(CadData(i, c)))).ToArray()
    End Function
End Module
