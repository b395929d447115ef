Partial Public Class insatu
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Checks PASSWORD1 against the time text in Time_PASSWORD and then checks PASSWORD3 against a
    ''' value derived from that time text. The result is reported only through PTypeChk, where 1
    ''' marks a mismatch; an early exit on a bad prefix or suffix leaves PTypeChk unchanged.
    ''' </summary>
    Private Sub PasswordCHK18()
        '*****************************
        'パスワードチェック　送信済
        '*****************************

        If Time_PASSWORD(0) <> Time_PASSWORD(3) Then
            PTypeChk = 1
            Exit Sub
        End If

        Dim DsubMKTw() As String
        Dim msgw, wrkw, DwrkMKTw, DchrMKTw As String
        Dim i As Integer


        wrkw = "" : DwrkMKTw = "" : msgw = ""

        If Strings.Left(PASSWORD1, TcgWbb) <> abcTaPw Then Exit Sub
        If Strings.Right(PASSWORD1, TdgWbb) <> abdTaPw Then Exit Sub '最後3バイトは終端記号


        ' Skips the first five characters, keeping the body plus its terminator.
        DwrkMKTw = Mid$(PASSWORD1, 5 + 1)

        If Strings.Right(DwrkMKTw, TdgWbb) = abdTaPw AndAlso Strings.Right(DwrkMKTw, TdgWbb) = abdTaPw Then
            ' Cuts at the first occurrence of the terminator, so a body that holds that marker
            ' earlier is truncated there.
            wrkw = Strings.Left(DwrkMKTw, InStr(DwrkMKTw, abdTaPw) - 1)
            DwrkMKTw = wrkw
            wrkw = ""
        End If


        ' Hyphens are dropped and every other character is kept in order.
        For i = 1 To Len(DwrkMKTw)                        'ノイズ取り除き
            DchrMKTw = Mid$(DwrkMKTw, i, 1)
            If DchrMKTw <> "-" Then
                wrkw = wrkw & DchrMKTw
            End If
        Next

        DwrkMKTw = "" : msgw = ""
        ' Walks the digit string two positions at a time, turning each slice into a character
        ' through ChrW.
        For i = 1 To Len(wrkw) Step 2            '文字コード数値配列作成
            DwrkMKTw = DwrkMKTw & ChrW(Mid$(wrkw, i, TegWbb))
        Next
        ' Val followed by Str and Trim gives plain number text; non-numeric text becomes "0".
        DwrkMKTw = Trim(Str(Val(DwrkMKTw) / TegWbb)) '文字コード元に戻し


        msgw = msgw & Mid$(DwrkMKTw, 1, TegWbb)
        msgw = msgw & Mid$(DwrkMKTw, TcgWbb, TegWbb)
        msgw = msgw & Mid$(DwrkMKTw, TbgWbb, TegWbb)
        msgw = msgw & Mid$(DwrkMKTw, TdgWbb, TegWbb) 'ビットシャフル戻し(2,3→3,2)


        If Strings.Right(PASSWORD1, TdgWbb) = abdTaPw Then                'データバイト数5の処理
            wrkw = Trim(Str(Val(msgw) - TagWbb)) '送信側で１足した分減ずる
        End If

        ' Left-pads to eight digits, for example "123" becomes "00000123", so the fixed-position
        ' Mid$ slices below line up.
        If Len(wrkw) < 8 Then                        '文字数不足時0で添加
            For i = 1 To 8 - Len(wrkw)
                wrkw = "0" & wrkw
            Next
        End If

        DwrkMKTw = ""
        DwrkMKTw = DwrkMKTw & Mid$(wrkw, 1, TegWbb)
        DwrkMKTw = DwrkMKTw & Mid$(wrkw, TbgWbb, TegWbb)
        DwrkMKTw = DwrkMKTw & Mid$(wrkw, TcgWbb, TegWbb)
        DwrkMKTw = DwrkMKTw & Mid$(wrkw, TdgWbb, TegWbb)    'ビットシャフル戻し(2,3→3,2)

        ' Pads again after scaling so the value can equal the eight-character time text exactly.
        DwrkMKTw = Trim(Str(Val(DwrkMKTw) * TdgWbb))
        If Len(DwrkMKTw) < 8 Then
            For i = 1 To 8 - Len(DwrkMKTw)
                DwrkMKTw = "0" & DwrkMKTw
            Next
        End If


        ' Both time entries must equal the decoded value.
        If DwrkMKTw = Time_PASSWORD(0) And DwrkMKTw = Time_PASSWORD(3) Then '送信側の暗号化元時刻と一致なら
            If Strings.Right(PASSWORD1, 3) = abdTaPw Then    '最後の3バイトが暗号表示なら

                PTypeChk = 759746300

            End If
        Else
            PTypeChk = 1

        End If



        Time_PASSWORD(2) = ""
        ReDim DsubMKTw(2)

        ' Joins the decimal character codes of the time text, so "12" gives "4950".
        For i = 1 To Len(Time_PASSWORD(0))
            Time_PASSWORD(2) = Time_PASSWORD(2) & Trim(Str(AscW(Mid$(Time_PASSWORD(0), i, 1))))
        Next

        ' The first eight code digits and the remainder are scaled separately and then wrapped in
        ' marker strings.
        DsubMKTw(0) = Trim(Str(Val(Strings.Left(Time_PASSWORD(2), 8)) * TbgWbb)) '計算用
        DsubMKTw(1) = Trim(Str(Val(Mid$(Time_PASSWORD(2), 9)) * TcgWbb))
        Time_PASSWORD(2) = abgTaPw & DsubMKTw(0) & abhTaPw & DsubMKTw(1) & abiTaPw    '計算完了

        If PTypeChk <> 1 Then
            If PASSWORD3 = "" Then Exit Sub
            If Strings.Left(PASSWORD3, TcgWbb) = abeTaPw And Strings.Right(PASSWORD3, TdgWbb) = abfTaPw Then '計測計算のチェック
                DsubMKTw(0) = Mid$(PASSWORD3, 6)
                ' Removes the trailing terminator from the body that follows the five-character
                ' header.
                DsubMKTw(0) = Strings.Left(DsubMKTw(0), Len(DsubMKTw(0)) - TdgWbb)

                DsubMKTw(1) = Trim(Str(Val(Strings.Left(DsubMKTw(0), InStr(DsubMKTw(0), abhTaPw) - 1)) / TdgWbb * TcgWbb))
                DsubMKTw(2) = Trim(Str(Val(Mid$(DsubMKTw(0), InStr(DsubMKTw(0), abhTaPw) + 1)) / TegWbb * TbgWbb))

                If Time_PASSWORD(2) = abgTaPw & DsubMKTw(2) & abhTaPw & DsubMKTw(1) & abiTaPw Then
                    PTypeChk = 759746315

                Else
                    PTypeChk = 759746300

                End If
            Else
                PTypeChk = 759746300

            End If
        End If

        Exit Sub
    End Sub
End Class
