' Validates the continuous-move settings grid FGridCSG before they are used. Each grid column from
' index 2 on is one entry, and its rows hold the enable flag, axis name, pulse amount, unit, speed
' strings, pitch, distance and stop condition. Entries are checked top to bottom. The first bad
' cell gets a message, is passed with its row and column to CheckInputErr, and makes the function
' return False. The class-level d_MaxVal and d_MinVal are set per entry just before CheckPitch and
' CheckDist are called. A final CheckUseHokan pass over row 17 covers the whole grid.
Option Strict Off
Option Explicit On

Partial Friend Class DeviceControllerDialog
    Inherits System.Windows.Forms.Form

#Region "Member variables"
#End Region

#Region "チェック関数"
    '===============================================================================
    '	機能　：設定値再表示　チェック関数（データグリッド（定点移動、ｱｼﾞｬｽﾄ指令）用）
    ' 	返り値：True or False
    ' 	機能説明　：
    ' 	備考　：	なし
    '===============================================================================

    Private Function CheckInputCSG() As Boolean
        On Error GoTo ErrorHandler

        Dim intMyAxis As Short
        Dim iRet As Short
        Dim strMyRate As String
        Dim strSRa1 As String, strSRa2 As String

        Dim bMoment As Boolean
        Dim bPulse As Boolean
        Dim intMyGyo As Short
        Dim strPlus1 As String = ""
        Dim strMinus1 As String = ""
        Dim strSep1 As String = ""
        Dim intSPos As Short
        Dim bRet1 As Decimal
        Dim bRet2, bRet3 As Decimal

        ' The result starts as True and only the early Return False paths or the error handler
        ' change it, so checking stops at the first invalid cell.
        CheckInputCSG = True
        With FGridCSG
            ' Item takes (column, row), so intMyGyo walks the entry columns and the fixed numbers
            ' below are row indexes.
            For intMyGyo = 2 To (.ColumnCount - 1)
                ' Cell Values are Object, and Option Strict Off lets them be compared with strings
                ' late-bound. Each test accepts either the Japanese literal or its resource-string
                ' equivalent, and a column that is not enabled is skipped entirely.
                If (.Item(intMyGyo, 1).Value = "使用する" Or _
                        .Item(intMyGyo, 1).Value = My.Resources.str564) Then
                    '*** ADD 2013/06/17 ｱｼﾞｬｽﾀｲﾌﾟ 均衡加速が指定された場合 ***
                    If (.Item(intMyGyo, 4).Value = "μｍ" Or .Item(intMyGyo, 4).Value = My.Resources.str195 Or _
                        .Item(intMyGyo, 4).Value = "度" Or .Item(intMyGyo, 4).Value = My.Resources.str590) Then
                        '***************************************************************************
                        '（1パルス移動量）ﾁｪｯｸ
                        If Me.CheckSyosuKeta(.Item(intMyGyo, 3).Value, 5) = False Then
                            ' Langage True shows the Japanese literal message; otherwise the
                            ' message is built from resource strings.
                            If Langage = True Then
                                MsgBox("1ﾊﾟﾙｽ移動量：小数部は5桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1008 & " : Decimal places" & " is to 5.", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            ' The arguments are the grid, the offending row index and the entry
                            ' column.
                            Call CheckInputErr(FGridCSG, 3, intMyGyo)
                            Return False
                        End If
                        '移動ピッチ小数部ﾁｪｯｸ 現在進行中の軸情報より
                        intSPos = Me.GetSyosuKeta(.Item(intMyGyo, 3).Value)
                        ' intSPos now holds the decimal-digit count GetSyosuKeta gives for the
                        ' pulse amount in row 3. Pitch (row 14) and distance (row 15) may not
                        ' carry more decimals than that. The variable is reused later for the "S"
                        ' position.
                        If Me.CheckSyosuKeta(.Item(intMyGyo, 14).Value, intSPos) = False Then
                            If Langage = True Then
                                MsgBox("移動ﾋﾟｯﾁ：小数部は" & intSPos & "桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str556 & " : Decimal places is to " & intSPos, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            Call CheckInputErr(FGridCSG, 14, intMyGyo)
                            Return False
                        End If
                        '移動総距離小数部ﾁｪｯｸ 現在進行中の軸情報より
                        If Me.CheckSyosuKeta(.Item(intMyGyo, 15).Value, intSPos) = False Then
                            If Langage = True Then
                                MsgBox("移動距離：小数部は" & intSPos & "桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str557 & " : Decimal places is to " & intSPos, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            Call CheckInputErr(FGridCSG, 15, intMyGyo)
                            Return False
                        End If
                    End If
                    ' CheckAxisName runs for every enabled entry whatever its unit. Any message it
                    ' needs is left to that call.
                    If CheckAxisName(.Item(intMyGyo, 2).Value) = False Then
                        Call CheckInputErr(FGridCSG, 2, intMyGyo)
                        Return False
                    End If

                    '*** ADD 2013/06/17 ｱｼﾞｬｽﾀｲﾌﾟ 均衡加速が指定された場合 ***
                    If (.Item(intMyGyo, 4).Value = "μｍ" Or .Item(intMyGyo, 4).Value = My.Resources.str195 Or _
                        .Item(intMyGyo, 4).Value = "度" Or .Item(intMyGyo, 4).Value = My.Resources.str590) Then
                        '***************************************************************************
                        If Me.CheckPulseRate(.Item(intMyGyo, 3).Value) = False Then
                            ' The pulse rate is only checked for the micrometre and degree units,
                            ' where row 3 is a movement per pulse.
                            Call CheckInputErr(FGridCSG, 3, intMyGyo)
                            Return False
                        End If
                    End If

                    '速度の分割が完了できるかどうかチェック
                    For intMyAxis = 0 To 3
                        ' Rows 6 to 9 each hold one speed string. An empty cell or a single space
                        ' is rejected before any slicing.
                        If (.Item(intMyGyo, 6 + intMyAxis).Value = "" Or .Item(intMyGyo, 6 + intMyAxis).Value = " ") Then
                            '1,2共に未記入の時は抜け
                            If Langage = True Then
                                MsgBox("速度指定文字列エラー", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1014, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            Call CheckInputErr(FGridCSG, 6 + intMyAxis, intMyGyo)
                            Return False
                        End If

                        '----- 2010.08.10 速度オーバーライドをつかってプリセット動作パターンを作る
                        strMyRate = Microsoft.VisualBasic.Left(CStr(.Item(intMyGyo, 6 + intMyAxis).Value), 1)
                        ' The first character is the range, and only "1" or "2" is accepted. The
                        ' same character is later passed to every CheckSpeed_CSG call for this
                        ' row.
                        If (strMyRate <> "1" And strMyRate <> "2") Then

                            'Range 1 or 2
                            If Langage = True Then
                                MsgBox("レンジ：1,2", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1006, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            Call CheckInputErr(FGridCSG, 6 + intMyAxis, intMyGyo)
                            Return False
                        End If
                        '----------------------------------------------------------------------

                        intSPos = InStrRev(CStr(.Item(intMyGyo, 6 + intMyAxis).Value), "S")
                        ' InStrRev returns 0 when there is no "S", so that case is caught here as
                        ' well. Requiring the last "S" at position 8 or later guarantees at least
                        ' six characters between the range digit and it.
                        If intSPos < 8 Then
                            If Langage = True Then
                                MsgBox("速度指定文字列エラー", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1014, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            Call CheckInputErr(FGridCSG, 6 + intMyAxis, intMyGyo)
                            Return False
                        End If
                        '----- 2010.08.10 END

                        strSRa1 = Mid$(CStr(.Item(intMyGyo, 6 + intMyAxis).Value), 2, intSPos - 2)
                        ' Example: a 12-character string with its last "S" at 9 gives strSRa1 =
                        ' characters 2–8 and strSRa2 = characters 9–12, which includes the "S".
                        strSRa2 = Mid$(CStr(.Item(intMyGyo, 6 + intMyAxis).Value), intSPos, Len(.Item(intMyGyo, 6 + intMyAxis).Value) - intSPos + 1)

                        '1,2Sの分割
                        If SeparateSpeed(strSRa1, strPlus1, strMinus1, strSep1) = False Then
                            If Langage = True Then
                                MsgBox("速度指定文字列エラー", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1014, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            Call CheckInputErr(FGridCSG, 6 + intMyAxis, intMyGyo)
                            Return False
                        End If

                        iRet = CheckSpeed_CSG(strPlus1, strMinus1, strSep1, strMyRate)
                        ' A non-zero result only marks the cell here. No message is shown at this
                        ' level.
                        If iRet <> 0 Then
                            Call CheckInputErr(FGridCSG, 6 + intMyAxis, intMyGyo)
                            Return False
                        End If

                        If SeparateSpeed(strSRa2, strPlus1, strMinus1, strSep1) = False Then
                            If Langage = True Then
                                MsgBox("速度指定文字列エラー", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1014, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            End If
                            Call CheckInputErr(FGridCSG, 6 + intMyAxis, intMyGyo)
                            Return False
                        End If

                        iRet = CheckSpeed_CSG(strPlus1, strMinus1, strSep1, strMyRate)
                        If iRet <> 0 Then
                            Call CheckInputErr(FGridCSG, 6 + intMyAxis, intMyGyo)
                            Return False
                        End If

                    Next

                    ' //=-=-=-=-=-=--=-=-=-=-=-=--=--=-=-=-=-=-=-=-==-=-=-==-=-=-=-=-=-=-=--=
                    '  //
                    '  // (CH:1) 速度チェック
                    '  //
                    ' //=-=-=-==-=-=-=-==-=-=-=-=-==-=-=-==-=-=-=-==-=-=-=-==-=-=-=-==-=-=-=-=
                    ' *** Add 2013/07/12 ｱｼﾞｬｽﾀｲﾌﾟ **
                    iRet = CheckSpeed_CSG(.Item(intMyGyo, 10).Value, .Item(intMyGyo, 11).Value, .Item(intMyGyo, 12).Value, .Item(intMyGyo, 13).Value)  ' （表示文字列　書き替え用）
                    ' A non-zero iRet picks the faulty cell among rows 10–13 as iRet + 9. Example:
                    ' iRet = 3 highlights row 12.
                    If (iRet <> 0) Then
                        Call CheckInputErr(FGridCSG, iRet + 9, intMyGyo)
                        Return False
                    End If


                    '*** ADD 2013/06/17 ｱｼﾞｬｽﾀｲﾌﾟ 均衡加速が指定された場合 ***
                    If (.Item(intMyGyo, 4).Value = "μｍ" Or .Item(intMyGyo, 4).Value = My.Resources.str195 Or _
                        .Item(intMyGyo, 4).Value = "度" Or .Item(intMyGyo, 4).Value = My.Resources.str590) Then

                        ' 2^24 − 2 = 16777214 counts. For pulse units the limit is scaled by the
                        ' movement per pulse, e.g. a pulse amount of 0.5 gives 8388607. Val
                        ' returns a Double that is converted to Decimal here.
                        bRet1 = 2 ^ 24 - 2
                        bRet2 = Val(.Item(intMyGyo, 3).Value)
                        bRet3 = bRet1 * bRet2
                        d_MaxVal = bRet3
                        bPulse = True
                        bMoment = False
                    Else
                        ' For other units the limit stays at 16777214 and the distance is treated
                        ' with bMoment True instead of bPulse.
                        d_MaxVal = 2 ^ 24 - 2
                        bPulse = False
                        bMoment = True
                    End If

                    bRet1 = d_MaxVal
                    bRet2 = -1
                    bRet3 = bRet1 * bRet2
                    ' d_MinVal is the negative of d_MaxVal, so the range is symmetric when
                    ' CheckPitch runs next. CheckPitch also receives the numeric pulse amount and
                    ' distance.
                    d_MinVal = bRet3

                    '移動ピッチ
                    If CheckPitch(.Item(intMyGyo, 14).Value, bPulse, bMoment, Val(.Item(intMyGyo, 3).Value), Val(.Item(intMyGyo, 15).Value) _
                            ) = False Then
                        Call CheckInputErr(FGridCSG, 14, intMyGyo)
                        Return False
                    End If

                    '*** ADD 2013/06/17 ｱｼﾞｬｽﾀｲﾌﾟ 均衡加速が指定された場合 ***
                    If (.Item(intMyGyo, 4).Value = "μｍ" Or .Item(intMyGyo, 4).Value = My.Resources.str195 Or _
                        .Item(intMyGyo, 4).Value = "度" Or .Item(intMyGyo, 4).Value = My.Resources.str590) Then
                        '***************************************************************************
                        d_MinVal = Val(.Item(intMyGyo, 3).Value)
                    Else
                        ' Before CheckDist, the lower bound is replaced: the pulse amount for
                        ' pulse units, otherwise 1.0.
                        d_MinVal = 1.0
                    End If

                    'Item(5対応）――2013/03/15
                    With .Item(intMyGyo, 15)
                        ' Inside this inner With, .Value is the row-15 distance cell, not the
                        ' grid.
                        If CheckDist(.Value, bMoment) = False Then
                            Call CheckInputErr(FGridCSG, 15, intMyGyo)
                            Return False
                        End If
                    End With
                    ' Pitch and distance are checked against each other only after each has passed
                    ' on its own.
                    If CheckPitchDist(.Item(intMyGyo, 14).Value, .Item(intMyGyo, 15).Value) = False Then
                        Call CheckInputErr(FGridCSG, 14, intMyGyo)
                        Return False
                    End If

                    ' *** MOD 2013/09/03 ｱｼﾞｬｽﾀｲﾌﾟ　停止条件 Item(16) ☆★☆ ***
                    If CheckTurn(.Item(intMyGyo, 16).Value, .ColumnCount - 2) = False Then
                        ' ColumnCount − 2 is the number of entry columns, e.g. 4 when the grid has
                        ' 6 columns, since entries start at index 2.
                        Call CheckInputErr(FGridCSG, 16, intMyGyo)
                        Return False
                    End If

                End If
            Next intMyGyo
        End With
        ' *** ADD 2013/08/23 均衡加速 △加速度☆☆☆ ***
        ' 均衡加速　フラグチェック
        If (CheckUseHokan(FGridCSG, 17) = False) Then
            ' This runs once for the whole grid after all entries pass. A failure returns False
            ' without calling CheckInputErr here.
            CheckInputCSG = False
            Exit Function
        End If

        ' Exit Function keeps a successful run from falling into the handler, so the True set at
        ' the start is returned.
        Exit Function
ErrorHandler:
        ' Any runtime error during checking, such as a conversion failure on a cell value, is
        ' shown with the form caption and error number and counts as invalid input.
        MsgBox("[" & Me.Text & " CheckInputCSG]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        Return False
    End Function
#End Region

End Class
