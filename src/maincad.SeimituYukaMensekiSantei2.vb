' Computes the per-floor area totals shown in the 精 labels, stores them in columns 0 to 3 of
' SumKakuMenseki, calls SeimituHituyoTairyoku, and then derives the JusinX/JusinY point for each
' floor as weighted sums divided by weighted area. Kaidate selects how many rows take part. Rows
' above the building's height are zeroed first so they add nothing. The label values written early
' are read back later when KakuMensekiKeisan is False, so the steps must stay in this order.
Option Strict Off
Option Explicit On

Imports System.Math

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub SeimituYukaMensekiSantei2()
        Dim Ki As Integer
        Dim Ko As Integer
        Dim YukaTategataExists As Boolean
        Dim YukaType2Exists As Boolean
        ' Declared As Object, so with Option Strict Off the arithmetic and the "> 0" test below
        ' are late-bound on boxed numbers.
        Dim PYukaMenseki(3) As Object
        Dim PNx(3) As Object
        Dim PNy(3) As Object

        ' Zeroes columns 5 to 9 of the unused upper rows, plus column 7 of the top used row, so
        ' the label sums in the Else branch below see 0 there.
        If Kaidate = 0 Then
            For Ki = 2 To 3
                For Ko = 5 To 9
                    SumKakuMenseki(Ki, Ko) = 0
                Next
            Next
            SumKakuMenseki(1, 7) = 0
        ElseIf Kaidate = 1 Then
            For Ko = 5 To 9
                SumKakuMenseki(3, Ko) = 0
            Next
            SumKakuMenseki(2, 7) = 0
        End If

        ' Val returns 0 for empty or non-numeric text, so a blank 支持 label falls through to the
        ' computed totals.
        If Val(Label支持１階面1.Text) > 0 Then
            Label精１階面直１.Text = Format(Val(Label支持１階面1.Text), "0.00")
            Label精１階面直２.Text = "0.00"
            Label精１階面直３.Text = "0.00"
            Label精１階面直４.Text = "0.00"

            Label精１層面直１.Text = Format(Val(Label支持１層面1.Text), "0.00")
            Label精１層面直２.Text = Format(Val(Label支持１層面2.Text), "0.00")
            Label精１層面直３.Text = Format(Val(Label支持１層面3.Text), "0.00")
            Label精１層面直４.Text = Format(Val(Label支持１層面4.Text), "0.00")
            Label精２層面直１.Text = Format(Val(Label支持２層面1.Text), "0.00")
            Label精２層面直２.Text = Format(Val(Label支持２層面2.Text), "0.00")
            Label精２層面直３.Text = Format(Val(Label支持２層面3.Text), "0.00")
            Label精２層面直４.Text = Format(Val(Label支持２層面4.Text), "0.00")
            Label精３層面直１.Text = "0.00"
            Label精３層面直２.Text = Format(Val(Label支持３層面2.Text), "0.00")
            Label精３層面直３.Text = "0.00"
            Label精３層面直４.Text = Format(Val(Label支持３層面4.Text), "0.00")
        Else
            Label精１階面直１.Text = Format(SumKakuMenseki(1, 5) + SumKakuMenseki(1, 6), "0.00")
            Label精１階面直２.Text = "0.00"
            Label精１階面直３.Text = "0.00"
            Label精１階面直４.Text = "0.00"

            Label精１層面直１.Text = Format(SumKakuMenseki(2, 5), "0.00")
            ' Gives row 1's columns 5+6 minus row 2's columns 5+6. For example, row 1 values 30
            ' and 10 with row 2 values 25 and 5 give 40 - 30 = "10.00".
            Label精１層面直２.Text = Format(SumKakuMenseki(1, 5) + SumKakuMenseki(1, 6) - (SumKakuMenseki(2, 5) + SumKakuMenseki(2, 6)), "0.00")
            Label精１層面直３.Text = Format(SumKakuMenseki(1, 7), "0.00")
            Label精１層面直４.Text = Format(SumKakuMenseki(1, 8), "0.00")
            Label精２層面直１.Text = Format(SumKakuMenseki(3, 5), "0.00")
            Label精２層面直２.Text = Format(SumKakuMenseki(2, 5) + SumKakuMenseki(2, 6) - (SumKakuMenseki(3, 5) + SumKakuMenseki(3, 6)), "0.00")
            Label精２層面直３.Text = Format(SumKakuMenseki(2, 7), "0.00")
            Label精２層面直４.Text = Format(SumKakuMenseki(2, 8), "0.00")
            Label精３層面直１.Text = "0.00"
            Label精３層面直２.Text = Format(SumKakuMenseki(3, 5) + SumKakuMenseki(3, 6), "0.00")
            Label精３層面直３.Text = "0.00"
            Label精３層面直４.Text = Format(SumKakuMenseki(3, 8), "0.00")

        End If

        ' Columns 0 to 3 of each row come either from four consecutive Sekoreikaju entries,
        ' starting at 28 + Ki*4 (Ki = 2 reads 36 to 39), or from the labels just written above.
        If KakuMensekiKeisan = True Then
            For Ki = 0 To 3
                SumKakuMenseki(Ki, 0) = Val(Sekoreikaju(28 + (Ki * 4)))
                SumKakuMenseki(Ki, 1) = Val(Sekoreikaju(29 + (Ki * 4)))
                SumKakuMenseki(Ki, 2) = Val(Sekoreikaju(30 + (Ki * 4)))
                SumKakuMenseki(Ki, 3) = Val(Sekoreikaju(31 + (Ki * 4)))
            Next
        Else
            SumKakuMenseki(0, 0) = Val(Label精１階面直１.Text)
            SumKakuMenseki(0, 1) = Val(Label精１階面直２.Text)
            SumKakuMenseki(0, 2) = Val(Label精１階面直３.Text)
            SumKakuMenseki(0, 3) = Val(Label精１階面直４.Text)
            SumKakuMenseki(1, 0) = Val(Label精１層面直１.Text)
            SumKakuMenseki(1, 1) = Val(Label精１層面直２.Text)
            SumKakuMenseki(1, 2) = Val(Label精１層面直３.Text)
            SumKakuMenseki(1, 3) = Val(Label精１層面直４.Text)
            SumKakuMenseki(2, 0) = Val(Label精２層面直１.Text)
            SumKakuMenseki(2, 1) = Val(Label精２層面直２.Text)
            SumKakuMenseki(2, 2) = Val(Label精２層面直３.Text)
            SumKakuMenseki(2, 3) = Val(Label精２層面直４.Text)
            SumKakuMenseki(3, 0) = Val(Label精３層面直１.Text)
            SumKakuMenseki(3, 1) = Val(Label精３層面直２.Text)
            SumKakuMenseki(3, 2) = Val(Label精３層面直３.Text)
            SumKakuMenseki(3, 3) = Val(Label精３層面直４.Text)
        End If

        ' Runs only after both branches have filled columns 0 to 3 of SumKakuMenseki.
        SeimituHituyoTairyoku()

        ' Resets the per-floor accumulators. When Kaidate is 0 they all stay 0, and the loop at
        ' the end leaves JusinX/JusinY unchanged.
        For Ki = 1 To 3
            PNx(Ki) = 0
            PNy(Ki) = 0
            PYukaMenseki(Ki) = 0
        Next

        If Kaidate = 2 Then
            YukaTategataExists = False
            YukaType2Exists = False
            ' If YukaMaisu(3) is 0 the loop does not run and both flags stay False. Column 9
            ' values other than 1 or 2 set neither flag.
            For Ki = 1 To YukaMaisu(3)
                If YukaSyuturyokuData3(Ki, 9) = 1 Then
                    YukaTategataExists = True
                ElseIf YukaSyuturyokuData3(Ki, 9) = 2 Then
                    YukaType2Exists = True
                End If
            Next Ki
            ' Floor 3 gets unweighted sums only when a type-2 entry exists. Otherwise its area
            ' stays 0 and its JusinX/JusinY are not updated.
            If YukaType2Exists Then
                PNx(3) = SumNX(3) + SumNXDSub(3)
                PNy(3) = SumNY(3) + SumNYDSub(3)
                PYukaMenseki(3) = SumYukaMenseki(3) + SumKoryoMenseki(3)
            End If

            ' Floor 2 adds floor 3's Sub totals weighted by YukaJuryo to its own totals weighted
            ' by YaneJuryo.
            PNx(2) = (SumNX(2) + SumNXDSub(2)) * YaneJuryo + SumNXSub(3) * YukaJuryo
            PNy(2) = (SumNY(2) + SumNYDSub(2)) * YaneJuryo + SumNYSub(3) * YukaJuryo
            ' Tyoku* areas are used only when the check is on and no column-9 value of 1 was
            ' found. Every other case uses Sum* areas less KoyauraSakujoMenseki.
            If TyokuYukaMensekiChk = True Then
                If YukaTategataExists Then
                    PYukaMenseki(2) = (SumYukaMenseki(2) + SumYukaMensekiDSub(2) - KoyauraSakujoMenseki(2)) * YaneJuryo + (SumYukaMensekiSub(3) - KoyauraSakujoMenseki(3)) * YukaJuryo
                Else
                    PYukaMenseki(2) = (TyokuYukaMenseki(2) + TyokuKoryoMenseki(2) - TyokuKoyaMenseki(2)) * YaneJuryo + (TyokuYukaMenseki(3) - TyokuKoyaMenseki(3)) * YukaJuryo
                End If
            Else
                PYukaMenseki(2) = (SumYukaMenseki(2) + SumYukaMensekiDSub(2) - KoyauraSakujoMenseki(2)) * YaneJuryo + (SumYukaMensekiSub(3) - KoyauraSakujoMenseki(3)) * YukaJuryo
            End If

            ' The flags are reused for the floor-2 scan, so they must be cleared before it.
            YukaTategataExists = False
            YukaType2Exists = False
            For Ki = 1 To YukaMaisu(2)
                If YukaSyuturyokuData2(Ki, 9) = 1 Then
                    YukaTategataExists = True
                ElseIf YukaSyuturyokuData2(Ki, 9) = 2 Then
                    YukaType2Exists = True
                End If
            Next Ki
            ' Floor 1 accumulates the Sub totals of both floors above it, each weighted by
            ' YukaJuryo.
            PNx(1) = SumNX(1) * YaneJuryo + SumNXSub(2) * YukaJuryo + SumNXSub(3) * YukaJuryo
            PNy(1) = SumNY(1) * YaneJuryo + SumNYSub(2) * YukaJuryo + SumNYSub(3) * YukaJuryo
            If TyokuYukaMensekiChk = True Then
                If YukaTategataExists Then
                    PYukaMenseki(1) = (SumYukaMenseki(1) - KoyauraSakujoMenseki(1)) * YaneJuryo + (SumYukaMensekiSub(2) - KoyauraSakujoMenseki(2)) * YukaJuryo + SumYukaMensekiSub(3) * YukaJuryo
                Else
                    PYukaMenseki(1) = (TyokuYukaMenseki(1) - TyokuKoyaMenseki(1)) * YaneJuryo + (TyokuYukaMenseki(2) - TyokuKoyaMenseki(2)) * YukaJuryo + TyokuYukaMenseki(3) * YukaJuryo
                End If
            Else
                PYukaMenseki(1) = (SumYukaMenseki(1) - KoyauraSakujoMenseki(1)) * YaneJuryo + (SumYukaMensekiSub(2) - KoyauraSakujoMenseki(2)) * YukaJuryo + SumYukaMensekiSub(3) * YukaJuryo
            End If

        ElseIf Kaidate = 1 Then
            YukaTategataExists = False
            YukaType2Exists = False
            For Ki = 1 To YukaMaisu(2)
                If YukaSyuturyokuData2(Ki, 9) = 1 Then
                    YukaTategataExists = True
                ElseIf YukaSyuturyokuData2(Ki, 9) = 2 Then
                    YukaType2Exists = True
                End If
            Next Ki
            ' Same type-2 rule as floor 3 in the three-row case, applied to floor 2.
            If YukaType2Exists Then
                PNx(2) = SumNX(2) + SumNXDSub(2)
                PNy(2) = SumNY(2) + SumNYDSub(2)
                PYukaMenseki(2) = SumYukaMenseki(2) + SumKoryoMenseki(2)
            End If

            ' Floor 1 in the two-row case takes only floor 2's Sub totals.
            PNx(1) = SumNX(1) * YaneJuryo + SumNXSub(2) * YukaJuryo
            PNy(1) = SumNY(1) * YaneJuryo + SumNYSub(2) * YukaJuryo
            If TyokuYukaMensekiChk = True Then
                If YukaTategataExists Then
                    PYukaMenseki(1) = SumYukaMensekiSub(2) * YukaJuryo + (SumYukaMenseki(1) - KoyauraSakujoMenseki(1)) * YaneJuryo
                Else
                    ' Unlike the Sum* form, floor 2's Tyoku area here has no TyokuKoyaMenseki
                    ' subtraction.
                    PYukaMenseki(1) = TyokuYukaMenseki(2) * YukaJuryo + (TyokuYukaMenseki(1) - TyokuKoyaMenseki(1)) * YaneJuryo
                End If
            Else
                PYukaMenseki(1) = SumYukaMensekiSub(2) * YukaJuryo + (SumYukaMenseki(1) - KoyauraSakujoMenseki(1)) * YaneJuryo
            End If
        End If

        ' Floors with zero or negative area are skipped, which avoids division by zero and keeps
        ' earlier JusinX/JusinY values.
        For Ki = 1 To 3
            If PYukaMenseki(Ki) > 0 Then
                ' Fix truncates toward zero. For example, PNx 12.5 over area 5 gives 12.5*1000/5 =
                ' 2500, and -2500.9 would become -2500.
                JusinX(Ki) = Fix(PNx(Ki) * 1000 / PYukaMenseki(Ki))
                JusinY(Ki) = Fix(PNy(Ki) * 1000 / PYukaMenseki(Ki))
            End If
        Next Ki
        If (WorkSentakuSyile = 0 Or WorkSentakuSyile = 1) And SumYukaMenseki(Kaisu) <> 0 Then
        End If

    End Sub

End Class
