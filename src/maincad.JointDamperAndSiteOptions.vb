' Handles the option controls on the main form: general and per-floor joint specifications, wall
' and joint damper hardware, ground type and soft-ground multiplier, eccentricity limit,
' required-strength rounding, seismic zone coefficient, structural class and snow region. Each
' radio handler highlights the checked button in light cyan, resets its siblings to the system
' Control colour, and stores the choice in shared form-level variables such as WWSetugoNo,
' JibanSyurui, JisinTiikiKeisu and Kouzoutai. Every handler sets HozonCHK, and several then call
' HanteiSaikeisan after the shared values are updated. When a damper checkbox is cleared, the
' matching rows of CadData are wiped after the user confirms. A shared KeyPress handler limits
' several numeric text boxes to digits, period and backspace.
Option Explicit On
Option Strict Off

Imports Microsoft.VisualBasic
Imports System
Imports System.Drawing.Printing
Imports System.Math
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class maincad
	Inherits System.Windows.Forms.Form


	'接合部一般 指定
	Private Sub Radio一般接合部仕様_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio接合一般１.CheckedChanged, Radio接合一般２.CheckedChanged, Radio接合一般３.CheckedChanged, Radio接合一般４.CheckedChanged
		
		' HozonCHK is set before any branch, so it is raised even when no radio button in the
		' group is checked.
		HozonCHK = True
		
		' CheckedChanged fires both for the button being cleared and for the one being checked, so
		' one click can run this handler twice. Each run reads the current Checked states, so both
		' runs end with the same colours and values.
		If Radio接合一般１.Checked Then					'接合部一般 No.1
			
			' The &HC0,&HFF,&HFF colour marks the selected button. Every sibling is reset to
			' KnownColor.Control, so only one button in the group stays highlighted.
			Radio接合一般１.BackColor = System.Drawing.Color.FromArgb(&HC0, &HFF, &HFF)
			Radio接合一般２.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio接合一般３.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio接合一般４.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			
			' A general choice is copied to all three floor entries WWSetugoNo(1) to (3),
			' overwriting any per-floor precise choice. For example, choosing No.3 after floor 2
			' was set to 1 gives 3, 3, 3. Index 0 is not written here.
			WSetugoNo = 1
			WWSetugoNo(1) = 1
			WWSetugoNo(2) = 1
			WWSetugoNo(3) = 1
			
		ElseIf Radio接合一般２.Checked Then				'接合部一般 No.2
			
			Radio接合一般１.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio接合一般２.BackColor = System.Drawing.Color.FromArgb(&HC0, &HFF, &HFF)
			Radio接合一般３.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio接合一般４.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			
			WSetugoNo = 2
			WWSetugoNo(1) = 2
			WWSetugoNo(2) = 2
			WWSetugoNo(3) = 2
			
		ElseIf Radio接合一般３.Checked Then				'接合部一般 No.3
			
			Radio接合一般１.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio接合一般２.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio接合一般３.BackColor = System.Drawing.Color.FromArgb(&HC0, &HFF, &HFF)
			Radio接合一般４.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			
			WSetugoNo = 3
			WWSetugoNo(1) = 3
			WWSetugoNo(2) = 3
			WWSetugoNo(3) = 3
			
		ElseIf Radio接合一般４.Checked Then				'接合部一般 No.4
			
			Radio接合一般１.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio接合一般２.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio接合一般３.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio接合一般４.BackColor = System.Drawing.Color.FromArgb(&HC0, &HFF, &HFF)
			
			WSetugoNo = 4
			WWSetugoNo(1) = 4
			WWSetugoNo(2) = 4
			WWSetugoNo(3) = 4
			
		End If
		
		' The call comes after WSetugoNo and WWSetugoNo are written, so it runs with the new joint
		' number.
		Call HanteiSaikeisan()
		
	End Sub
	
	'接合部精密 指定
	Private Sub Radio接合精密１階仕様_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio接合精密１階１.CheckedChanged, Radio接合精密１階２.CheckedChanged, Radio接合精密１階３.CheckedChanged, Radio接合精密１階４.CheckedChanged
		
		HozonCHK = True
		
		' The first-floor precise buttons write only WWSetugoNo(1). WSetugoNo and the other floors
		' stay as they are, and no HanteiSaikeisan call follows in this handler.
		If Radio接合精密１階１.Checked Then					'接合部精密 No.1
			
			Radio接合精密１階１.BackColor = System.Drawing.Color.FromArgb(&HC0, &HFF, &HFF)
			Radio接合精密１階２.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio接合精密１階３.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio接合精密１階４.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			
			WWSetugoNo(1) = 1
			
		ElseIf Radio接合精密１階２.Checked Then				'接合部精密 No.2
			
			Radio接合精密１階１.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio接合精密１階２.BackColor = System.Drawing.Color.FromArgb(&HC0, &HFF, &HFF)
			Radio接合精密１階３.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio接合精密１階４.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			
			WWSetugoNo(1) = 2
			
		ElseIf Radio接合精密１階３.Checked Then				'接合部精密 No.3
			
			Radio接合精密１階１.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio接合精密１階２.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio接合精密１階３.BackColor = System.Drawing.Color.FromArgb(&HC0, &HFF, &HFF)
			Radio接合精密１階４.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			
			WWSetugoNo(1) = 3
			
		ElseIf Radio接合精密１階４.Checked Then				'接合部精密 No.4
			
			Radio接合精密１階１.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio接合精密１階２.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio接合精密１階３.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio接合精密１階４.BackColor = System.Drawing.Color.FromArgb(&HC0, &HFF, &HFF)
			
			WWSetugoNo(1) = 4
			
		End If
		
	End Sub
	
	'接合部精密 指定
	Private Sub Radio接合精密２階仕様_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio接合精密２階１.CheckedChanged, Radio接合精密２階２.CheckedChanged, Radio接合精密２階３.CheckedChanged, Radio接合精密２階４.CheckedChanged
		
		HozonCHK = True
		
		' The second-floor precise buttons write only WWSetugoNo(2). Like the first-floor handler,
		' it does not recalculate.
		If Radio接合精密２階１.Checked Then					'接合部精密 No.1
			
			Radio接合精密２階１.BackColor = System.Drawing.Color.FromArgb(&HC0, &HFF, &HFF)
			Radio接合精密２階２.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio接合精密２階３.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio接合精密２階４.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			
			WWSetugoNo(2) = 1
			
		ElseIf Radio接合精密２階２.Checked Then				'接合部精密 No.2
			
			Radio接合精密２階１.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio接合精密２階２.BackColor = System.Drawing.Color.FromArgb(&HC0, &HFF, &HFF)
			Radio接合精密２階３.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio接合精密２階４.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			
			WWSetugoNo(2) = 2
			
		ElseIf Radio接合精密２階３.Checked Then				'接合部精密 No.3
			
			Radio接合精密２階１.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio接合精密２階２.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio接合精密２階３.BackColor = System.Drawing.Color.FromArgb(&HC0, &HFF, &HFF)
			Radio接合精密２階４.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			
			WWSetugoNo(2) = 3
			
		ElseIf Radio接合精密２階４.Checked Then				'接合部精密 No.4
			
			Radio接合精密２階１.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio接合精密２階２.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio接合精密２階３.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio接合精密２階４.BackColor = System.Drawing.Color.FromArgb(&HC0, &HFF, &HFF)
			
			WWSetugoNo(2) = 4
			
		End If
		
	End Sub
	
	'接合部精密 指定
	Private Sub Radio接合精密３階仕様_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio接合精密３階１.CheckedChanged, Radio接合精密３階２.CheckedChanged, Radio接合精密３階３.CheckedChanged, Radio接合精密３階４.CheckedChanged
		
		HozonCHK = True
		
		' The third-floor precise buttons write only WWSetugoNo(3). A later general selection
		' overwrites this value again.
		If Radio接合精密３階１.Checked Then					'接合部精密 No.1
			
			Radio接合精密３階１.BackColor = System.Drawing.Color.FromArgb(&HC0, &HFF, &HFF)
			Radio接合精密３階２.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio接合精密３階３.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio接合精密３階４.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			
			WWSetugoNo(3) = 1
			
		ElseIf Radio接合精密３階２.Checked Then				'接合部精密 No.2
			
			Radio接合精密３階１.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio接合精密３階２.BackColor = System.Drawing.Color.FromArgb(&HC0, &HFF, &HFF)
			Radio接合精密３階３.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio接合精密３階４.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			
			WWSetugoNo(3) = 2
			
		ElseIf Radio接合精密３階３.Checked Then				'接合部精密 No.3
			
			Radio接合精密３階１.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio接合精密３階２.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio接合精密３階３.BackColor = System.Drawing.Color.FromArgb(&HC0, &HFF, &HFF)
			Radio接合精密３階４.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			
			WWSetugoNo(3) = 3
			
		ElseIf Radio接合精密３階４.Checked Then				'接合部精密 No.4
			
			Radio接合精密３階１.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio接合精密３階２.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio接合精密３階３.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio接合精密３階４.BackColor = System.Drawing.Color.FromArgb(&HC0, &HFF, &HFF)
			
			WWSetugoNo(3) = 4
			
		End If
		
	End Sub
	
	'制震壁 入力選択時
	Private Sub Check制震壁付_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
		
		Dim i, j As Integer
		
		HozonCHK = True
		
		' Clearing the box removes all wall damper rows. The user is asked first only when at
		' least one such row exists.
		If Check制震壁付.Checked = False Then
			
			' Scans rows 1 to LineCount for code 201 in column 0 and jumps to the prompt at the
			' first match. With LineCount 0 the loop body never runs, control goes straight to
			' kabeout, and no prompt appears.
			For i = 1 To LineCount
				If CadData(i, 0) = 201 Then
					GoTo kabevb
				End If
			Next 
			
			goto kabeout
			
kabevb: 
			
			'制震壁削除の確認
			If System.Windows.Forms.MessageBox.Show("制震金具（壁取付）が、入力されています。" & vbCr & vbCr & "制震金具を、全て削除してもよろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
				' On No, the check is restored so the box matches the data that is kept. Exit Sub
				' skips the clearing below, so CadData is untouched, but HozonCHK has already been
				' set.
				Check制震壁付.Checked = True
				Exit Sub
			End If
			
kabeout: 
			
			' The inputs are emptied, disabled and greyed before the data rows are wiped.
			Combo制震壁付.Text = ""
			Text制震壁付.Text = ""
			Text制震壁付耐力.Text = ""
			Text制震壁付剛性.Text = ""
			Text制震壁付間隔.Text = ""
			
			Combo制震壁付.Enabled = False
			Text制震壁付.Enabled = False
			Text制震壁付耐力.Enabled = False
			Text制震壁付剛性.Enabled = False
			Text制震壁付間隔.Enabled = False
			
			Combo制震壁付.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Text制震壁付.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Text制震壁付耐力.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Text制震壁付剛性.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Text制震壁付間隔.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			
			Label制震壁1.Enabled = False
			Label制震壁2.Enabled = False
			Label制震壁3.Enabled = False
			Label制震壁4.Enabled = False
			
			' All 39 columns 0 to 38 of each code-201 row are zeroed. The rows stay in CadData and
			' LineCount does not change, but column 0 is now 0, so later scans for 201 skip them.
			If LineCount > 0 Then
				For i = 1 To LineCount
					If CadData(i, 0) = 201 Then
						For j = 0 To 38
							CadData(i, j) = 0
						Next 
					End If
				Next 
			End If
			
		Else
			
			' Ticking the box enables only the type combo, name and strength fields and Labels 1
			' and 4. The spacing field and Label制震壁3 are not changed in this branch.
			Combo制震壁付.Enabled = True
			Text制震壁付.Enabled = True
			Text制震壁付耐力.Enabled = True
			
			Combo制震壁付.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Window)
			Text制震壁付.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Window)
			Text制震壁付耐力.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Window)
			
			Label制震壁1.Enabled = True
			Label制震壁4.Enabled = True
			
			' The stiffness field is enabled only when Radio精密診断 is checked. Otherwise it keeps
			' its current state.
			If Radio精密診断.Checked = True Then
				Text制震壁付剛性.Enabled = True
				Text制震壁付剛性.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Window)
				Label制震壁2.Enabled = True
			End If
			
		End If
		
	End Sub
	
	'制震仕口 入力選択時
	Private Sub Check制震仕口_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
		
		Dim i, j As Integer
		
		HozonCHK = True
		
		If Check制震仕口.Checked = False Then
			
			
			' Same check as for wall dampers, but for joint damper rows with code 200 in column 0.
			' A single match is enough to trigger the prompt.
			For i = 1 To LineCount
				If CadData(i, 0) = 200 Then
					goto sikougv
				End If
			Next 
			
			goto sikouout
			
sikougv: 
			
			'制震仕口削除の確認
			If System.Windows.Forms.MessageBox.Show("制震金具（仕口）が、入力されています。" & vbCr & vbCr & "制震金具を、全て削除してもよろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
				Check制震仕口.Checked = True
				Exit Sub
			End If
			
sikouout: 
			
			Text制震仕口.Text = ""
			Text制震仕口耐力.Text = ""
			Text制震仕口剛性.Text = ""
			
			Text制震仕口.Enabled = False
			Text制震仕口耐力.Enabled = False
			Text制震仕口剛性.Enabled = False
			
			Text制震仕口.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Text制震仕口耐力.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Text制震仕口剛性.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			
			Label制震仕1.Enabled = False
			Label制震仕2.Enabled = False
			Label制震仕3.Enabled = False
			
			' Zeroes columns 0 to 38 of each code-200 row. Column 0 becomes 0, so these rows no
			' longer match 200.
			If LineCount > 0 Then
				For i = 1 To LineCount
					If CadData(i, 0) = 200 Then
						For j = 0 To 38
							CadData(i, j) = 0
						Next 
					End If
				Next 
			End If
			
		Else
			
			' Ticking the box enables the name and strength fields with Labels 1 and 2. The
			' stiffness field and Label3 depend on Radio精密診断 below.
			Text制震仕口.Enabled = True
			Text制震仕口耐力.Enabled = True
			
			Text制震仕口.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Window)
			Text制震仕口耐力.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Window)
			
			Label制震仕1.Enabled = True
			Label制震仕2.Enabled = True
			
			' Stiffness input is offered only for the Radio精密診断 mode, matching the wall damper
			' handler.
			If Radio精密診断.Checked = True Then
				
				Text制震仕口剛性.Enabled = True
				Text制震仕口剛性.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Window)
				
				Label制震仕3.Enabled = True
				
			End If
			
		End If
		
	End Sub
	Private Sub Radio地盤種別_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio１種地盤.CheckedChanged, Radio２種地盤.CheckedChanged, Radio３種地盤.CheckedChanged
		
		'地盤種別の指定
		
		HozonCHK = True
		
		' The soft-ground option is disabled and cleared on every change, so only type 3 makes it
		' available again. If it was checked, clearing it fires Check軟弱地盤_CheckedChanged, which
		' resets JibanBairitu to 1, sets both labels to 1.00 and calls HanteiSaikeisan.
		Check軟弱地盤.Enabled = False
		Check軟弱地盤.Checked = False
		
		If Radio１種地盤.Checked Then						'地盤種別 １種
			
			Radio１種地盤.BackColor = System.Drawing.Color.FromArgb(&HC0, &HFF, &HFF)
			Radio２種地盤.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio３種地盤.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			
			' JibanSyurui is zero-based: ground types 1, 2 and 3 store 0, 1 and 2.
			JibanSyurui = 0
			
			Text軟弱地盤割増.Text = ""
			Text軟弱地盤割増.Enabled = False
			' Types 1 and 2 force the multiplier back to 1 and clear its text box.
			JibanBairitu = 1
			
		ElseIf Radio２種地盤.Checked Then					'地盤種別 ２種
			
			Radio１種地盤.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio２種地盤.BackColor = System.Drawing.Color.FromArgb(&HC0, &HFF, &HFF)
			Radio３種地盤.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			
			JibanSyurui = 1
			
			Text軟弱地盤割増.Text = ""
			Text軟弱地盤割増.Enabled = False
			JibanBairitu = 1
			
		ElseIf Radio３種地盤.Checked Then					'地盤種別 ３種
			
			Radio１種地盤.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio２種地盤.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio３種地盤.BackColor = System.Drawing.Color.FromArgb(&HC0, &HFF, &HFF)
			
			JibanSyurui = 2
			
			' Type 3 only enables the soft-ground box, which stays unchecked, so JibanBairitu
			' keeps the value left by the reset above. This handler does not call HanteiSaikeisan
			' itself.
			Check軟弱地盤.Enabled = True
			
		End If
		
	End Sub
	Private Sub Check軟弱地盤_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check軟弱地盤.CheckedChanged
		
		HozonCHK = True
		
		' When unchecked, the multiplier returns to 1. Both labels show "1.00" and the input box
		' is emptied and disabled.
		If Check軟弱地盤.Checked = False Then
			
			Label必耐軟弱地.Text = "1.00"
			Label精必耐軟弱地.Text = "1.00"
			
			Text軟弱地盤割増.Text = ""
			Text軟弱地盤割増.Enabled = False
			JibanBairitu = 1
			
		Else
			
			Text軟弱地盤割増.Enabled = True
			
			' While JibanBairitu is exactly 1, ticking the box applies a default of 1.5. Any other
			' stored value is kept and shown with two decimals, for example 1.7 becomes "1.70".
			If JibanBairitu = 1 Then
				JibanBairitu = 1.5
				
				Label必耐軟弱地.Text = "1.50"
				Label精必耐軟弱地.Text = "1.50"
				
				Text軟弱地盤割増.Text = "1.50"
			Else
				Label必耐軟弱地.Text = Format$(JibanBairitu, "0.00")
				Label精必耐軟弱地.Text = Format$(JibanBairitu, "0.00")
				
				Text軟弱地盤割増.Text = Format$(JibanBairitu, "0.00")
			End If
			
		End If
		
		' Runs in both branches, after JibanBairitu and the labels are updated.
		Call HanteiSaikeisan()
		
	End Sub
	
	Private Sub Radio許容偏心率_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio偏心１５.CheckedChanged, Radio偏心３０.CheckedChanged
		
		'許容偏心率の指定
		
		HozonCHK = True
		
		' Only the highlight changes here, and no variable records the chosen limit in this
		' handler. The recalculation follows either way.
		If Radio偏心３０.Checked Then							'許容偏心率 指定 0.30
			
			Radio偏心３０.BackColor = System.Drawing.Color.FromArgb(&HC0, &HFF, &HFF)
			Radio偏心１５.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			
		ElseIf Radio偏心１５.Checked Then						'許容偏心率 指定 0.15
			
			Radio偏心３０.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio偏心１５.BackColor = System.Drawing.Color.FromArgb(&HC0, &HFF, &HFF)
			
		End If
		
		Call HanteiSaikeisan()
		
	End Sub
	
	Private Sub Radio必要耐力_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio必要耐力切上.CheckedChanged, Radio必要耐力４５.CheckedChanged
		
		'令第８８条第４項の適合性判定の指定
		
		HozonCHK = True
		
		' HituyouTairyokuChk is True for the round-up option and False for the 45 cm option.
		If Radio必要耐力切上.Checked Then						'必要耐力 指定 実数以上
			
			Radio必要耐力切上.BackColor = System.Drawing.Color.FromArgb(&HC0, &HFF, &HFF)
			Radio必要耐力４５.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			HituyouTairyokuChk = True
			
		ElseIf Radio必要耐力４５.Checked Then					'必要耐力 指定 45cm未満(40cm以上45cm未満)
			
			Radio必要耐力切上.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio必要耐力４５.BackColor = System.Drawing.Color.FromArgb(&HC0, &HFF, &HFF)
			HituyouTairyokuChk = False
			
		End If
		
		Call HanteiSaikeisan()
		
	End Sub
	
	Private Sub Radio地域係数_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio地域係数10.CheckedChanged, Radio地域係数09.CheckedChanged, Radio地域係数08.CheckedChanged, Radio地域係数07.CheckedChanged, Radio地域係数12.CheckedChanged
		
		'地域係数の指定
		
		HozonCHK = True
		
		' JisinTiikiKeisuButton stores the button index 0 to 4 with coefficients 1.0, 0.9, 0.8,
		' 0.7 and 1.2. Index 4 holds the largest value, so the index does not follow coefficient
		' order. Both labels show the coefficient with one decimal.
		If Radio地域係数10.Checked Then
			
			Radio地域係数10.BackColor = System.Drawing.Color.FromArgb(&HC0, &HFF, &HFF)
			Radio地域係数09.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio地域係数08.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio地域係数07.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio地域係数12.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			
			JisinTiikiKeisuButton = 0
			JisinTiikiKeisu = 1.0
			
			Label必耐地域.Text = "1.0"
			Label精必耐Z.Text = "1.0"
			
		ElseIf Radio地域係数09.Checked Then
			
			Radio地域係数10.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio地域係数09.BackColor = System.Drawing.Color.FromArgb(&HC0, &HFF, &HFF)
			Radio地域係数08.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio地域係数07.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio地域係数12.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			
			JisinTiikiKeisuButton = 1
			JisinTiikiKeisu = 0.9
			
			Label必耐地域.Text = "0.9"
			Label精必耐Z.Text = "0.9"
			
		ElseIf Radio地域係数08.Checked Then
			
			Radio地域係数10.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio地域係数09.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio地域係数08.BackColor = System.Drawing.Color.FromArgb(&HC0, &HFF, &HFF)
			Radio地域係数07.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio地域係数12.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			
			JisinTiikiKeisuButton = 2
			JisinTiikiKeisu = 0.8
			
			Label必耐地域.Text = "0.8"
			Label精必耐Z.Text = "0.8"
			
		ElseIf Radio地域係数07.Checked Then
			
			Radio地域係数10.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio地域係数09.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio地域係数08.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio地域係数07.BackColor = System.Drawing.Color.FromArgb(&HC0, &HFF, &HFF)
			Radio地域係数12.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			
			JisinTiikiKeisuButton = 3
			JisinTiikiKeisu = 0.7
			
			Label必耐地域.Text = "0.7"
			Label精必耐Z.Text = "0.7"
			
		ElseIf Radio地域係数12.Checked Then
			
			Radio地域係数10.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio地域係数09.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio地域係数08.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio地域係数07.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio地域係数12.BackColor = System.Drawing.Color.FromArgb(&HC0, &HFF, &HFF)
			
			JisinTiikiKeisuButton = 4
			JisinTiikiKeisu = 1.2
			
			Label必耐地域.Text = "1.2"
			Label精必耐Z.Text = "1.2"
			
		End If
		
		Call HanteiSaikeisan()
		
	End Sub
	
	Private Sub Radio構造体分類1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio構造体分類1.CheckedChanged, Radio構造体分類2.CheckedChanged, Radio構造体分類3.CheckedChanged
		
		'構造体分類の指定　係数/剪断調整係数
		
		HozonCHK = True
		
		' Each class sets Kouzoutai and a matching shear coefficient. The shear coefficient is
		' kept only in Label50 and Label235: class 2, for example, gives Kouzoutai 1.25 and
		' Label235 "0.25".
		If Radio構造体分類1.Checked Then						'構造体分類1　係数=1.5
			
			Radio構造体分類1.BackColor = System.Drawing.Color.FromArgb(&HC0, &HFF, &HFF)
			Radio構造体分類2.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio構造体分類3.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			
			Kouzoutai = 1.5
			
			Label構造体.Text = "構造体係数=1.5"
			Label精密構造体.Text = "構造体係数=1.5"
			
			Label50.Text = "剪断調整係数 0.30Ｃi"
			Label235.Text = "0.30"
			
		ElseIf Radio構造体分類2.Checked Then					'構造体分類2　係数=1.25
			
			Radio構造体分類1.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio構造体分類2.BackColor = System.Drawing.Color.FromArgb(&HC0, &HFF, &HFF)
			Radio構造体分類3.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			
			Kouzoutai = 1.25
			
			Label構造体.Text = "構造体係数=1.25"
			Label精密構造体.Text = "構造体係数=1.25"
			
			Label50.Text = "剪断調整係数 0.25Ｃi"
			Label235.Text = "0.25"
			
		ElseIf Radio構造体分類3.Checked Then					'構造体分類3　係数=1.0
			
			Radio構造体分類1.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio構造体分類2.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio構造体分類3.BackColor = System.Drawing.Color.FromArgb(&HC0, &HFF, &HFF)
			
			Kouzoutai = 1.0
			
			Label構造体.Text = "構造体係数=1.0"
			Label精密構造体.Text = "構造体係数=1.0"
			
			Label50.Text = "剪断調整係数 0.20Ｃi"
			Label235.Text = "0.20"
			
		End If
		
		Call HanteiSaikeisan()
		
	End Sub
	
	Private Sub Radio積雪地域_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio積雪一般.CheckedChanged, Radio積雪多雪.CheckedChanged
		
		HozonCHK = True
		
		'一般地域
		If Radio積雪一般.Checked Then
			
			Radio積雪一般.BackColor = System.Drawing.Color.FromArgb(&HC0, &HFF, &HFF)
			Radio積雪多雪.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			
			TasetuTiku = 1
			
			Group最深積雪量.Enabled = False
			
			Text最深積雪量.Text = ""
			
			'指定解除の場合
			If TaiShindan = 2 And SekisetuTuika > 0 Then
				
				SekisetuTuika = 0
				Text積雪割増.Text = ""
				
				' SaiKeisanCHK is True only while GaiyoSettei2, DataSeiri, YukaMensekiSantei and
				' KabeRyoSantei run, in that order, and is set back to False afterwards.
				SaiKeisanCHK = True
				
				Call GaiyoSettei2()
				Call DataSeiri()
				Call YukaMensekiSantei()
				Call KabeRyoSantei()
				
				SaiKeisanCHK = False
				
			End If
			
			'多雪地域
		ElseIf Radio積雪多雪.Checked Then
			
			Radio積雪一般.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
			Radio積雪多雪.BackColor = System.Drawing.Color.FromArgb(&HC0, &HFF, &HFF)
			
			' Heavy-snow region: TasetuTiku 2, the depth group is enabled and the depth text is
			' preset to "1.0". Neither branch of this handler calls HanteiSaikeisan.
			TasetuTiku = 2
			
			Group最深積雪量.Enabled = True
			
			Text最深積雪量.Text = "1.0"
			
		End If
		
	End Sub
	
	''' <summary>
	''' One KeyPress filter is shared by the depth, span, shape-factor and soft-ground text boxes.
	''' It sets HozonCHK for every key, including keys it rejects.
	''' </summary>
	Private Sub Text数字以外_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text最深積雪量.KeyPress, Text１間寸法.KeyPress, Text形状割増１階.KeyPress, Text形状割増２階.KeyPress, Text形状割増３階.KeyPress, Text軟弱地盤割増.KeyPress
		HozonCHK = True
		' Characters are compared as strings against "0" and "9". A character outside that range
		' is discarded through e.Handled unless it is backspace or a period. For example, "5"
		' passes, while "a" and "-" are blocked, so a minus sign cannot be typed.
		If e.KeyChar < "0" Or "9" < e.KeyChar Then
			If e.KeyChar <> vbBack Then
				If e.KeyChar <> "." Then
					e.Handled = True
				End If
			End If
		End If
	End Sub
	
End Class
