' Checks the speed-setting text fields of a device controller dialog before they are used, with
' one checker per controller family that differ only in allowed ranges, field widths and inputs.
' Each checker tests the minimum speed, maximum speed and acceleration strings in a fixed order:
' is it numeric, is it short enough, is it in range. On the first failure it shows an exclamation
' box naming the allowed range, in Japanese when Langage is True and from resources otherwise. It
' returns a code for the failing field: 0 all valid, 1 minimum, 2 maximum, 3 acceleration, 4 range
' selector. None of them changes form state; the ByRef strings are only read.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class DeviceControllerDialog
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' The range selector is checked before the speeds because its value picks the speed bounds and
	''' the width limit used by every later check.
	''' </summary>
	Private Function CheckSpeed_CSG(ByRef MinVal As String, ByRef MaxVal As String, ByRef RateVal As String, ByRef RangeVal As String) As Short
		Dim errKind As Short
		Dim head_str As String
		
		Dim mRange As Short
		Dim mHigh As Short
		Dim mLow As Short
		Dim mLen As Short
		
		errKind = 0
		
		' head_str is built before the tests so every failure in this group shows the same message
		' with the allowed values.
		If Langage = True Then
			head_str = "レンジ：1,2"
		Else
			head_str = My.Resources.str1006
		End If
		' IsNumeric runs first because Val alone would turn text such as "abc" into 0 instead of
		' rejecting it. Only after this does Val give a meaningful number.
		If IsNumeric(RangeVal) = False Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 4
			Return errKind
		End If
		' The length cap counts characters, not value, so it also rejects padded input such as
		' "001" even though Val would read it as 1.
		If Len(RangeVal) > 2 Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 4
			Return errKind
		End If
		If Val(RangeVal) < 1 Or Val(RangeVal) > 2 Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 4
			Return errKind
		End If
		' Range 1 allows 1 to 200 in at most 3 characters. Range 2 allows 50 to 12500 in at most 5
		' characters. For example, with range 2 a minimum of "40" passes the numeric and length
		' tests but fails the bounds test, returning 1.
		mRange = Val(RangeVal)
		If mRange = 1 Then
			mLow = 1
			mHigh = 200
			mLen = 3
		Else
			mLow = 50
			mHigh = 12500
			mLen = 5
		End If
		
		' -- 最小速度チェック
		If Langage = True Then
			head_str = "最小速度：" & CStr(mLow) & "～" & CStr(mHigh)
		Else
			head_str = My.Resources.str553 & " : " & CStr(mLow) & " -> " & CStr(mHigh)
		End If
		If IsNumeric(MinVal) = False Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 1
			Return errKind
		End If
		' Each width matches the digit count of its upper bound, so "0200" under range 1 is
		' rejected here even though its value 200 is allowed.
		If Len(MinVal) > mLen Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 1
			Return errKind
		End If
		' Both bounds are inclusive; Val returns a Double, so "1.5" under range 1 passes these
		' bounds.
		If Val(MinVal) < mLow Or Val(MinVal) > mHigh Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 1
			Return errKind
		End If
		
		' -- 最大速度チェック
		If Langage = True Then
			head_str = "最大速度：" & CStr(mLow) & "～" & CStr(mHigh)
		Else
			head_str = My.Resources.str554 & " : " & CStr(mLow) & " -> " & CStr(mHigh)
		End If
		If IsNumeric(MaxVal) = False Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 2
			Return errKind
		End If
		If Len(MaxVal) > mLen Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 2
			Return errKind
		End If
		If Val(MaxVal) < mLow Or Val(MaxVal) > mHigh Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 2
			Return errKind
		End If
		' The cross check runs only after each speed has passed on its own. A minimum above the
		' maximum is reported as code 1, so the minimum field is the one flagged. Equal values
		' pass, for example min "100" and max "100".
		If Val(MaxVal) < Val(MinVal) Then
			If Langage = True Then
				MsgBox("最小速度≦最大速度", MsgBoxStyle.Exclamation, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str1007, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			End If
			errKind = 1
			Return errKind
		End If
		
		' -- 加速時間
		If Langage = True Then
			head_str = "加速時間：0～1000"
		Else
			head_str = My.Resources.str555 & " : 0 -> 1000"
		End If
		If IsNumeric(RateVal) = False Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 3
			Return errKind
		End If
		If Len(RateVal) > 4 Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 3
			Return errKind
		End If
		If Val(RateVal) < 0 Or Val(RateVal) > 1000 Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 3
			Return errKind
		End If
		' Reaching here means every check passed, and errKind still holds its initial 0.
		Return errKind
	End Function
	
	''' <summary>
	''' Same flow and return codes as CheckSpeed_CSG. Only range 2's upper speed (10000) and the
	''' acceleration upper bound (5000) differ.
	''' </summary>
	Private Function CheckSpeed_5P(ByRef MinVal As String, ByRef MaxVal As String, ByRef RateVal As String, ByRef RangeVal As String) As Short
		Dim errKind As Short
		Dim head_str As String
		
		Dim mRange As Short
		Dim mHigh As Short
		Dim mLow As Short
		Dim mLen As Short
		
		errKind = 0
		
		If Langage = True Then
			head_str = "レンジ：1,2"
		Else
			head_str = My.Resources.str1006
		End If
		If IsNumeric(RangeVal) = False Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 4
			Return errKind
		End If
		If Len(RangeVal) > 2 Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 4
			Return errKind
		End If
		If Val(RangeVal) < 1 Or Val(RangeVal) > 2 Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 4
			Return errKind
		End If
		mRange = Val(RangeVal)
		If mRange = 1 Then
			mLow = 1
			mHigh = 200
			mLen = 3
		Else
			mLow = 50
			' 10000 has five digits, so the 5-character width still covers the whole range.
			mHigh = 10000
			mLen = 5
		End If
		
		' -- 最小速度チェック
		If Langage = True Then
			head_str = "最小速度：" & CStr(mLow) & "～" & CStr(mHigh)
		Else
			head_str = My.Resources.str553 & " : " & CStr(mLow) & " -> " & CStr(mHigh)
		End If
		If IsNumeric(MinVal) = False Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 1
			Return errKind
		End If
		If Len(MinVal) > mLen Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 1
			Return errKind
		End If
		If Val(MinVal) < mLow Or Val(MinVal) > mHigh Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 1
			Return errKind
		End If
		
		' -- 最大速度チェック
		If Langage = True Then
			head_str = "最大速度：" & CStr(mLow) & "～" & CStr(mHigh)
		Else
			head_str = My.Resources.str554 & " : " & CStr(mLow) & " -> " & CStr(mHigh)
		End If
		If IsNumeric(MaxVal) = False Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 2
			Return errKind
		End If
		If Len(MaxVal) > mLen Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 2
			Return errKind
		End If
		If Val(MaxVal) < mLow Or Val(MaxVal) > mHigh Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 2
			Return errKind
		End If
		If Val(MaxVal) < Val(MinVal) Then
			If Langage = True Then
				MsgBox("最小速度≦最大速度", MsgBoxStyle.Exclamation, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str1007, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			End If
			errKind = 1
			Return errKind
		End If
		
		' -- 加速時間
		If Langage = True Then
			head_str = "加速時間：0～5000"
		Else
			head_str = My.Resources.str555 & " : 0 -> 5000"
		End If
		If IsNumeric(RateVal) = False Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 3
			Return errKind
		End If
		' The 4-character cap still admits the top value "5000". A 5-digit string is rejected here
		' before its value is compared.
		If Len(RateVal) > 4 Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 3
			Return errKind
		End If
		If Val(RateVal) < 0 Or Val(RateVal) > 5000 Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 3
			Return errKind
		End If
		Return errKind
	End Function
	
	''' <summary>
	''' No range selector here, so the speed bounds are fixed at 1 to 20000 with a 5-character
	''' width. Code 4 is never returned.
	''' </summary>
	Private Function CheckSpeed_102(ByRef MinVal As String, ByRef MaxVal As String, ByRef RateVal As String) As Short
		Dim errKind As Short
		Dim head_str As String
		
		errKind = 0
		
		' -- 最小速度チェック
		If Langage = True Then
			head_str = "最小速度：1～20000"
		Else
			head_str = My.Resources.str553 & " : 1 -> 20000"
		End If
		If IsNumeric(MinVal) = False Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 1
			Return errKind
		End If
		If Len(MinVal) > 5 Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 1
			Return errKind
		End If
		If Val(MinVal) < 1 Or Val(MinVal) > 20000 Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 1
			Return errKind
		End If
		
		' -- 最大速度チェック
		If Langage = True Then
			head_str = "最大速度：1～20000"
		Else
			head_str = My.Resources.str554 & " : 1 -> 20000"
		End If
		If IsNumeric(MaxVal) = False Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 2
			Return errKind
		End If
		If Len(MaxVal) > 5 Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 2
			Return errKind
		End If
		If Val(MaxVal) < 1 Or Val(MaxVal) > 20000 Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 2
			Return errKind
		End If
		' Only reached when both speeds are individually valid. Min "300" with max "200" returns
		' 1.
		If Val(MaxVal) < Val(MinVal) Then
			If Langage = True Then
				MsgBox("最小速度≦最大速度", MsgBoxStyle.Exclamation, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str1007, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			End If
			errKind = 1
			Return errKind
		End If
		
		' -- 加速時間
		If Langage = True Then
			head_str = "加速時間：0～1000"
		Else
			head_str = My.Resources.str555 & " : 0 -> 1000"
		End If
		If IsNumeric(RateVal) = False Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 3
			Return errKind
		End If
		If Len(RateVal) > 4 Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 3
			Return errKind
		End If
		If Val(RateVal) < 0 Or Val(RateVal) > 1000 Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 3
			Return errKind
		End If
		Return errKind
	End Function
	
	''' <summary>
	''' Fixed bounds of 1 to 500000 with a 6-character width, the digit count of 500000. Otherwise
	''' the sequence matches CheckSpeed_102.
	''' </summary>
	Private Function CheckSpeed_2XX(ByRef MinVal As String, ByRef MaxVal As String, ByRef RateVal As String) As Short
		Dim errKind As Short
		Dim head_str As String
		
		errKind = 0
		
		' -- 最小速度チェック
		If Langage = True Then
			head_str = "最小速度：1～500000"
		Else
			head_str = My.Resources.str553 & " : 1 -> 500000"
		End If
		If IsNumeric(MinVal) = False Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 1
			Return errKind
		End If
		If Len(MinVal) > 6 Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 1
			Return errKind
		End If
		If Val(MinVal) < 1 Or Val(MinVal) > 500000 Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 1
			Return errKind
		End If
		
		' -- 最大速度チェック
		If Langage = True Then
			head_str = "最大速度：1～500000"
		Else
			head_str = My.Resources.str554 & " : 1 -> 500000"
		End If
		If IsNumeric(MaxVal) = False Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 2
			Return errKind
		End If
		If Len(MaxVal) > 6 Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 2
			Return errKind
		End If
		If Val(MaxVal) < 1 Or Val(MaxVal) > 500000 Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 2
			Return errKind
		End If
		If Val(MaxVal) < Val(MinVal) Then
			If Langage = True Then
				MsgBox("最小速度≦最大速度", MsgBoxStyle.Exclamation, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str1007, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			End If
			errKind = 1
			Return errKind
		End If
		
		' -- 加速時間
		If Langage = True Then
			head_str = "加速時間：0～1000"
		Else
			head_str = My.Resources.str555 & " : 0 -> 1000"
		End If
		If IsNumeric(RateVal) = False Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 3
			Return errKind
		End If
		If Len(RateVal) > 4 Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 3
			Return errKind
		End If
		If Val(RateVal) < 0 Or Val(RateVal) > 1000 Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 3
			Return errKind
		End If
		Return errKind
	End Function
	
	''' <summary>
	''' The bounds come from the type code MType instead of a range string. They are Integer because
	''' 4000000 exceeds the Short range used by the other checkers.
	''' </summary>
	Private Function CheckSpeed_Bio(ByRef MinVal As String, ByRef MaxVal As String, ByRef RateVal As String, ByRef MType As Short) As Short
		Dim errKind As Short
		Dim head_str As String
		
		Dim mHigh As Integer
		Dim mLow As Integer
		
		errKind = 0
		
		' Codes are grouped in pairs; only 64 and 68 raise the lower bound, to 5. For any other
		' MType both bounds stay at their default 0, so only a maximum of exactly 0 passes the
		' bounds test.
		Select Case MType
			Case 62, 66
				mLow = 1
				mHigh = 4000000
			Case 63, 67
				mLow = 1
				mHigh = 4000000
			Case 64, 68
				mLow = 5
				mHigh = 4000000
			Case 65, 69
				mLow = 1
				mHigh = 4000000
		End Select
		
		'-- 最大速度チェック
		If Langage = True Then
			head_str = "最大速度：" & CStr(mLow) & "～" & CStr(mHigh)
		Else
			head_str = My.Resources.str554 & " : " & CStr(mLow) & " -> " & CStr(mHigh)
		End If
		' An ElseIf chain with a single exit takes the place of early returns. The acceleration
		' block runs only when the maximum passed every test, so at most one message box appears
		' per call.
		If IsNumeric(MaxVal) = False Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 2
		ElseIf Len(MaxVal) > 7 Then 
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 2
		ElseIf Val(MaxVal) < mLow Or Val(MaxVal) > mHigh Then 
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 2
		Else
			If Langage = True Then
				' The Japanese label reads acceleration/deceleration time, but the English side
				' reuses the same str555 prefix as the other checkers.
				head_str = "加減速時間：0～1000"
			Else
				head_str = My.Resources.str555 & " : 0 -> 1000"
			End If
			If IsNumeric(RateVal) = False Then
				MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
				errKind = 3
			ElseIf Len(RateVal) > 4 Then 
				MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
				errKind = 3
			ElseIf Val(RateVal) < 0 Or Val(RateVal) > 1000 Then 
				MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
				errKind = 3
			End If
		End If
		' errKind is 0 if no branch set it, 2 for a maximum failure, or 3 for an acceleration
		' failure.
		Return errKind
	End Function
	
	''' <summary>
	''' The bounds are fixed at 100 to 30000. Both speeds use a 5-character width, and the lower
	''' bound of 100 rejects small values such as "50" with code 1 or 2.
	''' </summary>
	Private Function CheckSpeed_PAT(ByRef MinVal As String, ByRef MaxVal As String, ByRef RateVal As String) As Short
		Dim errKind As Short
		Dim head_str As String
		
		errKind = 0
		
		' -- 最小速度チェック
		If Langage = True Then
			head_str = "最小速度：100～30000"
		Else
			head_str = My.Resources.str553 & " : 100 -> 30000"
		End If
		If IsNumeric(MinVal) = False Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 1
			Return errKind
		End If
		If Len(MinVal) > 5 Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 1
			Return errKind
		End If
		If Val(MinVal) < 100 Or Val(MinVal) > 30000 Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 1
			Return errKind
		End If
		
		' -- 最大速度チェック
		If Langage = True Then
			head_str = "最大速度：100～30000"
		Else
			head_str = My.Resources.str554 & " : 100 -> 30000"
		End If
		If IsNumeric(MaxVal) = False Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 2
			Return errKind
		End If
		If Len(MaxVal) > 5 Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 2
			Return errKind
		End If
		If Val(MaxVal) < 100 Or Val(MaxVal) > 30000 Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 2
			Return errKind
		End If
		' Applied after both speeds are individually within 100 to 30000. A minimum greater than
		' the maximum is reported against the minimum field with code 1.
		If Val(MaxVal) < Val(MinVal) Then
			If Langage = True Then
				MsgBox("最小速度≦最大速度", MsgBoxStyle.Exclamation, My.Application.Info.Title)
			Else
				MsgBox(My.Resources.str1007, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			End If
			errKind = 1
			Return errKind
		End If
		
		' -- 加速時間
		If Langage = True Then
			head_str = "加速時間：0～1000"
		Else
			head_str = My.Resources.str555 & " : 0 -> 1000"
		End If
		If IsNumeric(RateVal) = False Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 3
			Return errKind
		End If
		If Len(RateVal) > 4 Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 3
			Return errKind
		End If
		' The acceleration limits match CheckSpeed_CSG, CheckSpeed_102 and CheckSpeed_2XX: 0 to
		' 1000 inclusive with a 4-character cap.
		If Val(RateVal) < 0 Or Val(RateVal) > 1000 Then
			MsgBox(head_str, MsgBoxStyle.Exclamation, My.Application.Info.Title)
			errKind = 3
			Return errKind
		End If
		Return errKind
	End Function
End Class
