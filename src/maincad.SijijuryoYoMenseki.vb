' Fills the support-area labels from floor labels and numeric inputs, branching on Kaidate; values
' other than 0, 1 or 2 change nothing. Each branch writes its upper rows first and reads them back
' with Val, so lower rows use the rounded two-decimal text.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '支持床面積拾い
    Private Sub SijijuryoYoMenseki()
        If Kaidate = 0 Then
            Label支持１層面2.Text = Format(Val(Label１階申請床.Text) + Val(Numeric１階ポーチ.Value), "0.00")
            Label支持１階面1.Text = Format(Val(Label支持１層面2.Text), "0.00")
        ElseIf Kaidate = 1 Then
            Label支持２層面2.Text = Format(Val(Label２階申請床.Text) + Val(Numeric２階吹抜.Value) + Val(Numeric２階考無床.Value), "0.00")
            ' For example, 50.00 and a Numeric２階考無床 of 5 give 45.00.
            Label支持１層面1.Text = Format(Val(Label支持２層面2.Text) - Val(Numeric２階考無床.Value), "0.00")
            Label支持１層面2.Text = Format(Val(Label１階申請床.Text) + Val(Numeric１階ポーチ.Value) + Val(Numeric１階ＯＨ.Value) - Val(Label支持１層面1.Text) - Val(Numeric２階考無床.Value), "0.00")
            Label支持１階面1.Text = Format(Val(Label支持１層面1.Text) + Val(Label支持１層面2.Text) + Val(Numeric２階考無床.Value), "0.00")
        ElseIf Kaidate = 2 Then
            Label支持３層面2.Text = Format(Val(Label３階申請床.Text) + Val(Numeric３階吹抜.Value) + Val(Numeric３階考無床.Value), "0.00")
            Label支持２層面1.Text = Format(Val(Label支持３層面2.Text) - Val(Numeric３階考無床.Value), "0.00")
            Label支持２層面2.Text = Format(Val(Label２階申請床.Text) + Val(Numeric２階ＯＨ.Value) + Val(Numeric２階吹抜.Value) + Val(Numeric２階考無床.Value) - Val(Label支持２層面1.Text) - Val(Numeric３階考無床.Value), "0.00")
            Label支持１層面1.Text = Format(Val(Label支持３層面2.Text) + Val(Label支持２層面2.Text) - Val(Numeric２階考無床.Value), "0.00")
            Label支持１層面2.Text = Format(Val(Label１階申請床.Text) + Val(Numeric１階ポーチ.Value) + Val(Numeric１階ＯＨ.Value) - Val(Label支持１層面1.Text) - Val(Numeric２階考無床.Value), "0.00")
            Label支持１階面1.Text = Format(Val(Label支持１層面1.Text) + Val(Label支持１層面2.Text) + Val(Numeric２階考無床.Value), "0.00")
        End If
    End Sub

End Class
