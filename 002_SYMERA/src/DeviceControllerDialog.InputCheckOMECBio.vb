' Validates the axis-setting grids of the device controller dialog before they are used, with one
' routine for the FGridOMEC grid and one for the FGrid2XX grid. Each routine walks the axis
' columns from index 2 and checks only those whose row 1 says the axis is in use. It runs the
' shared checks (axis name, speeds, pitch, distance, pitch against distance, turn count) and then
' a grid-wide interpolation check. The first failing cell is passed to CheckInputErr and the
' routine returns False. The fields d_MaxVal and d_MinVal are reassigned between these calls, so
' their order matters.
Imports NationalInstruments.NI4882

Partial Friend Class DeviceControllerDialog
    Inherits System.Windows.Forms.Form

    '*********************************************************************************
    '	機能　 : 入力データチェック 　MELAシリーズ
    '	返り値 : True--> OK False -->NG
    '	機能説明 :(1)入力データをチェックし、エラーがある場合、エラーメッセージを
    '				 表示する
    '			  (2)エラーがある場合に、エラーの項目をアクティブにする
    '	備考 : 
    '*********************************************************************************
    Private Function CheckInputOMEC() As Boolean
        ' Any runtime error, such as a Decimal overflow from a very large cell value, jumps to the
        ' handler at the end. The handler shows the error number and text, then returns False.
        On Error GoTo ERR_Renamed

        Dim ret As Boolean
        Dim i As Short
        Dim j As Short
        Dim tmp As String
        Dim Flg As Short
        Dim b_Ana As Boolean
        Dim b_PLS As Boolean
        Dim decMAXPLS As Decimal
        Dim decANAVAL As Decimal
        Dim decTmp As Decimal

        b_Ana = True
        ret = True

        With FGridOMEC
            For i = 2 To .ColumnCount - 1
                ' The grid is indexed as (column, row), so i picks an axis column and the second
                ' index picks a setting row. A column is checked only when row 1 holds the literal
                ' text or its localized resource string.
                If .Item(i, 1).Value = "使用する" Or .Item(i, 1).Value = My.Resources.str564 Then


                    tmp = .Item(i, 2).Value
                    ' Flg is a Short compared with False, so a return of 0 means the name is
                    ' rejected. The text is written back to the cell afterwards, so any change
                    ' CheckAxisName makes to tmp reaches the grid.
                    Flg = CheckAxisName(tmp)
                    .Item(i, 2).Value = tmp
                    If Flg = False Then
                        CheckInputErr(FGridOMEC, 2, i)
                        Return False
                    End If

                    '速度チェック
                    For j = 0 To 3
                        ' Rows 5 to 8 hold four speed values. An empty or single-space cell is
                        ' rejected before IsNumeric runs, and it shows the same message as the
                        ' other speed errors.
                        If .Item(i, 5 + j).Value = "" Or _
                                .Item(i, 5 + j).Value = " " Then
                            If Langage Then
                                MsgBox("速度指定文字列エラー (0->31)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1014 & " (0->31)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If

                            CheckInputErr(FGridOMEC, 5 + j, i)
                            Return False
                        End If
                        If Not IsNumeric(.Item(i, 5 + j).Value) Then
                            If Langage Then
                                MsgBox("速度指定文字列エラー (0->31)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1014 & " (0->31)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If

                            CheckInputErr(FGridOMEC, 5 + j, i)
                            Return False
                        Else
                            ' The range is inclusive: "0" and "31" pass, while "32" and "-1" fail.
                            ' IsNumeric also accepts decimals, so a value such as "1.5" gets
                            ' through.
                            If CDbl(Val(.Item(i, 5 + j).Value)) < 0 Or CDbl(Val(.Item(i, 5 + j).Value)) > 31 Then
                                If Langage Then
                                    MsgBox("速度指定文字列エラー (0->31)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                                Else
                                    MsgBox(My.Resources.str1014 & " (0->31)", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                                End If

                                CheckInputErr(FGridOMEC, 5 + j, i)
                                Return False
                            End If
                        End If
                    Next j


                    ' Row 4 is the unit. Micrometre or degree units, in literal or resource form,
                    ' make the pitch limit scale with the row-3 value. Any other unit uses a fixed
                    ' count of 32767.
                    If .Item(i, 4).Value = "μｍ" Or _
                       .Item(i, 4).Value = My.Resources.str195 Or _
                       .Item(i, 4).Value = "度" Or _
                       .Item(i, 4).Value = My.Resources.str590 Then


                        decMAXPLS = New Decimal(32767)
                        ' With row 3 holding "0.5", decTmp is 32767 × 0.5 = 16383.5, so d_MaxVal
                        ' becomes 16383.5. Decimal is used so the product is exact before
                        ' converting to Double.
                        decANAVAL = New Decimal(Val(.Item(i, 3).Value))
                        decTmp = decMAXPLS * decANAVAL

                        ' ピッチのMax,Min
                        d_MaxVal = Convert.ToDouble(decTmp)

                        b_PLS = True
                        b_Ana = False
                    Else
                        'ピッチのMax,Min
                        d_MaxVal = 32767
                        b_PLS = False
                        b_Ana = True
                    End If

                    ' The minimum is the negated maximum, computed in Decimal. For example, 32767
                    ' gives -32767, and 16383.5 gives -16383.5.
                    decMAXPLS = New Decimal(d_MaxVal)
                    decANAVAL = New Decimal(-1)
                    decTmp = decMAXPLS * decANAVAL
                    d_MinVal = Convert.ToDouble(decTmp)

                    ' Every check here, except CheckAxisName, signals success with -1. CheckPitch
                    ' gets the unit flags, the row-3 value and the row-11 distance, while d_MaxVal
                    ' and d_MinVal hold the values just set.
                    Flg = CheckPitch(.Item(i, 10).Value, b_PLS, b_Ana, Val(.Item(i, 3).Value), Val(.Item(i, 11).Value))
                    If Flg <> -1 Then
                        CheckInputErr(FGridOMEC, 10, i)
                        Return False
                    End If

                    If .Item(i, 4).Value = "μｍ" Or _
                       .Item(i, 4).Value = My.Resources.str195 Or _
                       .Item(i, 4).Value = "度" Or _
                       .Item(i, 4).Value = My.Resources.str590 Then

                        'Otherwise, the Minimum is the Feedback pulse magnitude
                        d_MinVal = Val(.Item(i, 3).Value)
                    Else
                        ' For units other than micrometres or degrees, d_MinVal is 1. This
                        ' replaces the negated maximum before CheckDist runs.
                        d_MinVal = 1
                    End If

                    'Distance
                    Flg = CheckDist(.Item(i, 11).Value, b_Ana)
                    If Flg <> -1 Then
                        CheckInputErr(FGridOMEC, 11, i)
                        Return False
                    End If

                    ' If the pitch and distance are each valid but fail CheckPitchDist together,
                    ' focus goes to the pitch cell (row 10).
                    Flg = CheckPitchDist(.Item(i, 10).Value, .Item(i, 11).Value)
                    If Flg <> -1 Then
                        CheckInputErr(FGridOMEC, 10, i)
                        Return False
                    End If

                    '回数
                    Flg = CheckTurn(.Item(i, 12).Value, .ColumnCount - 2)
                    If Flg <> -1 Then
                        CheckInputErr(FGridOMEC, 12, i)
                        Return False
                    End If
                End If
            Next i
        End With

        '補間
        Flg = CheckUseHokan(FGridOMEC, 13)
        If Flg <> -1 Then
            Return False
        End If

        ' ret is never changed after being set to True, so reaching this line means every used
        ' column passed.
        CheckInputOMEC = ret
        Exit Function

ERR_Renamed:
        MsgBox("[" & Me.Text & " " & "CheckInputOMEC" & "]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        Return False
    End Function
    '*********************************************************************************
    '	機能　 : 入力データチェック 　BioFiberシリーズ
    '	返り値 : True--> OK False -->NG
    '	機能説明 :(1)入力データをチェックし、エラーがある場合、エラーメッセージを
    '				 表示する
    '			  (2)エラーがある場合に、エラーの項目をアクティブにする
    '	備考 : 
    '*********************************************************************************
    Private Function CheckInputBio() As Boolean
        On Error GoTo ERR_Renamed

        Dim ret As Boolean
        Dim Scale As Short
        Dim decTmp As Decimal
        Dim i As Short
        Dim j As Short
        Dim Flg As Short
        Dim ChkRes As Short
        Dim b_Ana As Boolean
        Dim b_PLS As Boolean
        Dim b_Point As Boolean
        Dim strSpeed As String = ""
        Dim strUnit As String = ""
        Dim strCvSpeed As String = ""
        Dim dbMinPitch As Double


        b_Ana = True
        ret = True

        With FGrid2XX
            For i = 2 To .ColumnCount - 1
                If .Item(i, 1).Value = "使用する" Or .Item(i, 1).Value = My.Resources.str564 Then


                    ' Scale is the number of decimal places allowed for pitch and distance. It
                    ' comes from the row-3 value, plus 3 more when the unit is "mm": if
                    ' GetSyosuKeta yields 2 for an "mm" axis, Scale is 5.
                    Scale = GetSyosuKeta(.Item(i, 3).Value)
                    If .Item(i, 4).Value = "mm" Then
                        Scale = Scale + 3
                    End If

                    '移動ﾋﾟｯﾁ
                    Flg = CheckSyosuKeta(.Item(i, 12).Value, Scale)
                    If Flg <> -1 Then
                        If Langage Then
                            MsgBox("移動ﾋﾟｯﾁ：小数部は" & CStr(Scale) & "桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                        Else
                            MsgBox(My.Resources.str556 & " : Decimal places is to " & CStr(Scale), MsgBoxStyle.Exclamation, My.Application.Info.Title)
                        End If
                        CheckInputErr(FGrid2XX, 12, i)
                        Return False
                    End If

                    '移動距離
                    Flg = CheckSyosuKeta(.Item(i, 13).Value, Scale)
                    If Flg <> -1 Then
                        If Langage Then
                            MsgBox("移動距離：小数部は" & CStr(Scale) & "桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                        Else
                            MsgBox(My.Resources.str557 & " : Decimal places is to " & CStr(Scale), MsgBoxStyle.Exclamation, My.Application.Info.Title)
                        End If
                        CheckInputErr(FGrid2XX, 13, i)
                        Return False
                    End If

                    Flg = CheckAxisName(.Item(i, 2).Value)
                    If Flg = False Then
                        CheckInputErr(FGrid2XX, 2, i)
                        Return False
                    End If


                    For j = 0 To 3 Step 1
                        ' Each speed cell in rows 5 to 8 is split into speed, unit and
                        ' converted-speed parts, which are then checked against MarkType. A failed
                        ' split gets its own message.
                        If SeparateSpeed(.Item(i, 5 + j).Value, strSpeed, strUnit, strCvSpeed) = False Then
                            If Langage Then
                                MsgBox("速度指定文字列エラー", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1014, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            CheckInputErr(FGrid2XX, 5 + j, i)
                            Return False
                        End If

                        '速度
                        Flg = CheckSpeed_Bio(strSpeed, strUnit, strCvSpeed, MarkType)
                        If Flg <> 0 Then
                            CheckInputErr(FGrid2XX, 5 + j, i)

                            Return False
                        End If
                    Next j

                    '速度Cv
                    Flg = CheckSpeed_Bio(.Item(i, 9).Value, .Item(i, 10).Value, .Item(i, 11).Value, MarkType)
                    If Flg <> 0 Then
                        CheckInputErr(FGrid2XX, Flg + 8, i)
                        Return False
                    End If

                    ' The pitch limits depend on the unit and on MarkType, whose pairs 62/66,
                    ' 63/67, 64/68 and 65/69 share values. In each case the maximum is the largest
                    ' multiple of the minimum step below 1000 ("mm") or 1000000 (other units). A
                    ' MarkType outside these cases leaves d_MaxVal and dbMinPitch as they were:
                    ' the previous column's value, or 0 for dbMinPitch on the first one.
                    Select Case .Item(i, 4).Value
                        Case "mm"
                            'ピッチのMax,Min
                            Select Case MarkType
                                Case 62, 66
                                    d_MaxVal = 999.99999
                                    dbMinPitch = 0.00001
                                Case 63, 67
                                    d_MaxVal = 999.99998
                                    dbMinPitch = 0.00002
                                Case 64, 68
                                    d_MaxVal = 999.99995
                                    dbMinPitch = 0.00005
                                Case 65, 69
                                    d_MaxVal = 999.9999
                                    dbMinPitch = 0.0001
                            End Select
                        Case Else
                            'ピッチのMax,Min
                            Select Case MarkType
                                Case 62, 66
                                    d_MaxVal = 999999.99
                                    dbMinPitch = 0.01
                                Case 63, 67
                                    d_MaxVal = 999999.98
                                    dbMinPitch = 0.02
                                Case 64, 68
                                    d_MaxVal = 999999.95
                                    dbMinPitch = 0.05
                                Case 65, 69
                                    d_MaxVal = 999999.9
                                    dbMinPitch = 0.1
                            End Select
                    End Select


                    ' For MarkType 63 in "mm", d_MaxVal 999.99998 gives a d_MinVal of -999.99998.
                    Dim decMaxVal, decMinVal As Decimal
                    decMaxVal = New Decimal(d_MaxVal)
                    decMinVal = New Decimal(-1)
                    decTmp = decMaxVal * decMinVal
                    d_MinVal = Convert.ToDouble(decTmp)

                    b_PLS = False
                    b_Point = False
                    ' Both flags are False, and the minimum step is passed in place of the row-3
                    ' value. This differs from CheckInputOMEC, where the row-3 value is passed.
                    ChkRes = CheckPitch(.Item(i, 12).Value, b_PLS, b_Point, dbMinPitch, Val(.Item(i, 13).Value))

                    If ChkRes <> -1 Then
                        CheckInputErr(FGrid2XX, 12, i)
                        Return False
                    End If

                    ' Before the distance check, d_MinVal is changed from the negated maximum to
                    ' the minimum step. For MarkType 62 in "mm", it becomes 0.00001.
                    d_MinVal = dbMinPitch

                    b_Point = False

                    Flg = CheckDist(.Item(i, 13).Value, b_Point)
                    If Flg <> -1 Then
                        CheckInputErr(FGrid2XX, 13, i)
                        Return False
                    End If

                    ' A failed pitch-distance combination puts focus on the pitch cell (row 12).
                    Flg = CheckPitchDist(.Item(i, 12).Value, .Item(i, 13).Value)
                    If Flg <> -1 Then
                        CheckInputErr(FGrid2XX, 12, i)
                        Return False
                    End If

                    '回数
                    Flg = CheckTurn(.Item(i, 14).Value, .ColumnCount - 2)
                    If Flg <> -1 Then
                        CheckInputErr(FGrid2XX, 14, i)
                        Return False
                    End If
                End If
            Next i
        End With

        '補間
        Flg = CheckUseHokan(FGrid2XX, 15)
        If Flg <> -1 Then
            Return False
        End If

        CheckInputBio = ret
        Exit Function

ERR_Renamed:
        ' The routine name is hard-coded in the message, so renaming the function needs this text
        ' updated too.
        MsgBox("[" & Me.Text & " " & "CheckInputBio" & "]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        Return False
    End Function

End Class
