' Validates the device settings grid before it is accepted, one axis at a time, and returns False
' at the first bad entry. The loop walks the first grid index from 2 to ColumnCount−1 and checks
' only axes whose use flag is set. For each axis it checks decimal places, the axis name, the
' per-pulse amount, four speed strings, the data-count fields, pitch, distance, their combination
' and the turn link. Each failure shows a message in Japanese or English, passes the field and
' axis to CheckInputErr, and stops. The class fields d_MaxVal and d_MinVal are set inside the
' loop.
Partial Friend Class DeviceControllerDialog
    Inherits System.Windows.Forms.Form

    '-----チェックメソッド-----
    Private Function CheckInput5P() As Boolean
        ' Any runtime error in the checks, such as a failed conversion, jumps to ErrorHandle,
        ' which shows the error and returns False.
        On Error GoTo ErrorHandle

        ' The result stays True only if execution reaches Exit Function without any check
        ' returning False.
        CheckInput5P = True

        ' j is reused for several things: the position of the last "S" in a speed string, and the
        ' codes returned by CheckSpeed_5P.
        Dim r, j, k As Short
        Dim ichiji_sakujo As String
        Dim ichiji_char As String
        Dim speed As String
        Dim speed1 As String
        Dim speed2 As String
        Dim Speed1Normal As Boolean
        Dim PulseUnit As Boolean
        Dim MaxVal As Short
        Dim c_range As String

        ' These three strings start empty before they are handed to SeparateSpeed for each speed
        ' string.
        ichiji_char = ""
        ichiji_sakujo = ""
        speed = ""
        '-----一時変数にセットする
        With FGridCSG
            ' The second index picks the field: 1 is the use flag, 2 the axis name, 3 the
            ' per-pulse amount, 4 the unit, 6–9 the speeds, 10–13 the data count, 14 the pitch, 15
            ' the distance and 16 the turn link.
            For r = 2 To (.ColumnCount - 1)
                ' The Japanese literal and the resource string are both compared, so the flag is
                ' recognised in either UI language.
                If Me.FGridCSG.Item(r, 1).Value = "使用する" Or Me.FGridCSG.Item(r, 1).Value = My.Resources.str564 Then

                    '---2.  1パルス移動量------------------------------------------------------------------------------------------
                    If Me.FGridCSG.Item(r, 4).Value = "μｍ" Or Me.FGridCSG.Item(r, 4).Value = My.Resources.str195 Or _
                       Me.FGridCSG.Item(r, 4).Value = "度" Or Me.FGridCSG.Item(r, 4).Value = My.Resources.str590 Then
                        '-----小数チェック
                        If CheckSyosuKeta(.Item(r, 3).Value, 5) <> -1 Then
                            ' Langage True selects the Japanese message text; otherwise the
                            ' message is built from a resource string plus English text.
                            If Langage = True Then
                                MsgBox("1ﾊﾟﾙｽ移動量：小数部は5桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1008 & " : Decimal places is to 5.", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            ' CheckSyosuKeta returns −1 when the value passes, so any other result
                            ' is treated as an error.
                            CheckInputErr(FGridCSG, 3, r)
                            Return False
                        End If

                        '---3.  移動ﾋﾟｯﾁ------------------------------------------------------------------------------------------
                        '-----小数桁数取得
                        MaxVal = GetSyosuKeta(.Item(r, 3).Value)

                        '-----小数チェック
                        If CheckSyosuKeta(.Item(r, 14).Value, MaxVal) <> -1 Then
                            ' MaxVal is the number of decimal places in the per-pulse amount, so
                            ' pitch and distance may be no finer than one pulse. For example, a
                            ' per-pulse amount of 0.005 gives 3, and a pitch of 1.2345 is
                            ' rejected.
                            If Langage = True Then
                                MsgBox("移動ﾋﾟｯﾁ：小数部は" & MaxVal & "桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str556 & " : Decimal places is to " & MaxVal, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            CheckInputErr(FGridCSG, 14, r)
                            Return False
                        End If
                        '---4.  移動距離------------------------------------------------------------------------------------------
                        '-----小数チェック
                        If CheckSyosuKeta(.Item(r, 15).Value, MaxVal) <> -1 Then
                            If Langage = True Then
                                MsgBox("移動距離：小数部は" & MaxVal & "桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str557 & " : Decimal places is to " & MaxVal, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            CheckInputErr(FGridCSG, 15, r)
                            Return False
                        End If
                    End If

                    '---9.  軸名------------------------------------------------------------------------------------------
                    If Not CheckAxisName(.Item(r, 2).Value) Then
                        ' The axis name is checked for every enabled axis, whatever its unit.
                        CheckInputErr(FGridCSG, 2, r)
                        Return False
                    End If

                    '---2.  1パルス移動量------------------------------------------------------------------------------------------
                    If Me.FGridCSG.Item(r, 4).Value = "μｍ" Or Me.FGridCSG.Item(r, 4).Value = My.Resources.str195 Or _
                       Me.FGridCSG.Item(r, 4).Value = "度" Or Me.FGridCSG.Item(r, 4).Value = My.Resources.str590 Then
                        ' For µm or degree units, the per-pulse amount is also checked for its
                        ' value here, after its decimal places were checked above.
                        If Not CheckPulseRate(.Item(r, 3).Value) Then
                            CheckInputErr(FGridCSG, 3, r)
                            Return False
                        End If
                    End If

                    '5.  速度------------------------------------------------------------------------------------------
                    For k = 0 To 3
                        '-----無指定チェック
                        If Me.FGridCSG.Item(r, 6 + k).Value = "" Or Me.FGridCSG.Item(r, 6 + k).Value = " " Then
                            ' An empty cell or a single space counts as no speed given.
                            If Langage = True Then
                                MsgBox("速度指定文字列エラー", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1014, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            CheckInputErr(FGridCSG, 6 + k, r)
                            Return False
                        End If

                        '-----速度レンジチェック
                        c_range = (Strings.Left(Me.FGridCSG.Item(r, 6 + k).Value, 1))
                        ' The first character of each speed string is its range, and only 1 or 2
                        ' is accepted. For example, "2…" passes and "3…" fails.
                        If c_range <> "1" And c_range <> "2" Then
                            If Langage = True Then
                                MsgBox("レンジ：1,2", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1006, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            CheckInputErr(FGridCSG, 6 + k, r)
                            Return False
                        End If

                        '-----速度分離
                        j = InStrRev(Me.FGridCSG.Item(r, 6 + k).Value, "S")
                        ' InStrRev gives 0 when there is no "S", and that case is rejected too.
                        ' Requiring the last "S" at position 8 or later leaves at least six
                        ' characters between the range digit and that "S".
                        If j < 8 Then
                            If Langage = True Then
                                MsgBox("速度指定文字列エラー", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1014, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            CheckInputErr(FGridCSG, 6 + k, r)
                            Return False
                        End If
                        '-----"S"より前を分離　例)75.0
                        speed1 = Mid(Me.FGridCSG.Item(r, 6 + k).Value, 2, j - 2)              ' 1回目分離
                        '-----"S"と"1"以降を分離　例)S1600SL
                        speed2 = Mid(Me.FGridCSG.Item(r, 6 + k).Value, j, Len(Me.FGridCSG.Item(r, 6 + k).Value) - j + 1)       ' 2回目分離
                        '----- 速度分離
                        If SeparateSpeed(speed1, ichiji_sakujo, ichiji_char, speed) = False Then
                            ' The part between the range digit and the last "S" is split and
                            ' validated first. For example, in a 12-character string whose last
                            ' "S" is at position 8, speed1 is characters 2–7 and speed2 is
                            ' characters 8–12.
                            If Langage = True Then
                                MsgBox("速度指定文字列エラー", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1014, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            CheckInputErr(FGridCSG, 6 + k, r)
                            Return False
                        End If
                        ' Neither call to CheckSpeed_5P shows a message here. Any non-zero result
                        ' only marks the cell and fails.
                        j = CheckSpeed_5P(ichiji_sakujo, ichiji_char, speed, c_range)
                        If j <> 0 Then
                            CheckInputErr(FGridCSG, 6 + k, r)
                            Return False
                        End If

                        '-----速度分離
                        If SeparateSpeed(speed2, ichiji_sakujo, ichiji_char, speed) = False Then
                            ' The part from the last "S" to the end goes through the same split
                            ' and range check as the first part.
                            If Langage = True Then
                                MsgBox("速度指定文字列エラー", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1014, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            CheckInputErr(FGridCSG, 6 + k, r)
                            Return False
                        End If
                        j = CheckSpeed_5P(ichiji_sakujo, ichiji_char, speed, c_range)
                        If j <> 0 Then
                            CheckInputErr(FGridCSG, 6 + k, r)
                            Return False
                        End If
                    Next

                    '---9.  データ数------------------------------------------------------------------------------------------
                    j = CheckSpeed_5P(.Item(r, 10).Value, .Item(r, 11).Value, .Item(r, 12).Value, .Item(r, 13).Value)

                    ' The returned code is turned into a field number by adding 9. For example, a
                    ' return of 2 marks field 11.
                    If j <> 0 Then
                        CheckInputErr(FGridCSG, (j + 9), r)
                        Return False
                    End If

                    '---14. 移動ﾋﾟｯﾁ------------------------------------------------------------------------------------------
                    '-----最大・最小値設定
                    If Me.FGridCSG.Item(r, 4).Value = "μｍ" Or Me.FGridCSG.Item(r, 4).Value = My.Resources.str195 Or _
                    Me.FGridCSG.Item(r, 4).Value = "度" Or Me.FGridCSG.Item(r, 4).Value = My.Resources.str590 Then
                        ' Decimal multiplication keeps the product exact. For example, a per-pulse
                        ' amount of 0.5 gives a maximum of 16777214 × 0.5 = 8388607.
                        d_MaxVal = CDbl(New Decimal(16777214) * New Decimal(Val(Me.FGridCSG.Item(r, 3).Value())))
                        ' Speed1Normal and PulseUnit are always opposites and are passed to
                        ' CheckPitch to tell it whether values are in physical units or in pulses.
                        Speed1Normal = True
                        PulseUnit = False
                    Else
                        ' In pulse units the limit is the pulse count itself.
                        d_MaxVal = 16777214
                        Speed1Normal = False
                        PulseUnit = True
                    End If

                    ' The minimum is the negated maximum. For example, a maximum of 8388607 gives
                    ' −8388607.
                    d_MinVal = CDbl(New Decimal(d_MaxVal) * New Decimal(-1))

                    '-----内容チェック
                    If CheckPitch(.Item(r, 14).Value, Speed1Normal, PulseUnit, Val(Me.FGridCSG.Item(r, 3).Value), Val(Me.FGridCSG.Item(r, 15).Value)) <> -1 Then
                        '----- エラー
                        CheckInputErr(FGridCSG, 14, r)
                        Return False
                    End If

                    '---15. 移動距離------------------------------------------------------------------------------------------
                    If Me.FGridCSG.Item(r, 4).Value = "μｍ" Or Me.FGridCSG.Item(r, 4).Value = My.Resources.str195 Or _
                    Me.FGridCSG.Item(r, 4).Value = "度" Or Me.FGridCSG.Item(r, 4).Value = My.Resources.str590 Then
                        ' Before the distance check, d_MinVal is reset to one pulse, either the
                        ' per-pulse amount or 1 in pulse units.
                        d_MinVal = Val(Me.FGridCSG.Item(r, 3).Value())
                    Else
                        d_MinVal = 1
                    End If
                    '-----内容チェック
                    If CheckDist(.Item(r, 15).Value, PulseUnit) <> -1 Then
                        '----- エラー
                        CheckInputErr(FGridCSG, 15, r)
                        Return False
                    End If

                    '---14/15. 移動ﾋﾟｯﾁ/移動距離------------------------------------------------------------------------------------------
                    If CheckPitchDist(.Item(r, 14).Value, .Item(r, 15).Value) <> -1 Then
                        ' Pitch and distance are valid one by one but are also checked together,
                        ' and an error there marks the pitch field.
                        CheckInputErr(FGridCSG, 14, r)
                        Return False
                    End If

                    '---16. 旋回ﾋﾟｯﾁﾘﾝｸ先------------------------------------------------------------------------------------------
                    If CheckTurn(.Item(r, 16).Value, .ColumnCount - 2) <> -1 Then
                        ' CheckTurn receives ColumnCount − 2 as its bound. For example, a grid
                        ' with 8 columns passes 6.
                        CheckInputErr(FGridCSG, 16, r)
                        Return False
                    End If
                End If

            Next
        End With
        '---17. 補間全停止------------------------------------------------------------------------------------------

        If CheckUseHokan(FGridCSG, 17) <> -1 Then Return False
        ' Reached only when every enabled axis passed and CheckUseHokan returned −1, so the True
        ' set at the start is returned.
        Exit Function
ErrorHandle:
        ' The message includes the form caption, the method name and the runtime error number and
        ' description.
        MsgBox("[" & Me.Text & " CheckInput5P]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        Return False
    End Function

End Class
