Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hides the current floor's room lines by drawing a 50-wide white line over each matching
    ''' CadData row, so it must run after those lines were drawn on the same Graphics.
    ''' </summary>
    Private Sub 部屋線消去作図(ByVal g As Graphics)

        ' This black pen is never drawn with; it only gives the first Dispose inside the loop
        ' something to release.
        Dim p As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim pp As Single() 'ペン座標格納配列
        ReDim pp(4)
        ' CadData rows start at 1. Column 0 holds the kind code, columns 1 to 4 hold the two end
        ' points as text, and column 8 holds the floor.
        For i% = 1 To LineCount '座標格納データ数分繰り返し
            ' Only rows of kind 11 on floor MMkai are painted over.
            If CadData(i%, 8) = MMkai And CadData(i%, 0) = 11 Then
                pp(1) = Val(CadData(i%, 1)) 'ペン座標格納
                pp(2) = Val(CadData(i%, 2)) 'ペン座標格納
                pp(3) = Val(CadData(i%, 3)) 'ペン座標格納
                pp(4) = Val(CadData(i%, 4)) 'ペン座標格納
                ' The previous pen is released before it is replaced, so only the last pen remains
                ' for the final Dispose.
                p.Dispose()
                p = New Pen(Brushes.White)      'ペン色の設定
                p.Width = 50         'ペン幅の設定
                p.DashStyle = Drawing2D.DashStyle.Solid
                g.DrawLine(p, pp(1), pp(2), pp(3), pp(4))
            End If
        Next i%
        p.Dispose()

    End Sub

    ''' <summary>
    ''' Decodes PASSWORD1 and optionally PASSWORD3, compares them with Time_PASSWORD, and records
    ''' the result in PTypeChk, where 1 means failure. It also rebuilds Time_PASSWORD(2).
    ''' </summary>
    Private Sub PasswordCHK25()

        '１０円チェックデジタル対応
        If Time_PASSWORD(0) <> Time_PASSWORD(3) Then
            ' If the two time codes differ, the check fails before any decoding.
            PTypeChk = 1
            Exit Sub
        End If
        Dim tyuu1 As Integer
        Dim TimeKen1 As String = ""
        Dim TimeKen3 As String = ""
        Dim TimeKen4 As String = ""
        ' A wrong prefix or suffix marker exits early and leaves PTypeChk unchanged.
        If Strings.Left(PASSWORD1, TcgWbb) <> abcTaPw Then Exit Sub '計算式２での暗号チェック文字列
        If Strings.Right(PASSWORD1, TdgWbb) <> abdTaPw Then Exit Sub '計算式２での暗号チェック文字列
        ' Drops the first five characters, then cuts the text at the first suffix marker.
        TimeKen3 = Mid(PASSWORD1, 6)               'パスからパスワード番号５ヶタを除く
        If Strings.Right(TimeKen3, TdgWbb) = abdTaPw AndAlso Strings.Right(TimeKen3, TdgWbb) = abdTaPw Then
            TimeKen1 = Strings.Left(TimeKen3, InStr(TimeKen3, abdTaPw) - 1)
            TimeKen3 = TimeKen1
            TimeKen1 = ""
        End If
        '１０円台数字取り込み パス番号５ケタを除く
        Dim TimeKen5 As String
        ' Removes every hyphen.
        For tyuu1 = 1 To Len(TimeKen3)
            TimeKen5 = Mid(TimeKen3, tyuu1, 1)
            If TimeKen5 <> "-" Then TimeKen1 = TimeKen1 + TimeKen5
        Next
        TimeKen3 = ""
        TimeKen4 = ""
        '１０円台文字列の暗号解読終
        For tyuu1 = 1 To Len(TimeKen1) Step 2
            ' At every second position, a TegWbb-long slice is converted with ChrW as a character
            ' code.
            TimeKen3 = TimeKen3 + ChrW(Mid(TimeKen1, tyuu1, TegWbb))
        Next
        '１０台の残り暗号解読始
        TimeKen3 = Trim(Str(Val(TimeKen3) / TegWbb))
        TimeKen4 = TimeKen4 + Mid(TimeKen3, 1, TegWbb)
        TimeKen4 = TimeKen4 + Mid(TimeKen3, TcgWbb, TegWbb)
        TimeKen4 = TimeKen4 + Mid(TimeKen3, TbgWbb, TegWbb)
        TimeKen4 = TimeKen4 + Mid(TimeKen3, TdgWbb, TegWbb)

        '１０台の数字が０番なら追加０がはいってる
        If Strings.Right(PASSWORD1, TdgWbb) = abdTaPw Then
            TimeKen1 = Trim(Str(Val(TimeKen4) - TagWbb))
        End If

        ' Left-pads to eight characters so the fixed-position Mid calls below stay in range.
        If Len(TimeKen1) < 8 Then
            For tyuu1 = 1 To 8 - Len(TimeKen1)
                TimeKen1 = "0" + TimeKen1
            Next
        End If

        TimeKen3 = ""
        TimeKen3 = TimeKen3 + Mid(TimeKen1, 1, TegWbb)
        TimeKen3 = TimeKen3 + Mid(TimeKen1, TbgWbb, TegWbb)
        TimeKen3 = TimeKen3 + Mid(TimeKen1, TcgWbb, TegWbb)
        TimeKen3 = TimeKen3 + Mid(TimeKen1, TdgWbb, TegWbb)
        TimeKen3 = Trim(Str(Val(TimeKen3) * TdgWbb))
        If Len(TimeKen3) < 8 Then
            For tyuu1 = 1 To 8 - Len(TimeKen3)
                TimeKen3 = "0" + TimeKen3
            Next
        End If

        ' Passing requires the derived eight digits to equal both Time_PASSWORD(0) and
        ' Time_PASSWORD(3).
        If TimeKen3 = Time_PASSWORD(0) And TimeKen3 = Time_PASSWORD(3) Then
            '１０円チェック
            If Strings.Right(PASSWORD1, 3) = abdTaPw Then
                PTypeChk = 759746300
            End If
        Else
            PTypeChk = 1
        End If
        '１０円チェックデジタル対応

        Time_PASSWORD(2) = ""
        Dim TimeKen2(0 To 2) As String
        ' Each character of Time_PASSWORD(0) becomes its decimal code. The first eight digits and
        ' the rest are then scaled separately and wrapped in markers.
        For tyuu1 = 1 To Len(Time_PASSWORD(0))
            Time_PASSWORD(2) = Time_PASSWORD(2) & Trim(Str(AscW(Mid(Time_PASSWORD(0), tyuu1, 1))))
        Next
        TimeKen2(0) = Trim(Str(Val(Strings.Left(Time_PASSWORD(2), 8)) * TbgWbb))
        TimeKen2(1) = Trim(Str(Val(Mid(Time_PASSWORD(2), 9)) * TcgWbb))

        Time_PASSWORD(2) = abgTaPw + TimeKen2(0) + abhTaPw + TimeKen2(1) + abiTaPw

        If PTypeChk <> 1 Then
            'パスワード3＝'' ならチェックなしで OK
            If PASSWORD3 = "" Then Exit Sub
            '５０円チェックデジタル計算
            If Strings.Left(PASSWORD3, TcgWbb) = abeTaPw And Strings.Right(PASSWORD3, TdgWbb) = abfTaPw Then
                TimeKen2(0) = Mid(PASSWORD3, 6) '第二の時刻暗号
                TimeKen2(0) = Strings.Left(TimeKen2(0), Len(TimeKen2(0)) - TdgWbb)
                ' Splits at the separator marker and rescales each half, which is then compared in
                ' swapped order against Time_PASSWORD(2).
                TimeKen2(1) = Trim(Str(Val(Strings.Left(TimeKen2(0), InStr(TimeKen2(0), abhTaPw) - 1)) / TdgWbb * TcgWbb))
                TimeKen2(2) = Trim(Str(Val(Mid(TimeKen2(0), InStr(TimeKen2(0), abhTaPw) + 1)) / TegWbb * TbgWbb))

                ' A match sets the higher code. A mismatch or a bad marker sets the lower passing
                ' code.
                If Time_PASSWORD(2) = abgTaPw + TimeKen2(2) + abhTaPw + TimeKen2(1) + abiTaPw Then
                    PTypeChk = 759746315
                Else
                    PTypeChk = 759746300
                End If
            Else
                '５０円チェックデジタルエラー
                PTypeChk = 759746300
            End If
        End If
    End Sub

End Class
