' Validates the axis grid FGrid2XX before its settings are accepted. Each column from index 2 on
' is one axis, and each row holds one setting for that axis. Only axes marked as used are checked,
' one cell after another. On the first bad cell the code marks it through CheckInputErr and
' returns False. The class fields d_MaxVal and d_MinVal are set before CheckPitch and set again
' before CheckDist, so the order of these calls matters.
Partial Friend Class DeviceControllerDialog
	Inherits System.Windows.Forms.Form

	'-------------------------------------------------------
	' 機能      : 行番号第２軸グリッドの入力チェック
	' 返り値    : True  - 正常
	'           : false - 異常
	'-------------------------------------------------------
	Private Function CheckInput2XX() As Boolean
		' Any runtime error jumps to ErrorHandler, where the function returns its default value,
		' False.
		On Error GoTo ErrorHandler
		Dim Retn As Boolean
		Dim i As Short
		Dim j As Short
		Dim k As Short
		Dim str As String
		Dim Spid1 As String
		Dim Spid2 As String
		Dim SPID_Chk As Boolean
		Dim SeparateSpeed_In As Boolean
		Dim d_Val1 As Decimal
		Dim d_Val2 As Decimal
		Dim d_Ans As Decimal
		
		Retn = True
		Spid1 = ""
		Spid2 = ""
		str = ""
		
		With FGrid2XX
			For i = 2 To .ColumnCount - 1
				' The Japanese literal and the resource string are both accepted, so the grid
				' passes in either display language.
				If (.Item(i, 1).Value = "使用する") Or (.Item(i, 1).Value = My.Resources.str564) Then
					' Decimal checks run only for length or angle units. Other units skip them.
					If (.Item(i, 4).Value = "μｍ") Or (.Item(i, 4).Value = My.Resources.str195) Or (.Item(i, 4).Value = "度") Or (.Item(i, 4).Value = My.Resources.str590) Then
						If CheckSyosuKeta(.Item(i, 3).Value, 5) = False Then
							If Langage = True Then
								Call MsgBox("1ﾊﾟﾙｽ移動量：小数部は5桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
							Else
								Call MsgBox(My.Resources.str1008 & " : Decimal places is to 5.", MsgBoxStyle.Exclamation, My.Application.Info.Title)
							End If
							Call CheckInputErr(FGrid2XX, 3, i)
							CheckInput2XX = False
							Exit Function
						Else
							' j is the decimal count of the pulse amount and becomes the limit for
							' pitch and distance. For example, a pulse amount of 0.005 gives j =
							' 3, so a pitch of 1.2345 is rejected.
							j = GetSyosuKeta(.Item(i, 3).Value)
						End If
						If CheckSyosuKeta(.Item(i, 12).Value, j) = False Then
							If Langage = True Then
								Call MsgBox("移動ﾋﾟｯﾁ：小数部は" & j & "桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
							Else
								Call MsgBox(My.Resources.str556 & " : Decimal places is to " & j, MsgBoxStyle.Exclamation, My.Application.Info.Title)
							End If
							Call CheckInputErr(FGrid2XX, 12, i)
							CheckInput2XX = False
							Exit Function
						End If
						If CheckSyosuKeta(.Item(i, 13).Value, j) = False Then
							If Langage = True Then
								Call MsgBox("移動距離：小数部は" & j & "桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
							Else
								Call MsgBox(My.Resources.str557 & " : Decimal places is to " & j, MsgBoxStyle.Exclamation, My.Application.Info.Title)
							End If
							Call CheckInputErr(FGrid2XX, 13, i)
							CheckInput2XX = False
							Exit Function
						End If
					End If
					If CheckAxisName(.Item(i, 2).Value) = False Then
						Call CheckInputErr(FGrid2XX, 2, i)
						CheckInput2XX = False
						Exit Function
					End If
					If (.Item(i, 4).Value = "μｍ") Or (.Item(i, 4).Value = My.Resources.str195) Or (.Item(i, 4).Value = "度") Or (.Item(i, 4).Value = My.Resources.str590) Then
						If CheckPulseRate(.Item(i, 3).Value) = False Then
							Call CheckInputErr(FGrid2XX, 3, i)
							CheckInput2XX = False
							Exit Function
						End If
					End If
					' j is reused here as the row offset for rows 5 to 8. This is safe because the
					' decimal checks that needed it have already finished.
					For j = 0 To 3
						' 速度
						If SeparateSpeed(.Item(i, 5 + j).Value, Spid1, Spid2, str) = False Then
							If Langage = True Then
								Call MsgBox("速度指定文字列エラー", MsgBoxStyle.Exclamation, My.Application.Info.Title)
							Else
								Call MsgBox(My.Resources.str1014, MsgBoxStyle.Exclamation, My.Application.Info.Title)
							End If
							Call CheckInputErr(FGrid2XX, 5 + j, i)
							CheckInput2XX = False
							Exit Function
						End If
						
						' The three parts taken from the cell by SeparateSpeed are checked
						' together. Any nonzero code marks the whole speed cell.
						k = CheckSpeed_2XX(Spid1, Spid2, str)
						If k <> 0 Then
							Call CheckInputErr(FGrid2XX, 5 + j, i)
							CheckInput2XX = False
							Exit Function
						End If
					Next j
					' 加減速
					' 2006/12/01 FR05のκ-θ制御用
					' 加減速にパターン名が入力されていた場合の処理を追加
					k = CheckSpeed_2XX(.Item(i, 9).Value, .Item(i, 10).Value, .Item(i, 11).Value)
					' k + 8 turns the returned code into a row number, so 1 marks row 9 and 3
					' marks row 11.
					If k <> 0 Then
						' エラー項目の設定
						Call CheckInputErr(FGrid2XX, k + 8, i)
						' NGを返す
						CheckInput2XX = False
						Exit Function
					End If
					
					If (.Item(i, 4).Value = "μｍ") Or (.Item(i, 4).Value = My.Resources.str195) Or (.Item(i, 4).Value = "度") Or (.Item(i, 4).Value = My.Resources.str590) Then
						' For physical units, the maximum is scaled by the pulse amount. For
						' example, 0.5 gives 4999999.5. Val returns 0 for text that is not
						' numeric.
						d_Val1 = 9999999
						d_Val2 = Val(.Item(i, 3).Value)
						d_Ans = d_Val1 * d_Val2
						d_MaxVal = d_Ans
						SPID_Chk = True
						SeparateSpeed_In = False
					Else
						d_MaxVal = 9999999
						SPID_Chk = False
						SeparateSpeed_In = True
					End If
					
					' The minimum is the negated maximum, so the range for CheckPitch is symmetric
					' around zero.
					d_Val1 = d_MaxVal
					d_Val2 = -1
					d_Ans = d_Val1 * d_Val2
					d_MinVal = d_Ans
					If CheckPitch(.Item(i, 12).Value, SPID_Chk, SeparateSpeed_In, Val(.Item(i, 3).Value), Val(.Item(i, 13).Value)) = False Then
						Call CheckInputErr(FGrid2XX, 12, i)
						CheckInput2XX = False
						Exit Function
					End If
					
					If (.Item(i, 4).Value = "μｍ") Or (.Item(i, 4).Value = My.Resources.str195) Or (.Item(i, 4).Value = "度") Or (.Item(i, 4).Value = My.Resources.str590) Then
						' Before CheckDist, the lower bound becomes one pulse amount, or 1 for
						' other units.
						d_MinVal = Val(.Item(i, 3).Value)
					Else
						d_MinVal = 1
					End If
					If CheckDist(.Item(i, 13).Value, SeparateSpeed_In) = False Then
						Call CheckInputErr(FGrid2XX, 13, i)
						CheckInput2XX = False
						Exit Function
					End If
					If CheckPitchDist(.Item(i, 12).Value, .Item(i, 13).Value) = False Then
						Call CheckInputErr(FGrid2XX, 12, i)
						CheckInput2XX = False
						Exit Function
					End If
					' ColumnCount - 2 is the number of axis columns, because the loop starts at
					' index 2.
					If CheckTurn(.Item(i, 14).Value, .ColumnCount - 2) = False Then
						Call CheckInputErr(FGrid2XX, 14, i)
						CheckInput2XX = False
						Exit Function
					End If
				End If
			Next 
		End With
		' This runs once for the whole grid, with 15 as its argument. On failure the function
		' returns False without showing any message of its own.
		If CheckUseHokan(FGrid2XX, 15) = False Then
			Exit Function
		End If
		CheckInput2XX = Retn
		Exit Function
		
' The error number and description are shown, and the function returns False.
ErrorHandler: 
		MsgBox("[" & Me.Text & " CheckInput2XX]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
		Exit Function
	End Function
End Class
