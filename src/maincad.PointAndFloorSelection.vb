' Changes per-row selection state in the CadData table and repaints the marks. Column 7 of a row
' holds its state code, with 5 meaning selected, and column 0 holds its kind. One routine returns
' selected rows to a state and colour derived from their kind and column 9, then repaints. Two
' routines pick the point row at the current coordinates and floor, first turning any earlier
' picked point back to its unselected mark. Two more pick floor areas through the area-search
' routines, copying the chosen row's extents and attributes into shared fields. SentakuZumiChk
' records whether the last pick found anything, and a failed pick beeps.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO.File

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only rows in state 5 change, and kind 14 or any other kind stays in state 5. Kind 4 takes
    ''' column 9 plus 9 when column 9 is below 11 (3 gives 12). It takes column 9 plus 39 when
    ''' column 9 is from 11 to 20 (15 gives 54), and 20 otherwise. Kind 1 goes to 6 with no colour
    ''' change, kind 12 goes to 25 and kind 13 goes to 28.
    ''' </summary>
    Private Sub TansenSentakuKaijo()
        Dim i As Integer

        For i = 1 To LineCount
            If CadData(i, 7) = 5 And CadData(i, 0) = 4 Then

                If CadData(i, 9) < 11 Then
                    ' The KabeColorNO index always equals the new state code, so main_bord keeps
                    ' the colour of the last row restored.
                    main_bord.ForeColor = KabeColorNO(CadData(i, 9) + 9)
                    CadData(i, 7) = CadData(i, 9) + 9
                ElseIf CadData(i, 9) < 21 Then
                    main_bord.ForeColor = KabeColorNO(CadData(i, 9) + 39)
                    CadData(i, 7) = CadData(i, 9) + 39
                Else
                    main_bord.ForeColor = KabeColorNO(20)
                    CadData(i, 7) = 20
                End If

            ElseIf CadData(i, 7) = 5 And CadData(i, 0) = 1 Then
                CadData(i, 7) = 6
            ElseIf CadData(i, 7) = 5 And CadData(i, 0) = 12 Then
                main_bord.ForeColor = KabeColorNO(25)
                CadData(i, 7) = 25
            ElseIf CadData(i, 7) = 5 And CadData(i, 0) = 13 Then
                main_bord.ForeColor = KabeColorNO(28)
                CadData(i, 7) = 28
            ElseIf CadData(i, 7) = 5 And CadData(i, 0) = 14 Then
            End If

        Next
        ' The repaint comes after the whole loop, so every reset state is drawn at once.
        Call GamenSaihyoji()

    End Sub
    ''' <summary>
    ''' Order matters here: the screen is redrawn, the old point is unmarked, then TanTen is called
    ''' before the scan. Nothing happens when the table is empty.
    ''' </summary>
    Private Sub TenSentaku()
        Dim tcnt As Integer
        Dim tx(4) As Integer
        Dim bx As System.Drawing.SolidBrush
        Dim objPen As System.Drawing.Pen


        If LineCount = 0 Then Exit Sub

        Call GamenSaihyoji()
        Call TenSentakuKaijo()

        Call TanTen()

        bx = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))
        objPen = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))
        For tcnt = 1 To LineCount

            ' Coordinates must equal WX and WY exactly, with no tolerance. Exit For below keeps
            ' the first matching row only.
            If CadData(tcnt, 0) = 6 And CadData(tcnt, 8) = Kaisu And CadData(tcnt, 1) = WX And CadData(tcnt, 2) = WY Then
                CadData(tcnt, 7) = 5
                ' Int(Val()) floors the stored value, so 1234.7 becomes 1234 and -2.5 becomes -3.
                tx(1) = Int(Val(CadData(tcnt, 1)))
                tx(2) = Int(Val(CadData(tcnt, 2)))
                ' A point at (1000, 500) gets a square from (900, 400) that is 200 wide. Any
                ' TaiShindanKOHO other than 1 or 2 draws nothing, but the row still stays
                ' selected.
                If TaiShindanKOHO = 2 Then
                    g.FillRectangle(bx, tx(1) - 100, tx(2) - 100, 200, 200)
                    objPen.Width = 20
                    g.DrawRectangle(objPen, tx(1) - 100, tx(2) - 100, 200, 200)
                ElseIf TaiShindanKOHO = 1 Then
                    g.FillRectangle(bx, tx(1) - 80, tx(2) - 80, 160, 160)
                End If
                ' Only WorkStyle 6 records the picked row index and its coordinates for later use.
                If WorkStyle = 6 Then
                    WWorkLine = tcnt
                    WWxx1 = CadData(tcnt, 1)
                    WWyy1 = CadData(tcnt, 2)
                End If
                属性編集ToolStripMenuItem.Enabled = True
                SentakuZumiChk = True
                WorkLine = 0
                Exit For
            End If
        Next
        ' Both GDI objects are released whether or not a point matched.
        bx.Dispose()
        objPen.Dispose()


    End Sub
    ''' <summary>
    ''' Rows of kind 6 in state 5 go to state 26 and are redrawn with the unselected square: yellow
    ''' with a black 60-wide border when TaiShindanKOHO is 2, teal otherwise. Kind 400 rows in state
    ''' 5 go to 18 with a blue circle 200 across.
    ''' </summary>
    Private Sub TenSentakuKaijo()

        Dim tcnt As Integer
        Dim tx(4) As Integer
        Dim bx As System.Drawing.SolidBrush
        Dim objPen As System.Drawing.Pen

        ' The brush and pen are replaced before any drawing, and each replacement disposes the
        ' previous object, so the final Dispose calls release whichever objects are current.
        bx = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(245, 255, 255)))
        objPen = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
        For tcnt = 1 To LineCount
            If CadData(tcnt, 7) = 5 And CadData(tcnt, 0) = 6 Then
                CadData(tcnt, 7) = 26
                tx(1) = Int(Val(CadData(tcnt, 1)))
                tx(2) = Int(Val(CadData(tcnt, 2)))
                If TaiShindanKOHO = 2 Then
                    bx.Dispose()
                    bx = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 255, 0)))
                    g.FillRectangle(bx, tx(1) - 100, tx(2) - 100, 200, 200)
                    objPen.Dispose()
                    objPen = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
                    objPen.Width = 60
                    g.DrawRectangle(objPen, tx(1) - 100, tx(2) - 100, 200, 200)
                Else
                    bx.Dispose()
                    bx = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 153, 153)))
                    g.FillRectangle(bx, tx(1) - 80, tx(2) - 80, 160, 160)

                End If
            ElseIf CadData(tcnt, 7) = 5 And CadData(tcnt, 0) = 400 Then
                CadData(tcnt, 7) = 18
                tx(1) = Int(Val(CadData(tcnt, 1)))
                tx(2) = Int(Val(CadData(tcnt, 2)))
                bx.Dispose()
                bx = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 255)))
                g.FillEllipse(bx, tx(1) - 100, tx(2) - 100, 200, 200)
            End If
        Next
        bx.Dispose()
        objPen.Dispose()



    End Sub
    ''' <summary>
    ''' Searches run in a fixed order: YukaEriaSerch first, then YukaEriaSerch4 if that found
    ''' nothing, then YukaEriaSerch1. WorkStyle 110 skips straight to the last search.
    ''' </summary>
    Private Sub YukaSentaku()
        Dim tcnt As Integer

        If Kaku3Count = 0 And Kaku4Count = 0 Then Exit Sub
        KaitenChk = False
        SentakuKaku3Count = 0
        SentakuKaku4Count = 0
        SentakuZumiChk = False

        Call GamenSaihyoji()


        If WorkStyle = 110 Then
            GoTo TIPS_Koya
        End If

        Call YukaEriaSerch()


        If SentakuKaku4Count <> 0 Then

            For tcnt = 1 To LineCount
                ' Every matching row is marked, not just the first, so the last match's attributes
                ' remain. With WorkSentakuSyile 0 the match is on kind 2, and with 6 on kind 10.
                ' Column 11 must be zero in this pass.
                If WorkSentakuSyile = 0 And CadData(tcnt, 9) = SentakuKaku4Count And CadData(tcnt, 0) = 2 And CadData(tcnt, 8) = Kaisu And CadData(tcnt, 11) = 0 Then
                    CadData(tcnt, 7) = 5
                    CadData(tcnt, 10) = 4
                    WWxx1 = wxx1
                    WWyy1 = wyy1
                    WWyy2 = wyy2
                    WWxx2 = wxx2
                    Situmei = CadData(tcnt, 5)
                    SitumeiHyoji = CadData(tcnt, 14)
                    YukaZokuSei = CadData(tcnt, 15)
                ElseIf WorkSentakuSyile = 6 And CadData(tcnt, 9) = SentakuKaku4Count And CadData(tcnt, 0) = 10 And CadData(tcnt, 8) = Kaisu And CadData(tcnt, 11) = 0 Then
                    CadData(tcnt, 7) = 5
                    CadData(tcnt, 10) = 4
                    WWxx1 = wxx1
                    WWyy1 = wyy1
                    WWyy2 = wyy2
                    WWxx2 = wxx2
                    KoyaTakasa = CadData(tcnt, 5)

                End If
            Next

            属性編集ToolStripMenuItem.Enabled = True
            ' The flag is set even when no row passed the filter, because the later test looks
            ' only at the counts.
            SentakuZumiChk = True
            GoTo End_YukaSentaku
        Else
            Call YukaEriaSerch4()
            If SentakuKaku4Count <> 0 Then
                For tcnt = 1 To LineCount
                    ' This pass takes rows with nonzero column 11 and sets KaitenChk. Otherwise it
                    ' matches like the first pass.
                    If WorkSentakuSyile = 0 And CadData(tcnt, 9) = SentakuKaku4Count And CadData(tcnt, 0) = 2 And _
                        CadData(tcnt, 8) = Kaisu And CadData(tcnt, 11) <> 0 Then
                        KaitenChk = True
                        CadData(tcnt, 7) = 5
                        CadData(tcnt, 10) = 4
                        WWxx1 = wxx1
                        WWyy1 = wyy1
                        WWyy2 = wyy2
                        WWxx2 = wxx2
                        Situmei = CadData(tcnt, 5)
                        SitumeiHyoji = CadData(tcnt, 14)
                        YukaZokuSei = CadData(tcnt, 15)
                    ElseIf WorkSentakuSyile = 6 And CadData(tcnt, 9) = SentakuKaku4Count And CadData(tcnt, 0) = 10 And _
                        CadData(tcnt, 8) = Kaisu And CadData(tcnt, 11) <> 0 Then
                        KaitenChk = True
                        CadData(tcnt, 7) = 5
                        CadData(tcnt, 10) = 4
                        WWxx1 = wxx1
                        WWyy1 = wyy1
                        WWyy2 = wyy2
                        WWxx2 = wxx2
                        KoyaTakasa = CadData(tcnt, 5)
                    End If
                Next
                属性編集ToolStripMenuItem.Enabled = True
                SentakuZumiChk = True
                GoTo End_YukaSentaku
            End If
        End If
TIPS_Koya:

        ' Situmei2 is cleared before YukaEriaSerch1 runs.
        Situmei2 = ""
        Call YukaEriaSerch1()

        ' SentakuZumiChk was reset at entry, so it can only be True here if one of the called
        ' routines set it. Without that, no kind 5 row is marked.
        If SentakuKaku3Count > 0 And WorkSentakuSyile = 0 And SentakuZumiChk Then
            For tcnt = 1 To LineCount
                If CadData(tcnt, 9) = SentakuKaku3Count And CadData(tcnt, 0) = 5 And CadData(tcnt, 8) = Kaisu Then
                    CadData(tcnt, 7) = 5
                    CadData(tcnt, 10) = 4
                    WWxx1 = wxx1
                    WWyy1 = wyy1
                    WWyy2 = wyy2
                    WWxx2 = wxx2
                    Situmei = CadData(tcnt, 5)
                    SitumeiHyoji = CadData(tcnt, 14)
                    YukaZokuSei = CadData(tcnt, 15)
                End If
            Next
        End If
End_YukaSentaku:

        ' A pick counts only when one of the counts is nonzero; otherwise the extents are zeroed
        ' and the user hears a beep.
        If SentakuKaku4Count = 0 And SentakuKaku3Count = 0 Then
            SentakuZumiChk = False
        End If

        If SentakuZumiChk Then


        Else
            WWxx1 = 0
            WWyy1 = 0
            WWyy2 = 0
            WWxx2 = 0
            Console.Beep()
        End If
    End Sub
    ''' <summary>
    ''' Skips YukaEriaSerch and uses only YukaEriaSerch4, then YukaEriaSerch1 if the flag is still
    ''' False. It marks no rows and copies no fields itself, so any selection comes from those
    ''' routines.
    ''' </summary>
    Private Sub YukaSentaku2()
        Dim tcnt As Integer

        If Kaku3Count = 0 And Kaku4Count = 0 Then Exit Sub
        KaitenChk = False
        SentakuKaku3Count = 0
        SentakuKaku4Count = 0
        SentakuZumiChk = False

        Call GamenSaihyoji()

        Call YukaEriaSerch4()

        If Not SentakuZumiChk Then
            Situmei2 = ""
            Call YukaEriaSerch1()
        End If

        If SentakuZumiChk Then


        Else
            Console.Beep()
        End If
    End Sub

End Class
