' Validates the axis-setting tables of this dialog before they are accepted. CheckInputFINE walks
' the FGridMS grid and CheckInputPAT walks FGrid2XX; each treats every column from index 2 onward
' as one axis and each row as a fixed setting. Columns not marked for use are skipped. For the
' rest, the code checks decimal places, axis name, per-pulse amount, speed strings (PAT only),
' pitch, distance, the pitch/distance pairing and turn count, in that order. Range limits are
' written to the class fields d_MaxVal and d_MinVal just before CheckPitch and CheckDist, which
' take no range arguments. The first failure goes through CheckInputErr and returns False; if
' every check passes, the result is True.
Partial Friend Class DeviceControllerDialog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks each enabled axis column of FGridMS and stops at the first invalid cell, so at most
    ''' one error is reported per call.
    ''' </summary>
    Private Function CheckInputFINE() As Boolean

        On Error GoTo ERR_

        ' The result starts as True, and every failing check returns False early, so reaching Exit
        ' Function means all columns passed.
        CheckInputFINE = True

        Dim i As Short
        Dim iRet As Short
        Dim iZura As Short
        Dim ketacode As Boolean
        Dim flgPulseMode As Boolean
        Dim decVal1 As Decimal
        Dim decVal2 As Decimal
        Dim decRet As Decimal
        Dim decMvDist As Double

        With FGridMS
            ' Columns 0 and 1 are not axes. In each axis column, row 1 is the use flag, row 2 the
            ' axis name, row 3 the "Open" marker, row 4 the per-pulse amount, row 5 the driver
            ' type, and rows 13 to 15 the pitch, distance and turn count.
            For i = 2 To .ColumnCount - 1
                'テーブル内データチェック
                'データ入力チェック(使用する場合降順データのチェック）
                If .Item(i, 1).Value = "使用する" Or _
                   .Item(i, 1).Value = My.Resources.str564 Then
                    'パルス型ドライバーのジャンプスピードは範囲指定文字列チェック行なわない
                    If .Item(i, 5).Value = "パルス" Or _
                       .Item(i, 5).Value = My.Resources.str194 Then
                        ' Pulse drivers skip all three decimal-place checks and resume at
                        ' Check_Pitch, so the axis-name check and the later range checks still run
                        ' for them.
                        GoTo Check_Pitch
                    End If
                    '回転系の場合 小数部桁数指定
                    If .Item(i, 3).Value = "Open" Then
                        ' A return of 0 from CheckSyosuKeta is treated as failure, so a per-pulse
                        ' amount such as 0.123456, with six decimals, is rejected here.
                        iRet = CheckSyosuKeta(.Item(i, 4).Value, 5)
                        If iRet = 0 Then
                            If Langage = True Then
                                MsgBox("1ﾊﾟﾙｽ移動量：小数部は5桁まで", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1008 + " : Decimal places is to 5.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
                            End If
                            ' CheckInputErr is given the grid, the row and the column of the
                            ' offending cell.
                            Call CheckInputErr(FGridMS, 4, i)
                            Return False
                        End If
                        ' iZura becomes the decimal count of the per-pulse amount, and pitch and
                        ' distance are then limited to that many decimals. For example, 0.005
                        ' gives 3, so a pitch of 1.2345 fails.
                        iZura = GetSyosuKeta(.Item(i, 4).Value)
                    Else
                        ' Axes not marked "Open" use a limit of 0 decimals, so their pitch and
                        ' distance must be whole numbers.
                        iZura = 0
                    End If

                    '移動ピッチ
                    iRet = CheckSyosuKeta(.Item(i, 13).Value, iZura)
                    If iRet = 0 Then
                        If Langage = True Then
                            MsgBox("移動ﾋﾟｯﾁ：小数部は" & iZura & "桁まで", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
                        Else
                            MsgBox(My.Resources.str556 + " : Decimal places is to " & iZura, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
                        End If
                        Call CheckInputErr(FGridMS, 13, i)
                        Return False
                    End If

                    '移動距離
                    iRet = CheckSyosuKeta(.Item(i, 14).Value, iZura)
                    If iRet = 0 Then
                        If Langage = True Then
                            MsgBox("移動距離：小数部は" & iZura & "桁まで", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
                        Else
                            MsgBox(My.Resources.str557 + " : Decimal places is to " & iZura, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
                        End If
                        Call CheckInputErr(FGridMS, 14, i)
                        Return False
                    End If

Check_Pitch:

                    '軸名
                    If CheckAxisName(.Item(i, 2).Value) = False Then
                        Call CheckInputErr(FGridMS, 2, i)
                        Return False
                    End If
                    'パルス型ドライバーは１パルスの値のチェックを行なわない
                    If .Item(i, 5).Value = "パルス" Or _
                       .Item(i, 5).Value = My.Resources.str194 Then
                        ' Pulse drivers skip CheckPulseRate on row 4 but still get their range set
                        ' at Check_MaxVal.
                        GoTo Check_MaxVal
                    End If
                    '１パルスの値
                    If .Item(i, 3).Value = "Open" Then
                        If CheckPulseRate(.Item(i, 4).Value) = False Then
                            Call CheckInputErr(FGridMS, 4, i)
                            Return False
                        End If
                    End If

Check_MaxVal:

                    '1パルスの値チェック
                    If .Item(i, 3).Value = "Open" Then
                        '最大値は12万?
                        'MSセンサー（小型コントローラ）で扱う1フレームの大きさは30nm＊4000パルス（1μm)＝120000nm
                        'つまり1/120000μmまでの分解能を持つもの、もしくは120000パルス以下だと半端が出る
                        If .Item(i, 5).Value = "パルス" Or _
                           .Item(i, 5).Value = My.Resources.str194 Then
                            ' For an Open pulse driver the ceiling is fixed at 120000 whatever row
                            ' 4 holds. ketacode stays False and pulse mode is on.
                            d_MaxVal = &H1D4C0   '120000固定
                            ketacode = False
                            flgPulseMode = True
                        Else
                            ' For an Open non-pulse axis the ceiling scales with the per-pulse
                            ' amount. Doing the multiplication in Decimal keeps a product such as
                            ' 120000 × 0.005 at exactly 600.
                            decVal1 = 120000
                            decVal2 = Val(.Item(i, 4).Value)
                            decRet = decVal1 * decVal2
                            d_MaxVal = Convert.ToDouble(decRet)
                            ketacode = True
                            flgPulseMode = False
                        End If
                        ' On Open axes, the per-pulse amount from row 4 is passed to CheckPitch.
                        ' Non-Open axes pass 1 instead.
                        decMvDist = Val(.Item(i, 4).Value)
                    Else
                        ' Axes not marked "Open" get the wider fixed ceiling of 999999 and are
                        ' checked in pulse mode.
                        d_MaxVal = &HF423F   '999999
                        ketacode = False
                        flgPulseMode = True
                        decMvDist = 1
                    End If
                    ' The pitch range is symmetric around zero. A ceiling of 600 gives d_MinVal of
                    ' -600. Both fields must be set before CheckPitch runs, because they are not
                    ' passed to it.
                    decVal1 = d_MaxVal
                    decVal2 = -1
                    decRet = decVal1 * decVal2
                    d_MinVal = Convert.ToDouble(decRet)
                    '移動ピッチ
                    If CheckPitch(.Item(i, 13).Value, ketacode, flgPulseMode, decMvDist, Val(.Item(i, 14).Value)) = False Then
                        Call CheckInputErr(FGridMS, 13, i)
                        Return False
                    End If

                    '移動距離
                    If .Item(i, 3).Value = "Open" Then
                        ' Before CheckDist, only the lower bound is reassigned, to the smallest
                        ' allowed move. That is the per-pulse amount for Open non-pulse axes (for
                        ' example 0.005) and 1 otherwise. d_MaxVal keeps the ceiling used for the
                        ' pitch check.
                        If .Item(i, 5).Value = "パルス" Or _
                           .Item(i, 5).Value = My.Resources.str194 Then
                            d_MinVal = 1
                        Else
                            d_MinVal = Val(.Item(i, 4).Value)
                        End If
                    Else
                        d_MinVal = 1
                    End If
                    If CheckDist(.Item(i, 14).Value, flgPulseMode) = False Then
                        Call CheckInputErr(FGridMS, 14, i)
                        Return False
                    End If

                    'ピッチXにピッチ０は，移動距離が１－１になるのでエラーとする
                    If CheckPitchDist(.Item(i, 13).Value, .Item(i, 14).Value) = False Then
                        ' A failed pitch/distance pairing is reported on the pitch cell (row 13),
                        ' not on the distance cell.
                        Call CheckInputErr(FGridMS, 13, i)
                        Return False
                    End If

                    '回転数
                    If CheckTurn(.Item(i, 15).Value, .ColumnCount - 2) = False Then
                        ' ColumnCount - 2 equals the number of axis columns, because axes start at
                        ' column index 2.
                        Call CheckInputErr(FGridMS, 15, i)
                        Return False
                    End If
                End If
            Next i
        End With

        'ヒモどづけチェック
        If CheckUseHokan(FGridMS, 16) = False Then
            ' Row 16 is checked across the whole grid only after every column has passed. No
            ' message is shown here when it fails.
            Return False
        End If

        Exit Function

ERR_:
        ' Any runtime error inside the checks, such as a cell value that cannot be compared or
        ' converted, shows its number and description and makes the whole validation fail.
        MsgBox("[" & Me.Text & " CheckInputFINE]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
        Return False
    End Function

    ''' <summary>
    ''' Same validation pattern as CheckInputFINE, applied to FGrid2XX. Its rows are shifted up by
    ''' one and it adds speed-string checks. The per-pulse amount is in row 3, the unit in row 4,
    ''' speeds in rows 5 to 11, and pitch, distance and turns in rows 12 to 14.
    ''' </summary>
    Private Function CheckInputPAT() As Boolean

        On Error GoTo ERR_

        CheckInputPAT = True

        Dim i As Short
        Dim k As Short
        Dim iZura As Short
        Dim iRet As Short
        Dim rate As String = ""
        Dim speed As String = ""
        Dim flgRate As String = ""
        Dim ketacode As Boolean
        Dim flgPulseMode As Boolean

        Dim decVal1 As Decimal
        Dim decVal2 As Decimal
        Dim decRet As Decimal

        With FGrid2XX
            For i = 2 To .ColumnCount - 1
                'テーブル内データチェック
                'データ入力チェック(使用する場合降順データのチェック）
                If .Item(i, 1).Value = "使用する" Or _
                   .Item(i, 1).Value = My.Resources.str564 Then
                    ' Only axes whose unit is micrometres or degrees have a meaningful per-pulse
                    ' amount. Only these get the decimal-place limits; other axes go straight to
                    ' the axis-name check.
                    If .Item(i, 4).Value = "μｍ" Or _
                       .Item(i, 4).Value = My.Resources.str195 Or _
                       .Item(i, 4).Value = "度" Or _
                       .Item(i, 4).Value = My.Resources.str590 Then
                        iRet = CheckSyosuKeta(.Item(i, 3).Value, 5)
                        If iRet = 0 Then
                            If Langage = True Then
                                MsgBox("1ﾊﾟﾙｽ移動量：小数部は5桁まで", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1008 + " : Decimal places is to 5.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
                            End If
                            Call CheckInputErr(FGrid2XX, 3, i)
                            Return False
                        End If
                        iZura = GetSyosuKeta(.Item(i, 3).Value)
                        iRet = CheckSyosuKeta(.Item(i, 12).Value, iZura)
                        If iRet = 0 Then
                            If Langage = True Then
                                MsgBox("移動ﾋﾟｯﾁ：小数部は" & iZura & "桁まで", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str556 + " : Decimal places is to " & iZura, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
                            End If
                            Call CheckInputErr(FGrid2XX, 12, i)
                            Return False
                        End If
                        iRet = CheckSyosuKeta(.Item(i, 13).Value, iZura)
                        If iRet = 0 Then
                            If Langage = True Then
                                MsgBox("移動距離：小数部は" & iZura & "桁まで", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str557 + " : Decimal places is to " & iZura, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
                            End If
                            Call CheckInputErr(FGrid2XX, 13, i)
                            Return False
                        End If
                    End If
                    '軸名
                    If CheckAxisName(.Item(i, 2).Value) = False Then
                        Call CheckInputErr(FGrid2XX, 2, i)
                        Return False
                    End If
                    '1パルスの値チェック
                    If .Item(i, 4).Value = "μｍ" Or _
                       .Item(i, 4).Value = My.Resources.str195 Or _
                       .Item(i, 4).Value = "度" Or _
                       .Item(i, 4).Value = My.Resources.str590 Then
                        If CheckPulseRate(.Item(i, 3).Value) = False Then
                            Call CheckInputErr(FGrid2XX, 3, i)
                            Return False
                        End If
                    End If

                    ' Rows 5 to 8 each hold a combined speed string. It is split into rate, speed
                    ' and flag, and then validated. A split failure and a failed value check both
                    ' report the whole cell.
                    For k = 0 To 3
                        If SeparateSpeed(.Item(i, 5 + k).Value, rate, speed, flgRate) = False Then
                            If Langage = True Then
                                MsgBox("速度指定文字列エラー", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1014, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, My.Application.Info.Title)
                            End If
                            Call CheckInputErr(FGrid2XX, 5 + k, i)
                            Return False
                        End If
                        ' MarkType 72 selects the CheckSpeed_2XX rules; every other value uses
                        ' CheckSpeed_PAT. A non-zero result means failure.
                        If MarkType = 72 Then
                            iRet = CheckSpeed_2XX(rate, speed, flgRate)
                        Else
                            iRet = CheckSpeed_PAT(rate, speed, flgRate)
                        End If

                        If iRet <> 0 Then
                            Call CheckInputErr(FGrid2XX, 5 + k, i)
                            Return False
                        End If
                    Next k

                    If MarkType = 72 Then
                        ' Rows 9 to 11 hold rate, speed and flag in separate cells. The non-zero
                        ' result is used as an offset, so a result of 1 reports row 9 and a result
                        ' of 3 reports row 11.
                        iRet = CheckSpeed_2XX(.Item(i, 9).Value, .Item(i, 10).Value, .Item(i, 11).Value)
                    Else
                        iRet = CheckSpeed_PAT(.Item(i, 9).Value, .Item(i, 10).Value, .Item(i, 11).Value)
                    End If

                    If iRet <> 0 Then
                        Call CheckInputErr(FGrid2XX, iRet + 8, i)
                        Return False
                    End If

                    '１パルスの値
                    If .Item(i, 4).Value = "μｍ" Or _
                       .Item(i, 4).Value = My.Resources.str195 Or _
                       .Item(i, 4).Value = "度" Or _
                       .Item(i, 4).Value = My.Resources.str590 Then
                        ' Unit axes get a ceiling of 16777215 times the per-pulse amount. For
                        ' example, 0.5 gives 8388607.5. Axes without a unit get a plain 16777215.
                        decVal1 = &HFFFFFF    '16777215
                        decVal2 = Val(.Item(i, 3).Value)
                        decRet = decVal1 * decVal2
                        d_MaxVal = Convert.ToDouble(decRet)
                        ketacode = True
                        flgPulseMode = False
                    Else
                        d_MaxVal = 16777215
                        ketacode = False
                        flgPulseMode = True
                    End If
                    ' The lower bound is the negated ceiling. Unlike CheckInputFINE, CheckPitch
                    ' here always receives the row 3 value as the move amount, even for axes
                    ' without a unit.
                    decVal1 = d_MaxVal
                    decVal2 = -1
                    decRet = decVal1 * decVal2
                    d_MinVal = Convert.ToDouble(decRet)

                    '移動ピッチ
                    If CheckPitch(.Item(i, 12).Value, ketacode, flgPulseMode, Val(.Item(i, 3).Value), Val(.Item(i, 13).Value)) = False Then
                        Call CheckInputErr(FGrid2XX, 12, i)
                        Return False
                    End If

                    '移動距離
                    If .Item(i, 4).Value = "μｍ" Or _
                       .Item(i, 4).Value = My.Resources.str195 Or _
                       .Item(i, 4).Value = "度" Or _
                       .Item(i, 4).Value = My.Resources.str590 Then
                        ' For distance, the floor becomes one pulse's move on unit axes and 1
                        ' elsewhere. The ceiling from the pitch check stays in place.
                        d_MinVal = Val(.Item(i, 3).Value)
                    Else
                        d_MinVal = 1
                    End If
                    If CheckDist(.Item(i, 13).Value, flgPulseMode) = False Then
                        Call CheckInputErr(FGrid2XX, 13, i)
                        Return False
                    End If

                    'ピッチXにピッチ０は，移動距離が１－１になるのでエラーとする
                    If CheckPitchDist(.Item(i, 12).Value, .Item(i, 13).Value) = False Then
                        Call CheckInputErr(FGrid2XX, 12, i)
                        Return False
                    End If

                    '回転数
                    If CheckTurn(.Item(i, 14).Value, .ColumnCount - 2) = False Then
                        Call CheckInputErr(FGrid2XX, 14, i)
                        Return False
                    End If
                End If
            Next i
        End With

        ' Unlike CheckInputFINE, no CheckUseHokan check follows the loop.
        Exit Function

ERR_:
        ' Runtime errors are reported with this method's name, and validation fails.
        MsgBox("[" & Me.Text & " CheckInputPAT]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, My.Application.Info.Title)
        Return False
    End Function

End Class
