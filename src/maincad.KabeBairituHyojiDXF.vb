' Writes one DXF TEXT entity into the open file fileNO, labelling the wall stored in row
' KabeNumber of the shared CadData table. It first builds the label from a marker and some
' numbers, choosing them by TaiShindan and the row's fields. It then places the label by the
' wall's direction, reading columns 1–4 as the start and end X/Y and shifting them by DxfWidthX(0)
' and DxfWidthY(0). The entity name is written first and the entity ends with "  0", so the caller
' must already have written the group-0 code and must write what follows. KabeNumber, TaiShindan,
' fileNO and the other form fields must be set before the call.
Imports System.IO                                   'ファイル操作をする時必要
Imports System.Drawing.Drawing2D

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub KabeBairituHyojiDXF()
        ' Stays empty when no marker case matches, so the label can hold only the appended
        ' numbers, or be written as an empty TEXT value.
        Dim strHyoji As String = ""
        ' In mode 1 the marker comes from column 21 only when column 20 is 1 or more; a column 21
        ' value other than 1 or 2 leaves it empty.
        If TaiShindan = 1 And CadData(KabeNumber, 20) >= 1 Then
            If CadData(KabeNumber, 21) = 1 Then
                strHyoji = "窓"
            End If
            If CadData(KabeNumber, 21) = 2 Then
                strHyoji = "掃出"
            End If
        Else
            ' Column 9 maps 1–20 to circled digits and 21–40 to full-width letters A–T; 0 or any
            ' value outside 1–40 leaves the marker empty.
            If CadData(KabeNumber, 9) = 1 Then
                strHyoji = "①"
            End If
            If CadData(KabeNumber, 9) = 2 Then
                strHyoji = "②"
            End If
            If CadData(KabeNumber, 9) = 3 Then
                strHyoji = "③"
            End If
            If CadData(KabeNumber, 9) = 4 Then
                strHyoji = "④"
            End If
            If CadData(KabeNumber, 9) = 5 Then
                strHyoji = "⑤"
            End If
            If CadData(KabeNumber, 9) = 6 Then
                strHyoji = "⑥"
            End If
            If CadData(KabeNumber, 9) = 7 Then
                strHyoji = "⑦"
            End If
            If CadData(KabeNumber, 9) = 8 Then
                strHyoji = "⑧"
            End If
            If CadData(KabeNumber, 9) = 9 Then
                strHyoji = "⑨"
            End If
            If CadData(KabeNumber, 9) = 10 Then
                strHyoji = "⑩"
            End If
            If CadData(KabeNumber, 9) = 11 Then
                strHyoji = "⑪"
            End If
            If CadData(KabeNumber, 9) = 12 Then
                strHyoji = "⑫"
            End If
            If CadData(KabeNumber, 9) = 13 Then
                strHyoji = "⑬"
            End If
            If CadData(KabeNumber, 9) = 14 Then
                strHyoji = "⑭"
            End If
            If CadData(KabeNumber, 9) = 15 Then
                strHyoji = "⑮"
            End If
            If CadData(KabeNumber, 9) = 16 Then
                strHyoji = "⑯"
            End If
            If CadData(KabeNumber, 9) = 17 Then
                strHyoji = "⑰"
            End If
            If CadData(KabeNumber, 9) = 18 Then
                strHyoji = "⑱"
            End If
            If CadData(KabeNumber, 9) = 19 Then
                strHyoji = "⑲"
            End If
            If CadData(KabeNumber, 9) = 20 Then
                strHyoji = "⑳"
            End If
            If CadData(KabeNumber, 9) = 21 Then
                strHyoji = "Ａ"
            End If
            If CadData(KabeNumber, 9) = 22 Then
                strHyoji = "Ｂ"
            End If
            If CadData(KabeNumber, 9) = 23 Then
                strHyoji = "Ｃ"
            End If
            If CadData(KabeNumber, 9) = 24 Then
                strHyoji = "Ｄ"
            End If
            If CadData(KabeNumber, 9) = 25 Then
                strHyoji = "Ｅ"
            End If
            If CadData(KabeNumber, 9) = 26 Then
                strHyoji = "Ｆ"
            End If
            If CadData(KabeNumber, 9) = 27 Then
                strHyoji = "Ｇ"
            End If
            If CadData(KabeNumber, 9) = 28 Then
                strHyoji = "Ｈ"
            End If
            If CadData(KabeNumber, 9) = 29 Then
                strHyoji = "Ｉ"
            End If
            If CadData(KabeNumber, 9) = 30 Then
                strHyoji = "Ｊ"
            End If
            If CadData(KabeNumber, 9) = 31 Then
                strHyoji = "Ｋ"
            End If
            If CadData(KabeNumber, 9) = 32 Then
                strHyoji = "Ｌ"
            End If
            If CadData(KabeNumber, 9) = 33 Then
                strHyoji = "Ｍ"
            End If
            If CadData(KabeNumber, 9) = 34 Then
                strHyoji = "Ｎ"
            End If
            If CadData(KabeNumber, 9) = 35 Then
                strHyoji = "Ｏ"
            End If
            If CadData(KabeNumber, 9) = 36 Then
                strHyoji = "Ｐ"
            End If
            If CadData(KabeNumber, 9) = 37 Then
                strHyoji = "Ｑ"
            End If
            If CadData(KabeNumber, 9) = 38 Then
                strHyoji = "Ｒ"
            End If
            If CadData(KabeNumber, 9) = 39 Then
                strHyoji = "Ｓ"
            End If
            If CadData(KabeNumber, 9) = 40 Then
                strHyoji = "Ｔ"
            End If
        End If

        ' Mode 2 appends columns 16, 20 and 18 in that order with no separator, so marker ② with
        ' 3, 1 and 5 gives "②315"; Trim removes the leading space Str puts before non-negative
        ' numbers.
        If TaiShindan = 2 Then
            strHyoji = strHyoji & _
                Trim(Str(CadData(KabeNumber, 16))) & _
                Trim(Str(CadData(KabeNumber, 20))) & _
                Trim(Str(CadData(KabeNumber, 18)))
        ElseIf TaiShindan = 1 AndAlso CadData(KabeNumber, 20) = 0 Then
            '部材幅名
            If Val(CadData(KabeNumber, 16)) = 0 Then
                ' A zero in column 16, as read by Val, falls back to WWSetugoNo(Kaisu).
                strHyoji = strHyoji & Trim(Str(WWSetugoNo(Kaisu)))
            Else
                strHyoji = strHyoji & Trim(Str(CadData(KabeNumber, 16)))
            End If
            '開口寸法
            If CadData(KabeNumber, 8) = 1 Or _
                (CadData(KabeNumber, 8) = 2 And Kaidate = 2) Then
                ' Only type 1 in column 8, or type 2 when Kaidate is 2, gets this number; a zero
                ' in column 23 falls back to KisoBunRui.
                If Val(CadData(KabeNumber, 23)) = 0 Then
                    strHyoji = strHyoji & Trim(Str(KisoBunRui))
                Else
                    strHyoji = strHyoji & Trim(Str(CadData(KabeNumber, 23)))
                End If
            End If
        End If

        ' Equal start and end Y means a horizontal wall: the text is centred by subtracting half
        ' an estimated width of 200 units per character and is raised 100. Example: wall
        ' (1000,2000)-(3000,2000), label "①12" (Len 3, since ① counts as one character), zero
        ' offsets: X = 2000-300 = 1700, Y = 2100.
        If CadData(KabeNumber, 2) = CadData(KabeNumber, 4) Then
            ' Group 8 sets layer "6", 62 colour 4, 10/20 the insertion point, 40 the text height
            ' 250, 1 the string, 41 the width factor and 50 the rotation in degrees.
            PrintLine(fileNO, "TEXT")
            PrintLine(fileNO, "  8")
            PrintLine(fileNO, "6")
            PrintLine(fileNO, " 62")
            PrintLine(fileNO, "     4")
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, (CadData(KabeNumber, 1) + CadData(KabeNumber, 3)) / 2 - DxfWidthX(0) - (Len(strHyoji) * 200 / 2))
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0) + 100)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, "250.0")
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, strHyoji)
            PrintLine(fileNO, " 41")
            ' DxfCADType 0 writes a width factor of 0 and any other value writes 0.8; each of the
            ' three branches makes the same choice.
            If DxfCADType = 0 Then
                PrintLine(fileNO, "0")
            Else
                PrintLine(fileNO, "0.8")
            End If
            PrintLine(fileNO, " 50")
            PrintLine(fileNO, "0")
            ' Writes the group-0 code that the next entity name or section marker must follow.
            PrintLine(fileNO, "  0")
        ElseIf CadData(KabeNumber, 1) = CadData(KabeNumber, 3) Then
            PrintLine(fileNO, "TEXT")
            PrintLine(fileNO, "  8")
            PrintLine(fileNO, "6")
            PrintLine(fileNO, " 62")
            PrintLine(fileNO, "     4")
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, CadData(KabeNumber, 1) - DxfWidthX(0) - 100)
            PrintLine(fileNO, " 20")
            PrintLine(fileNO, (CadData(KabeNumber, 2) + CadData(KabeNumber, 4)) / 2 - DxfWidthY(0) - (Len(strHyoji) * 200 / 2))
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, "250.0")
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, strHyoji)
            PrintLine(fileNO, " 41")
            If DxfCADType = 0 Then
                PrintLine(fileNO, "0")
            Else
                PrintLine(fileNO, "0.8")
            End If
            PrintLine(fileNO, " 50")
            PrintLine(fileNO, "90")
            PrintLine(fileNO, "  0")
        Else
            PrintLine(fileNO, "TEXT")
            PrintLine(fileNO, "  8")
            PrintLine(fileNO, "6")
            PrintLine(fileNO, " 62")
            PrintLine(fileNO, "     4")
            PrintLine(fileNO, " 10")
            PrintLine(fileNO, (CadData(KabeNumber, 1) + CadData(KabeNumber, 3)) / 2 - DxfWidthX(0) - (Len(strHyoji) * 200))
            PrintLine(fileNO, " 20")
            ' Lowering by 125, half the 250 text height, puts the midpoint of the wall level with
            ' the middle of the text.
            PrintLine(fileNO, (CadData(KabeNumber, 2) + CadData(KabeNumber, 4)) / 2 - DxfWidthY(0) - 125)
            PrintLine(fileNO, " 40")
            PrintLine(fileNO, "250.0")
            PrintLine(fileNO, "  1")
            PrintLine(fileNO, strHyoji)
            PrintLine(fileNO, " 41")
            If DxfCADType = 0 Then
                PrintLine(fileNO, "0")
            Else
                PrintLine(fileNO, "0.8")
            End If
            PrintLine(fileNO, " 50")
            PrintLine(fileNO, "0")
            PrintLine(fileNO, "  0")
        End If
    End Sub
End Class
