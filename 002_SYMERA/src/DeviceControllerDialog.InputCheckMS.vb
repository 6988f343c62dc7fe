' Validates the settings grid FGridMS before the dialog acts on it, returning True only when every
' in-use entry passes. Each grid column from index 2 is one entry, and its rows hold the use flag,
' axis name, open mode, per-pulse amount, unit, speeds, pitch, distance, turn value and
' interpolation setting. Checks run in a fixed order, and the first failure shows a message where
' one is given, marks the cell through CheckInputErr and returns False. The form-level limits
' d_MaxVal and d_MinVal are rewritten for each entry just before the checks that follow them.
Option Strict Off
Option Explicit On

Partial Friend Class DeviceControllerDialog
	Inherits System.Windows.Forms.Form
	
	'返り値  :True - 実行OK, False - 実行NG
	'履歴    :2005/08/20(土)
	Private Function CheckInputMS() As Boolean
		Dim i As Short
		Dim intDeci As Short
		Dim j As Short
		Dim strWork1 As String
		Dim strWork2 As String
		Dim strWork3 As String
		Dim bState As Boolean
		Dim bState2 As Boolean
		Dim dbVal As Double
		Dim nRet As Short
		
		' Mark types 31 to 34 are handed whole to CheckInputFINE. The error handler is armed only
		' after this, so that result is returned as it is.
		If d_MarkType = 31 Or d_MarkType = 32 Or d_MarkType = 33 Or d_MarkType = 34 Then
			CheckInputMS = CheckInputFINE
			Exit Function
		End If
		
		On Error GoTo ErrorHandler
		
		CheckInputMS = True
		strWork1 = ""
		strWork2 = ""
		strWork3 = ""
		With FGridMS
			For i = 2 To .ColumnCount - 1
				' Only columns whose use row holds "使用する" or its resource text are checked. Any
				' other column is skipped entirely.
				If .Item(i, 1).Value = "使用する" Or .Item(i, 1).Value = My.Resources.str564 Then
					' The unit row decides whether the decimal-place limits apply. They apply only
					' for "μｍ", "度" or their resource texts.
					If .Item(i, 5).Value = "μｍ" Or .Item(i, 5).Value = My.Resources.str195 Or .Item(i, 5).Value = "度" Or .Item(i, 5).Value = My.Resources.str590 Then
						If .Item(i, 3).Value = "Open" Then
							If CheckSyosuKeta(.Item(i, 4).Value, 5) = False Then
								If Langage = True Then
									MsgBox("1ﾊﾟﾙｽ移動量：小数部は5桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
								Else
									MsgBox(My.Resources.str1008 & " : Decimal places is to 5.", MsgBoxStyle.Exclamation, My.Application.Info.Title)
								End If
								CheckInputErr(FGridMS, 4, i)
								CheckInputMS = False
								Exit Function
							End If
							' In open mode, pitch and distance may have as many decimal places as
							' the per-pulse amount has. Otherwise the limit is fixed at 3.
							intDeci = GetSyosuKeta(.Item(i, 4).Value)
						Else
							intDeci = 3
						End If
						If CheckSyosuKeta(.Item(i, 13).Value, intDeci) = False Then
							If Langage = True Then
								MsgBox("移動ﾋﾟｯﾁ：小数部は" & CStr(intDeci) & "桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
							Else
								MsgBox(My.Resources.str556 & " : Decimal places is to " & CStr(intDeci), MsgBoxStyle.Exclamation, My.Application.Info.Title)
							End If
							CheckInputErr(FGridMS, 13, i)
							CheckInputMS = False
							Exit Function
						End If
						If CheckSyosuKeta(.Item(i, 14).Value, intDeci) = False Then
							If Langage = True Then
								MsgBox("移動距離：小数部は" & CStr(intDeci) & "桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
							Else
								MsgBox(My.Resources.str557 & " : Decimal places is to " & CStr(intDeci), MsgBoxStyle.Exclamation, My.Application.Info.Title)
							End If
							CheckInputErr(FGridMS, 14, i)
							CheckInputMS = False
							Exit Function
						End If
					End If
					If CheckAxisName(.Item(i, 2).Value) = False Then
						CheckInputErr(FGridMS, 2, i)
						CheckInputMS = False
						Exit Function
					End If
					If (.Item(i, 5).Value = "μｍ" Or .Item(i, 5).Value = My.Resources.str195 Or .Item(i, 5).Value = "度" Or .Item(i, 5).Value = My.Resources.str590) AndAlso .Item(i, 3).Value = "Open" Then
						If CheckPulseRate(.Item(i, 4).Value) = False Then
							CheckInputErr(FGridMS, 4, i)
							CheckInputMS = False
							Exit Function
						End If
					End If
					For j = 0 To 3
						' Each of the four speed rows (6 to 9) is split into three work strings. A
						' failed split is reported here, and any nonzero CheckSpeed_2XX result on
						' the parts is treated as a failure.
						If SeparateSpeed(.Item(i, 6 + j).Value, strWork1, strWork2, strWork3) = False Then
							If Langage = True Then
								MsgBox("速度指定文字列エラー", MsgBoxStyle.Exclamation, My.Application.Info.Title)
							Else
								MsgBox(My.Resources.str1014, MsgBoxStyle.Exclamation, My.Application.Info.Title)
							End If
							CheckInputErr(FGridMS, 6 + j, i)
							CheckInputMS = False
							Exit Function
						End If
						If CheckSpeed_2XX(strWork1, strWork2, strWork3) Then
							CheckInputErr(FGridMS, 6 + j, i)
							CheckInputMS = False
							Exit Function
						End If
					Next 
					' The result here picks the failing row. For example, 1 marks row 10 and 3
					' marks row 12.
					nRet = CheckSpeed_2XX(.Item(i, 10).Value, .Item(i, 11).Value, .Item(i, 12).Value)
					If nRet <> 0 Then
						CheckInputErr(FGridMS, nRet + 9, i)
						CheckInputMS = False
						Exit Function
					End If
					If .Item(i, 3).Value = "Open" Then
						If MarkType = 12 Or MarkType = 13 Or MarkType = 14 Then
							If .Item(i, 5).Value = "μｍ" Or .Item(i, 5).Value = My.Resources.str195 Or .Item(i, 5).Value = "度" Or .Item(i, 5).Value = My.Resources.str590 Then
								' Mark types 12 to 14 cap travel at 120000 pulses, converted
								' through the per-pulse amount. For example, an amount of 0.5
								' gives a maximum of 60000. Other types use 9999999 in the same
								' way.
								d_MaxVal = CDec(120000) * CDec(Val(.Item(i, 4).Value))
								bState = True
								bState2 = False
							Else
								d_MaxVal = 120000
								bState = False
								bState2 = True
							End If
						Else
							If .Item(i, 5).Value = "μｍ" Or .Item(i, 5).Value = My.Resources.str195 Or .Item(i, 5).Value = "度" Or .Item(i, 5).Value = My.Resources.str590 Then
								d_MaxVal = CDec(9999999) * CDec(Val(.Item(i, 4).Value))
								bState = True
								bState2 = False
							Else
								d_MaxVal = 9999999
								bState = False
								bState2 = True
							End If
						End If
						dbVal = Val(.Item(i, 4).Value)
					Else
						If MarkType = 12 Or MarkType = 13 Or MarkType = 14 Then
							d_MaxVal = 999.999
						Else
							d_MaxVal = 9999999
						End If
						bState = False
						bState2 = False
						dbVal = 0.001
					End If
					' The lower limit for the pitch check is the negated maximum, so pitch may run
					' in either direction up to the same size.
					d_MinVal = CDbl(CDec(d_MaxVal) * -1)
					If CheckPitch(.Item(i, 13).Value, bState, bState2, dbVal, Val(.Item(i, 14).Value)) = False Then
						CheckInputErr(FGridMS, 13, i)
						CheckInputMS = False
						Exit Function
					End If
					' Before the distance check, d_MinVal is replaced by the smallest positive
					' step. This is the per-pulse amount or 1 in open mode, and 0.001 or 0
					' otherwise.
					If .Item(i, 3).Value = "Open" Then
						If .Item(i, 5).Value = "μｍ" Or .Item(i, 5).Value = My.Resources.str195 Or .Item(i, 5).Value = "度" Or .Item(i, 5).Value = My.Resources.str590 Then
							d_MinVal = Val(.Item(i, 4).Value)
						Else
							d_MinVal = 1
						End If
					Else
						If MarkType = 12 Or MarkType = 13 Or MarkType = 14 Then
							d_MinVal = 0.001
						Else
							d_MinVal = 0
						End If
					End If
					If CheckDist(.Item(i, 14).Value, bState2) = False Then
						CheckInputErr(FGridMS, 14, i)
						CheckInputMS = False
						Exit Function
					End If
					If CheckPitchDist(.Item(i, 13).Value, .Item(i, 14).Value) = False Then
						CheckInputErr(FGridMS, 13, i)
						CheckInputMS = False
						Exit Function
					End If
					' The second argument is the number of entry columns. For example, a grid with
					' 6 columns passes 4.
					If CheckTurn(.Item(i, 15).Value, .ColumnCount - 2) = False Then
						CheckInputErr(FGridMS, 15, i)
						CheckInputMS = False
						Exit Function
					End If
				End If
			Next 
		End With 
		' The interpolation row is checked once across the whole grid, after every column has
		' passed.
		If CheckUseHokan(FGridMS, 16) = False Then
			CheckInputMS = False
			Exit Function
		End If
		
' Keeps the success path from falling into the handler.
Exit Function
ErrorHandler: 
		' Any runtime error shows the dialog caption, error number and description, then fails the
		' check.
		MsgBox("[" & Me.Text & " CheckInputMS]" & vbNewLine & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
		CheckInputMS = False
	End Function
End Class
