' Switches a wall-type selection panel between a compact two-column layout and a wide four-column
' layout. Kabe_Button配置1 narrows GroupBox2, places wall buttons 壁01-20 and special buttons 特殊A-T
' on one shared grid, and hides every button except 壁01-10. It also shows the swap button and its
' menu item. Kabe_Button配置2 widens the box, hides the swap controls, spreads the buttons into
' columns and shows all forty. Both methods set absolute positions, so either can be called after
' the other to switch layouts.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Compact layout. Every row here is 23 pixels below the previous one, from 125 to 217, with
    ''' two buttons per row at Left 4 and 27.
    ''' </summary>
    Private Sub Kabe_Button配置1()
        Button壁表示切替.Visible = True
        ToolTip1.SetToolTip(Button壁表示切替, "耐力壁⑪-⑳に入替")

        ' The width must be set first, because the next two lines read it to place Group精密Box. A
        ' width of 55 leaves room for the two 23-pixel-wide button columns.
        GroupBox2.Width = 55
        Group精密Box.Top = GroupBox2.Top
        ' Puts Group精密Box directly against the right edge of the narrowed box. For example, if
        ' GroupBox2.Left is 10, Group精密Box.Left becomes 10 + 55 = 65.
        Group精密Box.Left = GroupBox2.Left + GroupBox2.Width

        ' The menu item shows the same text as the swap button's tooltip, so either control offers
        ' the same action.
        ToolStripSeparator42.Visible = True
        壁入替ToolStripMenuItem.Visible = True
        壁入替ToolStripMenuItem.Text = "耐力壁⑪-⑳に入替"

        ' Only the Top of 壁01-10 is set here. Their Left and Visible values are kept from whatever
        ' set them before.
        RadioButton壁01.Top = 125
        RadioButton壁02.Top = 125
        RadioButton壁03.Top = 148
        RadioButton壁04.Top = 148
        RadioButton壁05.Top = 171
        RadioButton壁06.Top = 171
        RadioButton壁07.Top = 194
        RadioButton壁08.Top = 194
        RadioButton壁09.Top = 217
        RadioButton壁10.Top = 217


        ' 壁11-20 take exactly the same grid slots as 壁01-10. Each button in this set stacks over
        ' its counterpart in the first set, so the swap can show one set in place of the other
        ' without moving anything.
        RadioButton壁11.Top = 125
        RadioButton壁12.Top = 125
        RadioButton壁13.Top = 148
        RadioButton壁14.Top = 148
        RadioButton壁15.Top = 171
        RadioButton壁16.Top = 171
        RadioButton壁17.Top = 194
        RadioButton壁18.Top = 194
        RadioButton壁19.Top = 217
        RadioButton壁20.Top = 217

        RadioButton壁11.Left = 4
        RadioButton壁12.Left = 27
        RadioButton壁13.Left = 4
        RadioButton壁14.Left = 27
        RadioButton壁15.Left = 4
        RadioButton壁16.Left = 27
        RadioButton壁17.Left = 4
        RadioButton壁18.Left = 27
        RadioButton壁19.Left = 4
        RadioButton壁20.Left = 27


        ' 特殊A-J and 特殊K-T reuse the same two columns as the wall buttons, so all four sets of ten
        ' share the same ten positions.
        RadioButton特殊A.Left = 4
        RadioButton特殊B.Left = 27
        RadioButton特殊C.Left = 4
        RadioButton特殊D.Left = 27
        RadioButton特殊E.Left = 4
        RadioButton特殊F.Left = 27
        RadioButton特殊G.Left = 4
        RadioButton特殊H.Left = 27
        RadioButton特殊I.Left = 4
        RadioButton特殊J.Left = 27

        RadioButton特殊K.Left = 4
        RadioButton特殊L.Left = 27
        RadioButton特殊M.Left = 4
        RadioButton特殊N.Left = 27
        RadioButton特殊O.Left = 4
        RadioButton特殊P.Left = 27
        RadioButton特殊Q.Left = 4
        RadioButton特殊R.Left = 27
        RadioButton特殊S.Left = 4
        RadioButton特殊T.Left = 27


        RadioButton特殊A.Top = 125
        RadioButton特殊B.Top = 125
        RadioButton特殊C.Top = 148
        RadioButton特殊D.Top = 148
        RadioButton特殊E.Top = 171
        RadioButton特殊F.Top = 171
        RadioButton特殊G.Top = 194
        RadioButton特殊H.Top = 194
        RadioButton特殊I.Top = 217
        RadioButton特殊J.Top = 217


        RadioButton特殊K.Top = 125
        RadioButton特殊L.Top = 125
        RadioButton特殊M.Top = 148
        RadioButton特殊N.Top = 148
        RadioButton特殊O.Top = 171
        RadioButton特殊P.Top = 171
        RadioButton特殊Q.Top = 194
        RadioButton特殊R.Top = 194
        RadioButton特殊S.Top = 217
        RadioButton特殊T.Top = 217

        ' Hiding the overlapping sets stops them from covering 壁01-10, which hold the same
        ' positions. The Visible state of 壁01-10 is not changed here.
        RadioButton壁11.Visible = False
        RadioButton壁12.Visible = False
        RadioButton壁13.Visible = False
        RadioButton壁14.Visible = False
        RadioButton壁15.Visible = False
        RadioButton壁16.Visible = False
        RadioButton壁17.Visible = False
        RadioButton壁18.Visible = False
        RadioButton壁19.Visible = False
        RadioButton壁20.Visible = False

        RadioButton特殊A.Visible = False
        RadioButton特殊B.Visible = False
        RadioButton特殊C.Visible = False
        RadioButton特殊D.Visible = False
        RadioButton特殊E.Visible = False
        RadioButton特殊F.Visible = False
        RadioButton特殊G.Visible = False
        RadioButton特殊H.Visible = False
        RadioButton特殊I.Visible = False
        RadioButton特殊J.Visible = False

        RadioButton特殊K.Visible = False
        RadioButton特殊L.Visible = False
        RadioButton特殊M.Visible = False
        RadioButton特殊N.Visible = False
        RadioButton特殊O.Visible = False
        RadioButton特殊P.Visible = False
        RadioButton特殊Q.Visible = False
        RadioButton特殊R.Visible = False
        RadioButton特殊S.Visible = False
        RadioButton特殊T.Visible = False

    End Sub
    ''' <summary>
    ''' Wide layout. It undoes the compact layout's hiding and stacking, and leaves Group精密Box where
    ''' it is.
    ''' </summary>
    Private Sub Kabe_Button配置2()
        Button壁表示切替.Visible = False
        ' A width of 123 fits columns at Left 50, 73 and 96. Each column is 23 pixels wide, so the
        ' last one ends at 119, just inside 123.
        GroupBox2.Width = 123
        ToolStripSeparator42.Visible = False
        壁入替ToolStripMenuItem.Visible = False

        ' 壁01-10 keep the compact layout's rows. Only these ten buttons share rows in pairs here.
        RadioButton壁01.Top = 125
        RadioButton壁02.Top = 125
        RadioButton壁03.Top = 148
        RadioButton壁04.Top = 148
        RadioButton壁05.Top = 171
        RadioButton壁06.Top = 171
        RadioButton壁07.Top = 194
        RadioButton壁08.Top = 194
        RadioButton壁09.Top = 217
        RadioButton壁10.Top = 217


        ' Ten rows in a single column, each 23 pixels apart: 10 + 23 × 9 = 217. The bottom row
        ' therefore lines up with the lowest row of 壁01-10.
        RadioButton壁11.Top = 10
        RadioButton壁12.Top = 33
        RadioButton壁13.Top = 56
        RadioButton壁14.Top = 79
        RadioButton壁15.Top = 102
        RadioButton壁16.Top = 125
        RadioButton壁17.Top = 148
        RadioButton壁18.Top = 171
        RadioButton壁19.Top = 194
        RadioButton壁20.Top = 217


        ' 壁11-20 form the column at x = 50.
        RadioButton壁11.Left = 50
        RadioButton壁12.Left = 50
        RadioButton壁13.Left = 50
        RadioButton壁14.Left = 50
        RadioButton壁15.Left = 50
        RadioButton壁16.Left = 50
        RadioButton壁17.Left = 50
        RadioButton壁18.Left = 50
        RadioButton壁19.Left = 50
        RadioButton壁20.Left = 50


        RadioButton特殊A.Top = 10
        RadioButton特殊B.Top = 33
        RadioButton特殊C.Top = 56
        RadioButton特殊D.Top = 79
        RadioButton特殊E.Top = 102
        RadioButton特殊F.Top = 125
        RadioButton特殊G.Top = 148
        RadioButton特殊H.Top = 171
        RadioButton特殊I.Top = 194
        RadioButton特殊J.Top = 217


        ' 特殊A-J form the next column at x = 73, with the same row heights as 壁11-20.
        RadioButton特殊A.Left = 73
        RadioButton特殊B.Left = 73
        RadioButton特殊C.Left = 73
        RadioButton特殊D.Left = 73
        RadioButton特殊E.Left = 73
        RadioButton特殊F.Left = 73
        RadioButton特殊G.Left = 73
        RadioButton特殊H.Left = 73
        RadioButton特殊I.Left = 73
        RadioButton特殊J.Left = 73

        RadioButton特殊K.Top = 10
        RadioButton特殊L.Top = 33
        RadioButton特殊M.Top = 56
        RadioButton特殊N.Top = 79
        RadioButton特殊O.Top = 102
        RadioButton特殊P.Top = 125
        RadioButton特殊Q.Top = 148
        RadioButton特殊R.Top = 171
        RadioButton特殊S.Top = 194
        RadioButton特殊T.Top = 217


        ' 特殊K-T form the rightmost column at x = 96.
        RadioButton特殊K.Left = 96
        RadioButton特殊L.Left = 96
        RadioButton特殊M.Left = 96
        RadioButton特殊N.Left = 96
        RadioButton特殊O.Left = 96
        RadioButton特殊P.Left = 96
        RadioButton特殊Q.Left = 96
        RadioButton特殊R.Left = 96
        RadioButton特殊S.Left = 96
        RadioButton特殊T.Left = 96

        ' All forty buttons are made visible, including 壁01-10. Calling Kabe_Button配置1 afterward
        ' hides 壁11-20 and the special buttons again.
        RadioButton壁01.Visible = True
        RadioButton壁02.Visible = True
        RadioButton壁03.Visible = True
        RadioButton壁04.Visible = True
        RadioButton壁05.Visible = True
        RadioButton壁06.Visible = True
        RadioButton壁07.Visible = True
        RadioButton壁08.Visible = True
        RadioButton壁09.Visible = True
        RadioButton壁10.Visible = True
        RadioButton壁11.Visible = True
        RadioButton壁12.Visible = True
        RadioButton壁13.Visible = True
        RadioButton壁14.Visible = True
        RadioButton壁15.Visible = True
        RadioButton壁16.Visible = True
        RadioButton壁17.Visible = True
        RadioButton壁18.Visible = True
        RadioButton壁19.Visible = True
        RadioButton壁20.Visible = True

        RadioButton特殊A.Visible = True
        RadioButton特殊B.Visible = True
        RadioButton特殊C.Visible = True
        RadioButton特殊D.Visible = True
        RadioButton特殊E.Visible = True
        RadioButton特殊F.Visible = True
        RadioButton特殊G.Visible = True
        RadioButton特殊H.Visible = True
        RadioButton特殊I.Visible = True
        RadioButton特殊J.Visible = True

        RadioButton特殊K.Visible = True
        RadioButton特殊L.Visible = True
        RadioButton特殊M.Visible = True
        RadioButton特殊N.Visible = True
        RadioButton特殊O.Visible = True
        RadioButton特殊P.Visible = True
        RadioButton特殊Q.Visible = True
        RadioButton特殊R.Visible = True
        RadioButton特殊S.Visible = True
        RadioButton特殊T.Visible = True
    End Sub
End Class
