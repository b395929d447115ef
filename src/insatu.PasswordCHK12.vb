' Two private routines of the form, both working only through fields shared with the rest of the
' class. PasswordCHK12 checks PASSWORD1 and, when present, PASSWORD3 against the values in
' Time_PASSWORD. It sets PTypeChk to 1, 759746300 or 759746315, and rebuilds Time_PASSWORD(2) from
' Time_PASSWORD(0). KanamonoKAZU clears rows 1 and 2 of KanaITIRAN. It then counts how often each
' name in row 0 appears in two result tables, with optional filtering by the 接合 check box.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub PasswordCHK12()
        '******************************************
        '**** パスワード取出し処理　　　　　　*****
        '******************************************
        Dim IPXX As Integer
        Dim BBB As String()
        Dim HOZON As String
        Dim PASS11 As String
        Dim PASS12 As String
        Dim PASS13 As String


        '***********PASSWORD***10 パスワード取出し *********************************
        If Time_PASSWORD(0) <> Time_PASSWORD(3) Then
            PTypeChk = 1
            Exit Sub
        End If

        PASS11 = ""
        PASS12 = ""
        PASS13 = ""
        ' On a header or footer mismatch the routine returns with PTypeChk unchanged.
        If Strings.Left(PASSWORD1, TcgWbb) <> abcTaPw Then 'ヘッダー部
            Exit Sub
        End If
        If Strings.Right(PASSWORD1, TdgWbb) <> abdTaPw Then 'フッター部
            Exit Sub
        End If
        '                    'OK
        PASS11 = Mid(PASSWORD1, 6) '
        ' Both conditions are the same test; when true, everything from the first abdTaPw onward
        ' is cut away.
        If Strings.Right(PASS11, TdgWbb) = abdTaPw AndAlso Strings.Right(PASS11, TdgWbb) = abdTaPw Then
            PASS12 = Strings.Left(PASS11, InStr(PASS11, abdTaPw) - 1)
            PASS11 = PASS12
            PASS12 = ""
        End If

        '文字を取り外す(ハイフンを捨てる)
        For IPXX = 1 To Len(PASS11)
            HOZON = Mid(PASS11, IPXX, 1)
            ' Hyphens jump to L8100, so PASS12 keeps the remaining characters in order.
            If HOZON = "-" Then GoTo L8100
            PASS12 = PASS12 + HOZON
L8100:
        Next IPXX

        PASS11 = ""
        PASS13 = ""
        '文字を漢字に戻す(２バイト文字に変換)
        For IPXX = 1 To Len(PASS12) Step 2
            ' Each numeric slice becomes the character with that code; CInt throws if a slice is
            ' not numeric.
            PASS11 = PASS11 + ChrW(CInt(Mid(PASS12, IPXX, TegWbb)))
        Next IPXX
        ' Val reads only the leading numeric part; Str adds a leading space for positive values,
        ' which Trim removes.
        PASS11 = Trim(Str(Val(PASS11) / TegWbb))

        PASS13 = PASS13 + Mid(PASS11, 1, TegWbb)   '文字を入替える
        PASS13 = PASS13 + Mid(PASS11, TcgWbb, TegWbb)
        PASS13 = PASS13 + Mid(PASS11, TbgWbb, TegWbb)
        PASS13 = PASS13 + Mid(PASS11, TdgWbb, TegWbb)

        If Strings.Right(PASSWORD1, TdgWbb) = abdTaPw Then
            ' The footer test above already passed, so PASS12 is always replaced here.
            PASS12 = Trim(Str(Val(PASS13) - TagWbb))
        End If

JJ1:
        ' Left-pads to eight characters, e.g. 12345 becomes 00012345; longer values stay as they
        ' are.
        If Len(PASS12) < 8 Then
            For IPXX = 1 To 8 - Len(PASS12)
                PASS12 = "0" + PASS12
            Next IPXX
        End If

        '文字を入替える
        PASS11 = ""
        ' The same reordering idea as above, but positions TbgWbb and TcgWbb are taken in the
        ' opposite order.
        PASS11 = PASS11 + Mid(PASS12, 1, TegWbb)
        PASS11 = PASS11 + Mid(PASS12, TbgWbb, TegWbb)
        PASS11 = PASS11 + Mid(PASS12, TcgWbb, TegWbb)
        PASS11 = PASS11 + Mid(PASS12, TdgWbb, TegWbb)

        PASS11 = Trim(Str(Val(PASS11) * TdgWbb))
JJ2:
        If Len(PASS11) < 8 Then
            For IPXX = 1 To 8 - Len(PASS11)
                PASS11 = "0" + PASS11
            Next IPXX
        End If

        '時間チェックパスワード比較
        If PASS11 = Time_PASSWORD(0) And PASS11 = Time_PASSWORD(3) Then
            If Strings.Right(PASSWORD1, 3) = abdTaPw Then
                PTypeChk = 759746300
            End If

        Else
            PTypeChk = 1
        End If
        Time_PASSWORD(2) = ""
        '現在時間をASCに変換する
        BBB = New String(2) {}

        '時間を取出し数値を8ケタ(10進数)に変換する
        For IPXX = 1 To Len(Time_PASSWORD(0))
            ' Appends the decimal code of each character, e.g. "AB" gives "6566".
            Time_PASSWORD(2) = Time_PASSWORD(2) & Trim(Str(AscW(Mid(Time_PASSWORD(0), IPXX, 1))))
        Next IPXX
        ' The first eight digits and the rest are scaled separately, then wrapped in the abg, abh
        ' and abi markers to form the expected value.
        BBB(0) = Trim(Str(Val(Strings.Left(Time_PASSWORD(2), 8)) * TbgWbb))
        BBB(1) = Trim(Str(Val(Mid(Time_PASSWORD(2), 9)) * TcgWbb))
        'PASSWORD CHK
        Time_PASSWORD(2) = abgTaPw + BBB(0) + abhTaPw + BBB(1) + abiTaPw  '時間チェックパスワード再生
        If PTypeChk <> 1 Then       'バッチ作業確認
            ' An empty PASSWORD3 leaves PTypeChk as set above.
            If PASSWORD3 = "" Then GoTo PC12 ' バッチではない場合
            If Strings.Left(PASSWORD3, TcgWbb) = abeTaPw And Strings.Right(PASSWORD3, TdgWbb) = abfTaPw Then
                'ヘッダー部
                'フッタ部
            Else
                PTypeChk = 759746300
                Exit Sub
            End If
            ' Drops the first five characters and the footer, leaving two numbers separated by
            ' abhTaPw.
            BBB(0) = Mid(PASSWORD3, 6)
            BBB(0) = Strings.Left(BBB(0), Len(BBB(0)) - TdgWbb)

            ' The halves are rescaled and compared in swapped order, as exact text of the
            ' formatted numbers.
            BBB(1) = Trim(Str(Val(Strings.Left(BBB(0), InStr(BBB(0), abhTaPw) - 1)) / TdgWbb * TcgWbb))
            BBB(2) = Trim(Str(Val(Mid(BBB(0), InStr(BBB(0), abhTaPw) + 1)) / TegWbb * TbgWbb))
            'PASSWORD CHK
            If Time_PASSWORD(2) = abgTaPw + BBB(2) + abhTaPw + BBB(1) + abiTaPw Then
                PTypeChk = 759746315
            Else
                PTypeChk = 759746300
            End If
        End If
PC12:
    End Sub

    Private Sub KanamonoKAZU()
        Dim IX1 As Integer
        Dim IX2 As Integer
        Dim IX3 As Integer
        Dim HOZON As String
        Dim HOZON2 As String

        HOZON = ""
        HOZON2 = ""
        '金物検収数量データクリヤ
        IX1 = 1
        ' Only rows 1 and 2, columns 0 to 10, are zeroed; row 0 keeps the names to match.
        Do
            IX2 = 0
            Do
                KanaITIRAN(IX1, IX2) = 0
                IX2 = IX2 + 1
                If IX2 > 10 Then Exit Do
            Loop Until 1 = 0
            IX1 = IX1 + 1
            If IX1 > 2 Then Exit Do
        Loop Until 1 = 0
        '金物検収数量データヘテール
        For IX2 = 1 To HyoList2Count
            If HyoList1Count <> 0 Then
                For IX1 = 1 To HyoList1Count
                    ' With the box checked, a cell counts only when the matching SetugoSiyo1 entry
                    ' is "1"; otherwise an empty string is compared.
                    If Check接合.Checked = True Then
                        If SetugoSiyo1(IX1 + 1, IX2 + 1) = "1" Then
                            HOZON = Hyo3Kekka1(IX1 + 1, IX2 + 1)
                        Else
                            HOZON = ""
                        End If
                    Else
                        HOZON = Hyo3Kekka1(IX1 + 1, IX2 + 1)
                    End If

                    HOZON2 = HOZON
                    ' A leading asterisk is removed, so marked and unmarked cells count under the
                    ' same name.
                    If Strings.Left(HOZON2, 1) = "*" Then
                        HOZON2 = Mid(HOZON2, 2)
                    End If

                    For IX3 = 0 To 10
                        ' Every column whose name equals the cell is incremented, so duplicate
                        ' names in row 0 each get the count.
                        If HOZON2 = KanaITIRAN(0, IX3) Then
                            KanaITIRAN(1, IX3) = KanaITIRAN(1, IX3) + 1
                        End If
                    Next IX3

                    ' The second table follows the same rules and is counted into row 2.
                    If Check接合.Checked = True Then
                        If SetugoSiyo2(IX1 + 1, IX2 + 1) = "1" Then
                            HOZON = Hyo3Kekka2(IX1 + 1, IX2 + 1)
                        Else
                            HOZON = ""
                        End If
                    Else
                        HOZON = Hyo3Kekka2(IX1 + 1, IX2 + 1)
                    End If

                    HOZON2 = HOZON
                    If Strings.Left(HOZON2, 1) = "*" Then
                        HOZON2 = Mid(HOZON2, 2)
                    End If

                    For IX3 = 0 To 10
                        If HOZON2 = KanaITIRAN(0, IX3) Then
                            KanaITIRAN(2, IX3) = KanaITIRAN(2, IX3) + 1
                        End If
                    Next IX3
                Next IX1
            End If
        Next IX2
    End Sub
End Class
