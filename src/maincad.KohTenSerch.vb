' Snaps the working point (WX, WY) to a nearby intersection of drawn line segments. KohTenSerch
' rebuilds the shared KotenData/KotenCount table by testing every pair of segments, and KohTen
' then picks the nearest stored intersection inside a square of half-width Gosa, so KohTenSerch
' must run first for KohTen to see current data. When WorkSentakuSyile is 4, both routines hand
' off to the ToriSin variants, which fill and search two list boxes of separate X and Y values
' instead. VsmTkb turns four Base64 fields into UTF-8 text.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Number of intersections stored in KotenData from index 1; it can reach 4001 before
    ''' KohTenSerch stops, and KohTen clamps it back to 4000.
    ''' </summary>
    Dim KotenCount As Integer
    ''' <summary>
    ''' Number of ItijiData rows that KohTenSerch appends after the LineCount rows of CadData.
    ''' </summary>
    Dim ItijiDataCount As Integer

#Region "交点関連"
    '******************************交点の処理*************************
    Private Sub KohTen()
        Dim SrakV1
        Dim SrakMAX
        ' Candidate rows are stored from index 1 as x, y and distance to the working point; at
        ' most 20 are kept, so only the low rows of this array are used.
        Dim SOU(200, 2)
        Dim SouSu, SouSu2 As Integer
        If WorkSentakuSyile = 4 Then
            ToriSinKohTen()
            Exit Sub
        End If
        ' Any runtime error jumps to the overflow warning at errEx, leaving WX and WY as they were
        ' at that moment.
        On Error GoTo errEx
        SrakV1 = 0 '(個数)
        SrakMAX = 0
        '交点の処理をします。
        If KotenCount = 0 Then Exit Sub
        If KotenCount > 4000 Then KotenCount = 4000
        For SouSu = 1 To KotenCount
            ' Square window test, not a circle: with WX=100 and Gosa=2, any x from 98 to 102
            ' passes, and y is checked the same way.
            If (WX - Gosa <= KotenData(SouSu, 0)) And _
               ((KotenData(SouSu, 0)) <= WX + Gosa) And _
               (WY - Gosa <= KotenData(SouSu, 1)) And _
               ((KotenData(SouSu, 1)) <= WY + Gosa) Then
                SrakV1 += 1
                SOU(SrakV1, 0) = KotenData(SouSu, 0)
                SOU(SrakV1, 1) = KotenData(SouSu, 1)
                SOU(SrakV1, 2) = Math.Sqrt((WX - KotenData(SouSu, 0)) ^ 2 + (WY - KotenData(SouSu, 1)) ^ 2)
                ' Collection stops at 20 candidates, so a closer intersection later in the table
                ' is never considered.
                If SrakV1 = 20 Then Exit For
            End If
        Next

        ' With no candidate the point is left unchanged and only a beep signals the miss.
        If SrakV1 = 0 Then
            Console.Beep()
        Else
            For SouSu2 = 1 To SrakV1
                If SouSu2 = 1 Then
                    WX = SOU(SouSu2, 0)
                    WY = SOU(SouSu2, 1)
                    SrakMAX = SOU(SouSu2, 2)
                Else
                    ' Strict comparison keeps the earliest of equal distances: for distances 1.5,
                    ' 0.8, 0.8 the second candidate wins.
                    If SrakMAX > SOU(SouSu2, 2) Then
                        WX = SOU(SouSu2, 0)
                        WY = SOU(SouSu2, 1)
                        SrakMAX = SOU(SouSu2, 2)
                    End If
                End If
            Next
        End If
        Exit Sub
errEx:
        MessageBox.Show("交点部分がオーバーフローしました。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub
    ''' <summary>
    ''' Recomputes the whole intersection table from the current segments, ignoring anything left
    ''' over from the last call.
    ''' </summary>
    Private Sub KohTenSerch()

        '*****************************交点割出し処理ｰ****************************************************
        '交点枠内交点割出し処理。
        Dim KA, KB, KC, SKA, SKB, SKC, SKD, KK, KR As Double
        Dim KOU, KOBETU As Integer
        Dim XX1, YY1, XX2, YY2 As Double
        Dim x1 As Double = 0
        Dim y1 As Double = 0
        Dim x2 As Double = 0
        Dim y2 As Double = 0
        Dim x3 As Double = 0
        Dim y3 As Double = 0
        Dim x4 As Double = 0
        Dim y4 As Double = 0
        ' Merged segment list: columns 1 to 4 are the start and end coordinates, column 0 a type
        ' flag where 1 is skipped unless 補助線 display is on, and column 8 must equal Kaisu.
        Dim KouteDatas(2000, 8)
        Dim KSU
        Dim CKou As Double = 0.000001
        If WorkSentakuSyile = 4 Then
            ToriSinKohTenSerch()
            Exit Sub
        End If
        ' Clears indices 0 to 4000 so stale points are gone even if the search exits early.
        For KOU = 0 To 4000
            For KOBETU = 0 To 1
                KotenData(KOU, KOBETU) = 0
            Next
        Next
        KotenCount = 0
        ' Either background display option switches to the DXF search, leaving the table empty
        ' here.
        If バックデータ表示ToolStripMenuItem.Checked Then
            KohTenSerchDXF()
            Exit Sub
        End If
        If 一般バックデータ表示ToolStripMenuItem.Checked Then
            KohTenSerchDXF()
            Exit Sub
        End If
        If LineCount > 0 Then
            For KOU = 1 To LineCount
                For KOBETU = 0 To 8
                    KouteDatas(KOU, KOBETU) = CadData(KOU, KOBETU)
                Next
            Next
        End If


        If ItijiDataCount <> 0 Then
            For KOU = 1 To ItijiDataCount
                For KOBETU = 0 To 8
                    KouteDatas(LineCount + KOU, KOBETU) = ItijiData(KOU, KOBETU)
                Next
            Next
        End If
        KSU = LineCount + ItijiDataCount
        ' At least two segments are needed to form a pair.
        If (KSU = 0) Or (KSU = 1) Then Exit Sub
        For KOU = 1 To KSU - 1
            If KouteDatas(KOU, 8) = Kaisu Then
                If (補助線表示ToolStripMenuItem.Checked = False) And (KouteDatas(KOU, 0) = 1) Then GoTo next2
                x1 = KouteDatas(KOU, 1)
                y1 = KouteDatas(KOU, 2)
                x2 = KouteDatas(KOU, 3)
                y2 = KouteDatas(KOU, 4)
                XX1 = (x2 - x1)
                YY1 = (y2 - y1)
                ' Line through the segment as KA*x + KB*y + KC = 0; both endpoints satisfy it, for
                ' example (x1, y1) cancels to zero.
                KA = -YY1
                KB = XX1
                KC = (x1 * y2) - (x2 * y1)
                ' Pairs each segment only with later ones, so every pair is tested once.
                For KOBETU = 1 To KSU - KOU
                    If KouteDatas(KOU + KOBETU, 8) = Kaisu Then
                        If (補助線表示ToolStripMenuItem.Checked = False) And (KouteDatas(KOU + KOBETU, 0) = 1) Then GoTo next1
                        x3 = KouteDatas(KOU + KOBETU, 1)
                        y3 = KouteDatas(KOU + KOBETU, 2)
                        x4 = KouteDatas(KOU + KOBETU, 3)
                        y4 = KouteDatas(KOU + KOBETU, 4)
                        XX2 = (x4 - x3)
                        YY2 = (y4 - y3)
                        SKA = -YY2
                        SKB = XX2
                        SKC = x3 * y4 - x4 * y3
                        ' Determinant of the two line equations; the intersection comes from
                        ' Cramer's rule in the next steps.
                        SKD = KA * SKB - SKA * KB
                        ' A determinant near zero means parallel or overlapping lines, which have
                        ' no single crossing point.
                        If Math.Abs(SKD) < CKou Then
                            GoTo next1
                        End If
                        ' Fix truncates toward zero to one decimal: 12.37 becomes 12.3 and -12.37
                        ' becomes -12.3.
                        KK = Fix(((KB * SKC) - (SKB * KC)) / SKD * 10) / 10
                        KR = Fix(((SKA * KC) - (KA * SKC)) / SKD * 10) / 10
                        ' The point must lie strictly between the endpoints, so crossings exactly
                        ' at an endpoint, such as two segments sharing a corner, are not stored; a
                        ' vertical segment gets no X check and a horizontal one no Y check.
                        If KouteDatas(KOU, 1) < KouteDatas(KOU, 3) Then
                            If (KK <= KouteDatas(KOU, 1)) Or (KouteDatas(KOU, 3) <= KK) Then
                                GoTo next1
                            End If
                        ElseIf KouteDatas(KOU, 1) > KouteDatas(KOU, 3) Then
                            If (KK <= KouteDatas(KOU, 3)) Or (KouteDatas(KOU, 1) <= KK) Then
                                GoTo next1
                            End If
                        End If
                        If KouteDatas(KOU, 2) < KouteDatas(KOU, 4) Then
                            If (KR <= KouteDatas(KOU, 2)) Or (KouteDatas(KOU, 4) <= KR) Then
                                GoTo next1
                            End If
                        ElseIf KouteDatas(KOU, 2) > KouteDatas(KOU, 4) Then
                            If (KR <= KouteDatas(KOU, 4)) Or (KouteDatas(KOU, 2) <= KR) Then
                                GoTo next1
                            End If
                        End If
                        ' The same strict range tests are repeated for the second segment, so the
                        ' point must lie inside both.
                        If KouteDatas(KOU + KOBETU, 1) < KouteDatas(KOU + KOBETU, 3) Then
                            If (KK <= KouteDatas(KOU + KOBETU, 1)) Or (KouteDatas(KOU + KOBETU, 3) <= KK) Then
                                GoTo next1
                            End If
                        ElseIf KouteDatas(KOU + KOBETU, 1) > KouteDatas(KOU + KOBETU, 3) Then
                            If (KK <= KouteDatas(KOU + KOBETU, 3)) Or (KouteDatas(KOU + KOBETU, 1) <= KK) Then
                                GoTo next1
                            End If
                        End If
                        If KouteDatas(KOU + KOBETU, 2) < KouteDatas(KOU + KOBETU, 4) Then
                            If (KR <= KouteDatas(KOU + KOBETU, 2)) Or (KouteDatas(KOU + KOBETU, 4) <= KR) Then
                                GoTo next1
                            End If
                        ElseIf KouteDatas(KOU + KOBETU, 2) > KouteDatas(KOU + KOBETU, 4) Then
                            If (KR <= KouteDatas(KOU + KOBETU, 4)) Or (KouteDatas(KOU + KOBETU, 2) <= KR) Then
                                GoTo next1
                            End If
                        End If
                        KotenCount += 1
                        ' The table holds 4000 points; when full, the search stops with the count
                        ' one past the limit.
                        If KotenCount > 4000 Then Exit Sub
                        KotenData(KotenCount, 0) = KK
                        KotenData(KotenCount, 1) = KR
                    End If
next1:
                Next
            End If
next2:
        Next
    End Sub
#End Region

#Region "真数据の作成 Module"
    ''' <summary>
    ''' Each field is reset to its literal before decoding, so calling this again gives the same
    ''' decoded text rather than decoding twice.
    ''' </summary>
    Private Sub VsmTkb()
        RG1REED = "VGFpQ2hrNQ=="
        RG2REED = "UHNXb3Jk"
        RG3REED = "TW9qaXJldHU="
        RG4REED = "U2VpbWl0dQ=="

        Dim data() As Byte = Convert.FromBase64String(RG1REED)
        RG1REED = System.Text.Encoding.UTF8.GetString(data)
        data = Convert.FromBase64String(RG2REED)
        RG2REED = System.Text.Encoding.UTF8.GetString(data)
        data = Convert.FromBase64String(RG3REED)
        RG3REED = System.Text.Encoding.UTF8.GetString(data)
        data = Convert.FromBase64String(RG4REED)
        RG4REED = System.Text.Encoding.UTF8.GetString(data)
    End Sub
#End Region

#Region "鳥さんタイプ？...です"
    ''' <summary>
    ''' Accepts the first X in ListBox5 within Gosa that also has some Y in ListBox6 within Gosa,
    ''' which is not necessarily the nearest pair; Val reads the leading number of each entry.
    ''' </summary>
    Private Sub ToriSinKohTen()
        On Error GoTo errEx
        Dim SkRet1, SkRet2 As Integer
        For SkRet1 = 0 To ListBox5.Items.Count - 1
            If (WX - Gosa <= Val(ListBox5.Items(SkRet1).ToString())) And
               (Val(ListBox5.Items(SkRet1).ToString()) <= WX + Gosa) Then
                For SkRet2 = 0 To ListBox6.Items.Count - 1
                    If (WY - Gosa <= Val(ListBox6.Items(SkRet2).ToString())) And
                       (Val(ListBox6.Items(SkRet2).ToString()) <= WY + Gosa) Then
                        WX = Val(ListBox5.Items(SkRet1).ToString())
                        WY = Val(ListBox6.Items(SkRet2).ToString())
                        Exit Sub
                    End If
                Next
            End If
        Next
        ' Reached only when no pair matched; an error skips the beep and leaves the point
        ' unchanged.
        Console.Beep()
errEx:
    End Sub

    ''' <summary>
    ''' Rows flagged 1 in SinData supply X values from column 1, and rows flagged 2 supply Y values
    ''' from column 2; any other flag is ignored.
    ''' </summary>
    Private Sub ToriSinKohTenSerch()
        ListBox5.Items.Clear() 'リストボックスクリア
        ListBox6.Items.Clear() 'リストボックスクリア
        For SkRet1 As Integer = 1 To SinCount
            If SinData(SkRet1, 0) = 1 Then
                ListBox5.Items.Add(SinData(SkRet1, 1))
            ElseIf SinData(SkRet1, 0) = 2 Then
                ListBox6.Items.Add(SinData(SkRet1, 2))
            End If
        Next
    End Sub
#End Region
End Class
