' Checks the ground, terrain and foundation choices on the diagnosis form against report flags
' held as strings in EhimeSyosiki at fixed indices. Each mismatch shows its own information box. A
' final confirmation appears only when none was found. The second routine checks that the
' foundation type matches the numbered group of foundation-condition buttons, warning once and
' stopping at the first mismatch.
Option Strict Off
Imports VB = Microsoft.VisualBasic
Partial Public Class maincad
	Inherits System.Windows.Forms.Form

	'地盤・基礎の診断と建物データ整合テスト
	Private Sub 地盤基礎関連整合()
		' Acts as a mismatch flag: any warning sets it to 1, and 0 at the end triggers the
		' "consistent" message.
		Dim Nyuryoku As Integer
		Nyuryoku = 0
		
		If Radio地盤良い.Checked = True Then
			' Flags count only when they equal the string "True"; any other value, empty included,
			' counts as unset. A good-ground choice is consistent if at least one of these four
			' flags is set.
			If EhimeSyosiki(410) = "True" Or EhimeSyosiki(411) = "True" Or EhimeSyosiki(412) = "True" Or EhimeSyosiki(422) = "True" Then
				GoTo label1
			Else
				GoTo label0
			End If
		ElseIf Radio地盤普通.Checked = True Then 
			If EhimeSyosiki(413) = "True" Or EhimeSyosiki(414) = "True" Or EhimeSyosiki(423) = "True" Then 
				GoTo label1
			Else 
				GoTo label0
			End If 
		ElseIf Radio地盤悪い１.Checked = True Or Radio地盤悪い２.Checked = True Or Radio地盤悪い３.Checked = True Then 
			If EhimeSyosiki(415) = "True" Or EhimeSyosiki(416) = "True" Or EhimeSyosiki(417) = "True" Then 
				GoTo label1
			Else 
				GoTo label0
			End If
		Else 
			' With no ground button checked, the ground comparison is skipped and no warning is
			' raised.
			GoTo label1
		End If 
		
' Reached only on a mismatch, then falls through into label1 so the terrain check still runs.
label0: 
		Nyuryoku = 1
		MessageBox.Show("「地盤・基礎の診断」と" & vbCr & "「報告書」内「地盤・地形状況特定」で、" & vbCr & "地盤が、整合していません。" & vbCr & vbCr & "確認の必要があります。" , "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
label1: 
		
		' Follows the same pattern as the ground check: flat terrain needs flag 418, and any cliff
		' choice needs at least one of 419 to 421.
		If Radio地形平坦.Checked = True Then 
			If EhimeSyosiki(418) = "True" Then
				GoTo label3
			Else
				GoTo label2
			End If
		ElseIf Radio地形がけ１.Checked = True Or Radio地形がけ２.Checked = True Or Radio地形がけ３.Checked = True Then 
			If EhimeSyosiki(419) = "True" Or EhimeSyosiki(420) = "True" Or EhimeSyosiki(421) = "True" Then 
				GoTo label3
			Else 
				GoTo label2
			End If 
		Else
			GoTo label3
		End If 
		
label2: 
		Nyuryoku = 1
		MessageBox.Show("「地盤・基礎の診断」と" & vbCr & "「報告書」内「地盤・地形状況特定」で、" & vbCr & "地形が、整合していません。" & vbCr & vbCr & "確認の必要があります。" , "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
label3: 
		
		' Unlike the first two checks, the message here points to the hearing-survey section of
		' the report.
		If Radio基礎鉄筋１.Checked = True Or Radio基礎鉄筋２.Checked = True Then 
			If EhimeSyosiki(376) = "True" Then
				GoTo label5
			Else
				GoTo label4
			End If
		ElseIf Radio基礎無筋１.Checked = True Or Radio基礎無筋２.Checked = True Then 
			If EhimeSyosiki(377) = "True" Or EhimeSyosiki(379) = "True" Then 
				GoTo label5
			Else 
				GoTo label4
			End If 
		ElseIf Radio基礎玉石１.Checked = True Or Radio基礎玉石２.Checked = True Or Radio基礎その他.Checked = True Then 
			If EhimeSyosiki(378) = "True" Then 
				GoTo label5
			Else 
				GoTo label4
			End If 
		Else 
			GoTo label5
		End If 
		
label4: 
		Nyuryoku = 1
		MessageBox.Show("「地盤・基礎の診断」と" & vbCr & "「報告書」内「聞き取り調査」で、" & vbCr & "基礎形式が、整合していません。" & vbCr & vbCr & "確認の必要があります。" , "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
label5: 
		
		' For example, a ground mismatch alone gives Nyuryoku = 1, so one warning shows and this
		' message does not.
		If Nyuryoku = 0 Then
			MessageBox.Show("「地盤・基礎の診断」と" & vbCr & "「報告書」の内容は、整合しています。" , "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
		End If 
	End Sub

	'「地盤・基礎の診断」と「精密診断各部検討」(基礎)整合テスト
	Private Sub 地盤基礎関連整合2()
		' Reinforced goes with group 1, plain with group 2, and boulder or other with group 3.
		' With no foundation button checked, nothing is shown, and a match shows no message.
		If Radio基礎鉄筋１.Checked = True Or Radio基礎鉄筋２.Checked = True Then 
			If Radio基礎良い１.Checked = True Or Radio基礎やや悪１.Checked = True Or Radio基礎非常悪１.Checked = True Then 
			Else 
				MessageBox.Show("「地盤・基礎の診断」は、鉄筋コンクリート基礎ですが、" & vbCr & "「精密診断各部検討」「基礎」では、違う部分が、" & vbCr & "選択されています。" , "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
				Return
			End If 
		ElseIf Radio基礎無筋１.Checked = True Or Radio基礎無筋２.Checked = True Then 
			If Radio基礎良い２.Checked = True Or Radio基礎やや悪２.Checked = True Or Radio基礎非常悪２.Checked = True Then 
			Else 
				MessageBox.Show("「地盤・基礎の診断」は、無心コンクリート基礎ですが、" & vbCr & "「精密診断各部検討」「基礎」では、違う部分が、" & vbCr & "選択されています。" , "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
				Return
			End If 
		ElseIf Radio基礎玉石１.Checked = True Or Radio基礎玉石２.Checked = True Or Radio基礎その他.Checked = True Then 
			If Radio基礎良い３.Checked = True Or Radio基礎やや悪３.Checked = True Or Radio基礎非常悪３.Checked = True Then 
			Else 
				MessageBox.Show("「地盤・基礎の診断」は、玉石またはその他基礎ですが、" & vbCr & "「精密診断各部検討」「基礎」では、違う部分が、" & vbCr & "選択されています。" , "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
				Return
			End If 
		End If 
	End Sub
End Class
