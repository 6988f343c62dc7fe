' Handles the per-axis motion buttons, mode radio buttons and entry boxes of the axis-control
' form. Each control array turns its sender into an index that selects one AxisControll entry and
' the matching per-axis arrays, with EnvController columns read at Index + 1. mRRButton starts a
' jog on press after clearing the axis's Move_Stop_Flg, and both button release and StopButton set
' that flag again. pFFButton and pRRButton first choose speed settings by Mark_Type, then move by
' the MovePulse value that TextPulse validation stores. The motion actions return early when
' Check_2Acc is False, and they clear Acc_Flg when they finish. Longer operations also disable the
' mFR controls with SetmFREnabled and turn them back on along every exit path.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.MsgBoxResult
Imports Microsoft.VisualBasic.MsgBoxStyle
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
Imports Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
Imports Microsoft.VisualBasic.Compatibility.VB6.ListBoxArray
Imports Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
Imports Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
Partial Friend Class AxisCtlForm
	Inherits System.Windows.Forms.Form
	
	'---- 相対 
	
	Private Sub mRRButton_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles mRRButton.MouseDown
		' Converts WinForms enums to VB6-style codes by integer division: MouseButtons.Left
		' (&H100000) gives 1 and Right (&H200000) gives 2. Likewise, Shift (&H10000) gives 1,
		' Control (&H20000) gives 2 and Alt (&H40000) gives 4.
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
		Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
		' The control-array index of the pressed button picks the axis, and the same index is used
		' for mFRValue and AxisControll.
		Dim Index As Short = mRRButton.GetIndex(eventSender)
		'--- 2相パルスモード（正転方向）の場合中止
		If Check_2Acc = False Then
			'---- 2相+-パルスで使用不可
			Exit Sub
		End If
		
		Dim pSet As Double
		'送り速度入力
		If Check_OPT_Dev(Mark_Type) = False Then
			' When Check_OPT_Dev rejects the current Mark_Type, the jog distance is taken from
			' mFRValue as is.
			pSet = mFRValue(Index)
		Else
			If AxisControll(Index).CurrentPosition <= 0 Then
				' A position at or below zero is subtracted from the jog distance. For example,
				' mFRValue 100 at position -30 gives pSet 70, so the move ends 100 below zero.
				pSet = mFRValue(Index) - Math.Abs(AxisControll(Index).CurrentPosition)
			Else
				pSet = mFRValue(Index)
			End If
		End If
		
		' Cleared before Move is called. mRRButton_MouseUp and StopButton_Click set it back to
		' True.
		AxisControll(Index).Move_Stop_Flg = False
		
		' Moves in the negative direction. A failure only shows a message, and Acc_Flg is still
		' cleared afterwards.
		If AxisControll(Index).Move(- 1 * pSet, 0, 0, 0, False) = False Then
			If Langage = True Then '0717
				MsgBox("相対移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
		End If
		Acc_Flg = False
	End Sub
	
	Private Sub mRRButton_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles mRRButton.MouseUp
		Dim Button As Short = eventArgs.Button \ &H100000
		Dim Shift As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
		Dim X As Single = VB6.PixelsToTwipsX(eventArgs.X)
		Dim Y As Single = VB6.PixelsToTwipsY(eventArgs.Y)
		Dim Index As Short = mRRButton.GetIndex(eventSender)
		' Releasing the button sets the stop flag for the same axis index that MouseDown used.
		AxisControll(Index).Move_Stop_Flg = True
	End Sub
	
	Private Sub OptionClose_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionClose.CheckedChanged
		' CheckedChanged fires both for the radio button that loses its check and for the one that
		' gains it. Only the newly checked one is acted on.
		If eventSender.Checked Then
			Dim Index As Short = OptionClose.GetIndex(eventSender)
			' 2Accモード
			If Mark_Type = 12 Or Mark_Type = 13 Or Mark_Type = 14 Or Mark_Type = 33 Or Mark_Type = 31 Or Mark_Type = 32 Or Mark_Type = 34 Then
				If Check_2Acc = False Then
					Exit Sub
				End If
				' OptionClose passes False to KTrackMode and OptionOpen passes True. Mark_Type
				' values outside this list do nothing here.
				If AxisControll(Index).KTrackMode(False) = False Then '0906
					If Langage = True Then '0717
						MsgBox("モード変更エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
					Else
						MsgBox(My.Resources.str1020, MsgBoxStyle.Critical, My.Application.Info.Title)
					End If
				End If
				Acc_Flg = False
			End If
		End If
	End Sub
	
	Private Sub OptionOpen_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptionOpen.CheckedChanged
		If eventSender.Checked Then
			Dim Index As Short = OptionOpen.GetIndex(eventSender)
			' 2Accモード
			If Mark_Type = 12 Or Mark_Type = 13 Or Mark_Type = 14 Or Mark_Type = 33 Or Mark_Type = 31 Or Mark_Type = 32 Or Mark_Type = 34 Then
				If Check_2Acc = False Then
					Exit Sub
				End If
				If AxisControll(Index).KTrackMode(True) = False Then '0906
					If Langage = True Then '0717
						MsgBox("モード変更エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
					Else
						MsgBox(My.Resources.str1020, MsgBoxStyle.Critical, My.Application.Info.Title)
					End If
				End If
				Acc_Flg = False
			End If
		End If
	End Sub
	
	Private Sub ResetButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ResetButton.Click
		Dim Index As Short = ResetButton.GetIndex(eventSender)
		'--- 2相パルスモード（正転方向）の場合中止
		If Check_2Acc = False Then
			Exit Sub
		End If
		' If the reset fails, an error is shown, but Acc_Flg is cleared either way.
		If AxisControll(Index).ResetPosition = False Then
			If Langage = True Then '0717
				MsgBox("論理原点設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str1021, MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
		End If
		Acc_Flg = False
	End Sub
	
	Private Sub ReturnOriginButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ReturnOriginButton.Click
		Dim Index As Short = ReturnOriginButton.GetIndex(eventSender)
		'--- 2相パルスモード（正転方向）の場合中止
		If Check_2Acc = False Then
			Exit Sub
		End If
		' The mFR controls stay disabled while ReturnOrigin runs. They are enabled again whether
		' it succeeds or fails.
		Call SetmFREnabled(False)
		If AxisControll(Index).ReturnOrigin(False) = False Then
			If Langage = True Then '0717
				MsgBox("機械原点復帰エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str1022, MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
		End If
		Acc_Flg = False
		Call SetmFREnabled(True)
	End Sub
	
	Private Sub pFFButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles pFFButton.Click
		Dim Index As Short = pFFButton.GetIndex(eventSender)
		'--- 2相パルスモード（正転方向）の場合中止
		If Check_2Acc = False Then
			Exit Sub
		End If
		Call SetmFREnabled(False)
		
		' And binds tighter than Or, so the AnsMode test only applies to Mark_Type 5. Types 1 to 3
		' take this branch no matter what AnsMode is. Type 5 with AnsMode True falls through to
		' the final Else.
		If Mark_Type = 3 Or Mark_Type = 2 Or Mark_Type = 1 Or Mark_Type = 5 And EnvController.AnsMode(CtlNum) = False Then
			' The first two speed groups come from columns 1 and 2 of the CtlNum environment. The
			' later groups are fixed values, and the range is read per axis at Index + 1.
			If AxisControll(Index).SetSpeed(EnvController.MinSpeed(CtlNum, 1), EnvController.MaxSpeed(CtlNum, 1), EnvController.RateSpeed(CtlNum, 1), EnvController.MinSpeed(CtlNum, 2), EnvController.MaxSpeed(CtlNum, 2), EnvController.RateSpeed(CtlNum, 2), 750, 7500, 200, 1000, 10000, 200, EnvController.Range(CtlNum, Index + 1)) = False Then
				If Langage = True Then '0717
					MsgBox("速度設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
				Else
					MsgBox(My.Resources.str1015, MsgBoxStyle.Critical, My.Application.Info.Title)
				End If
				' A failed speed setting restores Acc_Flg and the mFR controls, then leaves
				' without moving.
				Acc_Flg = False
				Call SetmFREnabled(True)
				Exit Sub
			End If
		ElseIf Mark_Type = 4 Then 
			' For Mark_Type 4 only the first speed group comes from the environment. The other
			' groups are fixed values, and the range is still read per axis.
			If AxisControll(Index).SetSpeed(EnvController.MinSpeed(CtlNum, 1), EnvController.MinSpeed(CtlNum, 2), EnvController.RateSpeed(CtlNum, 1), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, EnvController.Range(CtlNum, Index + 1)) = False Then
				If Langage = True Then '0717
					MsgBox("速度設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
				Else
					MsgBox(My.Resources.str1015, MsgBoxStyle.Critical, My.Application.Info.Title)
				End If
				Acc_Flg = False
				Call SetmFREnabled(True)
				Exit Sub
			End If
		Else
			' This Then branch is empty, so these Mark_Type values skip SetSpeed and move with
			' whatever speed the axis already has.
			If Mark_Type = 12 Or Mark_Type = 13 Or Mark_Type = 14 Or Mark_Type = 33 Or Mark_Type = 31 Or Mark_Type = 32 Or Mark_Type = 34 Or Mark_Type = 70 Then
			Else
				' Speeds are read from the axis's own column (Index + 1), and the range argument
				' is fixed at 2. Mark_Type 5 with AnsMode True also ends up here.
				If AxisControll(Index).SetSpeed(EnvController.MinSpeed(CtlNum, Index + 1), EnvController.MaxSpeed(CtlNum, Index + 1), EnvController.RateSpeed(CtlNum, Index + 1), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) = False Then
					If Langage = True Then '0717
						MsgBox("速度設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
					Else
						MsgBox(My.Resources.str1015, MsgBoxStyle.Critical, My.Application.Info.Title)
					End If
					Acc_Flg = False
					Call SetmFREnabled(True)
					Exit Sub
				End If
			End If
		End If
		' MovePulse(Index) holds the last value accepted by TextPulse_Validating, and its sign
		' sets the direction.
		If AxisControll(Index).Move(MovePulse(Index), 0, 0, 0, True) = False Then
			If Langage = True Then '0717
				MsgBox("相対移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
		End If
		Acc_Flg = False
		Call SetmFREnabled(True)
	End Sub
	
	Private Sub pRRButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles pRRButton.Click
		Dim Index As Short = pRRButton.GetIndex(eventSender)
		'--- 2相パルスモード（正転方向）の場合中止
		If Check_2Acc = False Then
			Exit Sub
		End If
		Call SetmFREnabled(False)
		
		
		' Same speed selection as pFFButton_Click, including the operator-precedence effect on
		' Mark_Type 5.
		If Mark_Type = 3 Or Mark_Type = 2 Or Mark_Type = 1 Or Mark_Type = 5 And EnvController.AnsMode(CtlNum) = False Then
			If AxisControll(Index).SetSpeed(EnvController.MinSpeed(CtlNum, 1), EnvController.MaxSpeed(CtlNum, 1), EnvController.RateSpeed(CtlNum, 1), EnvController.MinSpeed(CtlNum, 2), EnvController.MaxSpeed(CtlNum, 2), EnvController.RateSpeed(CtlNum, 2), 750, 7500, 200, 1000, 10000, 200, EnvController.Range(CtlNum, Index + 1)) = False Then
				If Langage = True Then '0717
					MsgBox("速度設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
				Else
					MsgBox(My.Resources.str1015, MsgBoxStyle.Critical, My.Application.Info.Title)
				End If
				Acc_Flg = False
				Call SetmFREnabled(True)
				Exit Sub
			End If
		ElseIf Mark_Type = 4 Then 
			If AxisControll(Index).SetSpeed(EnvController.MinSpeed(CtlNum, 1), EnvController.MinSpeed(CtlNum, 2), EnvController.RateSpeed(CtlNum, 1), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, EnvController.Range(CtlNum, Index + 1)) = False Then
				If Langage = True Then '0717
					MsgBox("速度設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
				Else
					MsgBox(My.Resources.str1015, MsgBoxStyle.Critical, My.Application.Info.Title)
				End If
				Acc_Flg = False
				Call SetmFREnabled(True)
				Exit Sub
			End If
		Else
			If Mark_Type = 12 Or Mark_Type = 13 Or Mark_Type = 14 Or Mark_Type = 33 Or Mark_Type = 31 Or Mark_Type = 32 Or Mark_Type = 34 Or Mark_Type = 70 Then
			Else
				If AxisControll(Index).SetSpeed(EnvController.MinSpeed(CtlNum, Index + 1), EnvController.MaxSpeed(CtlNum, Index + 1), EnvController.RateSpeed(CtlNum, Index + 1), 500, 5000, 200, 750, 7500, 200, 1000, 10000, 200, 2) = False Then
					If Langage = True Then '0717
						MsgBox("速度設定エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
					Else
						MsgBox(My.Resources.str1015, MsgBoxStyle.Critical, My.Application.Info.Title)
					End If
					Acc_Flg = False
					Call SetmFREnabled(True)
					Exit Sub
				End If
			End If
		End If
		
		' Negates the stored distance, so a MovePulse of 500 moves -500 and -500 moves +500.
		If AxisControll(Index).Move(MovePulse(Index) * - 1, 0, 0, 0, True) = False Then
			If Langage = True Then '0717
				MsgBox("相対移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
		End If
		Acc_Flg = False
		Call SetmFREnabled(True)
	End Sub
	
	Private Sub StopButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles StopButton.Click
		Dim Index As Short = StopButton.GetIndex(eventSender)
		' This has no Check_2Acc guard, so it sets the stop flag in every mode.
		AxisControll(Index).Move_Stop_Flg = True
		Acc_Flg = False
	End Sub
	
	Private Sub TextPulse_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextPulse.Validating
		' The incoming Cancel state is copied here and written back at the end. Either branch
		' below overwrites it.
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim Index As Short = TextPulse.GetIndex(eventSender)
		Dim strMessage As String
		Dim Wk As Double
		
		' Picks the largest allowed magnitude Wk by Mark_Type. Any type not listed below keeps
		' 9999999, which includes Mark_Type 5.
		If Mark_Type = 3 Or Mark_Type = 2 Or Mark_Type = 1 Then '0622
			Wk = 16777214
		ElseIf Mark_Type = 4 Then 
			Wk = 2097150
		Else
			If Mark_Type = 12 Or Mark_Type = 13 Or Mark_Type = 14 Then
				' For types 12 to 14 and 31 to 34, the per-axis LsLev setting chooses between
				' 120000 and a smaller type-specific bound.
				If EnvController.LsLev(CtlNum, Index + 1) = True Then
					Wk = 120000
				Else
					Wk = 999.999
				End If
				
			ElseIf Mark_Type = 33 Or Mark_Type = 31 Or Mark_Type = 32 Or Mark_Type = 34 Then 
				If EnvController.LsLev(CtlNum, Index + 1) = True Then
					Wk = 120000
				Else
					Wk = 999999
				End If
				
			Else
				If Mark_Type = 50 Or Mark_Type = 51 Or Mark_Type = 52 Or Mark_Type = 53 Then
					Wk = 32767
				Else
					Wk = 9999999
					If Mark_Type = 62 Or Mark_Type = 66 Then
						Dim temp_looppar As Double = 99999999
						' For these types, Chg_Unit2_Bio turns a fixed pulse constant into the
						' limit using the axis's PulseRate and unit. This replaces the 9999999
						' default.
						Wk = Chg_Unit2_Bio(temp_looppar, EnvController.PulseRate(CtlNum, Index + 1), EnvController.unit(CtlNum, Index + 1))
					ElseIf Mark_Type = 63 Or Mark_Type = 67 Then 
						Dim temp_looppar2 As Double = 99999998
						Wk = Chg_Unit2_Bio(temp_looppar2, EnvController.PulseRate(CtlNum, Index + 1), EnvController.unit(CtlNum, Index + 1))
					ElseIf Mark_Type = 64 Or Mark_Type = 68 Then 
						Dim temp_looppar3 As Double = 99999995
						Wk = Chg_Unit2_Bio(temp_looppar3, EnvController.PulseRate(CtlNum, Index + 1), EnvController.unit(CtlNum, Index + 1))
					ElseIf Mark_Type = 65 Or Mark_Type = 69 Then 
						Dim temp_looppar4 As Double = 99999990
						Wk = Chg_Unit2_Bio(temp_looppar4, EnvController.PulseRate(CtlNum, Index + 1), EnvController.unit(CtlNum, Index + 1))
						
					ElseIf Mark_Type = 70 Then  'add3.0
						' Mark_Type 70 uses a fixed limit instead of a converted one.
						Wk = 999999
					End If
				End If
			End If
		End If
		
		
		' OrElse stops at the first true operand, so CDbl only reads text that passed IsNumeric.
		' A value passes when its magnitude is at most Wk. For Mark_Type 4 the range is -2097150
		' to 2097150.
		If IsNumeric(TextPulse(Index).Text) = False OrElse Math.Abs(CDbl(TextPulse.Item(Index).Text)) > Wk Then
			If Langage = True Then '0717
				' The message shows the symmetric range from -Wk to Wk. For Mark_Type 50, for
				' example, it reads -32767 to 32767.
				strMessage = "入力エラー。" & CStr(- 1 * Wk) & "～" & CStr(Wk)
			Else
				strMessage = My.Resources.str1023 & " " & CStr(- 1 * Wk) & " -> " & CStr(Wk)
			End If
			MsgBox(strMessage, MsgBoxStyle.Critical, My.Application.Info.Title)
			' Cancelling keeps focus in the box and leaves MovePulse unchanged, so the next move
			' still uses the last accepted value.
			Cancel = True
		Else
			Cancel = False
			' This stored value is what pFFButton_Click and pRRButton_Click move by.
			MovePulse(Index) = CDbl(TextPulse.Item(Index).Text)
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub TextStep_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles TextStep.Validating
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim Index As Short = TextStep.GetIndex(eventSender)
		' The text is accepted only when 1 <= value <= 12000. For example, "12000.4" and "0.6" are
		' rejected, while "1" and "12000" pass.
		If IsNumeric(TextStep(Index).Text) = False OrElse CDbl(TextStep(Index).Text) > 12000 OrElse CDbl(TextStep(Index).Text) < 1 Then
			If Langage = True Then '0717
				MsgBox("入力エラー。1～12000", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str1023 & " 1 -> 12000", MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
			Cancel = True
		Else
			Cancel = False
			' CInt rounds to the nearest integer, with halves going to the even number, so "1.5"
			' gives 2 and "2.5" also gives 2. All TextStep boxes write to the same StepVal.
			StepVal = CInt(TextStep(Index).Text)
		End If
		eventArgs.Cancel = Cancel
	End Sub
	
	Private Sub ZeroButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ZeroButton.Click
		Dim Index As Short = ZeroButton.GetIndex(eventSender)
		
		'--- 2相パルスモード（正転方向）の場合中止
		If Check_2Acc = False Then
			Exit Sub
		End If
		Call SetmFREnabled(False)
		
		' Passes the axis's current position as the first argument. A failure shows the same
		' message as a relative-move error.
		If AxisControll(Index).ReturnLogicalOrigin(AxisControll(Index).CurrentPosition, 0, 0, 0) = False Then
			If Langage = True Then '0717
				MsgBox("相対移動エラー", MsgBoxStyle.Critical, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str1019, MsgBoxStyle.Critical, My.Application.Info.Title)
			End If
		End If
		Acc_Flg = False
		Call SetmFREnabled(True)
	End Sub
End Class
