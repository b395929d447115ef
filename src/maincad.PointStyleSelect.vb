' Dispatches on the numeric PointStyle to one of six routines, and forwards a screen-redisplay
' request to GamenSaiHyoji2.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub JikuGamenHyoji()
        Call GamenSaiHyoji2()
    End Sub

    Private Sub PointStyleSelect()

        ' PointStyle values outside 1 to 6 match no case, so no routine is called and nothing
        ' happens.
        Select Case PointStyle
            Case 1
                Call TanTen()

            Case 2
                Call KohTen()

            Case 3
                Call GridTen()

            Case 4
                Call TyuTen()

            Case 5
                Call SenjoTen()

            Case 6
                Call SuityokuTen()

        End Select

    End Sub


End Class
