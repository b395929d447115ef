' Draws the title band and legend notes for a joint floor-plan page onto the supplied Graphics, in
' millimetres, for the floor held in MMkai. The title style depends on Module1.HokokusyoBango. A
' scan of Module1.CadData decides whether the renovation note appears. The legend position comes
' from HeimenBairitu, Module1.DanperUMUchk and PrOffsetX. The shared InjiTop moves down the page
' as each part is drawn, and the shared W holds each string.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class insatu
    Inherits Form

    Private Sub 接合平面図凡例作図(ByVal g As Graphics)
        Dim Rect() As Single
        Dim Work1(1) As Object
        Dim Work2(1) As Object
        Dim Fnt As Font
        Dim Gyo, KaisyuFlg As Integer
        Dim FontSize As Single
        Dim Brs As SolidBrush
        Dim Pn As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Brs = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        FontSize = 9
        Fnt = New Font(Module1.InsatuFont, FontSize, FontStyle.Regular)
        Dim X, Y As Single
        Dim Sf As New StringFormat
        Dim Sz As SizeF
        Dim HanreiX, HanreiY As Object
        Dim Pts() As Point = {New Point(-3000, -3000), New Point(-1000, -3000), New Point(-2500, -500)}
        ReDim Rect(4)

        ' Millimetre page units make every coordinate below a physical size on the paper, such as
        ' the 180 mm band width and the 10 mm band height.
        g.PageUnit = GraphicsUnit.Millimeter

        ' Report number 2 gets a plain 12 pt title between two rules, with a left-aligned
        ' bracketed label; any other value gets a grey-filled, boxed band with a centred 16 pt
        ' title.
        If Module1.HokokusyoBango = 2 Then
            Pn.Width = 0.3F
            InjiTop = CSng(Module1.PTop)
            InjiWW1 = InjiTop
            g.DrawLine(Pn, CSng(Module1.PLeft), InjiTop, CSng(Module1.PLeft + 180), InjiTop)
            FontSize = 12
            Fnt.Dispose()
            Fnt = New Font(Module1.InsatuFont, FontSize, FontStyle.Regular)
            If MMkai = 1 Then
                W = "□　接合部１階平面図　□"
            End If
            If MMkai = 2 Then
                W = "□　接合部２階平面図　□"
            End If
            If MMkai = 3 Then
                W = "□　接合部３階平面図　□"
            End If
            Sz = g.MeasureString(W, Fnt, 5000, Sf)
            X = CSng(Module1.PLeft + 5)
            ' Centres the text vertically in the 10 mm band: the band top plus 5, minus half the
            ' text height.
            Y = InjiTop + 5 - Sz.Height / 2
            g.DrawString(W, Fnt, Brushes.Black, X, Y)
            InjiTop = InjiTop + 10
            g.DrawLine(Pn, CSng(Module1.PLeft), InjiTop, CSng(Module1.PLeft + 180), InjiTop)
        Else
            Pn.Width = 0.3F
            InjiTop = CSng(Module1.PTop)
            InjiWW1 = InjiTop
            Brs.Color = ColorTranslator.FromOle(RGB(208, 208, 208))
            Rect(1) = CSng(Module1.PLeft)
            Rect(2) = InjiTop
            Rect(3) = 180
            Rect(4) = 10
            g.FillRectangle(Brs, Rect(1), Rect(2), Rect(3), Rect(4))
            g.DrawLine(Pn, CSng(Module1.PLeft), InjiTop, CSng(Module1.PLeft + 180), InjiTop)
            FontSize = 16
            Fnt.Dispose()
            Fnt = New Font(Module1.InsatuFont, FontSize, FontStyle.Regular)
            If MMkai = 1 Then
                W = "接合部１階平面図"
            End If
            If MMkai = 2 Then
                W = "接合部２階平面図"
            End If
            If MMkai = 3 Then
                W = "接合部３階平面図"
            End If
            Sz = g.MeasureString(W, Fnt, 5000, Sf)
            ' Centres the title horizontally in the 180 mm band; a title 60 mm wide gives X =
            ' PLeft + 60.
            X = CSng(Module1.PLeft + (180 - Sz.Width) / 2)
            Y = InjiTop + 5 - Sz.Height / 2
            g.DrawString(W, Fnt, Brushes.Black, X, Y)
            InjiTop = InjiTop + 10
            g.DrawLine(Pn, CSng(Module1.PLeft), InjiTop, CSng(Module1.PLeft + 180), InjiTop)
            ' These side rules run from InjiWW1, the saved band top, down to the lower rule,
            ' closing the box.
            g.DrawLine(Pn, CSng(Module1.PLeft), InjiWW1, CSng(Module1.PLeft), InjiTop)
            g.DrawLine(Pn, CSng(Module1.PLeft + 180), InjiWW1, CSng(Module1.PLeft + 180), InjiTop)
        End If

        KaisyuFlg = 0
        ' Stops at the first row for this floor whose column 0 is 4 and column 25 is 1, so
        ' KaisyuFlg only records whether such a row exists.
        For Gyo = 1 To Module1.LineCount
            If Val(Module1.CadData(Gyo, 8)) = MMkai And Val(Module1.CadData(Gyo, 0)) = 4 AndAlso Val(Module1.CadData(Gyo, 25)) = 1 Then
                KaisyuFlg = 1
                Exit For
            End If
        Next

        FontSize = 9
        Fnt.Dispose()
        Fnt = New Font(Module1.InsatuFont, FontSize, FontStyle.Regular)
        InjiTop = InjiTop + 3
        W = "( 長さの単位：㎜ )"
        Sz = g.MeasureString(W, Fnt, 5000, Sf)
        ' Right-aligns the unit note so that it ends 165 mm to the right of PLeft.
        X = CSng(Module1.PLeft + 165 - Sz.Width)
        Y = InjiTop - Sz.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, X, Y)

        FontSize = 9
        Fnt.Dispose()
        Fnt = New Font(Module1.InsatuFont, FontSize, FontStyle.Regular)
        Pn.Width = 0.2F
        ' Scale 1 puts the legend low on the page at PTop + 195, further left when DanperUMUchk is
        ' set; any other scale puts it near X 300 at PTop + 30. An offset of up to 5 pulls the
        ' legend left by PrOffsetX, so an offset of 3 gives 60 - 3 = 57; larger offsets use a
        ' fixed value 5 below the zero-offset one.
        If HeimenBairitu = 1 Then
            If Not Module1.DanperUMUchk Then
                If PrOffsetX <= 5 Then
                    HanreiX = 60 - PrOffsetX
                Else
                    HanreiX = 55
                End If
                HanreiY = Module1.PTop + 195
            Else
                If PrOffsetX <= 5 Then
                    HanreiX = 22 - PrOffsetX
                Else
                    HanreiX = 17
                End If
                HanreiY = Module1.PTop + 195
            End If
        Else
            If PrOffsetX <= 5 Then
                HanreiX = 305 - PrOffsetX
            Else
                HanreiX = 300
            End If
            HanreiY = Module1.PTop + 30
        End If

        ' On floor 1, when KonKozoWarimasi is 1.2, the note is not drawn even if KaisyuFlg is set.
        If MMkai = 1 And Module1.KonKozoWarimasi = 1.2 Then
        ElseIf KaisyuFlg <> 0 Then
            W = "＊"
            Sz = g.MeasureString(W, Fnt, 5000, Sf)
            InjiTop = CSng(HanreiY + 3.5)
            W = "改：接合金物の改修"
            X = CSng(HanreiX + 10)
            Y = InjiTop - Sz.Height / 2
            g.DrawString(W, Fnt, Brushes.Black, X, Y)
        End If
        ' Stores 3 in the shared HeimenNo before the drawing objects are released.
        HeimenNo = 3
        Fnt.Dispose()
        Sf.Dispose()
        Brs.Dispose()
        Pn.Dispose()
    End Sub
End Class
