' Checks entered password strings and wraps text for printing, working only through form-level
' state shared with the rest of the insatu form. PasswordCHK20 and PasswordCHK21 read PASSWORD1,
' PASSWORD3 and Time_PASSWORD, rebuild Time_PASSWORD(2), and report their outcome only by setting
' PTypeChk, which the caller reads afterwards. TextHenkan splits W into rows of at most text_moji
' bytes, stored in SyokenPrint and counted in SyokenPrintCount. TextHenkan2 cuts W itself down to
' 8 bytes. Both measure width with Encoding.Default, so each character counts as its byte width in
' the system's default code page. text_moji must be set before TextHenkan runs.
Option Explicit On

Imports Microsoft.VisualBasic.PowerPacks
Imports System.IO
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    '20120820
    Dim text_moji As Object
    Private Sub PasswordCHK20()

        ' Time_PASSWORD(0) and Time_PASSWORD(3) must match before anything else runs; on a
        ' mismatch the result is 1 and no other state changes.
        If Time_PASSWORD(0) <> Time_PASSWORD(3) Then
            '使用開始期日と使用可能期日が一致していない
            PTypeChk = 1
            Exit Sub
        End If

        Dim PASSWORD_NO1 As String
        Dim PASSWORD_WORK As String
        Dim PASSWORD_NO2 As String
        Dim PASSWORD_NO3 As String
        Dim cnt As Integer
        Dim ChrPW As String

        '20120713 パスワードチェックの不具合修正 Start
        PASSWORD_NO1 = ""
        PASSWORD_WORK = ""
        PASSWORD_NO2 = ""
        PASSWORD_NO3 = ""
        ChrPW = ""
        '20120713 End

        '先頭２バイトに「て」であればパスワードの確認を行う
        If Strings.Left(PASSWORD1, TcgWbb) <> abcTaPw Then
            ' A failed prefix or suffix check returns without touching PTypeChk, so the caller
            ' keeps whatever value was there before.
            Exit Sub
        End If

        '末尾２バイトに「た」であればパスワードの確認を行う
        If Strings.Right(PASSWORD1, TdgWbb) <> abdTaPw Then
            Exit Sub
        End If

        '先頭５バイトから末尾５バイトまで
        PASSWORD_NO1 = Mid(PASSWORD1, 6)

        'パスワード連番を抽出する
        If (Strings.Right(PASSWORD_NO1, TdgWbb) = abdTaPw) Then
            If (Strings.Right(PASSWORD_NO1, TdgWbb) = abdTaPw) Then
                ' InStr finds the first occurrence, so the text is cut where abdTaPw first
                ' appears, which may be before the trailing copy.
                PASSWORD_WORK = Strings.Left(PASSWORD_NO1, InStr(PASSWORD_NO1, abdTaPw) - 1)
                PASSWORD_NO1 = PASSWORD_WORK
                PASSWORD_WORK = ""
            End If
        End If

        ' Removes every hyphen so that only the encoded characters remain for the two-character
        ' stepping below.
        For cnt = 1 To Len(PASSWORD_NO1)
            ChrPW = Mid(PASSWORD_NO1, cnt, 1)
            If ChrPW <> "-" Then
                PASSWORD_WORK = PASSWORD_WORK & ChrPW
            End If
        Next

        PASSWORD_NO1 = ""
        PASSWORD_NO2 = ""

        '２バイトずらしながら３つ目のパスワード生成後、ランダムPASSWORD分マイナス
        For cnt = 1 To Len(PASSWORD_WORK) Step 2
            ' Each TegWbb-long slice starting at an odd position is converted to Integer and then
            ' to a character; a slice that is not numeric makes the conversion throw.
            PASSWORD_NO1 = PASSWORD_NO1 & ChrW(Mid(PASSWORD_WORK, cnt, TegWbb))
        Next

        ' Val reads only the leading number, and Str puts a space before a positive value, which
        ' Trim removes before the positional slicing.
        PASSWORD_NO1 = Trim(Str(Val(PASSWORD_NO1) / TegWbb))

        ' Slices are taken from positions 1, TcgWbb, TbgWbb and TdgWbb in that order; the second
        ' reordering below uses 1, TbgWbb, TcgWbb, TdgWbb instead.
        PASSWORD_NO2 = PASSWORD_NO2 & Mid(PASSWORD_NO1, 1, TegWbb)
        PASSWORD_NO2 = PASSWORD_NO2 & Mid(PASSWORD_NO1, TcgWbb, TegWbb)
        PASSWORD_NO2 = PASSWORD_NO2 & Mid(PASSWORD_NO1, TbgWbb, TegWbb)
        PASSWORD_NO2 = PASSWORD_NO2 & Mid(PASSWORD_NO1, TdgWbb, TegWbb)

        If Strings.Right(PASSWORD1, TdgWbb) = abdTaPw Then
            PASSWORD_WORK = Trim(Str(Val(PASSWORD_NO2) - TagWbb))
        End If

        ' Left-pads to 8 characters so the fixed slice positions line up, e.g. "1234" becomes
        ' "00001234"; longer strings are left as they are.
        If Len(PASSWORD_WORK) < 8 Then
            For cnt = 1 To 8 - Len(PASSWORD_WORK)
                PASSWORD_WORK = "0" & PASSWORD_WORK
            Next
        End If
        PASSWORD_NO3 = ""
        PASSWORD_NO3 = PASSWORD_NO3 & Mid(PASSWORD_WORK, 1, TegWbb)
        PASSWORD_NO3 = PASSWORD_NO3 & Mid(PASSWORD_WORK, TbgWbb, TegWbb)
        PASSWORD_NO3 = PASSWORD_NO3 & Mid(PASSWORD_WORK, TcgWbb, TegWbb)
        PASSWORD_NO3 = PASSWORD_NO3 & Mid(PASSWORD_WORK, TdgWbb, TegWbb)

        PASSWORD_NO3 = Trim(Str(Val(PASSWORD_NO3) * TdgWbb))

        If Len(PASSWORD_NO3) < 8 Then
            For cnt = 1 To 8 - Len(PASSWORD_NO3)
                PASSWORD_NO3 = "0" & PASSWORD_NO3
            Next
        End If

        '仮パスの比較
        If PASSWORD_NO3 = Time_PASSWORD(0) And PASSWORD_NO3 = Time_PASSWORD(3) Then

            'パスワード識別コード
            If Strings.Right(PASSWORD1, 3) = abdTaPw Then
                PTypeChk = 759746300
            End If
        Else
            PTypeChk = 1
        End If

        Dim PW_day(2) As String

        ' Concatenates the decimal UTF-16 code of each character, e.g. "20" gives "50" & "48" =
        ' "5048"; the first 8 digits and the rest are then scaled separately.
        Time_PASSWORD(2) = ""
        For cnt = 1 To Len(Time_PASSWORD(0))
            Time_PASSWORD(2) = Time_PASSWORD(2) & Trim(Str(AscW(Mid(Time_PASSWORD(0), cnt, 1))))
        Next
        PW_day(0) = Trim(Str(Val(Strings.Left(Time_PASSWORD(2), 8)) * TbgWbb))
        PW_day(1) = Trim(Str(Val(Mid(Time_PASSWORD(2), 9)) * TcgWbb))
        Time_PASSWORD(2) = abgTaPw & PW_day(0) & abhTaPw & PW_day(1) & abiTaPw

        ' The PASSWORD3 step runs for any value other than 1, including a value left over from
        ' before this call; an empty PASSWORD3 keeps the current result.
        If PTypeChk <> 1 Then
            If PASSWORD3 = "" Then
                Exit Sub
            End If
            '補助データ
            If Strings.Left(PASSWORD3, TcgWbb) = abeTaPw And Strings.Right(PASSWORD3, TdgWbb) = abfTaPw Then
                PW_day(0) = Mid(PASSWORD3, 6)
                ' Drops the first five and the last TdgWbb characters, then splits the rest at the
                ' first abhTaPw.
                PW_day(0) = Strings.Left(PW_day(0), Len(PW_day(0)) - TdgWbb)
                PW_day(1) = Trim(Str(Val(Strings.Left(PW_day(0), InStr(PW_day(0), abhTaPw) - 1)) / TdgWbb * TcgWbb))
                PW_day(2) = Trim(Str(Val(Mid(PW_day(0), InStr(PW_day(0), abhTaPw) + 1)) / TegWbb * TbgWbb))

                ' PW_day(2) goes in the first slot and PW_day(1) in the second, mirroring how
                ' Time_PASSWORD(2) was built; a match gives 759746315, anything else 759746300.
                If Time_PASSWORD(2) = abgTaPw & PW_day(2) & abhTaPw & PW_day(1) & abiTaPw Then
                    PTypeChk = 759746315
                Else
                    PTypeChk = 759746300
                End If
            Else
                PTypeChk = 759746300
            End If
        End If

    End Sub
    Private Sub TextHenkan()
        Dim HTPASS As String
        Dim myArray(30) As String
        Dim FileNum As Integer
        Dim cnt As Integer
        Dim cntW As Integer
        Dim CheckGamen As Object
        Dim CheckGamenWork As Object
        Dim CheckGamen2 As Object
        Dim cntS As Integer

        ' Clears all 101 output rows and the count first, so an empty W leaves no rows from an
        ' earlier call.
        For cntS = 0 To 100
            SyokenPrint(cntS) = ""
        Next
        SyokenPrintCount = 0

        If W = "" Then
            Exit Sub
        End If

        HTPASS = TempPath & "TextHenkanPrint" & ".txt"

        FileNum = FreeFile()
        ' Writing W to a temporary file and reading it back with LineInput splits it at its line
        ' breaks.
        FileOpen(FileNum, HTPASS, OpenMode.Output)
        Print(FileNum, W)
        FileClose(FileNum)

        cnt = 0
        FileNum = FreeFile()
        FileOpen(FileNum, HTPASS, OpenMode.Input)

        Do Until EOF(FileNum)
            myArray(cnt) = LineInput(FileNum)
            cnt = cnt + 1

            ' Stops after 31 lines because myArray holds indexes 0 to 30.
            If cnt = 31 Then
                Exit Do
            End If
        Loop
        FileClose(FileNum)
        '20120824
        If FozonHenkoChk2 = True Then
            IO.File.Delete(HTPASS)
        Else
            Kill(HTPASS)
        End If
        ''ファイルを削除

        cntW = 0

        For cntS = 0 To cnt - 1
tugihe:
            ' The goto label brings control back here with the shortened remainder of the same
            ' line until it fits within text_moji.
            CheckGamen = System.Text.Encoding.Default.GetByteCount(myArray(cntS))

            If CheckGamen > text_moji Then
                CheckGamenWork = 0
                For CheckGamen2 = 1 To Len(myArray(cntS))

                    CheckGamenWork = CheckGamenWork + System.Text.Encoding.Default.GetByteCount(Mid(myArray(cntS), CheckGamen2, 1))
                    ' A character that lands exactly on the limit is kept, and one that passes it
                    ' is left for the next row, so a double-byte character is never split. With a
                    ' limit of 10, nine single-byte characters followed by a two-byte one reach
                    ' 11, so the row keeps 9 characters.
                    If CheckGamenWork = text_moji Then
                        SyokenPrint(cntW) = Strings.Left(myArray(cntS), CheckGamen2)
                        Exit For
                    ElseIf CheckGamenWork > text_moji Then
                        SyokenPrint(cntW) = Strings.Left(myArray(cntS), CheckGamen2 - 1)
                        Exit For
                    End If

                Next

                ' The remainder starts after the characters just stored, with leading spaces
                ' removed so the continuation row does not begin with a blank.
                myArray(cntS) = LTrim(Mid(myArray(cntS), Len(SyokenPrint(cntW)) + 1))
                cntW = cntW + 1
                SyokenPrintCount = cntW

                ' At most 13 rows are produced; any text beyond them is dropped.
                If cntW = 13 Then
                    Exit For
                End If

                GoTo tugihe
                '全文字列
            Else
                If cntW = 13 Then
                    Exit For
                End If
                SyokenPrint(cntW) = myArray(cntS)
                cntW = cntW + 1
                SyokenPrintCount = cntW
            End If

        Next

        ' Keeps the reported count within the 13 rows the loop fills.
        If SyokenPrintCount > 13 Then
            SyokenPrintCount = 13
        End If


    End Sub
    ''' <summary>
    ''' Follows the same steps, and gives the same results for the same inputs, as PasswordCHK20:
    ''' frame checks on PASSWORD1, hyphen removal, decoding and reordering into an 8-digit value
    ''' compared with Time_PASSWORD, then the PASSWORD3 check that sets PTypeChk to 1, 759746300 or
    ''' 759746315.
    ''' </summary>
    Private Sub PasswordCHK21()

        If Time_PASSWORD(0) <> Time_PASSWORD(3) Then
            '使用開始期日と使用可能期日が一致していない
            PTypeChk = 1
            Exit Sub
        End If

        Dim PASSWORD_NO1 As String
        Dim PASSWORD_WORK As String
        Dim PASSWORD_NO2 As String
        Dim PASSWORD_NO3 As String
        Dim cnt As Integer
        Dim ChrPW As String

        '20120713 パスワードチェックの不具合修正 Start
        PASSWORD_NO1 = ""
        PASSWORD_WORK = ""
        PASSWORD_NO2 = ""
        PASSWORD_NO3 = ""
        ChrPW = ""
        '20120713 End

        '先頭２バイトに「て」であればパスワードの確認を行う
        If Strings.Left(PASSWORD1, TcgWbb) <> abcTaPw Then
            Exit Sub
        End If

        '末尾２バイトに「た」であればパスワードの確認を行う
        If Strings.Right(PASSWORD1, TdgWbb) <> abdTaPw Then
            Exit Sub
        End If

        '先頭５バイトから末尾５バイトまで
        PASSWORD_NO1 = Mid(PASSWORD1, 6)

        'パスワード連番を抽出する
        If (Strings.Right(PASSWORD_NO1, TdgWbb) = abdTaPw) Then
            If (Strings.Right(PASSWORD_NO1, TdgWbb) = abdTaPw) Then
                PASSWORD_WORK = Strings.Left(PASSWORD_NO1, InStr(PASSWORD_NO1, abdTaPw) - 1)
                PASSWORD_NO1 = PASSWORD_WORK
                PASSWORD_WORK = ""
            End If
        End If

        For cnt = 1 To Len(PASSWORD_NO1)
            ChrPW = Mid(PASSWORD_NO1, cnt, 1)
            If ChrPW <> "-" Then
                PASSWORD_WORK = PASSWORD_WORK & ChrPW
            End If
        Next

        PASSWORD_NO1 = ""
        PASSWORD_NO2 = ""

        '２バイトずらしながら３つ目のパスワード生成後、ランダムPASSWORD分マイナス
        For cnt = 1 To Len(PASSWORD_WORK) Step 2
            ' As above, each TegWbb-long slice is read as a character code, so the string must
            ' hold digits at those positions.
            PASSWORD_NO1 = PASSWORD_NO1 & ChrW(Mid(PASSWORD_WORK, cnt, TegWbb))
        Next

        PASSWORD_NO1 = Trim(Str(Val(PASSWORD_NO1) / TegWbb))

        PASSWORD_NO2 = PASSWORD_NO2 & Mid(PASSWORD_NO1, 1, TegWbb)
        PASSWORD_NO2 = PASSWORD_NO2 & Mid(PASSWORD_NO1, TcgWbb, TegWbb)
        PASSWORD_NO2 = PASSWORD_NO2 & Mid(PASSWORD_NO1, TbgWbb, TegWbb)
        PASSWORD_NO2 = PASSWORD_NO2 & Mid(PASSWORD_NO1, TdgWbb, TegWbb)

        If Strings.Right(PASSWORD1, TdgWbb) = abdTaPw Then
            PASSWORD_WORK = Trim(Str(Val(PASSWORD_NO2) - TagWbb))
        End If

        If Len(PASSWORD_WORK) < 8 Then
            For cnt = 1 To 8 - Len(PASSWORD_WORK)
                PASSWORD_WORK = "0" & PASSWORD_WORK
            Next
        End If
        PASSWORD_NO3 = ""
        PASSWORD_NO3 = PASSWORD_NO3 & Mid(PASSWORD_WORK, 1, TegWbb)
        PASSWORD_NO3 = PASSWORD_NO3 & Mid(PASSWORD_WORK, TbgWbb, TegWbb)
        PASSWORD_NO3 = PASSWORD_NO3 & Mid(PASSWORD_WORK, TcgWbb, TegWbb)
        PASSWORD_NO3 = PASSWORD_NO3 & Mid(PASSWORD_WORK, TdgWbb, TegWbb)

        PASSWORD_NO3 = Trim(Str(Val(PASSWORD_NO3) * TdgWbb))

        If Len(PASSWORD_NO3) < 8 Then
            For cnt = 1 To 8 - Len(PASSWORD_NO3)
                PASSWORD_NO3 = "0" & PASSWORD_NO3
            Next
        End If

        '仮パスの比較
        If PASSWORD_NO3 = Time_PASSWORD(0) And PASSWORD_NO3 = Time_PASSWORD(3) Then

            'パスワード識別コード
            If Strings.Right(PASSWORD1, 3) = abdTaPw Then
                PTypeChk = 759746300
            End If
        Else
            PTypeChk = 1
        End If

        Dim PW_day(2) As String

        ' Time_PASSWORD(2) is rebuilt even when the result is 1, so callers see the new value
        ' either way.
        Time_PASSWORD(2) = ""
        For cnt = 1 To Len(Time_PASSWORD(0))
            Time_PASSWORD(2) = Time_PASSWORD(2) & Trim(Str(AscW(Mid(Time_PASSWORD(0), cnt, 1))))
        Next
        PW_day(0) = Trim(Str(Val(Strings.Left(Time_PASSWORD(2), 8)) * TbgWbb))
        PW_day(1) = Trim(Str(Val(Mid(Time_PASSWORD(2), 9)) * TcgWbb))
        Time_PASSWORD(2) = abgTaPw & PW_day(0) & abhTaPw & PW_day(1) & abiTaPw

        If PTypeChk <> 1 Then
            If PASSWORD3 = "" Then
                Exit Sub
            End If
            '補助データ
            If Strings.Left(PASSWORD3, TcgWbb) = abeTaPw And Strings.Right(PASSWORD3, TdgWbb) = abfTaPw Then
                PW_day(0) = Mid(PASSWORD3, 6)
                PW_day(0) = Strings.Left(PW_day(0), Len(PW_day(0)) - TdgWbb)
                ' Undoes the scaling in the reverse order: the first part is divided by TdgWbb and
                ' multiplied by TcgWbb, the second divided by TegWbb and multiplied by TbgWbb.
                PW_day(1) = Trim(Str(Val(Strings.Left(PW_day(0), InStr(PW_day(0), abhTaPw) - 1)) / TdgWbb * TcgWbb))
                PW_day(2) = Trim(Str(Val(Mid(PW_day(0), InStr(PW_day(0), abhTaPw) + 1)) / TegWbb * TbgWbb))

                If Time_PASSWORD(2) = abgTaPw & PW_day(2) & abhTaPw & PW_day(1) & abiTaPw Then
                    PTypeChk = 759746315
                Else
                    PTypeChk = 759746300
                End If
            Else
                PTypeChk = 759746300
            End If
        End If

    End Sub

    Private Sub TextHenkan2()
        Dim PrintTextWork As String
        PrintTextWork = ""
        If W = "" Then
            Exit Sub
        End If
        Dim moji As Object
        moji = 8


        Dim CheckGamen As Object
        Dim CheckGamen2 As Object
        ' Strings of 8 bytes or fewer keep their value; only longer ones are cut.
        If System.Text.Encoding.Default.GetByteCount(W) > moji Then

            CheckGamen = 0
            For CheckGamen2 = 1 To Len(W)

                CheckGamen = CheckGamen + System.Text.Encoding.Default.GetByteCount(Mid(W, CheckGamen2, 1))
                ' Same boundary rule as TextHenkan: with "ABCDEFG" followed by a two-byte
                ' character the total goes from 7 to 9, so W becomes the first 7 characters.
                If CheckGamen = moji Then
                    PrintTextWork = Strings.Left(W, CheckGamen2)
                    Exit For
                ElseIf CheckGamen > moji Then
                    PrintTextWork = Strings.Left(W, CheckGamen2 - 1)
                    Exit For
                End If
            Next
            W = PrintTextWork
        End If

    End Sub

End Class
