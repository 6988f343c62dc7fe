' Validates and transfers axis setup entered on this dialog. CheckInputPKA walks each enabled axis
' column of FGridPKA and checks it cell by cell. It stops at the first bad cell, passes that
' cell's row and column to CheckInputErr, and returns False. CheckInputAll range-checks the two
' timeout text boxes, and the scale-correction box for some MarkType values. On a bad value it
' selects and focuses the offending box. SetInputMINI copies every column of FGridMINI into the
' form's per-axis arrays and reads the two timeouts into StopTimeOut and CmdTimeOut. All three
' functions report any runtime error in a message box and return False.
Partial Friend Class DeviceControllerDialog
	Inherits System.Windows.Forms.Form

    '＜機能＞ PKAグリッドの入力チェック
    '＜返値＞ True=OK/False=異常
    Private Function CheckInputPKA() As Boolean
        ' Any runtime error jumps to the handler at the end, which shows the form caption and
        ' error number and returns False.
        On Error GoTo Err_Renamed
        CheckInputPKA = True

        Dim i, j As Short               'i=ｶｳﾝﾀ
        Dim Kansan As Boolean
        Dim Kansan2 As Boolean
        Dim iKeta As Short              'ﾋﾟｯﾁの小数点以下桁数
        With FGridPKA
            ' Columns 0 and 1 are skipped, so axis data starts at column 2. Each column is one
            ' axis, and rows hold its fields: 1 use flag, 2 axis name, 3 pulse amount, 4 unit, 5
            ' pitch, 6 distance, 7 turn.
            For i = 2 To .ColumnCount - 1
                ' Only axes whose row 1 holds the Japanese or resource use-flag text are checked;
                ' other columns are ignored entirely.
                If .Item(i, 1).Value = "使用する" Or .Item(i, 1).Value = My.Resources.str564 Then       '2004/06/03 変更 
                    ' The unit is compared with both its Japanese literal and its resource string,
                    ' so either UI language passes. Only micrometre and degree units get the
                    ' decimal-place checks.
                    If .Item(i, 4).Value = "μｍ" Or .Item(i, 4).Value = My.Resources.str195 Or .Item(i, 4).Value = "度" Or .Item(i, 4).Value = My.Resources.str590 Then
                        If Not CheckSyosuKeta(.Item(i, 3).Value, 5) Then        '１パルス移動量の小数点の位置
                            If Langage Then
                                MsgBox("1ﾊﾟﾙｽ移動量：小数部は5桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str1008 & " : Decimal places is to 5.", MsgBoxStyle.Exclamation, My.Application.Info.Title)   '英語用
                            End If
                            CheckInputErr(FGridPKA, 3, i)
                            CheckInputPKA = False
                            Exit Function
                        End If
                        ' Pitch and distance may have no more decimal places than the count
                        ' GetSyosuKeta returns for the pulse amount.
                        iKeta = GetSyosuKeta(.Item(i, 3).Value)     '１パルス移動量の小数点の位置を取得
                        If Not CheckSyosuKeta(.Item(i, 5).Value, iKeta) Then
                            If Langage Then
                                MsgBox("移動ﾋﾟｯﾁ：小数部は" & CStr(iKeta) & "桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str556 & " : Decimal places is to " & CStr(iKeta), MsgBoxStyle.Exclamation, My.Application.Info.Title)    '英語用
                            End If
                            CheckInputErr(FGridPKA, 5, i)
                            CheckInputPKA = False
                            Exit Function
                        End If
                        If Not CheckSyosuKeta(.Item(i, 6).Value, iKeta) Then
                            If Langage Then
                                MsgBox("移動距離：小数部は" & CStr(iKeta) & "桁まで", MsgBoxStyle.Exclamation, My.Application.Info.Title)
                            Else
                                MsgBox(My.Resources.str557 & " : Decimal places is to " & CStr(iKeta), MsgBoxStyle.Exclamation, My.Application.Info.Title)     '英語用
                            End If
                            CheckInputErr(FGridPKA, 6, i)
                            CheckInputPKA = False
                            Exit Function
                        End If
                    End If

                    'X,Y,Z,必須入力
                    If Not CheckAxisName(.Item(i, 2).Value) Then
                        CheckInputErr(FGridPKA, 2, i)
                        CheckInputPKA = False
                        Exit Function
                    End If

                    'ﾊﾟﾙｽレート：u単位時数値チェック(0.1～999.9999)
                    If (.Item(i, 4).Value = "μｍ" Or .Item(i, 4).Value = My.Resources.str195) Or .Item(i, 4).Value = "度" Or .Item(i, 4).Value = My.Resources.str590 Then
                        If Not CheckPulseRate(.Item(i, 3).Value) Then               '2004/06/03 変更 
                            CheckInputErr(FGridPKA, 3, i)
                            CheckInputPKA = False
                            Exit Function
                        End If

                    End If
                    If (.Item(i, 4).Value = "μｍ" Or .Item(i, 4).Value = My.Resources.str195) Or .Item(i, 4).Value = "度" Or .Item(i, 4).Value = My.Resources.str590 Then
                        ' For converted units the limit scales with the pulse amount. For example,
                        ' a pulse amount of 0.5 gives d_MaxVal 4999999.5 and d_MinVal -4999999.5.
                        ' CDec keeps the product exact before converting back to Double.
                        d_MaxVal = CDbl(CDec(9999999) * CDec(Val(.Item(i, 3).Value)))       '最大値	'2004/06/03 変更 
                        Kansan = True																	            '換算単位の場合True
                        ' Kansan2 is a Boolean, so 0 stores False and 1 stores True; it always
                        ' holds the opposite of Kansan.
                        Kansan2 = 0                                                                                 '2007/01/22 追加
                    Else
                        d_MaxVal = 9999999
                        Kansan = False
                        Kansan2 = 1                                                                                 '2007/01/22 追加
                    End If
                    d_MinVal = CDbl(CDec(d_MaxVal) * -1D)
                    ' d_MaxVal and d_MinVal are assigned just before this call and d_MinVal is
                    ' reassigned before CheckDist, so this order of steps must be kept.
                    If Not CheckPitch(.Item(i, 5).Value, Kansan, Kansan2, Val(.Item(i, 3).Value), Val(.Item(i, 6).Value)) Then     '2007/01/30 変更
                        CheckInputErr(FGridPKA, 5, i)
                        CheckInputPKA = False
                        Exit Function
                    End If

                    If (.Item(i, 4).Value = "μｍ" Or .Item(i, 4).Value = My.Resources.str195) Or .Item(i, 4).Value = "度" Or .Item(i, 4).Value = My.Resources.str590 Then
                        ' The distance lower bound becomes one pulse amount for converted units
                        ' and 1 otherwise; d_MaxVal keeps the value set for the pitch check.
                        d_MinVal = Val(.Item(i, 3).Value)   'ﾊﾟﾙｽ数量	'2004/06/03 変更 
                    Else
                        d_MinVal = 1
                    End If
                    If Not CheckDist(.Item(i, 6).Value, Kansan2) Then                                                       '2007/01/22 変更
                        CheckInputErr(FGridPKA, 6, i)
                        CheckInputPKA = False
                        Exit Function
                    End If
                    If Not CheckPitchDist(.Item(i, 5).Value, .Item(i, 6).Value) Then        'ﾋﾟｯﾁ、距離の関連
                        CheckInputErr(FGridPKA, 5, i)
                        CheckInputPKA = False
                        Exit Function
                    End If
                    ' ColumnCount - 2 equals the number of axis columns, because columns 2 to
                    ' ColumnCount - 1 are axes.
                    If Not CheckTurn(.Item(i, 7).Value, .ColumnCount - 2) Then              '飛び数
                        CheckInputErr(FGridPKA, 7, i)
                        CheckInputPKA = False
                        Exit Function
                    End If
                End If
            Next
        End With
        ' Runs once, after every enabled axis has passed its checks. This call is given no cell,
        ' so it does not go through CheckInputErr here.
        If Not CheckUseHokan(FGridPKA, 8) Then    '補間格子図の編集チェック
            CheckInputPKA = False
            Exit Function
        End If

        Exit Function
' Clears the result so a crash inside any check counts as a failed validation.
Err_Renamed:
        MsgBox("[" & Me.Text & " CheckInputPKA]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        CheckInputPKA = False
    End Function

    '機能：定義が完了した段階で のﾀｲﾑﾗｯﾌﾟﾝｸﾞの値、ﾏｸﾞﾈｽﾀｲﾌﾟの入力チェック
    '返り値：True正常 False異常

    Private Function CheckInputAll() As Boolean
        On Error GoTo Err_Renamed

        Dim sMsg As String

        CheckInputAll = True

        '停止確認ﾀｲﾑｱｳﾄの入力チェック
        If Langage Then

            '日本語
            sMsg = "停止確認ﾀｲﾑｱｳﾄ：1～32767"
        Else

            '英語用
            sMsg = My.Resources.str534 & " : 1 -> 32767"
        End If

        ' Five characters is the length of 32767. Longer text is rejected before Val, which would
        ' otherwise read only a numeric prefix.
        If Len(TextStopTimeOut.Text) > 5 Then
            MsgBox(sMsg, MsgBoxStyle.Exclamation, My.Application.Info.Title)
            ' Selecting the whole text and focusing the box lets the user retype the rejected
            ' value at once.
            TextStopTimeOut.SelectionStart = 0
            TextStopTimeOut.SelectionLength = Len(TextStopTimeOut.Text)
            TextStopTimeOut.Focus()
            CheckInputAll = False
            Exit Function
        End If
        ' Val returns 0 for empty or non-numeric text, so such input fails the lower bound of 1.
        ' The range 1 to 32767 fits a Short, which SetInputMINI's CShort conversion relies on.
        If ((Val(TextStopTimeOut.Text) < 1) Or (Val(TextStopTimeOut.Text) > 32767)) Then
            MsgBox(sMsg, MsgBoxStyle.Exclamation, My.Application.Info.Title)
            TextStopTimeOut.SelectionStart = 0
            TextStopTimeOut.SelectionLength = Len(TextStopTimeOut.Text)
            TextStopTimeOut.Focus()
            CheckInputAll = False
            Exit Function
        End If

        'ｺﾏﾝﾄﾞ確認ﾀｲﾑｱｳﾄの入力チェック
        If Langage Then

            '日本語
            sMsg = "ｺﾏﾝﾄﾞ確認ﾀｲﾑｱｳﾄ：1～32767"
        Else

            '英語用
            sMsg = My.Resources.str535 & " : 1 -> 32767"
        End If

        If Len(TextCmdTimeOut.Text) > 5 Then
            MsgBox(sMsg, MsgBoxStyle.Exclamation, My.Application.Info.Title)
            TextCmdTimeOut.SelectionStart = 0
            TextCmdTimeOut.SelectionLength = Len(TextCmdTimeOut.Text)
            TextCmdTimeOut.Focus()
            CheckInputAll = False
            Exit Function
        End If
        ' Same 1 to 32767 rule as the stop timeout, for the same Short conversion in SetInputMINI.
        If Val(TextCmdTimeOut.Text) < 1 Or Val(TextCmdTimeOut.Text) > 32767 Then
            MsgBox(sMsg, MsgBoxStyle.Exclamation, My.Application.Info.Title)
            TextCmdTimeOut.SelectionStart = 0
            TextCmdTimeOut.SelectionLength = Len(TextCmdTimeOut.Text)
            TextCmdTimeOut.Focus()
            CheckInputAll = False
            Exit Function
        End If
        'ﾏｸﾞﾈｽｹｰﾙ補正値の入力チェック()

        '日本語
        If Langage Then
            sMsg = "ﾏｸﾞﾈｽｹｰﾙ補正値：0.0001～1000"
        Else
            ''英語用
            sMsg = My.Resources.str537 & " : 0.0001 -> 1000"
        End If

        ' The correction value is only checked for these four MarkType values; for any other type,
        ' the text box is not validated.
        If MarkType = 10 Or MarkType = 11 Or MarkType = 60 Or MarkType = 61 Then
            ' Six characters allows an entry such as 0.0001 or 1000.00.
            If Len(TxtMSHosei.Text) > 6 Then
                MsgBox(sMsg, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                TxtMSHosei.SelectionStart = 0
                TxtMSHosei.SelectionLength = Len(TxtMSHosei.Text)
                TxtMSHosei.Focus()
                CheckInputAll = False
                Exit Function
            End If

            ' Val reads "abc" as 0, so non-numeric text fails the 0.0001 lower bound.
            If (Val(TxtMSHosei.Text) < 0.0001 Or Val(TxtMSHosei.Text) > 1000) Then
                MsgBox(sMsg, MsgBoxStyle.Exclamation, My.Application.Info.Title)
                TxtMSHosei.SelectionStart = 0
                TxtMSHosei.SelectionLength = Len(TxtMSHosei.Text)
                TxtMSHosei.Focus()
                CheckInputAll = False
                Exit Function
            End If
        End If

        Exit Function
Err_Renamed:
        MsgBox("[" & Me.Text & " CheckInputAll]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        CheckInputAll = False
    End Function

    '＜機能＞ MiniらのセットアップをSPBコントロールに設定

    Private Function SetInputMINI() As Boolean
        ' Returns True unless a runtime error, such as a CShort overflow, reaches the handler.
        On Error GoTo Err_Renamed
        Dim i, k As Short     'ｸﾞﾘｯﾄﾞのカウンタ・配列のカウンタ
        SetInputMINI = True
        With FGridMINI
            ' Unlike the PKA check, every column is copied, whether or not the axis is enabled.
            For i = 2 To .ColumnCount - 1
                ' Grid column 2 maps to array index 1, so the arrays are filled from index 1
                ' upward.
                k = i - 1
                If .Item(i, 1).Value = "使用する" Or .Item(i, 1).Value = My.Resources.str564 Then
                    Me.Used(k) = True
                Else
                    Me.Used(k) = False
                End If
                Me.AxisName(k) = .Item(i, 2).Value
                ' Only a micrometre unit updates PulseRate. For any other unit, PulseRate(k) keeps
                ' whatever value it already held.
                If (.Item(i, 4).Value = "μｍ" Or .Item(i, 4).Value = My.Resources.str195) Then      '2004/06/03 変更 
                    Me.PulseRate(k) = Val(.Item(i, 3).Value)
                End If
                Me.unit(k) = .Item(i, 4).Value
                Me.Speed1(k) = .Item(i, 5).Value
                Me.Speed2(k) = .Item(i, 6).Value
                Me.Speed3(k) = .Item(i, 7).Value
                Me.Speed4(k) = .Item(i, 8).Value
                ' MinSpeed, MaxSpeed and RateSpeed are all read from row 9 in this grid.
                Me.MinSpeed(k) = CInt(Val(.Item(i, 9).Value))
                Me.MaxSpeed(k) = CInt(Val(.Item(i, 9).Value))
                Me.RateSpeed(k) = CInt(Val(.Item(i, 9).Value))
                ' In this grid, distance is row 11 and pitch is row 10. Val keeps the decimal
                ' part, so micrometre distances can be fractional.
                Me.Dist(k) = Val(.Item(i, 11).Value)            '2004/06/04 Unit:=="μｍ"の場合距離は小数点まで
                Me.Pitch(k) = Val(.Item(i, 10).Value)
                ' CShort raises an overflow error for values outside the Short range, which sends
                ' control to the handler.
                Me.Turn(k) = CShort(Val(.Item(i, 12).Value))
                If .Item(i, 13).Value = "する" Or .Item(i, 13).Value = My.Resources.str568 Then
                    Me.SetPos(k) = True
                Else
                    Me.SetPos(k) = False
                End If
            Next i

        End With

        ' Val reads only the numeric prefix, and CShort overflows past 32767; values that passed
        ' CheckInputAll stay in range.
        StopTimeOut = CShort(Val(TextStopTimeOut.Text))
        CmdTimeOut = CShort(Val(TextCmdTimeOut.Text))

        Exit Function
' Reports the error with the form caption and returns False; arrays already written before the
' error keep their new values.
Err_Renamed:
        MsgBox("[" & Me.Text & " SetInputMINI]" & vbCrLf & Err.Number & " " & Err.Description, MsgBoxStyle.Critical, My.Application.Info.Title)
        SetInputMINI = False
    End Function

End Class
