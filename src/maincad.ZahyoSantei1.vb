' Builds lists of distinct coordinate values from CadData rows whose column 8 equals SumiKMM and
' whose column 0 is 2 or 5, and checks the stored password strings to set PTypeChk. ZahyoSantei1
' fills ListBox3 from columns 2 and 4. ZahyoSantei2 fills ListBox4 from column 1 or 3 of the rows
' whose column 2 or 4 equals YWY, so YWY must hold the wanted value first. Both lists store each
' value as value*10+500000 and compare in that form. DXF_2ten_IDO marks the drawing as changed
' before calling GentenIDOALL.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared without a type, so under Option Strict Off it is an Object; ZahyoSantei2 compares
    ''' it with raw CadData values in columns 2 and 4, not with encoded list entries.
    ''' </summary>
    Dim YWY
    Private Sub ZahyoSantei1()
        ListBox3.Items.Clear() '---座標決定１に書き込まれた座標を抜

        'ダブった座標を捨て、新たに一段目の座標リストを作成
        Dim i As Integer
        Dim j As Integer
        Dim wkflg As Integer '1;あり、0;無し
        Dim wk As Double

        ' Rows are scanned from 1 to LineCount, so row 0 of CadData is never read.
        For i = 1 To LineCount
            If CadData(i, 8) = SumiKMM And (CadData(i, 0) = 2 Or CadData(i, 0) = 5) Then
                wkflg = 0
                ' Each new value is checked against the whole list, so the work grows with the
                ' square of the number of distinct values.
                For j = 0 To ListBox3.Items.Count - 1
                    ' Reads back the value written at 43 and 54 in its encoded form (500123 for
                    ' 12.3). The encoding and decoding must change together.
                    wk = CDbl(ListBox3.Items(j))
                    ' Duplicates are found by exact equality of the encoded values, so a coordinate
                    ' is compared with the same computation that stored it.
                    If wk = CadData(i, 2) * 10 + 500000 Then
                        wkflg = 1
                    End If
                Next

                ' Only the first occurrence is added, so the list keeps the order in which values
                ' first appear in the rows.
                If wkflg = 0 Then
                    ListBox3.Items.Add(CadData(i, 2) * 10 + 500000)
                End If
                wkflg = 0
                ' When columns 2 and 4 of a row are equal, this scan finds the entry just added,
                ' so the row adds one item.
                For j = 0 To ListBox3.Items.Count - 1
                    wk = CDbl(ListBox3.Items(j))
                    If wk = CadData(i, 4) * 10 + 500000 Then
                        wkflg = 1
                    End If
                Next

                If wkflg = 0 Then
                    ListBox3.Items.Add(CadData(i, 4) * 10 + 500000)
                End If
            End If
        Next
    End Sub
    Private Sub ZahyoSantei2()
        ListBox4.Items.Clear() '---座標決定2に書き込まれた座標をクリアする
        'ダブった座標を捨て、新たに上段の座標リストの中でX=500.2=?なる座標を作成

        Dim i As Integer
        Dim j As Integer
        Dim wkflg As Integer '1;あり、0;無し
        Dim wk As Double

        For i = 1 To LineCount
            If CadData(i, 8) = SumiKMM And (CadData(i, 0) = 2 Or CadData(i, 0) = 5) Then
                ' A match on column 2 skips the column 4 test, so a row equal to YWY in both gives
                ' only column 1. Example: YWY = 10, column 2 = 10, column 1 = 3 adds 500030.
                If YWY = CadData(i, 2) Then
                    wkflg = 0
                    For j = 0 To ListBox4.Items.Count - 1
                        wk = CDbl(ListBox4.Items(j))
                        If wk = CadData(i, 1) * 10 + 500000 Then
                            wkflg = 1
                        End If
                    Next

                    If wkflg = 0 Then
                        ListBox4.Items.Add(CadData(i, 1) * 10 + 500000)
                    End If
                ElseIf YWY = CadData(i, 4) Then
                    wkflg = 0
                    For j = 0 To ListBox4.Items.Count - 1
                        wk = CDbl(ListBox4.Items(j))
                        If wk = CadData(i, 3) * 10 + 500000 Then
                            wkflg = 1
                        End If
                    Next

                    If wkflg = 0 Then
                        ListBox4.Items.Add(CadData(i, 3) * 10 + 500000)
                    End If
                End If
            End If
        Next
    End Sub
    Private Sub DXF_2ten_IDO()
        ' The changed flag and the undo menu item are set before the move.
        HozonCHK = True
        前に戻す２ToolStripMenuItem.Enabled = True
        GentenIDOALL()

    End Sub
    Private Sub PasswordCHK11()
        Dim abcchk As String '初期設定値abcを逆に
        Dim abdchk As String '初期設定値abdを逆に
        Dim abwchk As String '初期設定値abwを逆に
        Dim i2 As Integer
        Dim moji As String '文字列変換用ＳＴＲ
        ' A mismatch sets PTypeChk to 1 and exits before Time_PASSWORD(2) is rebuilt.
        If Time_PASSWORD(0) <> Time_PASSWORD(3) Then
            PTypeChk = 1
            Exit Sub
        End If
        'ＰＡＳＳＷIＯＲＤ１解読ＣＨＥCK1
        abcchk = "" '初期設定値abcを逆に
        abdchk = "" '初期設定値abdを逆に
        abwchk = "" '初期設定値abwを逆に
        ' These early exits leave PTypeChk at whatever value it already had.
        If VB.Left(PASSWORD1, TcgWbb) <> abcTaPw Then
            Exit Sub
        End If
        If VB.Right(PASSWORD1, TdgWbb) <> abdTaPw Then
            Exit Sub
        End If
        ' The first five characters are skipped, then everything from the first abdTaPw on is cut
        ' off.
        abdchk = Mid(PASSWORD1, 6)
        If VB.Right(abdchk, TdgWbb) = abdTaPw Then 'abdTaPwadTa
            If VB.Right(abdchk, TdgWbb) = abdTaPw Then 'abdTaPwadTa
                abcchk = VB.Left(abdchk, InStr(abdchk, abdTaPw) - 1)   'abdTaPwadTa
                abdchk = abcchk
                abcchk = ""
            End If
        End If
        ' Hyphens are dropped so only the digit groups remain.
        For i2 = 1 To Len(abdchk)
            moji = Mid(abdchk, i2, 1)
            If moji = "-" Then
            Else
                abcchk = abcchk & moji
            End If
        Next i2
        abdchk = ""
        abwchk = ""
        ' Starting at every second character, each group is read as a number and turned into the
        ' character with that code.
        For i2 = 1 To Len(abcchk) Step 2
            abdchk = abdchk & ChrW(CInt(Mid(abcchk, i2, TegWbb)))
        Next i2
        abdchk = Trim(Str((Val(abdchk) / TegWbb)))
        abwchk = abwchk & Mid(abdchk, 1, TegWbb)
        abwchk = abwchk & Mid(abdchk, TcgWbb, TegWbb)
        abwchk = abwchk & Mid(abdchk, TbgWbb, TegWbb)
        abwchk = abwchk & Mid(abdchk, TdgWbb, TegWbb)
        If VB.Right(PASSWORD1, TdgWbb) = abdTaPw Then 'abdTaPwadTa
            abcchk = Trim(Str(Val(abwchk) - TagWbb))
        End If
        ' Zero-padding to eight characters keeps the fixed Mid positions below valid. Example:
        ' "1234" becomes "00001234".
        If Len(abcchk) < 8 Then
            For i2 = 1 To 8 - Len(abcchk)
                abcchk = "0" & abcchk
            Next i2
        End If
        abdchk = ""
        abdchk = abdchk & Mid(abcchk, 1, TegWbb)
        abdchk = abdchk & Mid(abcchk, TbgWbb, TegWbb)
        abdchk = abdchk & Mid(abcchk, TcgWbb, TegWbb)
        abdchk = abdchk & Mid(abcchk, TdgWbb, TegWbb)
        abdchk = Trim(Str(Val(abdchk) * TdgWbb))
        If Len(abdchk) < 8 Then
            For i2 = 1 To 8 - Len(abdchk)
                abdchk = "0" & abdchk
            Next i2
        End If
        ' The rebuilt value must equal both Time_PASSWORD(0) and Time_PASSWORD(3).
        If abdchk = Time_PASSWORD(0) And abdchk = Time_PASSWORD(3) Then
            If VB.Right(PASSWORD1, 3) = abdTaPw Then
                PTypeChk = 759746300
            End If
        Else
            PTypeChk = 1
        End If

        '----------------------------
        'ＴＩＭＥ　ＰＡＳＳＷIＯＲＤ解読ＣＨＥCK1
        Time_PASSWORD(2) = ""
        Dim abwchk3(2) As String
        ' Each character is replaced by its decimal character code, joined in order.
        For i2 = 1 To Len(Time_PASSWORD(0))
            Time_PASSWORD(2) = Time_PASSWORD(2) & Trim(Str(AscW(Mid(Time_PASSWORD(0), i2, 1))))
        Next i2
        ' The code string is split after eight characters, each part is scaled, and both are
        ' wrapped in marker strings, overwriting Time_PASSWORD(2).
        abwchk3(0) = Trim(Str((Val(VB.Left(Time_PASSWORD(2), 8)) * TbgWbb)))
        abwchk3(1) = Trim(Str((Val(Mid(Time_PASSWORD(2), 9)) * TcgWbb)))
        Time_PASSWORD(2) = abgTaPw & abwchk3(0) & abhTaPw & abwchk3(1) & abiTaPw
        If PTypeChk <> 1 Then
            ' An empty PASSWORD3 keeps the result of the first check.
            If PASSWORD3 = "" Then : Exit Sub
            End If
            If VB.Left(PASSWORD3, TcgWbb) = abeTaPw And VB.Right(PASSWORD3, TdgWbb) = abfTaPw Then
                abwchk3(0) = Mid(PASSWORD3, 6)
                abwchk3(0) = VB.Left(abwchk3(0), Len(abwchk3(0)) - TdgWbb)
                ' Both numbers on either side of abhTaPw are rescaled and joined in swapped order
                ' before being compared with Time_PASSWORD(2).
                abwchk3(1) = Trim(Str(((Val((VB.Left(abwchk3(0), InStr(abwchk3(0), abhTaPw) - 1)) / TdgWbb) * TcgWbb))))
                abwchk3(2) = Trim(Str(((Val((Mid(abwchk3(0), InStr(abwchk3(0), abhTaPw) + 1)) / TegWbb) * TbgWbb))))
                If Time_PASSWORD(2) = abgTaPw & abwchk3(2) & abhTaPw & abwchk3(1) & abiTaPw Then
                    PTypeChk = 759746315
                Else
                    PTypeChk = 759746300
                End If
            Else
                PTypeChk = 759746300
            End If
        End If

    End Sub
End Class
